Public Class ucBuscarPedido
    ''' <summary>
    ''' Raised when a selection ends, whether by the accept button or a grid double-click; when the
    ''' grid has no rows the arguments passed are Nothing, so handlers must check them before
    ''' reading ErrorNumber or Message.
    ''' </summary>
    Public Event SeleccionTerminada(ByVal Sender As Object, ByVal e As SeleccionTerminadaEventArgs)
    ''' <summary>
    ''' pServidor and pBaseDeDatos are passed to every search, so the host must set both before the
    ''' first search; pRegistro and pFecha are set only when a row is accepted.
    ''' </summary>
    Private pServidor, pBaseDeDatos, pRegistro As String, pFecha As Date
    Private ArrVendedor(), ArrCliente() As Integer
    Private cVendedor As String = "", cCliente As String = ""
    Private ClicEnAceptar As Boolean = False
    ''' <summary>
    ''' RowActual follows the grid's RowEnter and is the row read on accept, so it keeps its last
    ''' value after the grid is rebound.
    ''' </summary>
    Private ColActual As Integer = 0, RowActual As Integer = 0

    ''' <summary>
    ''' Column ordinals into the result of BuscarPedidos; the query's field order must stay id,
    ''' warehouse, quote, date, amount, client and name, seller and name, or the hidden, formatted
    ''' and accepted columns will shift.
    ''' </summary>
    Private Const gc_Id As Integer = 0
    Private Const gc_Almacen As Integer = 1
    Private Const gc_Cotizacion As Integer = 2
    Private Const gc_Fecha As Integer = 3
    Private Const gc_Valor As Integer = 4
    Private Const gc_Cliente As Integer = 5
    Private Const gc_ClienteNombre As Integer = 6
    Private Const gc_Vendedor As Integer = 7
    Private Const gc_VendedorNombre As Integer = 8
    Private Const gc_Columnas As Integer = 9

    Private oMantPedidos As New clsAVI7N.clsMantPedidos
    Private oProcGenerales As New clsProcGenerales.clsProcGenerales
    Private oConsGenerica As New clsAVI7N.clsAccesarBdD
    Private oMantVendedores As New clsAVI7N.clsMantVendedores
    Private oMantClientes As New clsAVI7N.clsMantClientes

    Public WriteOnly Property Servidor() As String
        Set(value As String)
            pServidor = value
        End Set
    End Property

    Public WriteOnly Property BaseDeDatos() As String
        Set(value As String)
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

    ''' <summary>
    ''' Each choice button also handles being unchecked, so switching between choices runs two
    ''' handlers, and the group left showing is whatever the last handler to run set.
    ''' </summary>
    Private Sub rbtnVendedor_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnVendedor.CheckedChanged
        If rbtnVendedor.Checked = True Then
            rbtnVendedor.BackColor = Color.Green
            gbClienteVendedor.Enabled = True
            gbClienteVendedor.Visible = True
            gbFechas.Enabled = False
            gbFechas.Visible = False
        Else
            ' The unchecked branch assumes the date group is the other choice, although the client
            ' choice shares the same text box.
            rbtnVendedor.BackColor = Color.OrangeRed
            gbClienteVendedor.Enabled = False
            gbClienteVendedor.Visible = False
            gbFechas.Enabled = True
            gbFechas.Visible = True
        End If
    End Sub

    Private Sub rbtnCliente_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnCliente.CheckedChanged
        If rbtnCliente.Checked = True Then
            rbtnCliente.BackColor = Color.Green
            gbClienteVendedor.Enabled = True
            gbClienteVendedor.Visible = True
            gbFechas.Enabled = False
            gbFechas.Visible = False
        Else
            rbtnCliente.BackColor = Color.OrangeRed
            gbClienteVendedor.Enabled = False
            gbClienteVendedor.Visible = False
            gbFechas.Enabled = True
            gbFechas.Visible = True
        End If
    End Sub

    Private Sub rbtnFechas_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnFechas.CheckedChanged
        If rbtnFechas.Checked = True Then
            rbtnFechas.BackColor = Color.Green
            gbClienteVendedor.Enabled = False
            gbClienteVendedor.Visible = False
            gbFechas.Enabled = True
            gbFechas.Visible = True
        Else
            rbtnFechas.BackColor = Color.OrangeRed
            gbClienteVendedor.Enabled = True
            gbClienteVendedor.Visible = True
            gbFechas.Enabled = False
            gbFechas.Visible = False
        End If
    End Sub

    Private Sub dgvPedidos_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPedidos.CellEnter
        ColActual = e.ColumnIndex
    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        btnBuscarClick()
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        btnAceptarClick()
    End Sub

    ''' <summary>
    ''' Works late-bound on sender and swallows any error, so only the colour and select-all are
    ''' attempted.
    ''' </summary>
    Private Sub tbVC_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbVC.GotFocus
        Try
            sender.backcolor = Color.Yellow
            sender.selectall()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Puts the cursor in the search text box as soon as the control loads.
    ''' </summary>
    Private Sub ucBuscarCotizacion_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        tbVC.Focus()
    End Sub

    Private Sub tbVC_LostFocus(sender As Object, e As EventArgs) Handles tbVC.LostFocus
        Try
            sender.backcolor = SystemColors.Control
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dgvPedidos_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPedidos.RowEnter
        RowActual = e.RowIndex
    End Sub

    ''' <summary>
    ''' The grid cell values are assigned straight to a String and a Date, so the id cell must
    ''' convert to text and the date cell to a Date.
    ''' </summary>
    Private Sub btnAceptarClick()
        Dim eventoArgs As SeleccionTerminadaEventArgs = Nothing
        ClicEnAceptar = True
        If dgvPedidos.Rows.Count > 0 Then
            pRegistro = dgvPedidos.Item(gc_Id, RowActual).Value
            pFecha = dgvPedidos.Item(gc_Fecha, RowActual).Value
            ' Changes the hidden marker from its initial "S" to "A" to record that a row was
            ' accepted.
            tbSalir.Text = "A"
            eventoArgs = New SeleccionTerminadaEventArgs With {.ErrorNumber = SeleccionTerminadaEstatus.SeleccionRealizada, .Message = "Registro seleccionado."}
        End If
        RaiseEvent SeleccionTerminada(Me, eventoArgs)
    End Sub

    ''' <summary>
    ''' Only one of cVC (client) and cFd (seller) gets the trimmed text; the other is an empty
    ''' string, and the dates stay Nothing unless the date choice is checked, so BuscarPedidos
    ''' receives a single criterion. With no choice checked all four stay Nothing.
    ''' </summary>
    Private Sub btnBuscarClick()
        Dim oDS As New DataSet
        Dim cursor As System.Data.OleDb.OleDbDataReader
        Dim cVC As String = Nothing, cFd As String = Nothing
        Dim dFi As Object = Nothing, dFf As Object = Nothing

        If rbtnCliente.Checked = True Then
            cVC = tbVC.Text.Trim
            cFd = ""
            dFi = Nothing : dFf = Nothing
        ElseIf rbtnVendedor.Checked = True Then
            cVC = ""
            cFd = tbVC.Text.Trim
            dFi = Nothing : dFf = Nothing
        ElseIf rbtnFechas.Checked = True Then
            cVC = ""
            cFd = ""
            dFi = dtpFechaDesde.Value
            dFf = dtpFechaHasta.Value
        End If
        ' Unbinding first leaves the grid empty when the new search returns no rows, instead of
        ' showing the previous results.
        dgvPedidos.DataSource = Nothing
        cursor = oMantPedidos.BuscarPedidos(pBaseDeDatos, pServidor, cVC, cFd, dFi, dFf)
        If cursor.HasRows Then
            ' The reader is loaded into a new table and bound, and only then are columns styled by
            ' ordinal, because the columns exist only after binding.
            oDS.Tables.Add("Pedidos")
            oDS.Tables("Pedidos").Load(cursor)
            dgvPedidos.DataSource = oDS.Tables("Pedidos")

            dgvPedidos.Columns(gc_Id).Visible = False
            dgvPedidos.Columns(gc_Fecha).DefaultCellStyle.Format = "yyyy-MM-dd"
            dgvPedidos.Columns(gc_Valor).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' "c" formats the amount as currency using the current culture, for example 1500 shows
            ' with the local currency symbol and decimals.
            dgvPedidos.Columns(gc_Valor).DefaultCellStyle.Format = "c"
        End If
        cursor.Close()
    End Sub

    Private Sub dgvPedidos_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPedidos.CellDoubleClick
        ' Skips the accept path on an empty grid, so a double-click never raises the event with
        ' Nothing arguments.
        If dgvPedidos.Rows.Count > 0 Then
            btnAceptarClick()
        End If
    End Sub

    Public Sub InicializarControl()
        ' Checking the client choice runs the choice handlers, which show the text-box group and
        ' hide the date group.
        rbtnCliente.Checked = True
        rbtnVendedor.Checked = False
        rbtnFechas.Checked = False
        tbVC.Text = ""
        dtpFechaDesde.Value = Now
        dtpFechaHasta.Value = Now
        dgvPedidos.DataSource = Nothing
        ' Rows.Clear runs after the data source is removed, since rows cannot be cleared while the
        ' grid is bound.
        dgvPedidos.Rows.Clear()
    End Sub

End Class
