Imports clsGARLERA7N
Partial Public Class ucCancelarVentas
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Index of the sales grid column holding the cancelled flag, read before a sale is cancelled.
    ''' It must follow the grid's column order.
    ''' </summary>
    Private Const gv_Cancelada As Integer = 20


    Public WriteOnly Property Servidor() As String
        Set(ByVal vNewValue As String)
            pServidor = vNewValue
        End Set
    End Property

    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal vNewValue As String)
            pBaseDeDatos = vNewValue
        End Set
    End Property

    Public Property DGyCP() As DataSet
        Get
            Return pDGyCP
        End Get
        Set(ByVal vNewValue As DataSet)
            pDGyCP = vNewValue
        End Set
    End Property

    Public WriteOnly Property Almacen() As Integer
        Set(ByVal vNewValue As Integer)
            pAlmacen = vNewValue
        End Set
    End Property

    Public WriteOnly Property Usuario() As String
        Set(ByVal vNewValue As String)
            pUsuario = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Switches between national currency (combo hidden, rate fixed at 1) and a foreign currency
    ''' picked in cmbMoneda, whose rate comes from the rate history.
    ''' </summary>
    Private Sub chbMonedaNacional_CheckedChanged(sender As Object, e As EventArgs) Handles chbMonedaNacional.CheckedChanged
        If chbMonedaNacional.Checked Then
            cmbMoneda.Enabled = False
            cmbMoneda.Visible = False
            cmbMoneda.SelectedIndex = -1 ' para que cuando desmarque, el indice este en el 0
            tbMonedaNacional.Visible = True

            ' National currency needs no conversion, so the rate is exactly 1.
            pMonSel = pMON
            pTdCSel = 1

        Else
            cmbMoneda.Enabled = True
            cmbMoneda.Visible = True
            If cmbMoneda.Items.Count > 0 Then cmbMoneda.SelectedIndex = 0
            tbMonedaNacional.Visible = False

            If cmbMoneda.Items.Count > 0 Then
                Dim objHisMon As New clsALVIVIO.clsMantHistoricoMonedas
                Dim RsHisMon As OleDb.OleDbDataReader = Nothing

                ' Looks up the rate record for the currency now selected in the combo, which is
                ' the first item because the index was just set to 0.
                RsHisMon = objHisMon.TipoDeCambioPorMoneda(pBaseDeDatos, pServidor, cmbMoneda.SelectedValue)

                ' With no rows, pMonSel and pTdCSel keep whatever values they held before this
                ' call.
                If RsHisMon.HasRows Then

                    RsHisMon.Read()

                    Dim pFecha As Object = RsHisMon.Item("Fecha")
                    Dim pHora As Object = RsHisMon.Item("Hora")
                    Dim ValCompra As Decimal = RsHisMon.Item("ValorDeCompra")
                    Dim ValVenta As Decimal = RsHisMon.Item("ValorDeVenta")
                    Dim ValProm As Decimal = RsHisMon.Item("ValorPromedio")

                    pMonSel = RsHisMon.Item("Moneda").ToString.Trim
                    ' The flags are checked in order UsarVC, UsarVV, UsarVP, and the first true
                    ' one wins. For example, with ValorDeCompra 17.50, ValorDeVenta 18.20 and only
                    ' UsarVV true, pTdCSel becomes 18.20. If no flag is true, pTdCSel is left
                    ' unchanged.
                    If RsHisMon.Item("UsarVC") Then
                        pTdCSel = RsHisMon.Item("ValorDeCompra")
                    ElseIf RsHisMon.Item("UsarVV") Then
                        pTdCSel = RsHisMon.Item("ValorDeVenta")
                    ElseIf RsHisMon.Item("UsarVP") Then
                        pTdCSel = RsHisMon.Item("ValorPromedio")
                    End If

                End If
                RsHisMon.Close()

            Else
                ' An empty combo offers no foreign currency, so the national currency with rate 1
                ' is used.
                pMonSel = pMON
                pTdCSel = 1
            End If
        End If

    End Sub

    ''' <summary>
    ''' Sends a click to an action by column index, so inserting or reordering sales grid columns
    ''' changes which action runs. Column 0 holds the sale id, 8 the currency, 12 the client id and
    ''' 13 the client name.
    ''' </summary>
    Private Sub dgvVentas_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvVentas.CellClick
        ' Header clicks give index -1 and would fail when the grid is indexed, so they are
        ' ignored.
        If e.ColumnIndex < 0 Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub

        Select Case e.ColumnIndex

            ' Columns 3 and 21 load the sale's items. The payments are refreshed only if dgvPagos
            ' already has rows, and then the sale's currency is copied first so VerAbonos sees it.
            Case 3, 21 'Detalle de artículos
                ConsultarArticulos()
                If Not dgvPagos.Rows.Count > 0 Then Exit Select

                tbMonedaVenta.Text = dgvVentas(8, e.RowIndex).Value
                VerAbonos()

            ' The payments button always copies the currency from column 8 before loading the
            ' scheduled payments.
            Case 22  'Boton de pagos
                tbMonedaVenta.Text = dgvVentas(8, e.RowIndex).Value
                VerAbonos()


            Case 10  'Metodo de pago
                ConsultarMetodoDePago()

            Case 11
                Dim IdVentaE As Integer = dgvVentas(0, e.RowIndex).Value
                MostrarFormasDePago(IdVentaE, 0)

            Case 12
                ' A blank or non-numeric client cell means the sale has no client to open, so
                ' nothing happens.
                If Not IsNumeric(dgvVentas(12, e.RowIndex).Value) Then Exit Select
                Dim IdCliente As Integer = dgvVentas(12, e.RowIndex).Value
                Dim Nombre As String = dgvVentas(13, e.RowIndex).Value.ToString.Trim
                ConsultarCliente(IdCliente, Nombre)

            ' These columns are plain data and ignore clicks.
            Case 13, 14, 15, 16, 19, 20
                Exit Select

            Case 17, 18
                ConsultarFactura()
            Case 23
                ' The cancelled flag is read from column gv_Cancelada. A sale already marked
                ' cancelled only shows a notice, so CancelarVenta runs only for sales not yet
                ' cancelled.
                Dim esCancelada As Boolean = dgvVentas(gv_Cancelada, e.RowIndex).Value
                Dim IdVentaE As Integer = dgvVentas(0, e.RowIndex).Value
                If esCancelada Then
                    MsgBox("El registro ya esta cancelado.", MsgBoxStyle.Information, "REGISTRO CANCELADO")
                Else
                    CancelarVenta(IdVentaE)
                End If
        End Select

    End Sub


    ''' <summary>
    ''' Only column 3 of the items grid responds, and it opens the product.
    ''' </summary>
    Private Sub dgvArticulos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvArticulos.CellClick
        If e.ColumnIndex < 0 Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub

        Select Case e.ColumnIndex
            Case 3
                ' The grid is disabled while ConsultarProducto runs, so no further clicks on it
                ' are taken until the call returns.
                dgvArticulos.Enabled = False
                ConsultarProducto()
                dgvArticulos.Enabled = True
        End Select

    End Sub

    ''' <summary>
    ''' Column 1 of the payments grid opens the payments recorded for a scheduled installment.
    ''' </summary>
    Private Sub dgvPagos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPagos.CellClick
        If e.ColumnIndex < 0 Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub

        Select Case e.ColumnIndex
            Case 1
                ' Zero means the installment is still unpaid, so a warning is shown instead of an
                ' empty query.
                If dgvPagos(9, e.RowIndex).Value > 0 Then ' Numero de Pago es mayor a cero
                    dgvPagos.Enabled = False
                    ConsultarPagos()
                    dgvPagos.Enabled = True
                Else
                    MsgBox("El abono calendarizado aún no tiene pagos registrados.", MsgBoxStyle.Exclamation, "ABONO SIN PAGOS")
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Chooses a pair of position fields by the sender's Name, so each grid's Name must match one
    ''' of the three strings exactly. Senders with other names change nothing.
    ''' </summary>
    Private Sub dgvVentas_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvVentas.CellEnter, dgvArticulos.CellEnter, dgvPagos.CellEnter
        Select Case sender.name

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

End Class
