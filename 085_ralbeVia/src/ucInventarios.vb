''' <summary>
''' The branch's physical inventories (vw_AVI016INVE), which Productos > Inventario > Inventarios opens in
''' frmInventarios after setting its properties. Nuevo opens the editor ucInventario in its host
''' frmInventario to open a new inventory with its shelves, and lists it again when that closes. The shelves
''' of the inventory chosen are listed below it (vw_AVI016INVAxIcT); Capturar and Verificar open the count
''' of the shelf chosen in ucCapturarInventario (host frmCapturarInventario), which nothing else opens.
''' Written from the menu's call and from the screens it opens.
''' </summary>
Public Class ucInventarios
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' These values come only from the host through the write-only properties. They are passed
    ''' unchanged to the editor and capture screens, and must be set before InicializarControl
    ''' because the connection and filter are built from them.
    ''' </summary>
    Private pSRV As String = Nothing
    Private pBDD As String = Nothing
    Private pDGyCP As DataSet = Nothing
    ''' <summary>
    ''' If Almacen is never set, the list filter becomes "Almacen = 0".
    ''' </summary>
    Private pAlmacen As Integer = 0
    Private pAlmacenNombre As String = Nothing
    Private pUsuario As String = Nothing

    Friend WithEvents dgvInventarios As DataGridView
    Friend WithEvents btnNuevo As Button
    Friend WithEvents dgvAnaqueles As DataGridView
    Friend WithEvents btnCapturar As Button
    Friend WithEvents btnVerificar As Button

    Public Sub New()
        dgvInventarios = New DataGridView With {.Name = "dgvInventarios", .Dock = DockStyle.Fill, .ReadOnly = True,
                                                .AllowUserToAddRows = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect}
        btnNuevo = New Button With {.Name = "btnNuevo", .Text = "Nuevo", .Dock = DockStyle.Top}
        dgvAnaqueles = New DataGridView With {.Name = "dgvAnaqueles", .Dock = DockStyle.Bottom, .Height = 180, .ReadOnly = True,
                                              .AllowUserToAddRows = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect}
        btnCapturar = New Button With {.Name = "btnCapturar", .Text = "Capturar", .Dock = DockStyle.Bottom}
        btnVerificar = New Button With {.Name = "btnVerificar", .Text = "Verificar", .Dock = DockStyle.Bottom}
        ' The Fill grid is added first on purpose: WinForms docks controls in reverse order of
        ' addition. So btnNuevo takes the top, dgvAnaqueles the bottom, btnVerificar and
        ' btnCapturar stack above it, and dgvInventarios fills what is left.
        Controls.Add(dgvInventarios)
        Controls.Add(btnCapturar)
        Controls.Add(btnVerificar)
        Controls.Add(dgvAnaqueles)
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
        ' Lists the warehouse's inventories, newest first by IdInventarioE. The filter is text
        ' joined from an Integer, so it holds digits only; pAlmacen 12 gives "Almacen = 12". The
        ' shelves grid is refilled by dgvInventarios_SelectionChanged, not here.
        oAccBDD.ProcesarCatalogo(pSRV, pBDD, "vw_AVI016INVE",
                                 "IdInventarioE, Fecha, Descripcion, TipoDeInventarioDescripcion, Anaqueles, UsuarioDeApertura, Aplicado",
                                 "Almacen = " + CStr(pAlmacen), "IdInventarioE desc", dgvInventarios, lPagina, 0, lPaginas)
    End Sub

    ''' <summary>
    ''' Same hand-off order as the capture dialog: copy the shared values, set the mode, call
    ''' InicializarControl, then show.
    ''' </summary>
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
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here. The
        ' list is then read again so the new inventory appears.
        forma.Dispose()
        InicializarControl()
    End Sub

    Private Sub dgvInventarios_SelectionChanged(sender As Object, e As EventArgs) Handles dgvInventarios.SelectionChanged
        Dim lPagina As Integer = 1
        Dim lPaginas As Integer = 0
        Dim lInventario As Integer = 0
        ' With no current row, lInventario stays 0 and the filter is "IdInventarioE = 0". A row
        ' with id 35 gives "IdInventarioE = 35", listed by Nave, Zona, Anaquel.
        If dgvInventarios.CurrentRow IsNot Nothing Then lInventario = CInt(dgvInventarios.CurrentRow.Cells("IdInventarioE").Value)
        oAccBDD.ProcesarCatalogo(pSRV, pBDD, "vw_AVI016INVAxIcT",
                                 "IdInventarioE, Nave, NaveDescripcion, Zona, ZonaDescripcion, Anaquel, AnaquelDescripcion, Articulos",
                                 "IdInventarioE = " + CStr(lInventario), "Nave, Zona, Anaquel", dgvAnaqueles, lPagina, 0, lPaginas)
    End Sub

    ''' <summary>
    ''' A single handler serves both buttons, and sender tells them apart. Nothing opens until a
    ''' shelf row is current.
    ''' </summary>
    Private Sub btnCapturar_Click(sender As Object, e As EventArgs) Handles btnCapturar.Click, btnVerificar.Click
        If dgvAnaqueles.CurrentRow Is Nothing Then Exit Sub
        Dim lAnaquel As DataGridViewRow = dgvAnaqueles.CurrentRow
        Dim forma As New frmCapturarInventario
        With forma.UcCapturarInventario1
            .Servidor = pSRV
            .BaseDeDatos = pBDD
            .DGyCP = pDGyCP
            ' Cells are read by the column names listed in dgvInventarios_SelectionChanged, so
            ' those names must stay in step. A null cell makes CInt or CStr throw.
            .IdInventarioE = CInt(lAnaquel.Cells("IdInventarioE").Value)
            .Almacen = pAlmacen
            .AlmacenNombre = pAlmacenNombre
            .Nave = CInt(lAnaquel.Cells("Nave").Value)
            .NaveNombre = CStr(lAnaquel.Cells("NaveDescripcion").Value)
            .Zona = CInt(lAnaquel.Cells("Zona").Value)
            .ZonaNombre = CStr(lAnaquel.Cells("ZonaDescripcion").Value)
            .Anaquel = CInt(lAnaquel.Cells("Anaquel").Value)
            .AnaquelNombre = CStr(lAnaquel.Cells("AnaquelDescripcion").Value)
            .Usuario = pUsuario
            ' "C" is sent only for Capturar; any other sender, here Verificar, gets "V".
            .Proceso = If(sender Is btnCapturar, "C", "V")
            .InicializarControl()
        End With
        forma.StartPosition = FormStartPosition.CenterScreen
        forma.ShowDialog()
        forma.Dispose()
        ' The inventories are listed again once the count dialog has closed and been released.
        InicializarControl()
    End Sub
End Class
