Imports clsAVI7N
Imports clsAVI7N.clsVenta
Imports clsAVI7N.clsCaja
Imports clsAVI7N.clsTiposDeCambio
Imports clsALVIVIO
Imports clsImprimirNotaDeCredito
Imports clsAVI7N.clsBonificaciones
Imports clsAVI7N.clsCtasPorCobrar
Imports clsAVI7N.clsFormasDePago

Partial Public Class ucCapturaDePagos
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Pays one document's remaining amount by drawing on the rows of dtDOC in order, recording one
    ''' payment per row used. For example, with ImporteDOCMN 1000 and rows of 600 and 700, the first
    ''' row records 600 and drops to 0, leaving 400 owed. The second row records 400 and keeps 300
    ''' for later documents. The call returns True with ImporteUtilizadoMN 1000.
    ''' </summary>
    Private Function ProcesarDOC(ByRef dtDOC As DataTable, MDP As String, FDP As String,
                                 ImporteDOCO As Decimal, ImporteDOCOMN As Decimal, ImporteDOC As Decimal, ImporteDOCMN As Decimal,
                                 Interes As Decimal, InteresMN As Decimal, InteresMoratorio As Decimal, InteresMoratorioMN As Decimal,
                                 GastosCobranza As Decimal, GastosCobranzaMN As Decimal, BonificacionInteres As Decimal, BonificacionInteresMN As Decimal, BonificacionInteresMoratorio As Decimal,
                                 BonificacionInteresMoratorioMN As Decimal, BonificacionGastosCobranza As Decimal, BonificacionGastosCobranzaMN As Decimal,
                                 ByRef ImporteUtilizado As Decimal, ByRef ImporteUtilizadoMN As Decimal) As Boolean
        Dim Liquidado As Boolean = False
        Dim ImporteSoloPagado As Decimal = 0
        Dim ImporteSoloPagadoMN As Decimal = 0
        Dim FormDePA As String = ""

        Dim oPagos As New clsMantPagos
        Dim dr As OleDb.OleDbDataReader = Nothing

        ' The totals are reset here, so they cover only what this call records from the table.
        ImporteUtilizado = 0
        ImporteUtilizadoMN = 0

        For Each rDOC As DataRow In dtDOC.Rows
            ' Once the document is covered, the remaining rows are left untouched.
            If Liquidado = False Then
                FormDePA = CStr(rDOC("FormaDePago"))
                ' Rows already drained to zero by earlier calls are skipped. The test uses the
                ' national-currency amount, and Monto is reduced in step with it.
                If rDOC("MontoMN") > 0 Then
                    ' This row covers what is still owed, so the whole remaining amount is
                    ' recorded under the FDP passed in, not under the row's own FormaDePago.
                    If rDOC("MontoMN") >= ImporteDOCMN Then
                        If pTipoDeDocumento = "P" Then
                            dr = oPagos.RegistrarPagoAbono(pBaseDeDatos, pServidor, pIdVentaE, pIdPagoE, pAlmacen, pCaja, pFechaDePago, MDP, FDP, pMonedaVenta, pTipoCambio,
                                                           ImporteDOCO, ImporteDOCOMN, ImporteDOC, ImporteDOCMN,
                                                           Interes, InteresMN, InteresMoratorio, InteresMoratorioMN, GastosCobranza, GastosCobranzaMN,
                                                           BonificacionInteres, BonificacionInteresMN, BonificacionInteresMoratorio, BonificacionInteresMoratorioMN,
                                                           BonificacionGastosCobranza, BonificacionGastosCobranzaMN, rDOC("NumOperacion"),
                                                           RfcEmisorCtaOrd, NomBancoOrdExt, CtaOrdenante, RfcEmisorCtaBen, CtaBeneficiario, TipoCadPago, CertPago, CadPago, SelloPago)

                        Else
                            dr = oPagos.GrabarPago(pBaseDeDatos, pServidor, pIdVentaE, pIdPagoE, pAlmacen, pCaja, pFechaDePago, MDP, FDP, pMonedaVenta, pTipoCambio,
                                               ImporteDOCO, ImporteDOCOMN, ImporteDOC, ImporteDOCMN, rDOC("NumOperacion"),
                                               RfcEmisorCtaOrd, NomBancoOrdExt, CtaOrdenante, RfcEmisorCtaBen, CtaBeneficiario, TipoCadPago, CertPago, CadPago, SelloPago)
                        End If
                        If dr IsNot Nothing Then dr.Close()
                        ' Only the remaining amount is taken from the row, so its leftover stays
                        ' available for the next document processed against the same table.
                        ImporteUtilizado += ImporteDOC
                        ImporteUtilizadoMN += ImporteDOCMN
                        rDOC("Monto") -= ImporteDOC
                        rDOC("MontoMN") -= ImporteDOCMN
                        Liquidado = True
                    Else
                        ' The row is smaller than the balance, so all of it is recorded under the
                        ' row's own FormaDePago and the loop moves on to the next row.
                        ImporteSoloPagado = rDOC("Monto")
                        ImporteSoloPagadoMN = rDOC("MontoMN")

                        If pTipoDeDocumento = "P" Then
                            dr = oPagos.RegistrarPagoAbono(pBaseDeDatos, pServidor, pIdVentaE, pIdPagoE, pAlmacen, pCaja, pFechaDePago, MDP, FormDePA, pMonedaVenta, pTipoCambio,
                                                     ImporteDOCO, ImporteDOCOMN, ImporteSoloPagado, ImporteSoloPagadoMN, Interes, InteresMN, InteresMoratorio, InteresMoratorioMN, GastosCobranza, GastosCobranzaMN,
                                                     BonificacionInteres, BonificacionInteresMN, BonificacionInteresMoratorio, BonificacionInteresMoratorioMN,
                                                     BonificacionGastosCobranza, BonificacionGastosCobranzaMN, rDOC("NumOperacion"),
                                                     RfcEmisorCtaOrd, NomBancoOrdExt, CtaOrdenante, RfcEmisorCtaBen, CtaBeneficiario, TipoCadPago, CertPago, CadPago, SelloPago)
                        Else
                            dr = oPagos.GrabarPago(pBaseDeDatos, pServidor, pIdVentaE, pIdPagoE, pAlmacen, pCaja, pFechaDePago, MDP, FormDePA, pMonedaVenta, pTipoCambio,
                                                   ImporteDOCO, ImporteDOCOMN, ImporteSoloPagado, ImporteSoloPagadoMN, rDOC("NumOperacion"),
                                                   RfcEmisorCtaOrd, NomBancoOrdExt, CtaOrdenante, RfcEmisorCtaBen, CtaBeneficiario, TipoCadPago, CertPago, CadPago, SelloPago)
                        End If
                        If dr IsNot Nothing Then dr.Close()

                        ImporteUtilizado += ImporteSoloPagado
                        ImporteUtilizadoMN += ImporteSoloPagadoMN
                        rDOC("Monto") -= ImporteSoloPagado
                        rDOC("MontoMN") -= ImporteSoloPagadoMN

                        ' This shrinks the balance the next rows must cover. ImporteDOCO,
                        ' ImporteDOCOMN and the interest and charge figures are passed unchanged
                        ' to every partial record.
                        ImporteDOC -= ImporteSoloPagado
                        ImporteDOCMN -= ImporteSoloPagadoMN
                        Liquidado = False
                    End If
                    ' Commits the reduced amounts so the row state returns to Unchanged while the
                    ' table keeps the new balance for later calls.
                    rDOC.AcceptChanges()
                End If
            End If
        Next
        ' Returns False when the table runs out first. ImporteUtilizado then holds the sum of
        ' every row drained. An empty table gives False and zero totals.
        Return Liquidado
    End Function

    ''' <summary>
    ''' Records a cash payment against the sale and installment identified by drABO's IdVentaE and
    ''' IdAbonoE rather than the control's own ids. It always uses RegistrarPagoAbono, whatever
    ''' pTipoDeDocumento holds, and passes an empty operation number.
    ''' </summary>
    Private Function ProcesarEfectivo(ByVal drABO As DataRow, ByVal IMP As Decimal, ByVal IMPMN As Decimal, ByVal MDP As String, ByVal FDP As String,
                                      ByVal ImporteDOCO As Decimal, ByVal ImporteDOCOMN As Decimal, ByVal ImporteDOC As Decimal, ByVal ImporteDOCMN As Decimal,
                                      ByVal Interes As Decimal, ByVal InteresMN As Decimal, ByVal InteresMoratorio As Decimal, ByVal InteresMoratorioMN As Decimal,
                                      ByVal GastosCobranza As Decimal, ByVal GastosCobranzaMN As Decimal, BonificacionInteres As Decimal, BonificacionInteresMN As Decimal,
                                      BonificacionInteresMoratorio As Decimal, BonificacionInteresMoratorioMN As Decimal, BonificacionGastosCobranza As Decimal, BonificacionGastosCobranzaMN As Decimal,
                                      ByRef ImporteUtilizado As Decimal, ByRef ImporteUtilizadoMN As Decimal) As Boolean
        Dim Liquidado As Boolean = False
        Dim oPagos As New clsMantPagos
        Dim dr As OleDb.OleDbDataReader = Nothing

        ' All or nothing: if the cash in national currency falls short of the amount owed, nothing
        ' is recorded and the ByRef totals are left as they came in.
        If IMPMN >= ImporteDOCMN Then
            dr = oPagos.RegistrarPagoAbono(pBaseDeDatos, pServidor, CInt(drABO("IdVentaE")), CInt(drABO("IdAbonoE")), pAlmacen, pCaja, pFechaDePago, MDP, FDP, pMonedaVenta, pTipoCambio,
                                           ImporteDOCO, ImporteDOCOMN, ImporteDOC, ImporteDOCMN,
                                           Interes, InteresMN, InteresMoratorio, InteresMoratorioMN, GastosCobranza, GastosCobranzaMN,
                                           BonificacionInteres, BonificacionInteresMN, BonificacionInteresMoratorio, BonificacionInteresMoratorioMN,
                                           BonificacionGastosCobranza, BonificacionGastosCobranzaMN, "",
                                           RfcEmisorCtaOrd, NomBancoOrdExt, CtaOrdenante, RfcEmisorCtaBen, CtaBeneficiario, TipoCadPago, CertPago, CadPago, SelloPago)

            If dr IsNot Nothing Then dr.Close()

            ' Adds to the caller's running totals instead of resetting them, so repeated calls
            ' over several installments accumulate into one figure.
            ImporteUtilizado += ImporteDOC
            ImporteUtilizadoMN += ImporteDOCMN
            Liquidado = True
        End If
        Return Liquidado
    End Function

    ''' <summary>
    ''' Records a cash payment for the control's own sale and payment ids. pTipoDeDocumento chooses
    ''' between RegistrarPagoAbono and GrabarPago, and the operation number is empty.
    ''' </summary>
    Private Function ProcesarEfectivo(ByVal IMP As Decimal, ByVal IMPMN As Decimal, ByVal MDP As String, ByVal FDP As String,
                                      ByVal ImporteDOCO As Decimal, ByVal ImporteDOCOMN As Decimal, ByVal ImporteDOC As Decimal, ByVal ImporteDOCMN As Decimal,
                                      ByVal Interes As Decimal, ByVal InteresMN As Decimal, ByVal InteresMoratorio As Decimal, ByVal InteresMoratorioMN As Decimal,
                                      ByVal GastosCobranza As Decimal, ByVal GastosCobranzaMN As Decimal, BonificacionInteres As Decimal, BonificacionInteresMN As Decimal,
                                      BonificacionInteresMoratorio As Decimal, BonificacionInteresMoratorioMN As Decimal, BonificacionGastosCobranza As Decimal, BonificacionGastosCobranzaMN As Decimal,
                                      ByRef ImporteUtilizado As Decimal, ByRef ImporteUtilizadoMN As Decimal) As Boolean
        Dim Liquidado As Boolean = False

        Dim oPagos As New clsMantPagos
        Dim dr As OleDb.OleDbDataReader = Nothing

        ' As in the other overload, a shortfall records nothing and returns False.
        If IMPMN >= ImporteDOCMN Then
            If pTipoDeDocumento = "P" Then
                dr = oPagos.RegistrarPagoAbono(pBaseDeDatos, pServidor, pIdVentaE, pIdPagoE, pAlmacen, pCaja, pFechaDePago, MDP, FDP, pMonedaVenta, pTipoCambio,
                                               ImporteDOCO, ImporteDOCOMN, ImporteDOC, ImporteDOCMN, Interes, InteresMN, InteresMoratorio, InteresMoratorioMN, GastosCobranza, GastosCobranzaMN,
                                               BonificacionInteres, BonificacionInteresMN, BonificacionInteresMoratorio, BonificacionInteresMoratorioMN,
                                               BonificacionGastosCobranza, BonificacionGastosCobranzaMN, "", RfcEmisorCtaOrd, NomBancoOrdExt, CtaOrdenante, RfcEmisorCtaBen,
                                               CtaBeneficiario, TipoCadPago, CertPago, CadPago, SelloPago)
            Else
                dr = oPagos.GrabarPago(pBaseDeDatos, pServidor, pIdVentaE, pIdPagoE, pAlmacen, pCaja, pFechaDePago, MDP, FDP, pMonedaVenta, pTipoCambio,
                                       ImporteDOCO, ImporteDOCOMN, ImporteDOC, ImporteDOCMN, "", RfcEmisorCtaOrd, NomBancoOrdExt, CtaOrdenante, RfcEmisorCtaBen,
                                       CtaBeneficiario, TipoCadPago, CertPago, CadPago, SelloPago)
            End If

            If dr IsNot Nothing Then dr.Close()

            ' Assigns instead of adding, so any value the caller already held in these totals is
            ' replaced by this document's amounts.
            ImporteUtilizado = ImporteDOC
            ImporteUtilizadoMN = ImporteDOCMN
            Liquidado = True
        End If
        Return Liquidado
    End Function

End Class
