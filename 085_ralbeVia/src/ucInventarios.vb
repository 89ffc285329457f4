''' <summary>
''' The branch's physical inventories (vw_AVI016INVE), which Productos > Inventario > Inventarios opens in
''' frmInventarios after setting its properties. Nuevo opens the editor ucInventario in its host
''' frmInventario to open a new inventory with its shelves, and lists it again when that closes.
''' Written from the menu's call and from the editor it opens.
''' </summary>
Public Class ucInventarios
    Inherits System.Windows.Forms.UserControl

    Private pSRV As String = Nothing
    Private pBDD As String = Nothing
    Private pDGyCP As DataSet = Nothing
    Private pAlmacen As Integer = 0
    Private pAlmacenNombre As String = Nothing
    Private pUsuario As String = Nothing

    Friend WithEvents dgvInventarios As DataGridView
    Friend WithEvents btnNuevo As Button

    Public Sub New()
        dgvInventarios = New DataGridView With {.Name = "dgvInventarios", .Dock = DockStyle.Fill, .ReadOnly = True,
                                                .AllowUserToAddRows = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect}
        btnNuevo = New Button With {.Name = "btnNuevo", .Text = "Nuevo", .Dock = DockStyle.Top}
        Controls.Add(dgvInventarios)
        Controls.Add(btnNuevo)
        Name = "ucInventarios"
        Size = New Size(800, 500)
    End Sub

    Public WriteOnly Property Servidor() As String
        Set(ByVal value As String)
            pSRV = value
        End Set
    End Property

    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal value As String)
            pBDD = value
        End Set
    End Property

    Public WriteOnly Property DGyCP() As DataSet
        Set(ByVal value As DataSet)
            pDGyCP = value
        End Set
    End Property

    Public WriteOnly Property Almacen() As Integer
        Set(ByVal value As Integer)
            pAlmacen = value
        End Set
    End Property

    Public WriteOnly Property AlmacenNombre() As String
        Set(ByVal value As String)
            pAlmacenNombre = value
        End Set
    End Property

    Public WriteOnly Property Usuario() As String
        Set(ByVal value As String)
            pUsuario = value
        End Set
    End Property

    Public Sub InicializarControl()
        Dim lPagina As Integer = 1
        Dim lPaginas As Integer = 0
        oAccBDD.ProcesarCatalogo(pSRV, pBDD, "vw_AVI016INVE",
                                 "IdInventarioE, Fecha, Descripcion, TipoDeInventarioDescripcion, Anaqueles, UsuarioDeApertura, Aplicado",
                                 "Almacen = " + CStr(pAlmacen), "IdInventarioE desc", dgvInventarios, lPagina, 0, lPaginas)
    End Sub

    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        Dim forma As New frmInventario
        With forma.UcInventario1
            .Servidor = pSRV
            .BaseDeDatos = pBDD
            .DGyCP = pDGyCP
            .Almacen = pAlmacen
            .AlmacenNombre = pAlmacenNombre
            .Usuario = pUsuario
            .ProcesoDeOperacion = AgregandoRegistro
            .InicializarControl()
        End With
        forma.StartPosition = FormStartPosition.CenterScreen
        forma.ShowDialog()
        forma.Dispose()
        InicializarControl()
    End Sub
End Class
