Imports clsCapturaDePago.clsProcGenerales
Imports clsImprimirNotaDeCredito.clsProcGenerales
Partial Public Class ucCapturaDePagos
    Inherits System.Windows.Forms.UserControl

#Region " Variables Privadas "
    'Variables locales para los parámetros de inicio

#End Region

#Region " Métodos Privados "
    ''' <summary>
    ''' These Object fields, declared through SelloPago, are passed unchanged as the last arguments
    ''' of every RegistrarPagoAbono and GrabarPago call here. Whatever they hold at call time is
    ''' stored with each record, partial records included.
    ''' </summary>
    Private RfcEmisorCtaOrd, NomBancoOrdExt As Object
    Private CtaOrdenante, RfcEmisorCtaBen As Object
    Private CtaBeneficiario, TipoCadPago As Object
    Private CadPago As Object
    Private SelloPago As Object
    ''' <summary>
    ''' Walks the credit-note rows in table order, drawing from each positive MN balance until the
    ''' payment is covered. A covering row records the whole remaining amount and ends the walk. A
    ''' short row records its entire balance and lowers the remaining amount. Example: with 500 MN
    ''' due and notes of 200 and 400, it records 200, then records 300 against the second note,
    ''' leaving it at 100; it returns True with ImporteUtilizadoMN = 500.
    ''' </summary>
    Private Function ProcesarNDC(ByRef dtNDC As DataTable, MDP As String, FDP As String, ImporteDOCO As Decimal, ImporteDOCOMN As Decimal,
        ImporteDOC As Decimal, ImporteDOCMN As Decimal, Interes As Decimal, InteresMN As Decimal, InteresMoratorio As Decimal,
        InteresMoratorioMN As Decimal, GastosCobranza As Decimal, GastosCobranzaMN As Decimal, BonificacionInteres As Decimal,
        BonificacionInteresMN As Decimal, BonificacionInteresMoratorio As Decimal, BonificacionInteresMoratorioMN As Decimal,
        BonificacionGastosCobranza As Decimal, BonificacionGastosCobranzaMN As Decimal, ByRef ImporteUtilizado As Decimal,
        ByRef ImporteUtilizadoMN As Decimal) As Boolean

        ' Stays False when the table is empty or no row has a positive ValorMN, so the caller then
        ' sees nothing used.
        Dim BanPagoCompleto As Boolean = False
        ' These two hold a short note's whole balance, in both currencies, so the same figures are
        ' recorded, totalled and subtracted.
        Dim ImporteCobraMN As Decimal = 0
        Dim ImporteCobro As Decimal = 0
        Dim FDPInt As String = ""
        ' One data-access instance serves every row in this call.
        Dim clsBD As New clsALVIVIO.clsMantPagos
        ' Receives the reader returned by each recording call; it is closed after each row and not
        ' read here.
        Dim drBD As OleDb.OleDbDataReader = Nothing
        ' Both ByRef totals restart at zero, so the caller's incoming values are discarded before
        ' rows are added up.
        ImporteUtilizado = 0
        ImporteUtilizadoMN = 0
        ' Row order alone decides which note is spent first; the code does not sort.
        For Each drNDC As DataRow In dtNDC.Rows
            ' Once a row has covered the payment, later rows keep their balances untouched.
            If BanPagoCompleto Then Exit For
            'NDC en pesos
            FDPInt = drNDC("FormaDePago")
            ' Only the MN balance decides whether a row is usable. Rows at zero or below are
            ' skipped entirely, without a record and without AcceptChanges.
            If drNDC("ValorMN") > 0 Then
                ' An exact match counts as covering, so a 500 note against 500 due is recorded
                ' once and left at zero.
                If drNDC("ValorMN") >= ImporteDOCMN Then
                    'Registro del cobro con la nota de crédito y el importe total de la venta
                    If pTipoDeDocumento = "P" Then
                        ' ImporteDOCO and ImporteDOCOMN always carry the payment's original
                        ' amounts. The portion arguments carry what this note covers, so several
                        ' records can share the same original amount.
                        drBD = clsBD.RegistrarPagoAbono(pBaseDeDatos, pServidor, pIdVentaE, pIdPagoE, pAlmacen, pCaja, pFechaDePago,
                            MDP,
                            FDP, pMonedaVenta, pTipoCambio, ImporteDOCO, ImporteDOCOMN, ImporteDOC, ImporteDOCMN, Interes,
                            InteresMN, InteresMoratorio, InteresMoratorioMN, GastosCobranza, GastosCobranzaMN, BonificacionInteres,
                            BonificacionInteresMN, BonificacionInteresMoratorio, BonificacionInteresMoratorioMN, BonificacionGastosCobranza,
                            BonificacionGastosCobranzaMN, drNDC("NotaDeCredito"), RfcEmisorCtaOrd, NomBancoOrdExt, CtaOrdenante,
                            RfcEmisorCtaBen, CtaBeneficiario, TipoCadPago, CertPago, CadPago, SelloPago)
                    Else
                        ' The same split recorded without interest, charges or bonuses for
                        ' document types other than "P".
                        drBD = clsBD.GrabarPago(pBaseDeDatos, pServidor, pIdVentaE, pIdPagoE, pAlmacen, pCaja, pFechaDePago, MDP, FDP,
                                             pMonedaVenta, pTipoCambio, ImporteDOCO, ImporteDOCOMN, ImporteDOC, ImporteDOCMN,
                                             drNDC("NotaDeCredito"), RfcEmisorCtaOrd, NomBancoOrdExt, CtaOrdenante, RfcEmisorCtaBen,
                                             CtaBeneficiario, TipoCadPago, CertPago, CadPago, SelloPago)
                    End If
                    ' On a covering row, only the amount still due is added, not the note's full
                    ' balance.
                    ImporteUtilizado += ImporteDOC
                    ImporteUtilizadoMN += ImporteDOCMN
                    'Actualiza el saldo de las dotaciones y notas de crédito
                    drNDC("Valor") -= ImporteDOC
                    ' Valor and ValorMN are lowered by their own currency's amounts. Example:
                    ' ValorMN 800 with 500 due leaves 300 for later use.
                    drNDC("ValorMN") -= ImporteDOCMN
                    ' The loop ends at the check on the next pass, not immediately.
                    BanPagoCompleto = True
                Else
                    ' A short note is spent whole in both currencies, leaving the row at zero.
                    ImporteCobro = drNDC("Valor")
                    ImporteCobraMN = drNDC("ValorMN")
                    'Registro del cobro con la nota de crédito y el importe de la nota de crédito
                    If pTipoDeDocumento = "P" Then
                        ' The interest, charge and bonus arguments are the same on every partial
                        ' record from one call; only the covered amount changes from row to row.
                        drBD = clsBD.RegistrarPagoAbono(pBaseDeDatos, pServidor, pIdVentaE, pIdPagoE, pAlmacen, pCaja, pFechaDePago,
                            MDP,
                            FDP, pMonedaVenta, pTipoCambio, ImporteDOCO, ImporteDOCOMN, ImporteCobro, ImporteCobraMN, Interes,
                            InteresMN, InteresMoratorio, InteresMoratorioMN, GastosCobranza, GastosCobranzaMN, BonificacionInteres,
                            BonificacionInteresMN, BonificacionInteresMoratorio, BonificacionInteresMoratorioMN, BonificacionGastosCobranza,
                            BonificacionGastosCobranzaMN, drNDC("NotaDeCredito"), RfcEmisorCtaOrd, NomBancoOrdExt, CtaOrdenante,
                            RfcEmisorCtaBen, CtaBeneficiario, TipoCadPago, CertPago, CadPago, SelloPago)
                    Else
                        drBD = clsBD.GrabarPago(pBaseDeDatos, pServidor, pIdVentaE, pIdPagoE, pAlmacen, pCaja, pFechaDePago, MDP, FDP,
                                             pMonedaVenta, pTipoCambio, ImporteDOCO, ImporteDOCOMN, ImporteCobro, ImporteCobraMN,
                                             drNDC("NotaDeCredito"), RfcEmisorCtaOrd, NomBancoOrdExt, CtaOrdenante, RfcEmisorCtaBen,
                                             CtaBeneficiario, TipoCadPago, CertPago, CadPago, SelloPago)

                    End If
                    ' The totals grow by each spent note, so after a short row they equal what has
                    ' been covered so far.
                    ImporteUtilizado += ImporteCobro
                    ImporteUtilizadoMN += ImporteCobraMN
                    'Actualiza el saldo de las dotaciones y notas de crédito
                    drNDC("Valor") -= ImporteCobro
                    ' The row reaches zero, and the check above skips it in later passes.
                    drNDC("ValorMN") -= ImporteCobraMN
                    'Se resta lo que ya se abonó con esta nota de crédito
                    ImporteDOC -= ImporteCobro
                    ImporteDOCMN -= ImporteCobraMN
                    'No cubre completo el importe del pago
                    BanPagoCompleto = False
                End If
                If drBD IsNot Nothing Then drBD.Close()
                ' Commits the new balances so the row reads as unchanged in the in-memory table.
                ' Any later DataAdapter update therefore finds no pending change for it.
                drNDC.AcceptChanges()
            End If
        Next
        ' False means the notes ran out. The uncovered part is the original ImporteDOC minus
        ' ImporteUtilizado.
        Return BanPagoCompleto
    End Function
    ''' <summary>
    ''' Records one voucher amount against the instalment identified by drABO's IdVentaE and
    ''' IdAbonoE. It always calls RegistrarPagoAbono, whatever pTipoDeDocumento holds, with payment
    ''' form "08" and an empty reference. Example: IEVMN 300 with 500 due records 300 and returns
    ''' False; IEVMN 700 records 500 and returns True. No voucher balance is lowered here.
    ''' </summary>
    Private Function ProcesarVales(drABO As DataRow, IEV As Decimal, IEVMN As Decimal, MDP As String, FDP As String, ImporteDOCO As Decimal, ImporteDOCOMN As Decimal,
        ImporteDOC As Decimal, ImporteDOCMN As Decimal, Interes As Decimal, InteresMN As Decimal, InteresMoratorio As Decimal,
        InteresMoratorioMN As Decimal, GastosCobranza As Decimal, GastosCobranzaMN As Decimal, BonificacionInteres As Decimal,
        BonificacionInteresMN As Decimal, BonificacionInteresMoratorio As Decimal, BonificacionInteresMoratorioMN As Decimal,
        BonificacionGastosCobranza As Decimal, BonificacionGastosCobranzaMN As Decimal, ByRef ImporteUtilizado As Decimal,
        ByRef ImporteUtilizadoMN As Decimal) As Boolean

        ' True only when the vouchers reach the amount due.
        Dim BanPagoCompleto As Boolean = False
        Dim clsBD As New clsALVIVIO.clsMantPagos
        Dim drBD As OleDb.OleDbDataReader = Nothing
        'Si el importe de los vales es mayor al importe del pago en la venta en pesos se quita la fracción del pago de la venta
        'pesos porque el pago se está haciendo con pesos, en realidad se debería dar cambio, aun no se contempla en nuestro sistema
        If IEVMN >= ImporteDOCMN Then
            'Registro del cobro con el vale y el importe total del pago del abono
            drBD = clsBD.RegistrarPagoAbono(pBaseDeDatos, pServidor, drABO("IdVentaE"), drABO("IdAbonoE"), pAlmacen, pCaja, pFechaDePago, MDP, "08",
                                                pMonedaVenta, pTipoCambio, ImporteDOCO, ImporteDOCOMN, ImporteDOC, ImporteDOCMN, Interes, InteresMN, InteresMoratorio, InteresMoratorioMN,
                                                GastosCobranza, GastosCobranzaMN, BonificacionInteres, BonificacionInteresMN, BonificacionInteresMoratorio, BonificacionInteresMoratorioMN,
                                                BonificacionGastosCobranza, BonificacionGastosCobranzaMN, "", RfcEmisorCtaOrd, NomBancoOrdExt, CtaOrdenante, RfcEmisorCtaBen,
                                                CtaBeneficiario, TipoCadPago, CertPago, CadPago, SelloPago)
            ' Assigned outright rather than added, so whatever the caller passed in is replaced.
            ImporteUtilizado = ImporteDOC
            ImporteUtilizadoMN = ImporteDOCMN
            BanPagoCompleto = True
        Else
            ' When the vouchers fall short, their full total is recorded as the covered portion.
            drBD = clsBD.RegistrarPagoAbono(pBaseDeDatos, pServidor, drABO("IdVentaE"), drABO("IdAbonoE"), pAlmacen, pCaja, pFechaDePago, MDP, "08",
                                                pMonedaVenta, pTipoCambio, ImporteDOCO, ImporteDOCOMN, IEV, IEVMN, Interes, InteresMN, InteresMoratorio, InteresMoratorioMN,
                                                GastosCobranza, GastosCobranzaMN, BonificacionInteres, BonificacionInteresMN, BonificacionInteresMoratorio, BonificacionInteresMoratorioMN,
                                                BonificacionGastosCobranza, BonificacionGastosCobranzaMN, "", RfcEmisorCtaOrd, NomBancoOrdExt, CtaOrdenante, RfcEmisorCtaBen,
                                                CtaBeneficiario, TipoCadPago, CertPago, CadPago, SelloPago)
            ' These figures let the caller work out what is still uncovered.
            ImporteUtilizado = IEV
            ImporteUtilizadoMN = IEVMN
            'No cubre completo el importe del pago
            BanPagoCompleto = False
        End If
        If drBD IsNot Nothing Then drBD.Close()
        ' The result reflects only the MN comparison above.
        Return BanPagoCompleto
    End Function
    ''' <summary>
    ''' Same single-shot voucher logic as the overload above, but it records against pIdVentaE and
    ''' pIdPagoE. Like ProcesarNDC, it chooses between RegistrarPagoAbono and GrabarPago by
    ''' pTipoDeDocumento. The form of payment is always "08", and the reference is empty.
    ''' </summary>
    Private Function ProcesarVales(IEV As Decimal, IEVMN As Decimal, MDP As String, FDP As String, ImporteDOCO As Decimal, ImporteDOCOMN As Decimal,
        ImporteDOC As Decimal, ImporteDOCMN As Decimal, Interes As Decimal, InteresMN As Decimal, InteresMoratorio As Decimal,
        InteresMoratorioMN As Decimal, GastosCobranza As Decimal, GastosCobranzaMN As Decimal, BonificacionInteres As Decimal,
        BonificacionInteresMN As Decimal, BonificacionInteresMoratorio As Decimal, BonificacionInteresMoratorioMN As Decimal,
        BonificacionGastosCobranza As Decimal, BonificacionGastosCobranzaMN As Decimal, ByRef ImporteUtilizado As Decimal,
        ByRef ImporteUtilizadoMN As Decimal) As Boolean

        ' Set only when IEVMN reaches ImporteDOCMN.
        Dim BanPagoCompleto As Boolean = False
        Dim clsBD As New clsALVIVIO.clsMantPagos
        Dim drBD As OleDb.OleDbDataReader = Nothing
        'Si el importe de los vales es mayor al importe del pago en la venta en pesos se quita la fracción del pago de la venta
        'pesos porque el pago se está haciendo con pesos, en realidad se debería dar cambio, aun no se contempla en nuestro sistema
        If IEVMN >= ImporteDOCMN Then
            'Registro del cobro con el vale y el importe total de la venta
            If pTipoDeDocumento = "P" Then
                ' Covering case for "P": records the whole amount due along with interest, charges
                ' and bonuses.
                drBD = clsBD.RegistrarPagoAbono(pBaseDeDatos, pServidor, pIdVentaE, pIdPagoE, pAlmacen, pCaja, pFechaDePago,
                                                MDP, "08", pMonedaVenta, pTipoCambio, ImporteDOCO, ImporteDOCOMN, ImporteDOC,
                                                ImporteDOCMN, Interes, InteresMN, InteresMoratorio, InteresMoratorioMN, GastosCobranza,
                                                GastosCobranzaMN, BonificacionInteres, BonificacionInteresMN, BonificacionInteresMoratorio,
                                                BonificacionInteresMoratorioMN, BonificacionGastosCobranza, BonificacionGastosCobranzaMN,
                                                "", RfcEmisorCtaOrd, NomBancoOrdExt, CtaOrdenante, RfcEmisorCtaBen, CtaBeneficiario,
                                                TipoCadPago, CertPago, CadPago, SelloPago)
            Else
                ' Covering case for other types: records the whole amount due without those
                ' amounts.
                drBD = clsBD.GrabarPago(pBaseDeDatos, pServidor, pIdVentaE, pIdPagoE, pAlmacen, pCaja, pFechaDePago, MDP, "08",
                                                pMonedaVenta, pTipoCambio, ImporteDOCO, ImporteDOCOMN, ImporteDOC, ImporteDOCMN,
                                                "", RfcEmisorCtaOrd, NomBancoOrdExt, CtaOrdenante, RfcEmisorCtaBen, CtaBeneficiario,
                                                TipoCadPago, CertPago, CadPago, SelloPago)
            End If
            ' The amount used equals the amount due, not IEV, so any voucher excess is not
            ' counted.
            ImporteUtilizado = ImporteDOC
            ImporteUtilizadoMN = ImporteDOCMN
            BanPagoCompleto = True
        Else
            'Registro del cobro con el vale y el importe de los vales
            If pTipoDeDocumento = "P" Then
                ' Short case for "P": records the voucher total as the covered portion.
                drBD = clsBD.RegistrarPagoAbono(pBaseDeDatos, pServidor, pIdVentaE, pIdPagoE, pAlmacen, pCaja, pFechaDePago,
                                                MDP, "08", pMonedaVenta, pTipoCambio, ImporteDOCO, ImporteDOCOMN, IEV, IEVMN,
                                                Interes, InteresMN, InteresMoratorio, InteresMoratorioMN, GastosCobranza, GastosCobranzaMN,
                                                BonificacionInteres, BonificacionInteresMN, BonificacionInteresMoratorio,
                                                BonificacionInteresMoratorioMN, BonificacionGastosCobranza, BonificacionGastosCobranzaMN,
                                                "", RfcEmisorCtaOrd, NomBancoOrdExt, CtaOrdenante, RfcEmisorCtaBen, CtaBeneficiario,
                                                TipoCadPago, CertPago, CadPago, SelloPago)
            Else
                ' Short case for other types.
                drBD = clsBD.GrabarPago(pBaseDeDatos, pServidor, pIdVentaE, pIdPagoE, pAlmacen, pCaja, pFechaDePago, MDP, "08",
                                                pMonedaVenta, pTipoCambio, ImporteDOCO, ImporteDOCOMN, IEV, IEVMN, "", RfcEmisorCtaOrd,
                                                NomBancoOrdExt, CtaOrdenante, RfcEmisorCtaBen, CtaBeneficiario, TipoCadPago,
                                                CertPago, CadPago, SelloPago)
            End If
            ' Assigned, not accumulated, unlike the loop methods.
            ImporteUtilizado = IEV
            ImporteUtilizadoMN = IEVMN
            'No cubre completo el importe del pago
            BanPagoCompleto = False
        End If
        If drBD IsNot Nothing Then drBD.Close()
        ' False leaves the remainder, ImporteDOC minus ImporteUtilizado, for another form of
        ' payment.
        Return BanPagoCompleto
    End Function
    ''' <summary>
    ''' Same draw-down as ProcesarNDC over payment documents, using Monto and MontoMN and each row's
    ''' NumOperacion as the reference. It always records with RegistrarPagoAbono against drABO's
    ''' instalment. Each record carries that row's own FormaDePago, so one payment can mix forms.
    ''' </summary>
    Private Function ProcesarDOC(drABO As DataRow, ByRef dtDOC As DataTable, MDP As String, FDP As String, ImporteDOCO As Decimal, ImporteDOCOMN As Decimal,
       ImporteDOC As Decimal, ImporteDOCMN As Decimal, Interes As Decimal, InteresMN As Decimal, InteresMoratorio As Decimal,
       InteresMoratorioMN As Decimal, GastosCobranza As Decimal, GastosCobranzaMN As Decimal, BonificacionInteres As Decimal,
       BonificacionInteresMN As Decimal, BonificacionInteresMoratorio As Decimal, BonificacionInteresMoratorioMN As Decimal,
       BonificacionGastosCobranza As Decimal, BonificacionGastosCobranzaMN As Decimal, ByRef ImporteUtilizado As Decimal,
       ByRef ImporteUtilizadoMN As Decimal) As Boolean

        ' Stays False when no document has a positive MontoMN.
        Dim BanPagoCompleto As Boolean = False
        ' These two hold a short document's full balance in both currencies.
        Dim ImporteCobro As Decimal = 0
        Dim ImporteCobraMN As Decimal = 0
        ' Refreshed on every row and passed as that row's form of payment.
        Dim FDPInt As String = ""
        ' One data-access instance serves every row in this call.
        Dim clsBD As New clsALVIVIO.clsMantPagos
        ' Receives each call's reader, which is closed before the next row.
        Dim drBD As OleDb.OleDbDataReader = Nothing
        ' The ByRef totals start from zero on each call.
        ImporteUtilizado = 0
        ImporteUtilizadoMN = 0
        ' Documents are used in table order.
        For Each drDOC As DataRow In dtDOC.Rows
            ' Later documents keep their balances once the payment is covered.
            If BanPagoCompleto Then Exit For
            'DOC en pesos
            FDPInt = drDOC("FormaDePago")
            ' Rows whose MN amount is zero or below are skipped without a record or AcceptChanges.
            If drDOC("MontoMN") > 0 Then
                'Si el documento es mayor al importe del del pago se parte el documento y se hace el registro de abono y se
                'disminuye el monto del documento original con el que se cubre el pago hasta que el documento cubra el pago
                If drDOC("MontoMN") >= ImporteDOCMN Then
                    'Registro del cobro con el documento y el importe total del cobro y detalle
                    drBD = clsBD.RegistrarPagoAbono(pBaseDeDatos, pServidor, drABO("IdVentaE"), drABO("IdAbonoE"), pAlmacen, pCaja, pFechaDePago,
                    MDP, FDPInt, pMonedaVenta, pTipoCambio, ImporteDOCO, ImporteDOCOMN, ImporteDOC, ImporteDOCMN, Interes,
                    InteresMN, InteresMoratorio, InteresMoratorioMN, GastosCobranza, GastosCobranzaMN, BonificacionInteres,
                    BonificacionInteresMN, BonificacionInteresMoratorio, BonificacionInteresMoratorioMN, BonificacionGastosCobranza,
                    BonificacionGastosCobranzaMN, drDOC("NumOperacion"), RfcEmisorCtaOrd, NomBancoOrdExt, CtaOrdenante, RfcEmisorCtaBen,
                    CtaBeneficiario, TipoCadPago, CertPago, CadPago, SelloPago)
                    ' Adds only the amount still due.
                    ImporteUtilizado += ImporteDOC
                    ImporteUtilizadoMN += ImporteDOCMN
                    'Importe del documento
                    drDOC("Monto") -= ImporteDOC
                    ' The document keeps its leftover. Example: MontoMN 1000 with 600 due leaves
                    ' 400.
                    drDOC("MontoMN") -= ImporteDOCMN
                    ' The loop exits at the next pass.
                    BanPagoCompleto = True
                Else
                    ' A short document is spent whole.
                    ImporteCobro = drDOC("Monto")
                    ImporteCobraMN = drDOC("MontoMN")
                    'Registro del cobro con el documento y el importe del documento
                    drBD = clsBD.RegistrarPagoAbono(pBaseDeDatos, pServidor, drABO("IdVentaE"), drABO("IdAbonoE"), pAlmacen, pCaja, pFechaDePago,
                    MDP, FDPInt, pMonedaVenta, pTipoCambio, ImporteDOCO, ImporteDOCOMN, ImporteCobro, ImporteCobraMN, Interes,
                    InteresMN, InteresMoratorio, InteresMoratorioMN, GastosCobranza, GastosCobranzaMN, BonificacionInteres,
                    BonificacionInteresMN, BonificacionInteresMoratorio, BonificacionInteresMoratorioMN, BonificacionGastosCobranza,
                    BonificacionGastosCobranzaMN, drDOC("NumOperacion"), RfcEmisorCtaOrd, NomBancoOrdExt, CtaOrdenante, RfcEmisorCtaBen,
                    CtaBeneficiario, TipoCadPago, CertPago, CadPago, SelloPago)
                    ' The totals track what has been covered so far.
                    ImporteUtilizado += ImporteCobro
                    ImporteUtilizadoMN += ImporteCobraMN
                    'Importe del documento
                    drDOC("Monto") -= ImporteCobro
                    ' The row drops to zero and is skipped in later passes.
                    drDOC("MontoMN") -= ImporteCobraMN
                    'Se resta lo que ya se abonó con el documento
                    ImporteDOC -= ImporteCobro
                    ' Lowers only the local remaining amount, because ImporteDOC is ByVal.
                    ImporteDOCMN -= ImporteCobraMN
                    'No cubre completo el importe del pago
                    BanPagoCompleto = False
                End If
                If drBD IsNot Nothing Then drBD.Close()
                ' Marks the row's new amounts as accepted in the in-memory table.
                drDOC.AcceptChanges()
            End If
        Next
        ' True only when some document covered the final remainder.
        Return BanPagoCompleto
    End Function

#End Region

End Class
