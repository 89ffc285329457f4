Imports clsAVI7N.clsMantCotizaciones
Imports clsAVI7N.clsMantVendedores
Imports clsAVI7N.clsMantClientes
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports clsProcGenerales.clsErrRaise
Imports clsProcGenerales.clsProcGenerales
Imports clsAVI7N.clsAccesarBdD

''' <summary>
''' Lets the user pick a search mode, fills the grid from BuscarCotizaciones, then copies the id and
''' date of the current row into Registro and Fecha and raises SeleccionTerminada. The host sets
''' Servidor and BaseDeDatos before a search; both go straight into the query call.
''' </summary>
Public Class ucBuscarCotizacion
    Private pServidor As String = Nothing
    Private pBaseDeDatos As String = Nothing
    Private pRegistro As String = Nothing
    ''' <summary>
    ''' Assigning Nothing to a Date gives its default value, so Fecha returns that default until a
    ''' row has been accepted.
    ''' </summary>
    Private pFecha As Date = Nothing
    Private ArrVendedor() As Integer
    Private ArrCliente() As Integer
    Private cVendedor As String = ""
    Private cCliente As String = ""
    Private ClicEnAceptar As Boolean = False
    ''' <summary>
    ''' The event args are Nothing when Aceptar is pressed on an empty grid, so handlers must check
    ''' e before reading it.
    ''' </summary>
    Public Event SeleccionTerminada(ByVal Sender As Object, ByVal e As SeleccionTerminadaEventArgs)

    ''' <summary>
    ''' Both are kept current by the grid's CellEnter and RowEnter handlers; RowActual chooses which
    ''' row Aceptar reads.
    ''' </summary>
    Private ColActual As Integer = 0
    Private RowActual As Integer = 0

    ''' <summary>
    ''' These are column positions in the query result, not names. If the query's column order
    ''' changes, hiding, formatting and the id and date read on Aceptar all hit the wrong columns.
    ''' </summary>
    Const gc_Id As Integer = 0
    Const gc_Almacen As Integer = 1
    Const gc_Cotizacion As Integer = 2
    Const gc_Fecha As Integer = 3
    Const gc_Valor As Integer = 4
    Const gc_Cliente As Integer = 5
    Const gc_ClienteNombre As Integer = 6
    Const gc_Vendedor As Integer = 7
    Const gc_VendedorNombre As Integer = 8
    Const gc_Columnas As Integer = 9

    Dim oMantCotizaciones As New clsAVI7N.clsMantCotizaciones
    Dim oProcGenerales As New clsProcGenerales.clsProcGenerales
    Dim oConsGenerica As New clsAVI7N.clsAccesarBdD
    Dim oMantVendedores As New clsAVI7N.clsMantVendedores
    Dim oMantClientes As New clsAVI7N.clsMantClientes

    ''' <summary>
    ''' gbClienteVendedor and gbFechas sit at the same spot, so only one should show. A mode change
    ''' raises CheckedChanged on both the old and the new button, and the groups end as the last
    ''' handler to run leaves them.
    ''' </summary>
    Private Sub rbtnVendedor_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtnVendedor.CheckedChanged
        If rbtnVendedor.Checked Then
            rbtnVendedor.BackColor = Color.Green
            gbClienteVendedor.Enabled = True
            gbClienteVendedor.Visible = True
            gbFechas.Enabled = False
            gbFechas.Visible = False
        Else
            rbtnVendedor.BackColor = Color.Orange
            gbClienteVendedor.Enabled = False
            gbClienteVendedor.Visible = False
            gbFechas.Enabled = True
            gbFechas.Visible = True
        End If
    End Sub

    Private Sub rbtnCliente_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtnCliente.CheckedChanged
        If rbtnCliente.Checked Then
            rbtnCliente.BackColor = Color.Green
            gbClienteVendedor.Enabled = True
            gbClienteVendedor.Visible = True
            gbFechas.Enabled = False
            gbFechas.Visible = False
        Else
            rbtnCliente.BackColor = Color.Orange
            gbClienteVendedor.Enabled = False
            gbClienteVendedor.Visible = False
            gbFechas.Enabled = True
            gbFechas.Visible = True
        End If
    End Sub

    Private Sub rbtnFechas_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtnFechas.CheckedChanged
        If rbtnFechas.Checked Then
            rbtnFechas.BackColor = Color.Green
            gbClienteVendedor.Enabled = False
            gbClienteVendedor.Visible = False
            gbFechas.Enabled = True
            gbFechas.Visible = True
        Else
            rbtnFechas.BackColor = Color.Orange
            gbClienteVendedor.Enabled = True
            gbClienteVendedor.Visible = True
            gbFechas.Enabled = False
            gbFechas.Visible = False
        End If
    End Sub

    Private Sub dgvCotizaciones_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCotizaciones.CellEnter
        ColActual = e.ColumnIndex
    End Sub

    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        btnBuscarClick()
    End Sub
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        btnAceptarClick()
    End Sub
    ''' <summary>
    ''' sender is late-bound, and any failure while colouring or selecting is swallowed.
    ''' </summary>
    Private Sub tbVC_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbVC.GotFocus
        Try
            sender.backcolor = Color.Yellow
            sender.selectall()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub ucBuscarCotizacion_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Puts the cursor in the search box as soon as the control loads.
        tbVC.Focus()
    End Sub

    Private Sub tbVC_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbVC.LostFocus
        Try
            sender.backcolor = SystemColors.Control
        Catch ex As Exception

        End Try
    End Sub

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

    Public ReadOnly Property Registro() As String
        Get
            Return pRegistro
        End Get
    End Property

    Public ReadOnly Property Fecha() As Date
        Get
            Return pFecha
        End Get
    End Property

    Private Sub dgvCotizaciones_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCotizaciones.RowEnter
        RowActual = e.RowIndex
    End Sub

    ''' <summary>
    ''' If the grid has rows, the id (column 0) and date (column 3) of RowActual are stored and
    ''' tbSalir becomes "A". For example, after RowEnter with index 2, Registro is cell (0, 2). With
    ''' no rows, nothing is stored: Registro and Fecha keep any earlier values and the event fires
    ''' with Nothing.
    ''' </summary>
    Private Sub btnAceptarClick()
        Dim e As SeleccionTerminadaEventArgs = Nothing

        ClicEnAceptar = True
        If dgvCotizaciones.Rows.Count > 0 Then
            pRegistro = dgvCotizaciones.Item(gc_Id, RowActual).Value
            pFecha = dgvCotizaciones.Item(gc_Fecha, RowActual).Value
            tbSalir.Text = "A"
            e = New SeleccionTerminadaEventArgs
            With e
                .ErrorNumber = SeleccionTerminadaEstatus.SeleccionRealizada
                .Message = "Registro seleccionado."
            End With
        End If

        RaiseEvent SeleccionTerminada(Me, e)
    End Sub

    ''' <summary>
    ''' Only the checked mode fills its filter: Cliente and Vendedor pass the trimmed text with the
    ''' other filter empty and no dates; Fechas passes both picker values with empty text filters.
    ''' If no button is checked, all four filters stay Nothing.
    ''' </summary>
    Private Sub btnBuscarClick()
        Dim oDSet As New DataSet
        Dim OleDbDataReader As OleDbDataReader
        Dim lCliente As String = Nothing, lVendedor As String = Nothing
        Dim lInicio As Object = Nothing, lFin As Object = Nothing

        If rbtnCliente.Checked Then
            lCliente = tbVC.Text.Trim
            lVendedor = ""
            lInicio = Nothing
            lFin = Nothing
        ElseIf rbtnVendedor.Checked Then
            lCliente = ""
            lVendedor = tbVC.Text.Trim
            lInicio = Nothing
            lFin = Nothing
        ElseIf rbtnFechas.Checked Then
            lCliente = ""
            lVendedor = ""
            lInicio = dtpFechaDesde.Value
            lFin = dtpFechaHasta.Value
        End If
        ' The grid is cleared before the query, so a search with no rows leaves it empty rather
        ' than showing old results.
        dgvCotizaciones.DataSource = Nothing
        OleDbDataReader = oMantCotizaciones.BuscarCotizaciones(pBaseDeDatos, pServidor, lCliente, lVendedor, lInicio, lFin)
        If OleDbDataReader.HasRows Then
            ' The reader is loaded into a new table named "Cotizaciones", and the grid is bound to
            ' that table.
            oDSet.Tables.Add("Cotizaciones")
            oDSet.Tables("Cotizaciones").Load(OleDbDataReader)
            dgvCotizaciones.DataSource = oDSet.Tables("Cotizaciones")

            ' Column 2 is hidden, dates show as year-month-day, and column 4 is right-aligned and
            ' shown as currency in the current culture.
            dgvCotizaciones.Columns(gc_Cotizacion).Visible = False
            dgvCotizaciones.Columns(gc_Fecha).DefaultCellStyle.Format = "yyyy-MM-dd"
            dgvCotizaciones.Columns(gc_Valor).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvCotizaciones.Columns(gc_Valor).DefaultCellStyle.Format = "c"
        End If
        OleDbDataReader.Close()

    End Sub

    ''' <summary>
    ''' Double-clicking a cell enters its row first, so RowActual already points at it when the
    ''' Aceptar logic runs.
    ''' </summary>
    Private Sub dgvCotizaciones_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCotizaciones.CellDoubleClick
        If dgvCotizaciones.Rows.Count > 0 Then
            btnAceptarClick()
        End If
    End Sub
    ''' <summary>
    ''' Returns the control to Cliente mode, with empty text, both dates set to now and an empty
    ''' grid; the host can call it to reuse the control.
    ''' </summary>
    Public Sub InicializarControl()
        rbtnCliente.Checked = True
        rbtnVendedor.Checked = False
        rbtnFechas.Checked = False
        tbVC.Text = ""
        dtpFechaDesde.Value = Now
        dtpFechaHasta.Value = Now
        dgvCotizaciones.DataSource = Nothing
        ' Unbinding first lets Rows.Clear work on the grid's own rows.
        dgvCotizaciones.Rows.Clear()
    End Sub

End Class
