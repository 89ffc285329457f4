' Records the parts of a payment against one sale item in three ways: from vouchers, from a table
' of payment documents, and from the cash total typed into the control. Each function works out an
' amount to apply and then writes it. When pTipoDeDocumento is "P" it calls RegistrarPagoAbono on
' a clsMantPagos object, and otherwise GrabarPago, passing the database, server, store, till, date
' and fiscal payment fields held by the control. The first row of the returned reader is read, and
' a Resultado other than "OK" makes the function return False. ImporteCubierto and
' ImporteCubiertoMN are passed by reference to all three and grow by each amount written, so
' coverage already recorded on the item limits what a later call writes, and the Pagado flag lets
' later calls skip the item.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports clsAVI7N.clsVariablesGlobalesAVI7N
Imports clsBuscarNDC.clsBuscarNDC
Imports clsProcGenerales.clsProcGenerales
Imports clsImprimirNotaDeCredito

Partial Public Class ucCapturaDePagos
    Inherits System.Windows.Forms.UserControl

    ' Servidor de base de datos

    ' Nombre de la base de datos

    ' Define que el usuario esta en un almacen

    ' Define que el usuario esta en una caja

    ' Define el tipo de documento que se va a pagar

    ' Define la moneda del documento venta que se va a pagar

    ' Define el tipo de cambio de la moneda venta

    ' Define la fecha del pago

    ' Propiedad del nodo TipoCadenaDePAgo del documento fiscal electronico

    ' Propiedad del nodo CertificadoPago del documento fiscal electronico

    ' Propiedad del nodo CadenaPago del documento fiscal electronico

    ' Propiedad del nodo SelloPago del documento fiscal electronico

    Private Function RegistrarVales(ByVal IdVentaE As Integer, _
                                    ByVal IdAbonoE As Integer, _
                                    ByVal ImporteDocumento As Decimal, _
                                    ByVal ImporteDocumentoMN As Decimal, _
                                    ByVal Interes As Decimal, _
                                    ByVal InteresMN As Decimal, _
                                    ByVal InteresMoratorio As Decimal, _
                                    ByVal InteresMoratorioMN As Decimal, _
                                    ByVal GastosCobranza As Decimal, _
                                    ByVal GastosCobranzaMN As Decimal, _
                                    ByVal BonificacionInteres As Decimal, _
                                    ByVal BonificacionInteresMN As Decimal, _
                                    ByVal BonificacionInteresMoratorio As Decimal, _
                                    ByVal BonificacionInteresMoratorioMN As Decimal, _
                                    ByVal BonificacionGastosCobranza As Decimal, _
                                    ByVal BonificacionGastosCobranzaMN As Decimal, _
                                    ByVal MDP As String, _
                                    ByRef ImporteCubierto As Decimal, _
                                    ByRef ImporteCubiertoMN As Decimal, _
                                    ByRef ImporteUtilizado As Decimal, _
                                    ByRef ImporteUtilizadoMN As Decimal, _
                                    ByRef Pagado As Decimal)

        ' Applies a voucher payment to one item. The item amount, less what is already covered, is
        ' written with payment type "08", and the coverage counters are advanced. Returns True
        ' unless the write comes back with a Resultado other than "OK"; the function declares no
        ' return type, so the caller receives the Boolean as an Object. Pagado is a Decimal here
        ' and is set to -1 once the item is fully covered; because Not -1 is zero, a later call
        ' given that value writes nothing.
        Dim RegDes As Boolean = True

        Dim ObjMantPagos As New clsAVI7N.clsMantPagos
        ' Holds the result row returned by whichever write is chosen below; it is closed after the
        ' result is checked.
        Dim odrPagoMostrador As OleDbDataReader = Nothing

        ' The RFC, company-name, place, reference and account arguments are passed to the write as
        ' Nothing on the voucher path.
        Dim strRFC As Object = Nothing
        Dim strRazonS As Object = Nothing
        Dim strLugarEx As Object = Nothing
        Dim strReferencia As Object = Nothing
        Dim strCtaOrd As Object = Nothing

        If Not Pagado Then

            Dim TPA As String = "08"

            Dim REwP As Decimal = 0.0   ' Importe que se requiere pagar

            Dim pImporteDocumento As Decimal = 0.0
            Dim pImporteDocumentoMN As Decimal = 0.0

            Dim IExC As Decimal = 0.0   ' Importe a cubrir
            Dim IExCMN As Decimal = 0.0 ' Importe a cubrir

            Dim SaldoP As Decimal = 0.0   ' Saldo pendiente
            Dim SaldoPMN As Decimal = 0.0 ' Saldo pendiente

            ' MDP2 stays Nothing; the MDP argument reaches only GrabarPago, never
            ' RegistrarPagoAbono.
            Dim MDP2 As Object = Nothing

            ' Asigna el importe a pagar
            pImporteDocumento = ImporteDocumento
            pImporteDocumentoMN = ImporteDocumentoMN

            ' Nothing of the item has been consumed from the voucher yet, so the pending balance
            ' below equals the full item amount in both currencies.
            ImporteUtilizado = 0.0
            ImporteUtilizadoMN = 0.0

            ' Determina el saldo pendiente
            SaldoP = pImporteDocumento - ImporteUtilizado
            SaldoPMN = pImporteDocumentoMN - ImporteUtilizadoMN

            ' Determina si hay un saldo pendiente
            If SaldoPMN > 0.0 Then

                TPA = "08"

                REwP = 1.0

                ' Determina cuanto se le requiere pagar
                If SaldoPMN > ImporteDocumentoMN Then

                    ' Si el saldo pendiente es mayor que 
                    ' el importe disponible se paga todo
                    IExC = ImporteDocumento
                    IExCMN = ImporteDocumentoMN

                    ' El pago fue hecho pero hay un saldo pendiente a favor
                    Pagado = -1

                Else

                    ' Si el saldo pendiente mas el importe cubierto es mayor o igual
                    ' que el total de la partida
                    If (SaldoPMN + ImporteCubiertoMN) >= ImporteDocumentoMN Then

                        ' Determina el saldo pendiente de la partida
                        Dim s1 As Decimal = 0.0
                        Dim s2 As Decimal = 0.0

                        ' Worked example: item 1000 MN with 300 already covered gives s2 = 700.
                        ' The pending 1000 exceeds 700, so 700 is written and Pagado becomes -1;
                        ' after success ImporteCubiertoMN reaches 1000 and is reset to 0.
                        s1 = ImporteDocumento - ImporteCubierto
                        s2 = ImporteDocumentoMN - ImporteCubiertoMN

                        ' Si el saldo pendiente es mayor al 
                        ' saldo pendiente de la partida
                        If SaldoPMN > s2 Then

                            ' Asigna el saldo pendiente de la partida
                            IExC = s1
                            IExCMN = s2

                            ' El pago fue hecho pero hay un saldo pendiente a favor
                            Pagado = -1

                        Else

                            ' Reached when nothing is covered yet, because then SaldoPMN equals
                            ' s2. The full item amount is written and Pagado keeps its value;
                            ' after success the counters still reach the item total and reset.
                            IExC = SaldoP
                            IExCMN = SaldoPMN

                        End If

                    Else

                        ' Reached only when SaldoPMN plus ImporteCubiertoMN is below the item
                        ' total, which with SaldoPMN equal to that total needs a negative
                        ' ImporteCubiertoMN.
                        IExC = SaldoP
                        IExCMN = SaldoPMN

                    End If

                End If

                ' Document type "P" goes through RegistrarPagoAbono, which also receives the
                ' interest, late-interest, collection-cost and bonus amounts; any other type goes
                ' through GrabarPago, which receives MDP instead of those amounts.
                If pTipoDeDocumento = "P" Then
                    odrPagoMostrador = ObjMantPagos.RegistrarPagoAbono(pBaseDeDatos, _
                                                             pServidor, _
                                                             IdVentaE, _
                                                             IdAbonoE, _
                                                             pAlmacen, _
                                                             pCaja, _
                                                             pFechaDePago, _
                                                             TPA, _
                                                             pMonedaVenta, _
                                                             pTipoCambio, _
                                                             ImporteDocumento, _
                                                             ImporteDocumentoMN, _
                                                             IExC, _
                                                             IExCMN, _
                                                             Interes, _
                                                             InteresMN, _
                                                             InteresMoratorio, _
                                                             InteresMoratorioMN, _
                                                             GastosCobranza, _
                                                             GastosCobranzaMN, _
                                                            BonificacionInteres, _
                                                            BonificacionInteresMN, _
                                                            BonificacionInteresMoratorio, _
                                                            BonificacionInteresMoratorioMN, _
                                                            BonificacionGastosCobranza, _
                                                            BonificacionGastosCobranzaMN, _
                                                             MDP2, _
                                                             strRFC, _
                                                             strRazonS, _
                                                             strLugarEx, _
                                                             strReferencia, _
                                                             strCtaOrd, _
                                                             TipoCadPago, _
                                                             CertPago, _
                                                             CadPago, _
                                                             SelloPago)
                Else

                    odrPagoMostrador = ObjMantPagos.GrabarPago(pBaseDeDatos, _
                                                     pServidor, _
                                                     IdVentaE, _
                                                     IdAbonoE, _
                                                     pAlmacen, _
                                                     pCaja, _
                                                     pFechaDePago, _
                                                     MDP, _
                                                     TPA, _
                                                     pMonedaVenta, _
                                                     pTipoCambio, _
                                                     ImporteDocumento, _
                                                     ImporteDocumentoMN, _
                                                     IExC, _
                                                     IExCMN, _
                                                     MDP2, _
                                                     strRFC, _
                                                     strRazonS, _
                                                     strLugarEx, _
                                                     strReferencia, _
                                                     strCtaOrd, _
                                                     TipoCadPago, _
                                                     CertPago, _
                                                     CadPago, _
                                                     SelloPago)

                End If

                ' If the reader has no rows, nothing is updated and RegDes stays True; only a row
                ' whose Resultado is not "OK" makes the function report failure.
                If odrPagoMostrador.HasRows Then
                    odrPagoMostrador.Read()
                    If odrPagoMostrador("Resultado") = "OK" Then

                        ' Both coverage counters advance here, and ImporteUtilizado stays at zero.
                        ImporteCubierto = ImporteCubierto + IExC
                        ImporteCubiertoMN = ImporteCubiertoMN + IExCMN
                        ' Copied before the reset below, so ImporteUtilizadoMN reports the MN
                        ' amount covered on the item so far, not just this write: with 300 covered
                        ' and 700 written it returns 1000.
                        ImporteUtilizadoMN = ImporteCubiertoMN

                        ' Once the item is fully covered, the counters restart at zero for the
                        ' next item.
                        If ImporteCubiertoMN >= ImporteDocumentoMN Then
                            ImporteCubierto = 0
                            ImporteCubiertoMN = 0
                        End If

                    Else
                        RegDes = False

                    End If
                End If

                ' The reader is closed whether the result was "OK" or not.
                odrPagoMostrador.Close()

            End If

        End If

        Return RegDes

    End Function

    ''' <summary>
    ''' Applies the rows of DIED to one item in order until the item is covered. DIED is indexed
    ''' (column, row): columns 5 and 6 hold a row's amount, columns 17 and 18 what was already used
    ''' from it, and columns 1, 3, 4 and 7 supply the payment type, currency, exchange rate and RFC
    ''' for the write. Each row's unused balance pays at most what the item still lacks. The used
    ''' columns are updated in place, so a row partly spent here keeps its remainder for the next
    ''' item.
    ''' </summary>
    Private Function RegistrarDocumentosDePago(ByRef DIED As Object, _
                                                ByVal IdVentaE As Integer, _
                                                ByVal IdAbonoE As Integer, _
                                                ByVal ImporteDocumento As Decimal, _
                                                ByVal ImporteDocumentoMN As Decimal, _
                                                ByVal Interes As Decimal, _
                                                ByVal InteresMN As Decimal, _
                                                ByVal InteresMoratorio As Decimal, _
                                                ByVal InteresMoratorioMN As Decimal, _
                                                ByVal GastosCobranza As Decimal, _
                                                ByVal GastosCobranzaMN As Decimal, _
                                                ByVal BonificacionInteres As Decimal, _
                                                ByVal BonificacionInteresMN As Decimal, _
                                                ByVal BonificacionInteresMoratorio As Decimal, _
                                                ByVal BonificacionInteresMoratorioMN As Decimal, _
                                                ByVal BonificacionGastosCobranza As Decimal, _
                                                ByVal BonificacionGastosCobranzaMN As Decimal, _
                                                ByVal MDP As String, _
                                                ByRef ImporteCubierto As Decimal, _
                                                ByRef ImporteCubiertoMN As Decimal, _
                                                ByRef ImporteUtilizado As Decimal, _
                                                ByRef ImporteUtilizadoMN As Decimal, _
                                                ByRef Pagado As Boolean) As Boolean

        ' RegDes starts True, turns False on the first write whose result is not "OK", and stays
        ' False for the rest of the loop.
        Dim RegDes As Boolean = True

        Dim ObjMantPagos As New clsAVI7N.clsMantPagos
        Dim odrPagoMostrador As OleDbDataReader = Nothing

        Dim strRFC As Object = Nothing
        Dim strRazonS As Object = Nothing
        Dim strLugarEx As Object = Nothing
        Dim strReferencia As Object = Nothing
        Dim strCtaOrd As Object = Nothing

        ' MDP2 and the detail fields above are passed as Nothing, except strRFC, which is filled
        ' from each row before its write.
        Dim MDP2 As Object = Nothing
        ' Sum of what this call writes across all rows; it replaces ImporteUtilizado and
        ' ImporteUtilizadoMN on return.
        Dim TotalUtilizado As Decimal = 0
        Dim TotalUtilizadoMN As Decimal = 0

        ' Obtiene el numero que se ha otorgado para realizar
        ' diferentes pagos en varias partidas
        Dim NIOP As Integer = UBound(DIED, 2)

        ' UBound on dimension 2 gives the last row index, so rows 0 through NIOP are visited;
        ' column indices up to 18 are read from each row.
        For PI = 0 To NIOP

            ' Once Pagado turns True the remaining rows are still visited but do nothing, so no
            ' row is charged after the item is covered. If Pagado is True on entry, nothing is
            ' written and ImporteUtilizado comes back as zero.
            If Pagado = False Then

                ' Default payment type, currency and rate; all three are replaced from the row
                ' before any write happens.
                Dim TPA As String = "01"    ' Tipo de pago de anticipo
                Dim Moneda As String = "MXN"    ' Moneda del pago
                Dim TC As Decimal = 1.0 ' Tipo de cambio

                ' A non-numeric amount leaves these at zero, so a row with nothing used has no
                ' positive balance and is skipped below.
                Dim pImporteDocumento As Decimal = 0.0
                Dim pImporteDocumentoMN As Decimal = 0.0

                Dim IExC As Decimal = 0.0   ' Importe a cubrir
                Dim IExCMN As Decimal = 0.0 ' Importe a cubrir

                Dim SaldoP As Decimal = 0.0   ' Saldo pendiente
                Dim SaldoPMN As Decimal = 0.0 ' Saldo pendiente

                ' Verifica si el importe del documento es un numero
                If IsNumeric(DIED(5, PI)) Then

                    ' Asigna el importe del documento
                    pImporteDocumento = DIED(5, PI)

                End If

                ' Verifica si el importe del documento es un numero
                If IsNumeric(DIED(6, PI)) Then

                    ' Asigna el importe del documento
                    pImporteDocumentoMN = DIED(6, PI)

                End If

                ' Verifica si el importe utilizado es un numero
                If IsNumeric(DIED(17, PI)) Then

                    ' Asigna el importe utilizado
                    ImporteUtilizado = DIED(17, PI)
                    ' Both columns 17 and 18 are read when column 17 is numeric. ImporteUtilizado
                    ' is reused here as the row's used amount and is overwritten with this call's
                    ' total after the loop.
                    ImporteUtilizadoMN = DIED(18, PI)

                Else

                    ImporteUtilizado = 0.0
                    ImporteUtilizadoMN = 0.0

                End If

                ' Determina el saldo pendiente
                SaldoP = pImporteDocumento - ImporteUtilizado
                ' Example: a row of 500 MN with 200 already used leaves SaldoPMN = 300 to offer
                ' the item.
                SaldoPMN = pImporteDocumentoMN - ImporteUtilizadoMN

                ' Determina si hay un saldo pendiente
                If SaldoPMN > 0.0 Then

                    ' Payment type, currency and exchange rate come from the row, so each row is
                    ' recorded in its own currency, unlike the voucher and cash paths, which use
                    ' pMonedaVenta and pTipoCambio.
                    TPA = DIED(1, PI)
                    Moneda = DIED(3, PI)
                    TC = DIED(4, PI)

                    ' Determina cuanto se le requiere pagar
                    If SaldoPMN > ImporteDocumentoMN Then

                        ' Si el saldo pendiente es mayor que 
                        ' el importe disponible se paga todo
                        IExC = ImporteDocumento - ImporteCubierto
                        ' The row alone exceeds the item total, so it pays exactly what the item
                        ' still lacks. Example: item 1000 with 200 covered and a row balance of
                        ' 1500: 800 is written, Pagado becomes True, and the row keeps 700 for a
                        ' later item.
                        IExCMN = ImporteDocumentoMN - ImporteCubiertoMN
                        ' Pagado is set before the write, so it stays True even when the write
                        ' does not return "OK".
                        Pagado = True

                    Else

                        ' Si el saldo pendiente mas el importe cubierto es mayor o igual
                        ' que el total de la partida
                        If (SaldoPMN + ImporteCubiertoMN) >= ImporteDocumentoMN Then

                            ' Determina el saldo pendiente de la partida
                            Dim s1 As Decimal = 0.0
                            Dim s2 As Decimal = 0.0

                            ' s2 is what the item still lacks in MN; the row pays s2 when its
                            ' balance is larger, and its whole balance otherwise.
                            s1 = ImporteDocumento - ImporteCubierto
                            s2 = ImporteDocumentoMN - ImporteCubiertoMN

                            ' Si el saldo pendiente es mayor al 
                            ' saldo pendiente de la partida
                            If SaldoPMN > s2 Then

                                ' Asigna el saldo pendiente de la partida
                                IExC = s1
                                ' Example: item 1000 with 800 covered and a row balance of 400
                                ' gives s2 = 200, so 200 is written, Pagado becomes True and the
                                ' row keeps 200 unused.
                                IExCMN = s2
                                Pagado = True

                            Else

                                ' When the row holds exactly what the item still needs, it is used
                                ' in full and the item is marked paid. The coverage counters below
                                ' still reach the item total and reset.
                                IExC = SaldoP
                                IExCMN = SaldoPMN
                                Pagado = True

                            End If

                        Else

                            ' The row is too small to finish the item, so its whole balance is
                            ' written, Pagado stays False and the loop moves on. Example: rows of
                            ' 300 and then 500 against an item of 1000 both land here, leaving 800
                            ' covered.
                            IExC = SaldoP
                            IExCMN = SaldoPMN

                        End If

                    End If

                    ' The RFC for the write is taken from column 7 of the current row.
                    strRFC = DIED(7, PI)

                    ' Verifica el tipo de documento
                    If pTipoDeDocumento = "P" Then

                        ' Type "P" also passes the interest, collection-cost and bonus amounts; in
                        ' both writes the item totals go alongside this row's share in IExC and
                        ' IExCMN.
                        odrPagoMostrador = ObjMantPagos.RegistrarPagoAbono(pBaseDeDatos, _
                                                          pServidor, _
                                                          IdVentaE, _
                                                          IdAbonoE, _
                                                          pAlmacen, _
                                                          pCaja, _
                                                          pFechaDePago, _
                                                          TPA, _
                                                          Moneda, _
                                                          TC, _
                                                          ImporteDocumento, _
                                                          ImporteDocumentoMN, _
                                                          IExC, _
                                                          IExCMN, _
                                                           Interes, _
                                                           InteresMN, _
                                                           InteresMoratorio, _
                                                           InteresMoratorioMN, _
                                                           GastosCobranza, _
                                                           GastosCobranzaMN, _
                                                           BonificacionInteres, _
                                                           BonificacionInteresMN, _
                                                           BonificacionInteresMoratorio, _
                                                           BonificacionInteresMoratorioMN, _
                                                           BonificacionGastosCobranza, _
                                                           BonificacionGastosCobranzaMN, _
                                                          strRFC, _
                                                          strRazonS, _
                                                          strLugarEx, _
                                                          strReferencia, _
                                                          strCtaOrd, _
                                                          MDP2, _
                                                          TipoCadPago, _
                                                          CertPago, _
                                                          CadPago, _
                                                          SelloPago)
                    Else

                        odrPagoMostrador = ObjMantPagos.GrabarPago(pBaseDeDatos, _
                                                                   pServidor, _
                                                                   IdVentaE, _
                                                                   IdAbonoE, _
                                                                   pAlmacen, _
                                                                   pCaja, _
                                                                   pFechaDePago, _
                                                                   MDP, _
                                                                   TPA, _
                                                                   Moneda, _
                                                                   TC, _
                                                                   ImporteDocumento, _
                                                                   ImporteDocumentoMN, _
                                                                   IExC, _
                                                                   IExCMN, _
                                                                   strRFC, _
                                                                   strRazonS, _
                                                                   strLugarEx, _
                                                                   strReferencia, _
                                                                   strCtaOrd, _
                                                                   MDP2, _
                                                                   TipoCadPago, _
                                                                   CertPago, _
                                                                   CadPago, _
                                                                   SelloPago)
                    End If

                    ' Verifica si se obtuvo la informacion del pago
                    If odrPagoMostrador.HasRows Then

                        odrPagoMostrador.Read()

                        If odrPagoMostrador("Resultado") = "OK" Then

                            ' An empty or non-numeric used column is set to 0 first, so the
                            ' additions below work on numbers.
                            If Not IsNumeric(DIED(17, PI)) Then
                                DIED(17, PI) = 0
                            End If

                            If Not IsNumeric(DIED(18, PI)) Then
                                DIED(18, PI) = 0
                            End If

                            ' The row's used amount grows by what was written, so a later item
                            ' sees only the remainder of this row.
                            DIED(17, PI) = DIED(17, PI) + IExC
                            DIED(18, PI) = DIED(18, PI) + IExCMN

                            ' Coverage accumulates across rows. Example: 300, then 500, then 200
                            ' reach 1000, and the check below zeroes the counters for the next
                            ' item.
                            ImporteCubierto = ImporteCubierto + IExC
                            ImporteCubiertoMN = ImporteCubiertoMN + IExCMN

                            ' Only what the rows pay in this call is added up; it is returned
                            ' in ImporteUtilizado at the end.
                            TotalUtilizado += IExC
                            ' Running total of this call's writes, in both currencies.
                            TotalUtilizadoMN += IExCMN

                            ' The counters reset only on full coverage. A partly covered item
                            ' therefore keeps its coverage, and a later call given the same
                            ' counters, such as RegistrarEfectivoPagado, charges only what
                            ' remains.
                            If ImporteCubiertoMN >= ImporteDocumentoMN Then
                                ImporteCubierto = 0
                                ImporteCubiertoMN = 0
                            End If

                        Else
                            ' A result other than "OK" marks the call failed, but the loop goes on
                            ' to the next row; DIED and the counters are left unchanged for this
                            ' row.
                            RegDes = False

                        End If

                    End If

                    odrPagoMostrador.Close()

                End If

            End If

        Next

        ' Replaces the per-row values left in ImporteUtilizado by the loop with the total written
        ' by this call, for example 1000 for rows that paid 300, 500 and 200.
        ImporteUtilizado = TotalUtilizado
        ImporteUtilizadoMN = TotalUtilizadoMN

        Return RegDes

    End Function

    ''' <summary>
    ''' Records the cash part of the payment. The amount in tbTotalDelPago and tbTotalDelPagoMN,
    ''' less what ImporteCubierto already holds, is written with payment type "01" in the sale's
    ''' currency and exchange rate. Unlike the other two functions, it never sets Pagado and never
    ''' resets the coverage counters. Returns False only when the write's Resultado is not "OK".
    ''' </summary>
    Private Function RegistrarEfectivoPagado(ByVal IdVentaE As Integer, _
                                                ByVal IdAbonoE As Integer, _
                                             ByRef IMP As Decimal, _
                                             ByRef IMPMN As Decimal, _
                                             ByVal ImporteDocumento As Decimal, _
                                            ByVal ImporteDocumentoMN As Decimal, _
                                                ByVal Interes As Decimal, _
                                                ByVal InteresMN As Decimal, _
                                                ByVal InteresMoratorio As Decimal, _
                                                ByVal InteresMoratorioMN As Decimal, _
                                                ByVal GastosCobranza As Decimal, _
                                                ByVal GastosCobranzaMN As Decimal, _
                                                ByVal BonificacionInteres As Decimal, _
                                                ByVal BonificacionInteresMN As Decimal, _
                                                ByVal BonificacionInteresMoratorio As Decimal, _
                                                ByVal BonificacionInteresMoratorioMN As Decimal, _
                                                ByVal BonificacionGastosCobranza As Decimal, _
                                                ByVal BonificacionGastosCobranzaMN As Decimal, _
                                                ByVal MDP As String, _
                                                ByRef ImporteCubierto As Decimal, _
                                                ByRef ImporteCubiertoMN As Decimal, _
                                                ByRef ImporteUtilizado As Decimal, _
                                                ByRef ImporteUtilizadoMN As Decimal, _
                                                ByRef Pagado As Boolean) As Boolean

        Dim RegDes As Boolean = True

        Dim ObjMantPagos As New clsAVI7N.clsMantPagos
        Dim odrPagoMostrador As OleDbDataReader = Nothing

        ' Define variable del Numero autorizacion
        Dim NumAutoriza = Nothing
        ' The authorization, voucher, operation, company, account and bank values are passed to
        ' the write as Nothing.
        Dim Baucher = Nothing
        Dim NumOpera = Nothing
        Dim Empresa = Nothing
        Dim Cuenta = Nothing
        Dim Banco = Nothing

        ' Amounts read from the control's total boxes; each stays 0 when its text is not numeric.
        Dim NOP As Decimal = 0.0
        Dim ANI As Decimal = 0.0
        Dim BO As Decimal = 0.0
        Dim MCO As Decimal = 0.0
        Dim AET As Decimal = 0.0
        Dim ATA As Decimal = 0.0

        If IsNumeric(tbTotalAPagar.Text) Then
            ' The text is checked with IsNumeric first, then any "$" is removed before the
            ' implicit conversion to Decimal.
            NOP = Replace(tbTotalAPagar.Text, "$", "")
        End If

        If IsNumeric(tbTotalAPagarMN.Text) Then
            ANI = Replace(tbTotalAPagarMN.Text, "$", "")
        End If

        If IsNumeric(tbTotalDelPago.Text) Then
            ' BO and MCO, the payment totals, are the amounts from which this step's charge is
            ' derived.
            BO = Replace(tbTotalDelPago.Text, "$", "")
        End If

        If IsNumeric(tbTotalDelPagoMN.Text) Then
            MCO = Replace(tbTotalDelPagoMN.Text, "$", "")
        End If

        ' Nothing is recorded once an earlier step has set Pagado to True.
        If Pagado = False Then

            Dim TPA As String = "01"    ' Tipo de pago de anticipo

            Dim REwP As Decimal = 1.0

            Dim InteresOrdinario As Decimal = NOP
            Dim InteresOrdinarioMN As Decimal = ANI

            ' Example: a payment total of 1000 MN with 600 already in ImporteCubiertoMN gives
            ' IExCMN = 400. If the counters already hold 1000 or more, the result is zero or
            ' negative and nothing is written.
            Dim IExC As Decimal = BO - ImporteCubierto   ' Importe a cubrir
            Dim IExCMN As Decimal = MCO - ImporteCubiertoMN ' Importe a cubrir

            ' Determina si hay un saldo pendiente
            If IExCMN > 0.0 Then

                ' Same dispatch as the other paths: type "P" passes the interest and bonus amounts
                ' to RegistrarPagoAbono, and any other type passes MDP to GrabarPago.
                If pTipoDeDocumento = "P" Then
                    odrPagoMostrador = ObjMantPagos.RegistrarPagoAbono(pBaseDeDatos, _
                                                             pServidor, _
                                                             IdVentaE, _
                                                             IdAbonoE, _
                                                             pAlmacen, _
                                                             pCaja, _
                                                             pFechaDePago, _
                                                             TPA, _
                                                             pMonedaVenta, _
                                                             pTipoCambio, _
                                                             ImporteDocumento, _
                                                             ImporteDocumentoMN, _
                                                             IExC, _
                                                             IExCMN, _
                                                                Interes, _
                                                                InteresMN, _
                                                                InteresMoratorio, _
                                                                InteresMoratorioMN, _
                                                                GastosCobranza, _
                                                                GastosCobranzaMN, _
                                                               BonificacionInteres, _
                                                               BonificacionInteresMN, _
                                                               BonificacionInteresMoratorio, _
                                                               BonificacionInteresMoratorioMN, _
                                                               BonificacionGastosCobranza, _
                                                               BonificacionGastosCobranzaMN, _
                                                             NumAutoriza, _
                                                             Baucher, _
                                                             NumOpera, _
                                                             Empresa, _
                                                             Cuenta, _
                                                             Banco, _
                                                             TipoCadPago, _
                                                             CertPago, _
                                                             CadPago, _
                                                             SelloPago)
                Else

                    odrPagoMostrador = ObjMantPagos.GrabarPago(pBaseDeDatos, _
                                                     pServidor, _
                                                     IdVentaE, _
                                                     IdAbonoE, _
                                                     pAlmacen, _
                                                     pCaja, _
                                                     pFechaDePago, _
                                                     MDP, _
                                                     TPA, _
                                                     pMonedaVenta, _
                                                     pTipoCambio, _
                                                     ImporteDocumento, _
                                                     ImporteDocumentoMN, _
                                                     IExC, _
                                                     IExCMN, _
                                                     NumAutoriza, _
                                                     Baucher, _
                                                     NumOpera, _
                                                     Empresa, _
                                                     Cuenta, _
                                                     Banco, _
                                                     TipoCadPago, _
                                                     CertPago, _
                                                     CadPago, _
                                                     SelloPago)

                End If

                ' As on the other paths, a reader without rows leaves RegDes True and the counters
                ' unchanged.
                If odrPagoMostrador.HasRows Then
                    odrPagoMostrador.Read()
                    If odrPagoMostrador("Resultado") = "OK" Then

                        ' Coverage is raised here but not reset, so after this call the counters
                        ' include the cash amount.
                        ImporteCubierto = ImporteCubierto + IExC
                        ImporteCubiertoMN = ImporteCubiertoMN + IExCMN

                        ' ImporteUtilizado reports only this write, not the running coverage that
                        ' the voucher path returns.
                        ImporteUtilizado = IExC
                        ImporteUtilizadoMN = IExCMN

                    Else
                        RegDes = False

                    End If
                End If

                ' The reader is closed whether the result was "OK" or not.
                odrPagoMostrador.Close()

            End If

        End If

        Return RegDes

    End Function

End Class
