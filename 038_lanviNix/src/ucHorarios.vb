Imports clsAVI7N
''' <summary>
''' The work-schedule list (Personal > Catálogos > Horarios), written from 046's call and from the sibling
''' lists of this group (026 ucNiveles): the grid lists AVI082HOR through ProcesarCatalogo, and
''' Nuevo, Modificar, Consultar and Borrar open frmHorario (038 ucHorario) on the selected row with the operation
''' codes 2, 3, 8 and 4; the grid reloads when it closes.
''' </summary>
Public Class ucHorarios
    Private pBDD As String = ""
    Private pSRV As String = ""
    Private pMostrarBotones As String = "1111"
    Private pUsuario As String = Nothing
    Private pTabla As String = "AVI082HOR"
    Private gRenglon As Integer = 0
    Private Const dgv_Id = 0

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

    ''' <summary>Four flag characters in the order Nuevo, Modifica, Consulta, Borra.</summary>
    Public WriteOnly Property MostrarBotones() As String
        Set(ByVal value As String)
            pMostrarBotones = value
        End Set
    End Property

    Public WriteOnly Property Usuario() As String
        Set(ByVal value As String)
            pUsuario = value
        End Set
    End Property

    Private Sub ucHorarios_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        btnNuevo.Enabled = Mid(pMostrarBotones, 1, 1) = "1"
        btnModificar.Enabled = Mid(pMostrarBotones, 2, 1) = "1"
        btnConsultar.Enabled = Mid(pMostrarBotones, 3, 1) = "1"
        btnBorrar.Enabled = Mid(pMostrarBotones, 4, 1) = "1"
        BuscarInformacion()
    End Sub

    Private Sub dgvRegistros_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvRegistros.RowEnter
        gRenglon = e.RowIndex
    End Sub

    Private Sub dgvRegistros_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvRegistros.CellDoubleClick
        gRenglon = e.RowIndex
        AbrirRegistro(8)
    End Sub

    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        BuscarInformacion()
    End Sub

    Private Sub tbBuscar_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbBuscar.KeyPress
        If e.KeyChar = Chr(13) Then BuscarInformacion()
    End Sub

    Private Sub btnNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNuevo.Click
        AbrirRegistro(2)
    End Sub

    Private Sub btnModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModificar.Click
        AbrirRegistro(3)
    End Sub

    Private Sub btnConsultar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConsultar.Click
        AbrirRegistro(8)
    End Sub

    Private Sub btnBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorrar.Click
        AbrirRegistro(4)
    End Sub

    ''' <summary>
    ''' Loads the schedules whose description holds the search text (quotes doubled), by description.
    ''' </summary>
    Private Sub BuscarInformacion()
        Dim Campos As String = "[IdHorarioE], TRIM([Descripcion]) as Descripcion"
        Dim Condiciones As String = ""
        If tbBuscar.Text.Trim.Length > 0 Then
            Condiciones = "Descripcion like '%" & tbBuscar.Text.Trim.Replace("'", "''") & "%'"
        End If
        Dim Pagina As Integer = 1, Paginas As Integer = 0
        Me.Cursor = Cursors.WaitCursor
        oAccBDD.ProcesarCatalogo(pSRV, pBDD, pTabla, Campos, Condiciones, "[Descripcion]", dgvRegistros, Pagina, 0, Paginas)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Opens the editor modally in the given operation (2 adds; 3, 8 and 4 need a selected row),
    ''' then reloads the grid.
    ''' </summary>
    Private Sub AbrirRegistro(ByVal Operacion As Integer)
        Dim lidRegistro As Object = 0
        If Operacion <> 2 Then
            If dgvRegistros.Rows.Count = 0 OrElse gRenglon < 0 Then Exit Sub
            lidRegistro = dgvRegistros(dgv_Id, gRenglon).Value
        End If
        Dim oHorario As New frmHorario With {.Visible = False}
        With oHorario.UcHorario1
            .Servidor = pSRV
            .BaseDeDatos = pBDD
            .Usuario = pUsuario
            .Registro = lidRegistro
            .ProcesoDeOperacion = Operacion
            .InicializarControl()
        End With
        oHorario.StartPosition = FormStartPosition.CenterScreen
        oHorario.ShowDialog(Me)
        oHorario.Dispose()
        BuscarInformacion()
    End Sub
End Class
