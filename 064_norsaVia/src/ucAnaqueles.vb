''' <summary>
''' The shelves of a warehouse's zone (Almacenes > Configurar > Anaqueles), written from 046's call and
''' the sibling lists ucNaves and ucZonas: the bay and zone are picked in the combos, the grid lists
''' the zone's shelves, and Nuevo, Modificar and Borrar open frmAnaquel (ucAnaquel) to add, change or
''' delete one; the grid reloads when it closes.
''' </summary>
Public Class ucAnaqueles
    Private pSRV As String = Nothing
    Private pBDD As String = Nothing
    Private pDGyCP As New DataSet
    Private pAlmacen As Integer = 0
    Private pAlmacenNombre As String = Nothing
    Private pNombreDeUsuario As String = Nothing
    Private pBotonNuevo As Boolean = False
    Private pBotonModifica As Boolean = False
    Private pBotonBorra As Boolean = False
    Private gRenglon As Integer = 0

    Public WriteOnly Property SRV As String
        Set(value As String)
            pSRV = value
        End Set
    End Property

    Public WriteOnly Property BDD As String
        Set(value As String)
            pBDD = value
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

    ''' <summary>The first three flag characters grant Nuevo, Modificar and Borrar, as in ucNaves.</summary>
    Public WriteOnly Property MostrarBotones As String
        Set(value As String)
            pBotonNuevo = Mid(value, 1, 1) = "1"
            pBotonModifica = Mid(value, 2, 1) = "1"
            pBotonBorra = Mid(value, 3, 1) = "1"
        End Set
    End Property

    Public WriteOnly Property NombreDeUsuario As String
        Set(value As String)
            pNombreDeUsuario = value
        End Set
    End Property

    ''' <summary>Shows the warehouse and loads its bays; the first bay's zones and shelves follow.</summary>
    Public Sub InicializarControl()
        tbAlmacenNombre.Text = pAlmacenNombre
        cmbNave.DisplayMember = "Descripcion"
        cmbNave.ValueMember = "IdNave"
        cmbNave.DataSource = Cargar(oMantAnaqueles.ConsultaNavesPorAlmacen(pBDD, pSRV, pAlmacen))
    End Sub

    Private Sub ucAnaqueles_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        btnNuevo.Enabled = pBotonNuevo
        btnModificar.Enabled = pBotonModifica
        btnBorrar.Enabled = pBotonBorra
        Me.Cursor = Cursors.Default
    End Sub

    Private Function Cargar(lector As OleDb.OleDbDataReader) As DataTable
        Dim tabla As New DataTable
        tabla.Load(lector)
        Return tabla
    End Function

    Private Sub cmbNave_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbNave.SelectedValueChanged
        If Not IsNumeric(cmbNave.SelectedValue) Then Exit Sub
        cmbZona.DisplayMember = "Descripcion"
        cmbZona.ValueMember = "IdZona"
        cmbZona.DataSource = Cargar(oMantAnaqueles.ConsultaZonasPorAlmacenYNave(pBDD, pSRV, pAlmacen, CInt(cmbNave.SelectedValue)))
        BuscarInformacion()
    End Sub

    Private Sub cmbZona_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbZona.SelectedValueChanged
        BuscarInformacion()
    End Sub

    Private Sub dgvAnaqueles_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvAnaqueles.RowEnter
        gRenglon = e.RowIndex
    End Sub

    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        AbrirRegistro(ModoDeOperacion.Agregar_Registro)
    End Sub

    Private Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click
        AbrirRegistro(ModoDeOperacion.Modificar_Registro)
    End Sub

    Private Sub btnBorrar_Click(sender As Object, e As EventArgs) Handles btnBorrar.Click
        AbrirRegistro(ModoDeOperacion.Borrar_Registro)
    End Sub

    ''' <summary>Lists the shelves of the bay and zone picked.</summary>
    Private Sub BuscarInformacion()
        dgvAnaqueles.DataSource = Nothing
        If Not IsNumeric(cmbNave.SelectedValue) OrElse Not IsNumeric(cmbZona.SelectedValue) Then Exit Sub
        dgvAnaqueles.DataSource = Cargar(oMantAnaqueles.ConsultaAnaquelesPorAlmacenNaveYZona(pBDD, pSRV, pAlmacen, CInt(cmbNave.SelectedValue), CInt(cmbZona.SelectedValue)))
    End Sub

    ''' <summary>
    ''' Opens the shelf editor modally in the given mode (adding needs a zone picked; the others act
    ''' on the selected shelf), then reloads the grid.
    ''' </summary>
    Private Sub AbrirRegistro(Modo As ModoDeOperacion)
        If Not IsNumeric(cmbZona.SelectedValue) Then Exit Sub
        Dim lAnaquel As Integer = 0
        If Modo <> ModoDeOperacion.Agregar_Registro Then
            If dgvAnaqueles.Rows.Count = 0 OrElse gRenglon < 0 Then Exit Sub
            lAnaquel = CInt(dgvAnaqueles.Rows(gRenglon).Cells("IdAnaquel").Value)
        End If
        Dim oAnaquel As New frmAnaquel With {.Visible = False}
        With oAnaquel.UcAnaquel1
            .Servidor = pSRV
            .BaseDeDatos = pBDD
            .Almacen = pAlmacen
            .Nave = CInt(cmbNave.SelectedValue)
            .Zona = CInt(cmbZona.SelectedValue)
            .Registro = lAnaquel
            .ProcesoDeOperacion = Modo
            .InicializarControl()
        End With
        oAnaquel.StartPosition = FormStartPosition.CenterScreen
        oAnaquel.ShowDialog(Me)
        oAnaquel.Dispose()
        BuscarInformacion()
    End Sub
End Class
