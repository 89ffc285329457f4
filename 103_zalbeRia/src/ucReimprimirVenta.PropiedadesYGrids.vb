' Holds the settings, grid click handlers and currency selection for a user control that looks up
' past sales. Write-only properties store the server, database, warehouse and user in private
' fields for the control's other routines. Clicks on the sales, articles and payments grids are
' routed by column index to consultation and reprint routines. The currency checkbox sets the
' currency and exchange rate fields, reading the rate from the currency history. A shared
' CellEnter handler records the last cell entered in each grid for arrow-key navigation.
Imports System.Data.OleDb
Partial Public Class ucReimprimirVenta
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Servidor and BaseDeDatos must be set before the currency checkbox is cleared, because both
    ''' fields are passed to the exchange-rate lookup.
    ''' </summary>
    WriteOnly Property Servidor() As String
        Set(ByVal value As String)
            pServidor = value
        End Set
    End Property
    WriteOnly Property BaseDeDatos() As String
        Set(ByVal value As String)
            pBaseDeDatos = value
        End Set
    End Property
    ''' <summary>
    ''' DGyCP is the only property that can also be read; it hands back the dataset held in pDGyCP.
    ''' </summary>
    Public Property DGyCP() As DataSet
        Get
            Return pDGyCP
        End Get
        Set(ByVal value As DataSet)
            pDGyCP = value
        End Set
    End Property
    WriteOnly Property Almacen() As Integer
        Set(ByVal value As Integer)
            pAlmacen = value
        End Set
    End Property
    WriteOnly Property Usuario() As String
        Set(ByVal value As String)
            pUsuario = value
        End Set
    End Property
    ''' <summary>
    ''' Checked means national currency: pMonSel becomes pMON with a rate of 1. Unchecked selects
    ''' the first listed currency and loads its rate from the history.
    ''' </summary>
    Private Sub chbMonedaNacional_CheckedChanged(sender As Object, e As EventArgs) Handles chbMonedaNacional.CheckedChanged
        If chbMonedaNacional.Checked = True Then
            cmbMoneda.Enabled = False
            cmbMoneda.Visible = False
            ' An index of -1 clears the selection so no foreign currency stays chosen while
            ' hidden.
            cmbMoneda.SelectedIndex = -1
            tbMonedaNacional.Visible = True
            pMonSel = pMON
            pTdCSel = 1
        Else
            cmbMoneda.Enabled = True
            cmbMoneda.Visible = True
            ' Selecting index 0 first makes SelectedValue the first currency for the lookup below.
            If cmbMoneda.Items.Count > 0 Then cmbMoneda.SelectedIndex = 0
            tbMonedaNacional.Visible = False
            If cmbMoneda.Items.Count > 0 Then
                Dim hist As New clsALVIVIO.clsMantHistoricoMonedas
                Dim drHist As OleDbDataReader = Nothing
                drHist = hist.TipoDeCambioPorMoneda(pBaseDeDatos, pServidor, cmbMoneda.SelectedValue)
                ' With no history rows, pMonSel and pTdCSel keep their previous values; otherwise
                ' only the first row is read.
                If drHist.HasRows = True Then
                    drHist.Read()
                    Dim Fecha As Object = drHist.Item("Fecha")
                    Dim Hora As Object = drHist.Item("Hora")
                    Dim VC As Decimal = drHist.Item("ValorDeCompra")
                    Dim VV As Decimal = drHist.Item("ValorDeVenta")
                    Dim VP As Decimal = drHist.Item("ValorPromedio")
                    pMonSel = drHist.Item("Moneda").ToString.Trim
                    ' The flags are tested in order, so the first true one decides: if UsarVV and
                    ' UsarVP are both true, ValorDeVenta is used. If none is true, pTdCSel is left
                    ' as it was while pMonSel still changes.
                    If CBool(drHist.Item("UsarVC")) = True Then
                        pTdCSel = drHist.Item("ValorDeCompra")
                    ElseIf CBool(drHist.Item("UsarVV")) = True Then
                        pTdCSel = drHist.Item("ValorDeVenta")
                    ElseIf CBool(drHist.Item("UsarVP")) = True Then
                        pTdCSel = drHist.Item("ValorPromedio")
                    End If
                End If
                ' The reader is closed whether or not it returned rows.
                drHist.Close()
            Else
                ' With an empty currency list, the code falls back to national currency at rate 1.
                pMonSel = pMON
                pTdCSel = 1
            End If
        End If
    End Sub

    Private Sub dgvVentas_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvVentas.CellClick
        ' Header clicks report an index of -1 and are ignored.
        If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 Then
            Select Case e.ColumnIndex
                ' Clicks on these columns do nothing.
                Case 13, 14, 15, 16, 19, 20, 24
                Case 10 'Metodo de Pago
                    ConsultarMetodoDePago()
                Case 11 'Forma de Pago
                    Dim IdVenta As Integer = dgvVentas.Item(0, e.RowIndex).Value
                    MostrarFormasDePago(IdVenta, 0)
                Case 12 'IdCliente
                    ' The IsNumeric check keeps a blank or text client cell from failing the
                    ' Integer conversion.
                    If IsNumeric(dgvVentas.Item(12, e.RowIndex).Value) Then
                        Dim IdCliente As Integer = dgvVentas.Item(12, e.RowIndex).Value
                        Dim Cliente As String = dgvVentas.Item(13, e.RowIndex).Value.ToString.Trim
                        ConsultarCliente(IdCliente, Cliente)
                    End If
                Case 17, 18 'Serie, Numero de Factura
                    ConsultarFactura()
                Case 3, 21
                    ConsultarArticulos()
                    ' The sale's currency in column 8 is copied and payments shown only if the
                    ' payments grid has rows after the articles load.
                    If dgvPagos.Rows.Count > 0 Then
                        tbMonedaVenta.Text = dgvVentas.Item(8, e.RowIndex).Value
                        VerAbonos()
                    End If
                Case 22 'Ticket
                    Dim IdVenta As Integer = dgvVentas.Item(0, e.RowIndex).Value
                    ReimprimirTicket(IdVenta)
                Case 23 'Nota
                    Dim IdVenta As Integer = dgvVentas.Item(0, e.RowIndex).Value
                    ' A return id of 0 is passed with the sale id.
                    Dim IdDevo As Integer = 0
                    ReimprimirNota(IdVenta, IdDevo)
                Case 25 'Ver Abonos
                    tbMonedaVenta.Text = dgvVentas.Item(8, e.RowIndex).Value
                    VerAbonos()
            End Select
        End If
    End Sub

    Private Sub dgvArticulos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvArticulos.CellClick
        If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 Then
            Select Case e.ColumnIndex
                Case 3
                    ' The grid is disabled while the product is consulted so further clicks are
                    ' not handled mid-call.
                    dgvArticulos.Enabled = False
                    ConsultarProducto()
                    dgvArticulos.Enabled = True
            End Select
        End If
    End Sub

    Private Sub dgvPagos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPagos.CellClick
        If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 Then
            Select Case e.ColumnIndex
                Case 1
                    ' Column 9 must be above zero before payments are consulted; otherwise the
                    ' user is warned that the scheduled payment has none.
                    If dgvPagos.Item(9, e.RowIndex).Value > 0 Then
                        dgvPagos.Enabled = False
                        ConsultarPagos()
                        dgvPagos.Enabled = True
                    Else
                        MsgBox("El abono calendarizado aún no tiene pagos registrados.", vbExclamation, "ABONO SIN PAGOS")
                    End If
            End Select
        End If
    End Sub

    '   APARTIR DE AQUI ESTAN LAS RUTINAS PARA MOVERSE A TRAVEZ DE LAS TABLAS CON
    '       LAS FLECHAS DIRECCIONALES DEL TECLADO.

    '   VARIABLES PARA USAR LAS FLECHAS DIRECCIONALES EN LAS GRIDS.

    Private Sub dgvVentas_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvVentas.CellEnter, dgvPagos.CellEnter, dgvArticulos.CellEnter
        ' One handler serves all three grids and tells them apart by the sender's Name at run
        ' time, so renaming a grid stops its position from being recorded.
        Dim sd As Object = sender.name
        If sd = "dgvVentas" Then
            ColumnaV = e.ColumnIndex
            RenglonV = e.RowIndex
        ElseIf sd = "dgvArticulos" Then
            ColumnaA = e.ColumnIndex
            RenglonA = e.RowIndex
        ElseIf sd = "dgvPagos" Then
            ColumnaP = e.ColumnIndex
            RenglonP = e.RowIndex
        End If
    End Sub

    ' Fin de flechas.

End Class
