Imports clsAVI7N
''' <summary>
''' The warehouses list (Almacenes > Configurar > Almacenes), written from 046's call and from the
''' sibling lists (064 ucNaves, 062 ucPlazas): the grid lists AVI002ALM through ProcesarCatalogo,
''' and Nuevo, Modificar, Consultar (or a double click) and Borrar open frmAlmacen (ucAlmacen) on
''' the selected warehouse with the operation codes 2, 3, 7 and 4; the grid reloads when it closes.
''' </summary>
Public Class ucAlmacenes
    Private pBDD As String = ""
    Private pSRV As String = ""
    Private pDGyCP As New DataSet
    Private pUsuario As String = Nothing
    Private pBotonNuevo As Boolean = False
    Private pBotonModifica As Boolean = False
    Private pBotonBorra As Boolean = False
    Private gRenglon As Integer = 0

    Private oAccBDD As New clsAVI7N.clsAccesarBdD

    Public WriteOnly Property SRV() As String
        Set(ByVal value As String)
            pSRV = value
        End Set
    End Property

    Public WriteOnly Property BDD() As String
        Set(ByVal value As String)
            pBDD = value
        End Set
    End Property

    Public WriteOnly Property DGyCP() As DataSet
        Set(ByVal value As DataSet)
            pDGyCP = value
        End Set
    End Property

    ''' <summary>The first three flag characters grant Nuevo, Modificar and Borrar, as in 064's lists.</summary>
    Public WriteOnly Property MostrarBotones() As String
        Set(ByVal value As String)
            pBotonNuevo = Mid(value, 1, 1) = "1"
            pBotonModifica = Mid(value, 2, 1) = "1"
            pBotonBorra = Mid(value, 3, 1) = "1"
        End Set
    End Property

    Public WriteOnly Property Usuario() As String
        Set(ByVal value As String)
            pUsuario = value
        End Set
    End Property

    Private Sub ucAlmacenes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        btnNuevo.Enabled = pBotonNuevo
        btnModificar.Enabled = pBotonModifica
        btnBorrar.Enabled = pBotonBorra
        BuscarInformacion()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub dgvAlmacenes_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvAlmacenes.RowEnter
        gRenglon = e.RowIndex
    End Sub

    Private Sub dgvAlmacenes_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvAlmacenes.CellDoubleClick
        gRenglon = e.RowIndex
        AbrirRegistro(ConsultandoRegistro)
    End Sub

    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        BuscarInformacion()
    End Sub

    Private Sub tbBuscar_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbBuscar.KeyPress
        If e.KeyChar = Chr(13) Then BuscarInformacion()
    End Sub

    Private Sub btnNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNuevo.Click
        AbrirRegistro(AgregandoRegistro)
    End Sub

    Private Sub btnModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModificar.Click
        AbrirRegistro(ModificandoRegistro)
    End Sub

    Private Sub btnConsultar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConsultar.Click
        AbrirRegistro(ConsultandoRegistro)
    End Sub

    Private Sub btnBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorrar.Click
        AbrirRegistro(BorrandoRegistro)
    End Sub

    ''' <summary>
    ''' Loads the warehouses whose number is the search text, or whose name holds it (quotes
    ''' doubled), by number.
    ''' </summary>
    Private Sub BuscarInformacion()
        Dim Campos As String = "[Almacen], TRIM([Nombre]) as Nombre, [RFC], [Calle], [Colonia], [Telefono]"
        Dim Condiciones As String = "Nombre like '%" & tbBuscar.Text.Trim.Replace("'", "''") & "%'"
        If IsNumeric(tbBuscar.Text) Then Condiciones = "Almacen = " & CInt(tbBuscar.Text)
        Dim Pagina As Integer = 1, Paginas As Integer = 0
        Me.Cursor = Cursors.WaitCursor
        oAccBDD.ProcesarCatalogo(pSRV, pBDD, "AVI002ALM", Campos, Condiciones, "[Almacen]", dgvAlmacenes, Pagina, 0, Paginas)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Opens the editor modally in the given operation (adding needs no row; the others act on the
    ''' selected warehouse), then reloads the grid.
    ''' </summary>
    Private Sub AbrirRegistro(ByVal Operacion As Integer)
        Dim lAlmacen As Integer = 0
        If Operacion <> AgregandoRegistro Then
            If dgvAlmacenes.Rows.Count = 0 OrElse gRenglon < 0 Then Exit Sub
            lAlmacen = CInt(dgvAlmacenes.Item(0, gRenglon).Value)
        End If
        Dim oAlmacen As New frmAlmacen With {.Visible = False}
        With oAlmacen.UcAlmacen1
            .Servidor = pSRV
            .BaseDeDatos = pBDD
            .DGyCP = pDGyCP
            .NombreDeUsuario = pUsuario
            .Almacen = lAlmacen
            .ProcesoDeOperacion = Operacion
            .InicializarControl()
        End With
        oAlmacen.StartPosition = FormStartPosition.CenterScreen
        oAlmacen.ShowDialog(Me)
        oAlmacen.Dispose()
        BuscarInformacion()
    End Sub
End Class
