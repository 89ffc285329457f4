''' <summary>
''' The kits of a warehouse (Compras > Kit de productos, in 046's frmKitDeProductos): a page of the
''' kits made (042 clsMantKits.PaginarKits), with Agregar and Modificar opening the kit editor
''' ucArmaKits in frmArmaKit; the list is read again when the editor closes. Written from 046's call
''' and the editor's properties.
''' </summary>
Public Class ucKits
    Inherits UserControl

    ''' <summary>
    ''' These fields are written only through the properties below. They are passed unchanged to the
    ''' list query and to the kit editor in AbrirKit, so they must be set before InicializarControl
    ''' is called.
    ''' </summary>
    Private pServidor As String = ""
    Private pBaseDeDatos As String = ""
    Private pDGyCP As DataSet = Nothing
    Private pAlmacen As Integer = 0
    Private pAlmacenNombre As String = ""
    Private pMonedaNacional As String = ""
    Private pUsuario As String = ""

    ''' <summary>
    ''' Full-row selection makes CurrentRow the whole kit row whose ids Modificar reads.
    ''' </summary>
    Friend WithEvents dgvKits As New DataGridView With {.Name = "dgvKits", .Dock = DockStyle.Fill, .ReadOnly = True,
        .AllowUserToAddRows = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect}
    Friend WithEvents btnAgregar As New Button With {.Name = "btnAgregar", .Text = "Agregar", .Width = 100}
    Friend WithEvents btnModificar As New Button With {.Name = "btnModificar", .Text = "Modificar", .Width = 100}

    Public Sub New()
        ' With RightToLeft flow, the first button added sits at the right, so Modificar appears
        ' right of Agregar.
        Dim Botones As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 36, .FlowDirection = FlowDirection.RightToLeft}
        Botones.Controls.AddRange({btnModificar, btnAgregar})
        ' Adding the grid before the panel lets the bottom-docked panel take its strip first, and
        ' the grid fills what remains.
        Controls.Add(dgvKits)
        Controls.Add(Botones)
    End Sub

    Public WriteOnly Property Servidor As String
        Set(value As String)
            pServidor = value
        End Set
    End Property
    Public WriteOnly Property BaseDeDatos As String
        Set(value As String)
            pBaseDeDatos = value
        End Set
    End Property
    Public WriteOnly Property DGyCP As DataSet
        Set(value As DataSet)
            pDGyCP = value
        End Set
    End Property
    Public WriteOnly Property Almacen As Integer
        Set(value As Integer)
            pAlmacen = value
        End Set
    End Property
    Public WriteOnly Property AlmacenNombre As String
        Set(value As String)
            pAlmacenNombre = value
        End Set
    End Property
    Public WriteOnly Property MonedaNacional As String
        Set(value As String)
            pMonedaNacional = value
        End Set
    End Property
    Public WriteOnly Property Usuario As String
        Set(value As String)
            pUsuario = value
        End Set
    End Property

    ''' <summary>
    ''' Reads the first page of the warehouse's kits (all of them, with no period).
    ''' </summary>
    Public Sub InicializarControl()
        Dim Paginas As Integer = 0
        ' Requests page 1 with 50 per page for this warehouse and binds only the "Kits" table.
        ' Rebinding replaces the previous rows, which is how AbrirKit refreshes the list.
        dgvKits.DataSource = oMantKits.PaginarKits(pServidor, pBaseDeDatos, 1, 50, Paginas, pAlmacen, 0, Nothing, Nothing).Tables("Kits")
    End Sub

    Private Sub btnAgregar_Click(sender As Object, e As EventArgs) Handles btnAgregar.Click
        ' Mode 2 with both ids at 0, because a new kit has no purchase header or detail yet.
        AbrirKit(2, 0, 0)
    End Sub

    Private Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click
        ' With an empty grid there is no current row, so nothing opens.
        If dgvKits.CurrentRow IsNot Nothing Then
            ' Mode 3 with the selected kit's purchase header and detail ids.
            AbrirKit(3, CInt(dgvKits.CurrentRow.Cells("IdCompraE").Value), CInt(dgvKits.CurrentRow.Cells("IdCompraD").Value))
        End If
    End Sub

    Private Sub AbrirKit(Proceso As Integer, IdCompraE As Integer, IdCompraD As Integer)
        Dim frmK As New frmArmaKit
        With frmK.UcArmaKits1
            .Servidor = pServidor
            .BaseDeDatos = pBaseDeDatos
            .DGyCP = pDGyCP
            .Almacen = pAlmacen
            .AlmacenNombre = pAlmacenNombre
            .Usuario = pUsuario
            .IdCompraE = IdCompraE
            .IdCompraD = IdCompraD
            .Moneda = pMonedaNacional
            ' The exchange rate is 1 because the editor is always given the national currency.
            .TipoCambio = 1
            .FormaDeIngreso = "D"
            .ProcesoDeOperacion = Proceso
            ' Every value is set before the editor's InicializarControl runs.
            .InicializarControl()
        End With
        frmK.StartPosition = FormStartPosition.CenterScreen
        frmK.ShowDialog(Me)
        ' ShowDialog blocks until the editor closes. A dialog form is not disposed on close, so it
        ' is disposed here.
        frmK.Dispose()
        ' Reloads the list so an added or changed kit shows at once.
        InicializarControl()
    End Sub
End Class
