' Settles an amount owed by applying credit notes first, then payment documents, then cash, in
' that order. Each application is written as its own payment record through
' clsMantPagos.GrabarPagoAProveedor. RegistrarPagoPorIngreso reads the form's boxes and copies
' both grids into column-by-row arrays, then hands everything to RegistrarPagoDeAbono, which calls
' the three Registrar functions in turn. Those functions share the running covered amount and the
' Pagado flag by reference, and they raise each array row's applied-amount column so a balance is
' not offered twice. The Sumarizar routines and SumaTodo only recalculate the totals and change
' shown on the form.
Imports System.Data.OleDb

Partial Public Class ucCapturaDeAbonos
    Inherits UserControl

    ''' <summary>
    ''' Runs the three stages in order and skips the remaining stages once a stage reports a failed
    ''' write. A stage runs only while Pagado is False and every earlier source has reached exactly
    ''' zero: documents need INDCMN = 0, and cash needs both INDCMN and IEDMN = 0. A note total
    ''' above zero that is not fully used therefore holds back documents and cash. INDCMN, IEDMN and
    ''' IMN are reduced by reference, so the caller sees what is left. If Pagado arrives True,
    ''' nothing is written.
    ''' </summary>
    Private Sub RegistrarPagoDeAbono(ByVal IdAbonoE As Integer, ByVal MDP As String, ByVal ImporteDocumento As Decimal, ByVal ImporteDocumentoMN As Decimal, ByRef ImporteCubierto As Decimal, ByRef ImporteCubiertoMN As Decimal, ByRef DINDC As Object, ByRef INDC As Decimal, ByRef INDCMN As Decimal,
                                  ByRef DIED As Object, ByRef IED As Decimal, ByRef IEDMN As Decimal, ByRef IMN As Decimal,
                                  ByRef Pagado As Boolean)

        Dim objMantPagos As New clsALVIVIO.clsMantPagos
        Dim dtrPagoAProveedor As OleDbDataReader = Nothing
        Dim cMD = "01"
        Dim bREpuesta As Boolean = True

        Dim TC As Decimal = 0
        'Si la Moneda de la Compra es igual a la Moneda Nacional, el TC = 1 -> TC Normal
        'Si la Moneda de la Compra es diferente de la Moneda Nacional, entonces el TC es elejido por el Usuario, es decir, que se recupera del ComboBox correspondiente

        Dim DatosAPI As Object = Nothing
        Dim htmlCadena As Object = Nothing
        Dim CertificadoSAT As Object = Nothing
        Dim NumeroDeCertificado As Object = Nothing
        Dim TZAAsignado As Object = Nothing

        Dim REGauxD As Object = Nothing

        '=======================
        'Normal

        'Si aún no se liquida el documento, entonces procedemos a la primera NDC
        If Pagado = False Then

            'Liquidar con NDC
            If INDCMN > 0 Then
                ' Receives the MN amount the notes stage reports as used, through its ByRef
                ' ImporteUtilizadoMN. It is subtracted from INDCMN only when every write
                ' succeeded.
                Dim UsarINDCMN As Decimal = 0
                bREpuesta = RegistrarNotasDeCredito(DINDC, IdAbonoE, ImporteDocumento, ImporteDocumentoMN, ImporteCubierto, ImporteCubiertoMN, MDP, UsarINDCMN, Pagado)

                If bREpuesta = True Then
                    ' Example: a notes total of 800 with 800 reported used drops INDCMN to 0, so
                    ' documents may follow. If only 500 is reported, INDCMN stays at 300 and both
                    ' later stages are skipped.
                    INDCMN = INDCMN - UsarINDCMN
                    UsarINDCMN = 0
                End If

            End If
        End If

        '=======================
        'Liquidar con DocPago
        'Estamos liquidando con Documentos de Pago, si todavia queda deuda y ya no hay NDC disponibles
        'Entonces procedemos...
        If bREpuesta = True Then

            ' The notes may already have covered everything, in which case Pagado is True here and
            ' no further records are written.
            If Pagado = False Then

                '=======================
                'Ahora checamos si ya se pagó con NDC
                'Si se llegó a 0.00 en el cuadro de pago con NDC, entonces proceder con Documento de Pago, caso contrario, la subrutina queda en el marco de
                'Liquidar con NDC

                If INDCMN = 0 Then
                    ' With no credit notes, INDCMN starts at 0 and the notes stage is skipped, so
                    ' documents are the first source tried.
                    If IEDMN > 0 Then
                        Dim UsarIEDMN As Decimal = 0
                        bREpuesta = RegistrarDocumentosDePago(DIED, IdAbonoE, ImporteDocumento, ImporteDocumentoMN, ImporteCubierto, ImporteCubiertoMN, MDP, UsarIEDMN, Pagado)

                        If bREpuesta = True Then
                            ' The documents stage reports only what documents paid in this call,
                            ' so IEDMN drops by exactly their share.
                            IEDMN = IEDMN - UsarIEDMN
                            UsarIEDMN = 0
                        End If

                    End If
                End If
            End If
            '=======================
            'Liquidar con Efectivo
            'Estamos liquidando con Efectivo?
            'En este caso, si ya se pagó con NDC y con DocPago y aún queda dinero por liquidar, entonces se procede
            If bREpuesta = True Then

                If Pagado = False Then

                    'Si ya se pagó con NDC
                    If INDCMN = 0 And IEDMN = 0 Then
                        If IMN > 0 Then
                            Dim UsarIMN As Decimal = 0
                            bREpuesta = RegistrarEfectivoPagado(IdAbonoE, IMN, ImporteDocumento, ImporteDocumentoMN, ImporteCubierto, ImporteCubiertoMN, MDP, UsarIMN, Pagado)

                            If bREpuesta = True Then
                                ' Example: 500 cash against 300 still owed writes 300, UsarIMN
                                ' comes back as 300, and IMN is left at 200.
                                IMN = IMN - UsarIMN
                                UsarIMN = 0
                            End If

                        End If
                    End If
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Walks the note rows in order, applying each note's remaining MN balance until Pagado becomes
    ''' True. Column 6 holds the note amount, 12 the MN already applied, 4 the value sent as cMD, 8
    ''' the rate TC and 0 the identifier. Returns False if any write returns a non-OK result, but
    ''' later rows are still tried. ImporteUtilizadoMN ends as whatever the last row examined left:
    ''' the running covered total after a successful write, otherwise that row's column 12 value.
    ''' </summary>
    Private Function RegistrarNotasDeCredito(ByRef DINDC As Object, ByVal IdAbonoE As Integer, ByVal ImporteDocumento As Decimal, ByVal ImporteDocumentoMN As Decimal, ByRef ImporteCubierto As Decimal, ByRef ImporteCubiertoMN As Decimal, ByVal MDP As String,
                                             ByRef ImporteUtilizadoMN As Decimal, ByRef Pagado As Boolean) As Boolean

        Dim RegresaBien As Boolean = True
        Dim objMantPagos As New clsALVIVIO.clsMantPagos
        Dim dtrPagoAProveedor As OleDbDataReader = Nothing

        Dim DatosAPI As Object = Nothing
        Dim htmlCadena As Object = Nothing
        Dim CertificadoSAT As Object = Nothing
        Dim NumeroDeCertificado As Object = Nothing
        Dim TZAAsignado As Object = Nothing

        ' The arrays are laid out column by row, so dimension 2 gives the last row index.
        For Ciclo As Integer = 0 To UBound(DINDC, 2)
            If Pagado = False Then

                Dim cMD = "01"
                Dim TC As Decimal = 0
                Dim CAMBIO As Decimal = 0
                Dim USADO As Decimal = 0
                Dim ImporteCubiertoL As Decimal = 0
                Dim ImporteCubiertoMNL As Decimal = 0
                Dim REGauxDINDC As Object = Nothing

                ' A non-numeric amount leaves CAMBIO at 0, so the row offers no balance and is
                ' skipped.
                If IsNumeric(DINDC(6, Ciclo)) Then
                    CAMBIO = DINDC(6, Ciclo)
                End If

                ' Column 12 is not copied from the grid, so on a first pass it is Nothing and
                ' counts as 0 applied.
                If IsNumeric(DINDC(12, Ciclo)) Then
                    ImporteUtilizadoMN = DINDC(12, Ciclo)
                Else
                    ImporteUtilizadoMN = 0
                End If

                ' The balance still available on this note; for example, an amount of 800 with 300
                ' already applied leaves 500.
                USADO = CAMBIO - ImporteUtilizadoMN

                If USADO > 0 Then
                    cMD = DINDC(4, Ciclo)
                    TC = DINDC(8, Ciclo)

                    ' A note larger than the whole document covers the part of the document not yet
                    ' covered in one write and marks it paid.
                    If USADO > ImporteDocumentoMN Then
                        ' Example: a document of 1000 with 300 covered and a note balance of 1200
                        ' writes 700.
                        ImporteCubiertoMNL = ImporteDocumentoMN - ImporteCubiertoMN
                        Pagado = True
                    Else
                        'SubProceso
                        'DINDC viene en MonedaNacional, que viene siendo DPSMN
                        If USADO + ImporteCubiertoMN < ImporteDocumentoMN Then
                            ' Example, document 1000 with 300 covered: a 500 balance stays below
                            ' 1000 and is used whole. An 800 balance goes to the next branch,
                            ' where the gap of 700 is smaller, so 700 is written and Pagado is
                            ' set.
                            ImporteCubiertoMNL = USADO
                        Else
                            Dim Diferencia As Decimal = 0
                            Diferencia = ImporteDocumentoMN - ImporteCubiertoMN

                            If USADO > Diferencia Then
                                ImporteCubiertoMNL = Diferencia
                                Pagado = True
                            Else
                                ' A balance exactly equal to the gap is used in full but leaves
                                ' Pagado False, so the loop goes on to the next row.
                                ImporteCubiertoMNL = USADO
                            End If
                        End If
                    End If

                    'Pasamos al DINDC el Identificador del documento que estamos liquidando
                    REGauxDINDC = "NDC" & DINDC(0, Ciclo).ToString.Trim

                    ' Converts the MN amount to the purchase currency: a rate above 1 divides, a
                    ' rate of 1 keeps it, and a rate below 1 multiplies. For example, 700 MN at
                    ' rate 20 gives 35. A rate of 0 takes the last branch and yields 0.
                    If TC > 1 Then
                        ImporteCubiertoL = ImporteCubiertoMNL / TC
                    ElseIf TC = 1 Then
                        ImporteCubiertoL = ImporteCubiertoMNL
                    ElseIf TC < 1 Then
                        ImporteCubiertoL = ImporteCubiertoMNL * TC
                    End If

                    ' Sends the document's full MN amount together with the covered foreign and MN
                    ' parts. The note is identified by "NDC" followed by its trimmed identifier.
                    dtrPagoAProveedor = objMantPagos.GrabarPagoAProveedor(pBaseDeDatos, pServidor, pIdCompraE, IdAbonoE, pAlmacen, pFechaDePago, MDP, cMD,
                                                                          pMonedaCompra, pTipoCambio, ImporteDocumentoMN, ImporteCubiertoL, ImporteCubiertoMNL,
                                                                          REGauxDINDC,
                                                                          DatosAPI, htmlCadena, CertificadoSAT, NumeroDeCertificado, TZAAsignado,
                                                                          TipoCadPago, CertPago, CadPago, SelloPago)

                    ' Only the first row of the reader is examined. A reader with no rows leaves
                    ' the result flag, the totals and column 12 unchanged.
                    If dtrPagoAProveedor.HasRows Then
                        dtrPagoAProveedor.Read()

                        If dtrPagoAProveedor("Resultado") = "OK" Then

                            ' Raising column 12 lowers this note's balance for any later pass over
                            ' the same array.
                            DINDC(12, Ciclo) += ImporteCubiertoMNL

                            ImporteCubiertoMN += ImporteCubiertoMNL

                            ' Reports the whole covered total, not only this note's share; with
                            ' covered starting at 0, this equals what the notes have applied so
                            ' far.
                            ImporteUtilizadoMN = ImporteCubiertoMN

                            ' Once the document is fully covered, the shared running total is
                            ' reset to 0 by reference.
                            If ImporteCubiertoMN >= ImporteDocumentoMN Then
                                'RECALCULAMOS?
                                ImporteCubiertoMN = 0
                            End If

                        Else
                            ' A failed write leaves the totals untouched but makes the function
                            ' return False, which keeps the caller from running the later stages.
                            RegresaBien = False

                        End If
                    End If

                    'Hay pago con NDC para este documento
                End If
            End If
        Next

        Return RegresaBien
    End Function

    ''' <summary>
    ''' Applies payment documents with the same allocation rules as the notes stage. Column 5 holds
    ''' the document amount, 17 the MN already applied, 1 the value sent as cMD, 4 the rate TC and 7
    ''' the reference written with the payment. Returns False if any write returns a non-OK result.
    ''' </summary>
    Private Function RegistrarDocumentosDePago(ByRef DIED As Object, ByVal IdAbonoE As Integer, ByVal ImporteDocumento As Decimal, ByVal ImporteDocumentoMN As Decimal,
                                               ByRef ImporteCubierto As Decimal, ByRef ImporteCubiertoMN As Decimal, ByVal MDP As String,
                                               ByRef ImporteUtilizadoMN As Decimal, ByRef Pagado As Boolean) As Boolean

        Dim RegresaBien As Boolean = True
        Dim objMantPagos As New clsALVIVIO.clsMantPagos
        Dim dtrPagoAProveedor As OleDbDataReader = Nothing

        Dim REGauxDIED As Object = Nothing
        Dim DatosAPI As Object = Nothing
        Dim htmlCadena As Object = Nothing
        Dim CertificadoSAT As Object = Nothing
        Dim NumeroDeCertificado As Object = Nothing
        Dim TZAAsignado As Object = Nothing
        ' Snapshot of the covered total on entry, so the amount reported back excludes what notes
        ' covered earlier. For example, if notes covered 400 and documents add 600, then 600 is
        ' reported, not 1000.
        Dim CubiertoAlEntrar As Decimal = ImporteCubiertoMN

        For Ciclo As Integer = 0 To UBound(DIED, 2)

            If Pagado = False Then

                Dim cMD = "01"
                Dim TC As Decimal = 0
                Dim CAMBIO As Decimal = 0
                Dim ImporteCubiertoL As Decimal = 0
                Dim ImporteCubiertoMNL As Decimal = 0
                Dim USADO As Decimal = 0

                ' A non-numeric amount leaves CAMBIO at 0, so the row is skipped.
                If IsNumeric(DIED(5, Ciclo)) Then
                    CAMBIO = DIED(5, Ciclo)
                End If

                'ImporteUtilizado es por completo el valor sumarizado de todos los documentos de pago que se han utilizado para liquidar este documento

                If IsNumeric(DIED(17, Ciclo)) Then
                    ' Column 17 is not filled from the grid, so on a first pass it is Nothing and
                    ' the row counts as unused.
                    ImporteUtilizadoMN = DIED(17, Ciclo)
                Else
                    ImporteUtilizadoMN = 0
                End If

                USADO = CAMBIO - ImporteUtilizadoMN

                'Si aún me queda valor disponible del importe original del documento de pago seleccionado, entonces ahora procedo a su utilización
                If USADO > 0 Then
                    cMD = DIED(1, Ciclo)
                    TC = DIED(4, Ciclo)

                    'Checamos si alcanza con el importe disponible del DP para liquidar el abono
                    If USADO > ImporteDocumentoMN Then
                        ' A document balance larger than the whole amount covers only the part not
                        ' yet covered, and Pagado stops the remaining rows.
                        ImporteCubiertoMNL = ImporteDocumentoMN - ImporteCubiertoMN
                        Pagado = True
                    Else
                        'SubProceso
                        If USADO + ImporteCubiertoMN < ImporteDocumentoMN Then
                            ImporteCubiertoMNL = USADO
                        Else
                            Dim Diferencia As Decimal = 0
                            Diferencia = ImporteDocumentoMN - ImporteCubiertoMN

                            ' A balance exactly equal to the remaining gap is used whole without
                            ' setting Pagado.
                            If USADO > Diferencia Then
                                ImporteCubiertoMNL = Diferencia
                                Pagado = True
                            Else
                                ImporteCubiertoMNL = USADO
                            End If
                        End If

                    End If

                    ' Unlike notes, the reference written is the row's column 7 value as it
                    ' stands, with no prefix.
                    REGauxDIED = DIED(7, Ciclo)

                    ' Same conversion as for notes; for example, 600 MN at rate 20 writes 30.
                    If TC > 1 Then
                        ImporteCubiertoL = ImporteCubiertoMNL / TC
                    ElseIf TC = 1 Then
                        ImporteCubiertoL = ImporteCubiertoMNL
                    ElseIf TC < 1 Then
                        ImporteCubiertoL = ImporteCubiertoMNL * TC
                    End If

                    dtrPagoAProveedor = objMantPagos.GrabarPagoAProveedor(pBaseDeDatos, pServidor, pIdCompraE, IdAbonoE, pAlmacen, pFechaDePago, MDP, cMD,
                                                                          pMonedaCompra, pTipoCambio, ImporteDocumentoMN, ImporteCubiertoL, ImporteCubiertoMNL,
                                                                          REGauxDIED,
                                                                          DatosAPI, htmlCadena, CertificadoSAT, NumeroDeCertificado, TZAAsignado,
                                                                          TipoCadPago, CertPago, CadPago, SelloPago)

                    'El Pago se ha registrado exitosamente?
                    If dtrPagoAProveedor.HasRows Then
                        dtrPagoAProveedor.Read()

                        If dtrPagoAProveedor("Resultado") = "OK" Then
                            ' Lowers this document's available balance for any later pass over the
                            ' array.
                            DIED(17, Ciclo) += ImporteCubiertoMNL

                            ImporteCubiertoMN += ImporteCubiertoMNL

                            ' Only what the documents pay here, not what the notes covered before.
                            ImporteUtilizadoMN = ImporteCubiertoMN - CubiertoAlEntrar

                            ' Reaching the document amount resets the shared covered total to 0.
                            If ImporteCubiertoMN >= ImporteDocumentoMN Then
                                'RECALCULAMOS?
                                ImporteCubiertoMN = 0
                            End If

                        Else

                            ' The failure is reported to the caller, but the loop still tries the
                            ' next rows while Pagado is False.
                            RegresaBien = False

                        End If
                    End If

                    'Hay pago con Documento de Pago para este documento

                End If
            End If
        Next

        Return RegresaBien

    End Function

    ''' <summary>
    ''' The cash written is IMN, the cash the user gave, up to what the notes and documents left
    ''' unpaid. The rate is fixed at 1, so the foreign and national amounts written are the same.
    ''' </summary>
    Private Function RegistrarEfectivoPagado(ByVal IdAbonoE As Integer, ByRef IMN As Decimal, ByVal ImporteDocumento As Decimal, ByVal ImporteDocumentoMN As Decimal,
                                             ByRef ImporteCubierto As Decimal, ByRef ImporteCubiertoMN As Decimal, ByVal MDP As String,
                                             ByRef ImporteUtilizadoMN As Decimal, ByRef Pagado As Boolean) As Boolean

        ' Returns True when nothing needed writing. It returns False only when the write returns a
        ' row whose Resultado is not OK.
        Dim RegresaBien As Boolean = True
        Dim objMantPagos As New clsALVIVIO.clsMantPagos
        Dim dtrPagoAProveedor As OleDbDataReader = Nothing

        Dim DatosAPI As Object = Nothing
        Dim htmlCadena As Object = Nothing
        Dim CertificadoSAT As Object = Nothing
        Dim NumeroDeCertificado As Object = Nothing
        Dim TZAAsignado As Object = Nothing

        Dim REGauxD As Object = Nothing

        Dim TotalAPagarFD As Decimal = 0
        Dim TotalAPagarMNFD As Decimal = 0
        Dim TotalDelPagoFD As Decimal = 0

        Dim ImporteFD As Decimal = 0
        Dim ImporteMNFD As Decimal = 0

        ' The "$" is removed before the text is converted to Decimal.
        If IsNumeric(tbTotalAPagar.Text) Then
            TotalAPagarFD = Replace(tbTotalAPagar.Text, "$", "")
        End If
        If IsNumeric(tbTotalAPagarMN.Text) Then
            TotalAPagarMNFD = Replace(tbTotalAPagarMN.Text, "$", "")
        End If

        If IsNumeric(tbTotalDelPago.Text) Then
            TotalDelPagoFD = Replace(tbTotalDelPago.Text, "$", "")
        End If


        If Pagado = False Then
            '=======================
            'Ahora checamos si ya se pagó con Documento de Pago
            'Si se llegó a 0.00 en el cuadro de pago con DP, entonces proceder con el efectivo, caso contrario, la subrutina queda en el marco de
            'Liquidar con DocPago

            Dim cMD = "01"

            Dim TCL As Decimal = 1
            Dim ImporteCubiertoMNL As Decimal = 0
            Dim ImporteCubiertoL As Decimal = 0
            Dim ImporteL As Decimal = 0

            'El Efectivo se usa para la liquidación final, si es así, entonces el Efectivo solo puede liquidar lo que el abono pudiera dejar pendiente de liquidar
            'Entonces el Efectivo no se considera para nada de que si es suficiente para liquidar el efectivo, porque lo que importa saber es si el efectivo es suficiente para liquidar el Abono
            '-----------------------------

            ImporteCubiertoMNL = TotalAPagarMNFD


            'Si el Efectivo es mayor a cero, liquidamos con lo que se pueda
            ImporteL = Math.Min(IMN, ImporteDocumentoMN - ImporteCubiertoMN)

            ' ImporteL is the smaller of the cash given and the uncovered remainder. For example,
            ' cash of 500 against a document of 1000 with 700 covered writes 300. When ImporteL is
            ' zero or below, no record is written.
            If ImporteL > 0 Then
                'Liquidamos con lo que se pueda

                If TCL > 1 Then
                    ImporteCubiertoL = ImporteL / TCL
                ElseIf TCL = 1 Then
                    ImporteCubiertoL = ImporteL
                ElseIf TCL < 1 Then
                    ImporteCubiertoL = ImporteL * TCL
                End If

                ' For cash, the exchange-rate argument is passed as 1 in place of pTipoCambio.
                dtrPagoAProveedor = objMantPagos.GrabarPagoAProveedor(pBaseDeDatos, pServidor, pIdCompraE, IdAbonoE, pAlmacen, pFechaDePago, MDP, cMD,
                                                                      pMonedaCompra, 1, ImporteDocumentoMN, ImporteCubiertoL, ImporteL,
                                                                      DatosAPI,
                                                                      htmlCadena,
                                                                      CertificadoSAT,
                                                                      NumeroDeCertificado,
                                                                      TZAAsignado,
                                                                      REGauxD,
                                                                      TipoCadPago, CertPago, CadPago, SelloPago)

                'El Pago se ha registrado exitosamente?
                If dtrPagoAProveedor.HasRows Then
                    dtrPagoAProveedor.Read()

                    If dtrPagoAProveedor("Resultado") = "OK" Then

                        ' Adds the cash to the shared covered total. Unlike the other stages, this
                        ' stage never sets Pagado and never resets the total.
                        ImporteCubiertoMN += ImporteL

                        ' Reports only the cash amount written, which the caller subtracts from
                        ' IMN.
                        ImporteUtilizadoMN = ImporteL

                    Else

                        RegresaBien = False

                    End If
                End If

            End If
        End If

        Return RegresaBien

    End Function

    ''' <summary>
    ''' Registers the payment from the form. It reads the date, time, totals and both grids, runs
    ''' the staged settlement, stores the paid total and change in class fields, and raises
    ''' SalirDeAbonos. The MN totals of notes and documents are what gate the stages; the cash comes
    ''' from tbImporteMN.
    ''' </summary>
    Private Sub RegistrarPagoPorIngreso()
        Dim TipoDePago As String = "PUE"
        Dim cMD As String = "01"

        Dim INDC As Decimal = 0
        Dim IED As Decimal = 0
        Dim ImporteNDC As Decimal = 0
        Dim ImporteNDCMN As Decimal = 0
        Dim DINDC As Object(,) = Nothing
        Dim ImporteDocumentos As Decimal = 0
        Dim ImporteDocumentosMN As Decimal = 0
        Dim DIED As Object(,) = Nothing
        Dim ImporteUtilizado As Decimal = 0
        Dim ImporteUtilizadoMN As Decimal = 0

        Dim i As Integer = 0
        Dim S As Object = Nothing
        Dim k As Integer = 0
        Dim REGId As Object(,) = Nothing
        Dim REGFD As Object = Nothing
        Dim Where As Object = Nothing
        Dim REGCredito As Object = Nothing
        Dim REGDeb As Object = Nothing
        Dim REGDeclaracion As Object = Nothing

        Dim TP As Decimal = 0
        Dim TPMN As Decimal = 0
        Dim TDP As Decimal = 0
        Dim TDPMN As Decimal = 0
        'Este Sub grabará los Registros
        'Pagos, Credito, Debitos, Declaraciones, Notas de Credito y Documentos de Pago que han liquidado cada registro

        '---------------------

        pFechaDePago = dtpFechaDePago.Value
        pHoraDePago = dtpHoraDePago.Value

        TipoDePago = "PUE"
        cMD = "01"

        If IsNumeric(tbTotalDelPago.Text) Then
            TDP = tbTotalDelPago.Text
        End If
        If IsNumeric(tbTotalDelPagoMN.Text) Then
            TDPMN = tbTotalDelPagoMN.Text
        End If

        ClickEnRegistrar = True

        Dim MDP As String = "01"
        Dim ImporteD As Decimal = 0
        If IsNumeric(tbImporteMN.Text) Then
            ' The "$" is removed before the text is converted to Decimal.
            ImporteD = Replace(tbImporteMN.Text, "$", "")
        End If

        If IsNumeric(tbSumaNDC.Text) Then
            ImporteNDC = Replace(tbSumaNDC.Text, "$", "")
        End If
        If IsNumeric(tbSumaNDCMN.Text) Then
            ImporteNDCMN = Replace(tbSumaNDCMN.Text, "$", "")
        End If

        Dim INDCConsumido As Decimal = 0
        Dim INDCMNConsumido As Decimal = 0

        ' An empty grid leaves DINDC as Nothing; the notes stage is entered only when the MN notes
        ' total is above zero.
        If dgvNotasDeCredito.Rows.Count > 0 Then
            ' The first dimension indexes columns 0 to 12 and the second indexes grid rows. Only
            ' columns 0 to 11 are copied, so column 12, the applied amount, starts as Nothing.
            ReDim DINDC(12, dgvNotasDeCredito.Rows.Count - 1)

            For Datos As Integer = 0 To 11
                For ind As Integer = 0 To dgvNotasDeCredito.RowCount - 1
                    DINDC(Datos, ind) = dgvNotasDeCredito(Datos, ind).Value()
                Next
            Next

        End If

        If IsNumeric(tbSumaDocumentos.Text) Then
            ImporteDocumentos = Replace(tbSumaDocumentos.Text, "$", "")
        End If
        If IsNumeric(tbSumaDocumentosMN.Text) Then
            ImporteDocumentosMN = Replace(tbSumaDocumentosMN.Text, "$", "")
        End If

        If dgvDocumentos.Rows.Count > 0 Then
            ' Columns 0 to 16 are copied from the grid; column 17 is left Nothing and serves as
            ' the applied MN amount.
            ReDim DIED(17, dgvDocumentos.Rows.Count - 1)

            For Datos As Integer = 0 To 16
                For ind As Integer = 0 To dgvDocumentos.RowCount - 1
                    DIED(Datos, ind) = dgvDocumentos(Datos, ind).Value()
                Next
            Next
        End If

        '------------------
        'Un ciclo que realiza la instrucción para liquidar con Nota de Crédito

        Dim INDCMN As Decimal = 0
        Dim IEDMN As Decimal = 0

        Dim ImporteCubiertoMN As Decimal = 0
        Dim ImporteCubierto As Decimal = 0

        Dim objMantPagos As New clsALVIVIO.clsMantPagos
        Dim dtrPagoAProveedor As OleDbDataReader = Nothing
        Dim REspuestaGenerica As Boolean = True

        Dim DatosAPI As Object = Nothing
        Dim htmlCadena As Object = Nothing
        Dim CertificadoSAT As Object = Nothing
        Dim NumeroDeCertificado As Object = Nothing
        Dim TZAAsignado As Object = Nothing

        Dim REGauxD As Object = Nothing

        Dim IdAbonoE As Integer = 0

        Dim TotalAPagarF As Decimal = tbTotalAPagar.Text
        Dim TotalAPagarMNF As Decimal = 0

        If IsNumeric(tbTotalAPagar.Text) Then
            TotalAPagarF = tbTotalAPagar.Text
        End If
        If IsNumeric(tbTotalAPagarMN.Text) Then
            TotalAPagarMNF = tbTotalAPagarMN.Text
        End If

        ' Passed where a Boolean is expected by reference; 0 converts to False, so the settlement
        ' starts unpaid.
        Dim Pagado As Decimal = 0

        RegistrarPagoDeAbono(IdAbonoE, TipoDePago, TotalAPagarF, TotalAPagarMNF, ImporteCubierto, ImporteCubiertoMN, DINDC, ImporteNDC, ImporteNDCMN,
                             DIED, ImporteDocumentos, ImporteDocumentosMN, ImporteD,
                             Pagado)

        '------------------

        pTotalDelPago = TDP
        ' Change is the total paid from the form minus the class field pTotalAPagar; for example,
        ' 1000 paid against 950 gives 50.
        pCambio = TDP - pTotalAPagar

        ' Raised in every case once the settlement returns.
        RaiseEvent SalirDeAbonos()

    End Sub

#Region "Totalizadores"
    ''' <summary>
    ''' Totals columns 5 and 6 of every document row into the two sum boxes without formatting. For
    ''' example, rows of 100/2000 and 50/1000 give 150 and 3000.
    ''' </summary>
    Private Sub SumarizarValoresDelGridDeDocumentos()

        Dim sumaDocs As Decimal = 0
        Dim sumaDocsMN As Decimal = 0
        Dim SCMXG As Decimal = 0
        Dim SCMXNG As Decimal = 0

        For i As Integer = 0 To dgvDocumentos.Rows.Count - 1

            Dim cgTC As Decimal = 1
            Dim MonL As String = "MXN"
            cgTC = dgvDocumentos(4, i).Value
            MonL = dgvDocumentos(3, i).Value
            SCMXG = dgvDocumentos(5, i).Value
            SCMXNG = dgvDocumentos(6, i).Value

            sumaDocs = sumaDocs + SCMXG
            sumaDocsMN = sumaDocsMN + SCMXNG


        Next
        tbSumaDocumentos.Text = sumaDocs
        tbSumaDocumentosMN.Text = sumaDocsMN

    End Sub

    ''' <summary>
    ''' Totals only column 5 of the note rows, counting non-numeric cells as 0. The result goes to
    ''' the MN box only, with grouping and two decimals; tbSumaNDC is left as it was.
    ''' </summary>
    Private Sub SumarizarValoresDelGridDeNotasDeCredito()
        Dim sumaNotasMN As Decimal = 0

        '---Para las notas de crédito
        For i As Integer = 0 To dgvNotasDeCredito.Rows.Count - 1
            Dim MontoNDC As Decimal = 0

            If IsNumeric(dgvNotasDeCredito(5, i).Value) Then
                MontoNDC = dgvNotasDeCredito(5, i).Value
            End If

            sumaNotasMN = sumaNotasMN + MontoNDC

        Next
        tbSumaNDCMN.Text = Format(sumaNotasMN, "###,###,###,##0.00")

    End Sub

    ''' <summary>
    ''' Recomputes the total paid and the change in both currencies from the boxes, treating any
    ''' non-numeric box as 0.
    ''' </summary>
    Private Sub SumaTodo()

        Dim TC As Decimal = 0
        Dim ImporteMN As Decimal = 0
        Dim ImporteNotasCreditoD As Decimal = 0
        Dim ImporteNotasCreditoMND As Decimal = 0
        Dim ImporteDocumentosD As Decimal = 0
        Dim ImporteDocumentosMND As Decimal = 0
        Dim TDP As Decimal = 0
        Dim TDPMN As Decimal = 0
        Dim TAPD As Decimal = 0
        Dim TAPMND As Decimal = 0

        If IsNumeric(tbTipoCambio.Text) Then
            TC = tbTipoCambio.Text
        End If
        If IsNumeric(tbImporteMN.Text) Then
            ImporteMN = tbImporteMN.Text
        End If
        If IsNumeric(tbSumaNDC.Text) Then
            ImporteNotasCreditoD = tbSumaNDC.Text
        End If
        If IsNumeric(tbSumaNDCMN.Text) Then
            ImporteNotasCreditoMND = tbSumaNDCMN.Text
        End If
        If IsNumeric(tbSumaDocumentos.Text) Then
            ImporteDocumentosD = tbSumaDocumentos.Text
        End If
        If IsNumeric(tbSumaDocumentosMN.Text) Then
            ImporteDocumentosMND = tbSumaDocumentosMN.Text
        End If

        If IsNumeric(tbTotalAPagar.Text) Then
            TAPD = tbTotalAPagar.Text
        End If
        If IsNumeric(tbTotalAPagarMN.Text) Then
            TAPMND = tbTotalAPagarMN.Text
        End If

        ' When the purchase is in national currency, both totals are the cash plus both MN sums.
        ' For example, cash 500, notes 200 and documents 300 give 1000 in both boxes.
        If pMonedaNacional = pMonedaCompra Then
            TDPMN = ImporteMN + ImporteNotasCreditoMND + ImporteDocumentosMND
            TDP = TDPMN
        Else
            ' In a foreign currency, the purchase-currency total is notes plus documents only,
            ' while the MN total also adds the cash.
            TDP = ImporteNotasCreditoD + ImporteDocumentosD
            TDPMN = ImporteMN + ImporteNotasCreditoMND + ImporteDocumentosMND
        End If

        ' The format shows two to four decimals, with grouping.
        tbTotalDelPago.Text = Format(TDP, "###,###,###,##0.00##")
        tbTotalDelPagoMN.Text = Format(TDPMN, "###,###,###,##0.00##")

        ' A zero total shows 0.00 without a dollar sign. Otherwise the change is total paid minus
        ' total to pay; for example, 1000 against 950 shows $50.00, and a shortfall shows as
        ' negative.
        If TDP = 0 Then
            tbCambio.Text = Format(0, "###,###,###,##0.00")
        Else
            ' Both branches write the same text, so the selected currency does not change the
            ' result.
            If cmbMonedaD.SelectedValue = pMonedaCompra Then
                tbCambio.Text = Format(TDP - TAPD, "$###,###,###,##0.00")
            Else
                tbCambio.Text = Format(TDP - TAPD, "$###,###,###,##0.00")
            End If
        End If

        If TDPMN = 0 Then
            tbCambioMN.Text = Format(0, "###,###,###,##0.00")
        Else
            If cmbMonedaD.SelectedValue = pMonedaCompra Then
                tbCambioMN.Text = Format(TDPMN - TAPMND, "$###,###,###,##0.00")
            Else
                tbCambioMN.Text = Format(TDPMN - TAPMND, "$###,###,###,##0.00")
            End If
        End If

        ' Repaints both change boxes immediately.
        tbCambio.Refresh()
        tbCambioMN.Refresh()


    End Sub

#End Region

End Class
