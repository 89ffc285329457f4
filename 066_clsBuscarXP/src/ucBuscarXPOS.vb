Imports clsAVI7N
Imports System.ComponentModel

''' <summary>
''' Status codes that BotonAceptar stores on a clsSeleccionTerminada result.
''' </summary>
Public Enum SeleccionTerminadaEstatus
    SinSeleccion = 0
    SeleccionRealizada = 1
End Enum

Public Class ucBuscarXPOS
    Private pServidor As String = Nothing
    Private pBaseDeDatos As String = Nothing
    ''' <summary>
    ''' These two fields have no As clause, so they are Object. pCodigo stays Nothing until an
    ''' accept or a Leave sets it.
    ''' </summary>
    Private pCadenaDeBusqueda = Nothing
    Private pCodigo = Nothing
    Private oConsPOS As New clsALVIVIO.clsMantProductosYServicios
    ''' <summary>
    ''' Set by any accept. It stops Leave from clearing the chosen code, and a double click from
    ''' accepting twice, and is reset on Load.
    ''' </summary>
    Private ClicEnAceptar As Boolean = False
    ''' <summary>
    ''' Updated by RowEnter and CellEnter. CellDoubleClick reads Renglon as the row to take the code
    ''' from.
    ''' </summary>
    Private Columna As Integer = 0
    Private Renglon As Integer = 0
    Private Const pos_Codigo As Integer = 0
    Private Const pos_Descripcion As Integer = 1
    Private Const pos_Columnas As Integer = 2

    ''' <summary>
    ''' Carries no data, so the host reads Codigo when it handles the event. Escape raises it
    ''' without changing Codigo.
    ''' </summary>
    Public Event SeleccionTerminada()

    Public WriteOnly Property Servidor() As String
        Set(ByVal value As String)
            pServidor = value
        End Set
    End Property

    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal value As String)
            pBaseDeDatos = value
        End Set
    End Property

    Public WriteOnly Property CadenaDeBusqueda() As String
        Set(ByVal value As String)
            pCadenaDeBusqueda = value
        End Set
    End Property

    ''' <summary>
    ''' Nothing before any accept or Leave, "" if nothing was chosen, otherwise the trimmed code of
    ''' the chosen row.
    ''' </summary>
    Public ReadOnly Property Codigo() As String
        Get
            Codigo = pCodigo
        End Get
    End Property

    ''' <summary>
    ''' Leaving the control without accepting makes Codigo "".
    ''' </summary>
    Private Sub ucBuscarXP_Leave(sender As System.Object, e As System.EventArgs) Handles Me.Leave
        If Not ClicEnAceptar Then
            pCodigo = ""
        End If
    End Sub

    ''' <summary>
    ''' Gives the grid the focus so that KeyDown receives Enter, Insert and Escape.
    ''' </summary>
    Private Sub ucBuscar_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ClicEnAceptar = False
        tbCodigo.Text = ""
        dgvProductos.AutoResizeColumns()
        dgvProductos.Focus()
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        ClicEnAceptar = True
        BotonAceptar()
    End Sub

    ''' <summary>
    ''' Copies the hidden code box into pCodigo trimmed, so " A12 " becomes "A12" and a blank box
    ''' becomes "", then notifies the host.
    ''' </summary>
    Private Sub BotonAceptar()
        ClicEnAceptar = True
        pCodigo = Nothing
        If tbCodigo.Text.Trim.Length > 0 Then
            pCodigo = tbCodigo.Text.Trim
        Else
            pCodigo = ""
        End If
        Dim Resultado As New clsSeleccionTerminada
        Resultado.ErrorNumber = SeleccionTerminadaEstatus.SeleccionRealizada
        Resultado.Message = "Registro seleccionado."
        RaiseEvent SeleccionTerminada()
    End Sub

    ''' <summary>
    ''' The query uses Servidor, BaseDeDatos and CadenaDeBusqueda, so the host must set them before
    ''' calling this.
    ''' </summary>
    Public Sub BuscarRegistros(ByVal Texto As String)
        Dim ds As New DataSet

        ' The data source must be detached first, because Rows.Clear throws on a data-bound grid.
        dgvProductos.DataSource = Nothing
        dgvProductos.Rows.Clear()
        tbCodigo.Text = ""

        Try
            ' The grid is hidden while loading. If the query throws, it stays hidden after the
            ' message.
            dgvProductos.Visible = False
            Using dr As OleDb.OleDbDataReader = oConsPOS.ConsultaProductosOServiciosPorCodigoDesc(pBaseDeDatos, pServidor, pCadenaDeBusqueda)
                ' With no matching rows the data source stays Nothing and the grid is left empty.
                If dr.HasRows Then
                    Dim dt As New DataTable("Productos")
                    dt.Load(dr)
                    dgvProductos.DataSource = dt
                End If
            End Using
            If dgvProductos.Rows.Count > 0 Then
                dgvProductos.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                dgvProductos.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End If
            dgvProductos.Visible = True
        Catch ex As Exception
            MsgBox("No se pudieron obtener los registros.", MsgBoxStyle.Exclamation, "ERROR DE LECTURA")
        End Try
    End Sub

    Private Sub dgvProductos_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvProductos.KeyDown
        ' Insert or Enter accepts the current row.
        If e.KeyCode = Keys.Insert Or e.KeyCode = Keys.Return Then
            BotonAceptar()
        ElseIf e.KeyCode = Keys.Escape Then
            RaiseEvent SeleccionTerminada()
        End If
    End Sub

    Private Sub dgvProductos_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvProductos.CellContentDoubleClick
        ' A double click on a cell's text raises CellDoubleClick first; its accept is not repeated.
        If Not ClicEnAceptar Then
            BotonAceptar()
        End If
    End Sub

    Private Sub dgvProductos_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvProductos.RowEnter
        ' Copies column 0 of the row just entered, so an accept always takes the current row's
        ' code.
        tbCodigo.Text = dgvProductos.Item(0, e.RowIndex).Value
        Columna = e.ColumnIndex : Renglon = e.RowIndex
    End Sub

    Private Sub dgvProductos_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvProductos.CellDoubleClick
        ' Uses the last row recorded by RowEnter or CellEnter rather than e.RowIndex, and accepts
        ' only a non-blank code.
        tbCodigo.Text = dgvProductos.Item(0, Renglon).Value
        If tbCodigo.Text.Trim.Length > 0 Then
            BotonAceptar()
        End If
    End Sub

    Private Sub dgvProductos_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvProductos.CellEnter
        Columna = e.ColumnIndex : Renglon = e.RowIndex
    End Sub
End Class
