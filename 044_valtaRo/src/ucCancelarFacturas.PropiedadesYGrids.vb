Imports valtaRo.modPrincipal
Imports clsAVI7N.clsProcGenerales
Imports clsALVIVIO.clsMantHistoricoMonedas

Partial Public Class ucCancelarFacturas
    Inherits UserControl

#Region "Declaraciones"

#End Region

#Region "Variables"

    'Conexiones
    Public WriteOnly Property Servidor As String
        Set(value As String)
            ' The connection values are write-only and only stored; the exchange-rate lookup in
            ' chbMonedaNacional_CheckedChanged reads pServidor and pBaseDeDatos, so both must be
            ' set before the currency check box is used.
            pServidor = value
        End Set
    End Property

    Public WriteOnly Property BaseDeDatos As String
        Set(value As String)
            pBaseDeDatos = value
        End Set
    End Property

    ''' <summary>
    ''' Unlike the other settings, this DataSet can be read back, and the getter returns the same
    ''' object that was assigned.
    ''' </summary>
    Public Property DGyCP As DataSet
        Get
            Return pDGyCP
        End Get
        Set(value As DataSet)
            pDGyCP = value
        End Set
    End Property

    ''' <summary>
    ''' pAlmacen is the warehouse that rbtnLocal forces into cmbAlmacenes and that rbtnOtro uses as
    ''' the default when nothing is selected.
    ''' </summary>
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

#End Region

#Region "Sub y Funciones"

    Private Sub chbSeleccionarCaja_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbSeleccionarCaja.CheckedChanged

        ' Checking the box selects the first cash register so a filter value exists at once;
        ' unchecking it sets the index to -1, which leaves no register chosen.
        If chbSeleccionarCaja.Checked = True Then
            cmbCajas.Enabled = True
            cmbCajas.SelectedIndex = 0
        Else
            cmbCajas.Enabled = False
            cmbCajas.SelectedIndex = -1
        End If

    End Sub

    Private Sub chbMonedaNacional_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbMonedaNacional.CheckedChanged

        Dim objCMonedas As clsALVIVIO.clsMantHistoricoMonedas

        ' With national currency, pMonSel becomes pMON and the exchange rate pTdCSel is fixed at
        ' 1, so amounts are taken as they are.
        If chbMonedaNacional.Checked = True Then
            cmbMoneda.Enabled = False
            cmbMoneda.Visible = False
            cmbMoneda.SelectedIndex = -1
            tbMonedaNacional.Visible = True

            pMonSel = pMON
            pTdCSel = 1

        Else
            cmbMoneda.Enabled = True
            cmbMoneda.Visible = True
            ' The first currency is selected before the query, so cmbMoneda.SelectedValue below is
            ' that first item's value.
            If cmbMoneda.Items.Count > 0 Then cmbMoneda.SelectedIndex = 0
            tbMonedaNacional.Visible = False

            ' When the list has currencies, the rate comes from the database. With an empty list
            ' the selection falls back to national currency with rate 1.
            If cmbMoneda.Items.Count > 0 Then

                objCMonedas = New clsALVIVIO.clsMantHistoricoMonedas
                Dim drTdC As OleDb.OleDbDataReader
                drTdC = Nothing
                drTdC = objCMonedas.TipoDeCambioPorMoneda(pBaseDeDatos, pServidor, cmbMoneda.SelectedValue)

                ' If the query returns no row, pMonSel and pTdCSel keep whatever values they held
                ' before.
                If drTdC.HasRows Then

                    drTdC.Read()

                    Dim fecha = drTdC.Item("Fecha")
                    Dim hora = drTdC.Item("Hora")
                    Dim TCCompra As Decimal = drTdC.Item("ValorDeCompra")
                    Dim TCVenta As Decimal = drTdC.Item("ValorDeVenta")
                    Dim TCProm As Decimal = drTdC.Item("ValorPromedio")

                    ' Only the first row read is used. The Usar flags are tested in order
                    ' purchase, sale, average, and the first true one picks the rate. For example,
                    ' UsarVC False, UsarVV True and ValorDeVenta 17.25 give pTdCSel = 17.25. If no
                    ' flag is true, pTdCSel keeps its previous value.
                    pMonSel = drTdC.Item("Moneda").ToString.Trim
                    If CBool(drTdC.Item("UsarVC")) = True Then
                        pTdCSel = CDec(drTdC.Item("ValorDeCompra"))
                    ElseIf CBool(drTdC.Item("UsarVV")) = True Then
                        pTdCSel = CDec(drTdC.Item("ValorDeVenta"))
                    ElseIf CBool(drTdC.Item("UsarVP")) = True Then
                        pTdCSel = CDec(drTdC.Item("ValorPromedio"))
                    End If

                End If
                drTdC.Close()

            Else
                pMonSel = pMON
                pTdCSel = 1

            End If

        End If

    End Sub

    Private Sub chbIncluirFechas_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbIncluirFechas.CheckedChanged

        ' The date pickers are enabled only while the check box is on, so the date range applies
        ' only when the user opts in.
        If chbIncluirFechas.Checked Then
            dtpFechaDesde.Enabled = True
            dtpFechaHasta.Enabled = True
        Else
            dtpFechaDesde.Enabled = False
            dtpFechaHasta.Enabled = False
        End If

    End Sub

    Private Sub rbtnLocal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnLocal.CheckedChanged

        If rbtnLocal.Checked Then
            ' Local mode pins the combo to this control's own warehouse and locks it.
            cmbAlmacenes.SelectedValue = pAlmacen
            cmbAlmacenes.Enabled = False

        End If

        ' The checked state is written with SaveSetting on every change, including when the button
        ' is being unchecked, so the stored value follows the latest toggle.
        SaveSetting("AVI7", "ReImpVta", "Otro", CStr(rbtnOtro.Checked And Not rbtnLocal.Checked))

    End Sub

    Private Sub rbtnOtro_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnOtro.CheckedChanged

        If rbtnOtro.Checked Then
            ' Switching to another warehouse keeps an existing selection and only falls back to
            ' pAlmacen when the combo is empty.
            If cmbAlmacenes.SelectedIndex = -1 Then
                cmbAlmacenes.SelectedValue = pAlmacen
            End If
            cmbAlmacenes.Enabled = True
            SaveSetting("AVI7", "ReImpVta", "Otro", CStr(rbtnOtro.Checked))

        End If

    End Sub

    Private Sub rbtnTodos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnTodos.CheckedChanged

        If rbtnTodos.Checked Then
            ' Choosing all warehouses clears the selection, so no single warehouse is chosen.
            cmbAlmacenes.Enabled = False
            cmbAlmacenes.SelectedIndex = -1
            SaveSetting("AVI7", "ReImpVta", "Todos", CStr(rbtnTodos.Checked))

        End If

    End Sub

    Private Sub dgvVentas_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvVentas.CellClick

        ' Header clicks report -1 for the row or column, so this guard limits the handling to real
        ' cells.
        If e.ColumnIndex >= 0 And e.RowIndex >= 0 Then

            ' Column 8 is copied to tbMonedaVenta for any cell click, before the switch on the
            ' column decides what else runs.
            tbMonedaVenta.Text = CStr(dgvVentas.Item(8, e.RowIndex).Value)
            Dim cuenta As Integer = 0
            Dim pago As Integer = 0
            Dim Serie As String = ""
            Dim Numero As Integer = 0

            Select Case e.ColumnIndex
                Case 10
                    ConsultarMetodoDePago()
                Case 11
                    pago = CInt(dgvVentas.Item(0, e.RowIndex).Value)
                    MostrarFormasDePago(pago, 0)
                Case 12
                    ' A non-numeric customer cell, such as an empty one, makes the click do
                    ' nothing beyond setting the currency text.
                    If Not IsNumeric(dgvVentas.Item(12, e.RowIndex).Value) Then Exit Sub
                    cuenta = CInt(dgvVentas.Item(12, e.RowIndex).Value)
                    Serie = dgvVentas.Item(13, e.RowIndex).Value.ToString.Trim
                    ConsultarCliente(cuenta, Serie)
                Case 23
                    ' Column 10 holds the payment method, column 0 the sale ID and column 17 the
                    ' invoice ID. IDAbnE stays 0 because this path cancels the sale's own invoice,
                    ' not a payment's.
                    Dim MetPago As String = CStr(dgvVentas.Item(10, e.RowIndex).Value)
                    Dim IDVntE As Integer = CInt(dgvVentas.Item(0, e.RowIndex).Value)
                    Dim IDAbnE As Integer = 0
                    Dim IDFacE As Integer = 0
                    ' IDFacE keeps 0 unless column 17 holds a numeric value. For example, "1532"
                    ' gives 1532, while a DBNull or blank cell gives 0.
                    If IsDBNull(dgvVentas.Item(17, e.RowIndex).Value) = False And _
                        IsNothing(dgvVentas.Item(17, e.RowIndex).Value) = False Then
                        If IsNumeric(dgvVentas.Item(17, e.RowIndex).Value) Then
                            IDFacE = dgvVentas.Item(17, e.RowIndex).Value
                        End If
                    End If
                    ' DefaultButton2 makes No the default, so pressing Enter does not confirm the
                    ' cancellation.
                    If MsgBox("Va a CANCELAR la factura para la venta numero: [" & IDVntE & "]. Continuar?", MsgBoxStyle.Information + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, _
                              "CANCELAR FACTURA") = MsgBoxResult.No Then Exit Sub
                    ' Only PPD sales go through the cancellation. For any other method, or when
                    ' VerAbonos returns False, the code skips straight to the closing message.
                    If MetPago = "PPD" Then
                        If VerAbonos(MetPago) = True Then
                            If dgvPagos.Rows.Count > 0 Then
                                ' When the payments grid has rows, any payment invoice that is
                                ' still valid stops the cancellation, because payments must be
                                ' cancelled before the original invoice.
                                If VerificaSiHayPagosFacturadosVigentes() = True Then
                                    MsgBox("Los pagos de la factura deben estar cancelados antes de intentar cancelar la factura origen. Cancelacion interrumpida.", _
                                           MsgBoxStyle.Critical, "PAGOS VIGENTES")
                                    Exit Sub
                                End If
                            End If

                            Dim frmMot As New frmMotivo
                            ' The dialog receives the customer from column 12 and "V" to mark a
                            ' sale rather than a payment. InicializarControl must run after these
                            ' are set and before the dialog is shown.
                            frmMot.Servidor = pServidor
                            frmMot.BaseDeDatos = pBaseDeDatos
                            frmMot.Cliente = dgvVentas.Item(12, e.RowIndex).Value
                            frmMot.VentaOAbono = "V"
                            frmMot.InicializarControl()
                            frmMot.ShowDialog()

                            ' tbSalir carries the dialog's outcome: "S" means the user backed out,
                            ' and "A" means they accepted with a reason code, a reason text and
                            ' related UUIDs.
                            If frmMot.tbSalir.Text = "S" Then
                                MsgBox("Proceso cancelado", MsgBoxStyle.Information, "PROCESO CANCELADO")
                            ElseIf frmMot.tbSalir.Text = "A" Then
                                Dim cveCancelacion As String = frmMot.ClaveCancelacion
                                Dim motivo As String = frmMot.Motivo

                                Dim UUIDRelacionados(,) As Object = frmMot.UUIDRelacionados

                                Dim UUIDRel As Object = ""
                                If cveCancelacion = "01" Then
                                    UUIDRel = UUIDRelacionados(2, 0)
                                Else

                                End If

                                ' The invoice in the gr_ layout the cancellation reads, with the
                                ' reason and the substitute UUID; the issuer is the sale's branch.
                                Dim pRsFactura(gr_Elementos, 0) As Object
                                pRsFactura(gr_IdFacturaE, 0) = IDFacE
                                pRsFactura(gr_IdAbonoE, 0) = IDAbnE
                                pRsFactura(gr_UUID, 0) = dgvVentas.Item(gv_UUID, e.RowIndex).Value
                                pRsFactura(gr_Total, 0) = dgvVentas.Item(gv_ImporteVenta, e.RowIndex).Value
                                pRsFactura(gr_Serie, 0) = dgvVentas.Item(gv_SerieFactura, e.RowIndex).Value
                                pRsFactura(gr_Folio, 0) = dgvVentas.Item(gv_NumeroFactura, e.RowIndex).Value
                                pRsFactura(gr_ClaveCancelacion, 0) = cveCancelacion
                                pRsFactura(gr_FolioSustitucion, 0) = UUIDRel
                                pRFCReceptor = CStr(dgvVentas.Item(gv_RFC, e.RowIndex).Value)
                                pRFCEmisor = pDGyCP.Tables("Almacenes").Select("Almacen = " & dgvVentas.Item(gv_Almacen, e.RowIndex).Value)(0).Item("RFC").ToString.Trim

                                Me.Cursor = Cursors.WaitCursor
                                ' The cancellation runs first and the grid row is refreshed after
                                ' it, so the row shows the state left by the cancellation.
                                GenerarCancelacion40(IDFacE, IDAbnE, pRsFactura)
                                ActualizarInformacionDeLaVenta(e.RowIndex, IDVntE)
                                Me.Cursor = Cursors.Default
                            End If

                            ' ShowDialog does not dispose the form when it closes, so it is
                            ' disposed here whichever outcome was chosen.
                            frmMot.Dispose()
                            frmMot = Nothing

                        End If
                    End If

                    ' This message appears for every path that reaches here, including when the
                    ' user backed out of the reason dialog or the method was not PPD.
                    MsgBox("Se ha terminado el proceso de Cancelacion de la factura.", _
                           MsgBoxStyle.Exclamation, "PROCESO TERMINADO")

                    Exit Sub

                Case 24
                    ' A sale with no UUID has not been invoiced, so there is nothing to reprint.
                    If IsDBNull(dgvVentas.Item(gv_UUID, e.RowIndex).Value) = True Or _
                        IsNothing(dgvVentas.Item(gv_UUID, e.RowIndex).Value) Then
                        MsgBox("La venta aún no ha sido facturada.", _
                                   MsgBoxStyle.Exclamation, "VENTA NO FACTURADA")
                        Exit Sub
                    End If

                    ' The grid is disabled during the reprint so further clicks cannot start
                    ' another action on it. It is enabled again afterwards even when column 17 is
                    ' not numeric and nothing was reprinted.
                    Me.dgvVentas.Enabled = False
                    If IsNumeric(dgvVentas.Item(17, e.RowIndex).Value) Then
                        Me.ReimprimirCancelacionFacturaOrigen(CInt(dgvVentas.Item(17, e.RowIndex).Value))
                    End If
                    Me.dgvVentas.Enabled = True

                    Exit Sub

                Case 25

                    Dim Metodo As String = CStr(dgvVentas.Item(10, e.RowIndex).Value)

                    ' Only PPD sales have a list of payments to show. Any other method gets an
                    ' explanatory message instead.
                    If Metodo = "PPD" Then
                        VerAbonos(Metodo)
                    Else
                        MsgBox("Una venta en el metodo [PUE]: <PAGO EN UNA SOLA EXHIBICION>. No tiene relacion de pagos.", _
                               MsgBoxStyle.Information, "FACTURA DE PAGO EN UNA EXHIBICION")
                    End If

                    Exit Sub

                Case Else
            End Select

        End If

    End Sub

    Private Sub dgvPagos_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPagos.CellClick

        Dim IDAbn As Integer
        Dim SFac As String
        Dim NFac As String

        If e.ColumnIndex >= 0 And e.RowIndex >= 0 Then

            Select Case e.ColumnIndex

                Case 18
                    ' Column 1 is the payment ID, and columns 14 and 15 are the invoice series and
                    ' folio, which are shown in the confirmation prompt.
                    IDAbn = dgvPagos.Item(1, e.RowIndex).Value
                    SFac = CStr(dgvPagos.Item(14, e.RowIndex).Value)
                    NFac = dgvPagos.Item(15, e.RowIndex).Value

                    If MsgBox("Va a CANCELAR la factura para el abono número: [" + IDAbn.ToString + "] Serie [" + SFac.Trim + "] Folio [" + NFac.Trim + "]. Continuar?", MsgBoxStyle.Information + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "CANCELAR FACTURA") = MsgBoxResult.No Then Exit Sub

                    ' The whole cancellation is handed to SolicitarCancelarFacturaDeAbono with
                    ' just the row index, so that routine reads whatever else it needs from the
                    ' row.
                    SolicitarCancelarFacturaDeAbono(e.RowIndex)

                Case Else

            End Select

        End If

    End Sub

    ''' <summary>
    ''' Both grids share this handler, which tells them apart by the sender's Name through a
    ''' late-bound call. Each grid's last entered cell is kept in its own pair of fields.
    ''' </summary>
    Private Sub dgvVentas_CellEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvVentas.CellEnter, dgvPagos.CellEnter

        Select Case sender.name
            Case "dgvVentas"
                ColumnaV = e.ColumnIndex
                RenglonV = e.RowIndex
            Case "dgvPagos"
                ColumnaP = e.ColumnIndex
                RenglonP = e.RowIndex
        End Select

    End Sub

    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click

        Dim Cliente As Integer = 0
        ' Text that is not numeric leaves Cliente at 0, so both an empty box and a 0 block the
        ' search with the same message.
        If IsNumeric(tbCliente.Text) Then Cliente = CInt(tbCliente.Text)

        If Cliente > 0 Then
            btnBuscarClick()
        Else
            MsgBox("Debe seleccionar un cliente para cancelar alguna factura.", MsgBoxStyle.Exclamation, "ESPECIFICAR CLIENTE")
        End If

    End Sub

#End Region

End Class
