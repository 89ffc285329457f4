' Implements the properties and grid event handlers of the ucCancelarVentas user control.
' Write-only properties store the server, database, warehouse and user in private fields. The
' server and database fields are later passed to the exchange-rate lookup that runs when the
' national-currency box is unchecked. Clicks on the sales, items and payments grids are routed by
' column index to query and cancel methods of the same class, and CellEnter records the last cell
' entered in each grid. The search button runs BuscarInformacion and then saves the current filter
' values with SaveSetting.
Imports System.Data.OleDb
Imports clsProcGenerales
Imports clsAVI7N

Partial Public Class ucCancelarVentas
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Stored in pServidor and passed with pBaseDeDatos to TipoDeCambioPorMoneda, so both must be
    ''' set before the national-currency box is unchecked while currencies are listed.
    ''' </summary>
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

    ''' <summary>
    ''' Returns and stores the DataSet reference held in pDGyCP, with no copying in either
    ''' direction.
    ''' </summary>
    Public Property DGyCP As DataSet
        Get
            Return pDGyCP
        End Get
        Set(value As DataSet)
            pDGyCP = value
        End Set
    End Property

    Public WriteOnly Property Almacen As Integer
        Set(value As Integer)
            pAlmacen = value
        End Set
    End Property

    Public WriteOnly Property Usuario As String
        Set(value As String)
            pUsuario = value
        End Set
    End Property

#Region "GRID DE VENTAS"
    ''' <summary>
    ''' Checked means national currency pMON at rate 1. Unchecked selects the first listed currency
    ''' and loads its rate into pTdCSel.
    ''' </summary>
    Private Sub chbMonedaNacional_CheckedChanged(sender As Object, e As EventArgs) Handles chbMonedaNacional.CheckedChanged
        Dim mOB_DS As OleDbDataReader = Nothing
        Dim mHMnd As clsMantHistoricoMonedas
        If chbMonedaNacional.Checked = True Then
            Me.cmbMoneda.Enabled = False
            Me.cmbMoneda.Visible = False
            ' Index -1 clears the selection, so btnBuscar later saves a Nothing currency while
            ' this box is checked.
            Me.cmbMoneda.SelectedIndex = -1
            Me.tbMonedaNacional.Visible = True
            pMonSel = Me.pMON
            pTdCSel = 1
        Else
            Me.cmbMoneda.Enabled = True
            Me.cmbMoneda.Visible = True
            ' Guarded because setting index 0 on an empty combo would throw.
            If cmbMoneda.Items.Count > 0 Then Me.cmbMoneda.SelectedIndex = 0
            Me.tbMonedaNacional.Visible = False
            If cmbMoneda.Items.Count > 0 Then
                mHMnd = New clsMantHistoricoMonedas
                ' Looks up the currency selected on the line above, which is always item 0 at this
                ' point.
                mOB_DS = mHMnd.TipoDeCambioPorMoneda(Me.pBaseDeDatos, Me.pServidor, Me.cmbMoneda.SelectedValue)
                ' With no rows, pMonSel and pTdCSel keep whatever values they had before.
                If mOB_DS.HasRows Then
                    mOB_DS.Read()
                    Dim mFecha As Object = mOB_DS.Item("Fecha")
                    Dim mHora As Object = mOB_DS.Item("Hora")
                    Dim mValorDeCompra As Decimal = mOB_DS.Item("ValorDeCompra")
                    Dim mValorDeVenta As Decimal = mOB_DS.Item("ValorDeVenta")
                    Dim mValorPromedio As Decimal = mOB_DS.Item("ValorPromedio")
                    pMonSel = mOB_DS.Item("Moneda").ToString.Trim
                    ' The flags are tested in order UsarVC, UsarVV, UsarVP and the first true one
                    ' wins. For example, UsarVC false and UsarVV true picks ValorDeVenta. If all
                    ' three are false, pTdCSel is left unchanged.
                    If mOB_DS.Item("UsarVC") Then
                        pTdCSel = mOB_DS.Item("ValorDeCompra")
                    ElseIf mOB_DS.Item("UsarVV") Then
                        pTdCSel = mOB_DS.Item("ValorDeVenta")
                    ElseIf mOB_DS.Item("UsarVP") Then
                        pTdCSel = mOB_DS.Item("ValorPromedio")
                    End If
                End If
                mOB_DS.Close()
            Else
                pMonSel = Me.pMON
                pTdCSel = 1
            End If
        End If
    End Sub

    Private Sub dgvVentas_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvVentas.CellClick
        ' Header clicks report index -1, so they are filtered out before the column dispatch.
        If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 Then
            Dim mIdVta As Integer
            Select Case e.ColumnIndex
                Case 10 : Me.ConsultarMetodoDePago()
                Case 11
                    ' Column 0 holds the sale identifier, which is also read by case 23.
                    mIdVta = dgvVentas.Item(0, e.RowIndex).Value
                    Me.MostrarFormasDePago(mIdVta, 0)
                Case 12
                    Dim mCliente As Integer
                    Dim mCTE_N As String
                    ' The client lookup runs only when column 12 is numeric. Column 13 supplies
                    ' the name passed with it.
                    If IsNumeric(dgvVentas.Item(12, e.RowIndex).Value) Then
                        mCliente = dgvVentas.Item(12, e.RowIndex).Value
                        mCTE_N = dgvVentas.Item(13, e.RowIndex).Value.ToString.Trim
                        Me.ConsultarCliente(mCliente, mCTE_N)
                    End If
                Case 17, 18
                    Me.ConsultarFactura()
                Case 3, 21
                    Me.ConsultarArticulos()
                    ' Abonos refresh only when the payments grid has rows after
                    ' ConsultarArticulos. Case 22 refreshes without this check.
                    If dgvPagos.Rows.Count > 0 Then
                        tbMonedaVenta.Text = dgvVentas.Item(8, e.RowIndex).Value
                        VerAbonos()
                    End If
                Case 22
                    tbMonedaVenta.Text = dgvVentas.Item(8, e.RowIndex).Value
                    VerAbonos()
                Case 23
                    ' CInt throws if column 0 is empty or not numeric.
                    Dim mIDDocumento As Integer = CInt(dgvVentas.Item(0, e.RowIndex).Value)
                    Me.CancelarVenta(mIDDocumento)
            End Select
        End If

    End Sub
#End Region

#Region "GRID DE ARTICULOS - PRODUCTOS"
    Private Sub dgvArticulos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvArticulos.CellClick
        If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 Then
            Select Case e.ColumnIndex
                Case 3
                    ' Disabled while ConsultarProducto runs so the grid accepts no more clicks
                    ' until it returns.
                    Me.dgvArticulos.Enabled = False
                    Me.ConsultarProducto()
                    Me.dgvArticulos.Enabled = True
            End Select
        End If
    End Sub
#End Region

#Region "GRID DE PAGOS"
    Private Sub dgvPagos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPagos.CellClick
        If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 Then
            Select Case e.ColumnIndex
                Case 1
                    ' Column 9 is compared numerically with zero. A value of 0 shows the "no
                    ' payments" warning instead of opening ConsultarPagos.
                    If (dgvPagos.Item(9, e.RowIndex).Value > 0) Then
                        Me.dgvPagos.Enabled = False
                        Me.ConsultarPagos()
                        Me.dgvPagos.Enabled = True
                    Else
                        MsgBox("El abono calendarizado aún no tiene pagos registrados.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ABONO SIN PAGOS")
                    End If
            End Select
        End If
    End Sub
#End Region

#Region "GRIDs DE ABONOS"
    ''' <summary>
    ''' Shared by all three grids and routed by the sender's Name, so renaming a grid would silently
    ''' stop its tracking.
    ''' </summary>
    Private Sub dgvVentas_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvVentas.CellEnter, dgvArticulos.CellEnter, dgvPagos.CellEnter
        Dim sUserControlName = sender.name
        Select Case sUserControlName
            Case "dgvVentas"
                ColumnaV = e.ColumnIndex
                RenglonV = e.RowIndex
            Case "dgvArticulos"
                ColumnaA = e.ColumnIndex
                RenglonA = e.RowIndex
            Case "dgvPagos"
                ColumnaP = e.ColumnIndex
                RenglonP = e.RowIndex
        End Select
    End Sub
#End Region

#Region "PROCEDIMIENTOS ACTIVOS Y FUNCIONES"
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        Dim mTipoAlmacen As String = ""
        Dim mAlmacen As Integer = 0
        Dim mCTE_N As Integer = 0
        Dim mIncFechas As Boolean = False
        Dim mFechaDesde As Object = ""
        Dim mFechaHasta As Object = ""
        Dim mCaja As Integer = 0
        Dim mFact As Object = Nothing
        Dim mInc_LNL_o_T As Boolean = False
        Dim mMND As Object = Nothing

        ' Runs before the filter values are read, so the saved settings reflect control state
        ' after the search.
        Me.BuscarInformacion()

        ' Each check can overwrite an earlier one. If no radio button is checked, an empty string
        ' is saved.
        If rbtnLocal.Checked Then mTipoAlmacen = "L"
        If rbtnOtro.Checked Then mTipoAlmacen = "O"
        If rbtnTodos.Checked Then mTipoAlmacen = "T"
        If Me.cmbAlmacenes.SelectedIndex >= 0 Then mAlmacen = Me.cmbAlmacenes.SelectedValue
        ' Non-numeric text leaves 0. For example, "125" gives 125 and "abc" gives 0.
        If IsNumeric(tbCliente.Text) Then mCTE_N = tbCliente.Text
        If chbIncluirFechas.Checked Then mIncFechas = True
        ' When the date filter is off, both dates are saved as empty strings.
        If mIncFechas Then
            mFechaDesde = Format(Me.dtpFechaDesde.Value, "yyyy-MM-dd")
            mFechaHasta = Format(Me.dtpFechaHasta.Value, "yyyy-MM-dd")
        End If
        If chbSeleccionarCaja.Checked Then
            If Me.cmbCajas.SelectedIndex >= 0 Then
                mCaja = Me.cmbCajas.SelectedValue
            End If
        End If
        If cmbFacturadas.SelectedIndex >= 0 Then
            If cmbFacturadas.Text = "Si" Then mFact = "S"
            If cmbFacturadas.Text = "No" Then mFact = "N"
            If cmbFacturadas.Text = "Todo" Then mFact = "T"
        End If
        If chbMonedaNacional.Checked Then
            mInc_LNL_o_T = True
        End If
        mMND = Me.cmbMoneda.SelectedValue

        ' The values are stored under application AVI7, section RIV. Any exception is ignored, so
        ' a failed save never undoes or interrupts the search already run.
        Try
            SaveSetting("AVI7", "RIV", "TpoAlm", mTipoAlmacen)
            SaveSetting("AVI7", "RIV", "ALM", mAlmacen)
            SaveSetting("AVI7", "RIV", "CLI", mCTE_N)
            SaveSetting("AVI7", "RIV", "IncFec", mIncFechas)
            SaveSetting("AVI7", "RIV", "FecDsd", mFechaDesde)
            SaveSetting("AVI7", "RIV", "FecHst", mFechaHasta)
            SaveSetting("AVI7", "RIV", "CJA", mCaja)
            SaveSetting("AVI7", "RIV", "FAC", mFact)
            SaveSetting("AVI7", "RIV", "MonNac", mInc_LNL_o_T)
            SaveSetting("AVI7", "RIV", "Moneda", mMND)

        Catch ex As Exception

        End Try

    End Sub
#End Region

End Class
