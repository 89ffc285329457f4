''' <summary>
''' The purchases a product came from, with their supplier documents and the pieces left of each
''' (ucExistenciasPorAlmacen, Distribuidores). Written from its caller over 042's
''' clsMantCompras.ConsultaComprasPorProducto.
''' </summary>
Public Class frmDistribuidores
    Inherits System.Windows.Forms.Form

    Public Servidor As String
    Public BaseDeDatos As String
    Public Producto As String
    Public Descripcion As String
    Public DGyCP As DataSet
    Public Usuario As String
    Friend WithEvents dgvDistribuidores As New DataGridView With {.Name = "dgvDistribuidores", .Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False}

    Public Sub New()
        ClientSize = New Size(800, 400)
        Controls.Add(dgvDistribuidores)
        Name = "frmDistribuidores"
    End Sub

    Private Sub frmDistribuidores_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Text = Text & " " & Producto & " " & Descripcion
        Dim Compras As New DataTable("Compras")
        Compras.Load(New clsALVIVIO.clsMantCompras().ConsultaComprasPorProducto(BaseDeDatos, Servidor, Producto))
        dgvDistribuidores.DataSource = Compras
    End Sub
End Class
