' Handles the events of a payment-capture user control. One path reads a SPEI transfer receipt
' (CEP) XML file, shows its fields in a separate form and prefills the document value. Another
' runs on load: it lists the current credit notes in a grid until their sum covers the amount due.
' Key filters, focus colouring and TextChanged handlers keep the MN value, the totals and the
' enabled state of the buttons in step. The Cargando flag makes the TextChanged handlers that test
' it skip their work until Load clears it. pPriVezGFValor limits the tbValor prefill to one time,
' and ClickEnRegistrar with pCodigoDeFin records whether the capture ended without registering.
Option Explicit On

Imports clsProcGenerales

Partial Public Class ucCapturaDeAbonos
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Streams the chosen file with XmlTextReader and sorts attributes into operation, sender (E)
    ''' and receiver (R) fields by the last section element seen. It shows every field in
    ''' frmMuestraInformacion, then copies the payment amount into tbValor and sets SPEI to True.
    ''' </summary>
    Private Sub btnLeerCEP_Click(sender As System.Object, e As System.EventArgs) Handles btnLeerCEP.Click

        Dim openFileDialog1 As New OpenFileDialog()
        Dim NombreArchivo As String = ""
        Dim NombreDelArchivo As String = ""
        Dim nombreArchivo126 As String = ""
        Dim nombreArchivoxml As String = ""
        Dim encontroPoint As Integer
        Dim TipoOperacionCEP As String = ""

        ' These are reset before the dialog opens, so values from an earlier file never carry
        ' over, even when the dialog is cancelled; an attribute absent from the new file stays
        ' Nothing.
        FechaOperacion = Nothing
        HoraOperacion = Nothing
        ClaveSPEI = Nothing
        TipoCadPago = "SPEI"
        CertPago = Nothing
        CadPago = Nothing
        SelloPago = Nothing

        EBanco = Nothing
        ENombre = Nothing
        ETipoCuenta = Nothing
        ECuenta = Nothing
        ERFC = Nothing

        RBanco = Nothing
        RNombre = Nothing
        RTipoCuenta = Nothing
        RCuenta = Nothing
        RRFC = Nothing
        RConcepto = Nothing
        RIVA = Nothing
        RMontoPago = Nothing


        openFileDialog1.Title = "BUSCAR ARCHIVO CEP (xml)"
        openFileDialog1.CheckFileExists = True
        openFileDialog1.CheckPathExists = True
        openFileDialog1.DefaultExt = "*.xml"
        openFileDialog1.Filter = "XML (*.xml)|*.xml|Todos los archivos (*.*)|*.*"
        openFileDialog1.FilterIndex = 1
        openFileDialog1.InitialDirectory = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "Downloads")
        ' The dialog result is not read; a cancelled dialog leaves FileName blank, and the test
        ' below then skips all processing.
        openFileDialog1.ShowDialog()

        NombreDelArchivo = openFileDialog1.FileName.Trim

        If NombreDelArchivo.Trim > "" Then

            ' InStrRev gives the 1-based position of the last dot, or 0 when there is none; for
            ' "cep.xml" it returns 4. Only a name without any dot is rejected, so the extension
            ' itself is not checked here.
            encontroPoint = InStrRev(openFileDialog1.SafeFileName, ".", , CompareMethod.Text)
            nombreArchivoxml = openFileDialog1.SafeFileName.Trim
            nombreArchivo126 = openFileDialog1.SafeFileName.Trim

            If encontroPoint = 0 Then

                MsgBox("El archivo debe ser de tipos .xml.", MsgBoxStyle.Critical, "TIPO DE ARCHIVO NO VALIDO")

                Exit Sub

            End If

            Dim reader As Xml.XmlTextReader = Nothing

            Try
            reader = New Xml.XmlTextReader(NombreDelArchivo)
            ' With no resolver, external DTD or entity references in the file are not fetched
            ' while reading.
            reader.XmlResolver = Nothing
            Do While (reader.Read())
                Select Case reader.NodeType
                    Case Xml.XmlNodeType.Element

                        Debug.Print("<" & reader.Name)

                        ' TipoOperacionCEP remembers the most recent of these three elements, and
                        ' every later element's attributes are read under that section until
                        ' another of them appears. This is what separates the sender's Nombre,
                        ' Cuenta, RFC and TipoCuenta from the receiver's, since both use the same
                        ' attribute names. Attributes on elements before SPEI_Tercero are ignored
                        ' because the section is still blank.
                        If reader.Name = "SPEI_Tercero" Then
                            TipoOperacionCEP = "S"
                        ElseIf reader.Name = "Ordenante" Then
                            TipoOperacionCEP = "E"
                        ElseIf reader.Name = "Beneficiario" Then
                            TipoOperacionCEP = "R"
                        End If

                        If reader.HasAttributes Then
                            ' MoveToNextAttribute walks the current element's attributes one by
                            ' one; the following Read moves on to the next node regardless.
                            While (reader.MoveToNextAttribute())
                                Debug.Print(" {0}='{1}'", reader.Name, reader.Value)

                                ' If a name repeats within a section, the last value read wins.
                                If TipoOperacionCEP = "S" Then

                                    Select Case reader.Name

                                        Case "FechaOperacion"
                                            FechaOperacion = reader.Value
                                        Case "Hora"
                                            HoraOperacion = reader.Value
                                        Case "ClaveSPEI"
                                            ClaveSPEI = reader.Value
                                        Case "numeroCertificado"
                                            CertPago = reader.Value
                                        Case "cadenaCDA"
                                            CadPago = reader.Value
                                        Case "sello"
                                            SelloPago = reader.Value

                                    End Select

                                ElseIf TipoOperacionCEP = "E" Then

                                    Select Case reader.Name

                                        Case "BancoEmisor"
                                            EBanco = reader.Value
                                        Case "Nombre"
                                            ENombre = reader.Value
                                        Case "TipoCuenta"
                                            ETipoCuenta = reader.Value
                                        Case "Cuenta"
                                            ECuenta = reader.Value
                                        Case "RFC"
                                            ERFC = reader.Value

                                    End Select


                                ElseIf TipoOperacionCEP = "R" Then

                                    Select Case reader.Name

                                        Case "BancoReceptor"
                                            RBanco = reader.Value
                                        Case "Nombre"
                                            RNombre = reader.Value
                                        Case "TipoCuenta"
                                            RTipoCuenta = reader.Value
                                        Case "Cuenta"
                                            RCuenta = reader.Value
                                        Case "RFC"
                                            RRFC = reader.Value
                                        Case "Concepto"
                                            RConcepto = reader.Value
                                        Case "IVA"
                                            RIVA = reader.Value
                                        Case "MontoPago"
                                            RMontoPago = reader.Value

                                    End Select

                                End If

                            End While
                        End If

                        Debug.Print(">")

                        Exit Select

                    Case Xml.XmlNodeType.Text

                        Debug.Print(reader.Value)

                        Exit Select

                    Case Xml.XmlNodeType.EndElement

                        Debug.Print("</" & reader.Name)

                        Debug.Print(">")

                        Exit Select

                End Select
            Loop

            ' The form is built only after the whole file has been read, so every field already
            ' holds its final value.
            Dim FormaDeInformacion As frmMuestraInformacion

            FormaDeInformacion = New frmMuestraInformacion()

            With FormaDeInformacion

                ' Every field read from the file must have been found: one left as Nothing makes
                ' its ToString call raise an error that is reported below, and the
                ' dialog is not shown.
                .tbFecha.Text = FechaOperacion.ToString.Trim
                .tbHora.Text = HoraOperacion.ToString.Trim
                .tbSPEI.Text = ClaveSPEI.ToString.Trim
                .tbCertificado.Text = CertPago.ToString.Trim
                .tbCadena.Text = CadPago.ToString.Trim
                .tbSello.Text = SelloPago.ToString.Trim

                .tbEBanco.Text = EBanco.ToString.Trim
                .tbECuenta.Text = ECuenta.ToString.Trim
                .tbENombre.Text = ENombre.ToString.Trim
                .tbERFC.Text = ERFC.ToString.Trim
                .tbETipoDeCuenta.Text = ETipoCuenta.ToString.Trim

                .tbRBanco.Text = RBanco.ToString.Trim
                .tbRCuenta.Text = RCuenta.ToString.Trim
                .tbRNombre.Text = RNombre.ToString.Trim
                .tbRRFC.Text = RRFC.ToString.Trim
                .tbRTipoDeCuenta.Text = RTipoCuenta.ToString.Trim
                .tbRConcepto.Text = RConcepto.ToString.Trim

                .tbRMonto.Text = RMontoPago.ToString.Trim
                .tbRIVA.Text = RIVA.ToString.Trim

                ' The dialog is modal and is disposed explicitly, since a form shown with
                ' ShowDialog is not disposed when it closes.
                .ShowDialog(Me)
                .Dispose()

            End With

            Catch ex As Exception
                ' Parse errors and missing fields both land here; the Exit Sub skips the tbValor
                ' and SPEI updates below, and Finally still closes the file.
                MsgBox("No se pudo leer el archivo CEP: " & ex.Message, MsgBoxStyle.Critical, "ARCHIVO CEP NO VALIDO")
                Exit Sub
            Finally
                If reader IsNot Nothing Then reader.Close()
            End Try

            ' Both Text assignments fire ValorYNumeroDeDocumento_TextChanged. With no document
            ' number and a positive amount, that handler enables btnIngresarDocumento only when
            ' the form of payment is "01".
            tbNumeroDeDocumento.Text = ""
            tbValor.Text = RMontoPago.ToString.Trim
            SPEI = True

        End If

    End Sub


    ''' <summary>
    ''' Has no Handles clause, so it runs only when attached with AddHandler. It joins the help
    ''' lines with vbCrLf and shows them in a disposable frmMensaje.
    ''' </summary>
    Private Sub pbFormaDePago_Click(sender As System.Object, e As System.EventArgs)

        Dim Mensaje As String = Nothing
        Dim Msj As frmMensaje

        Mensaje = "Forma de pago: Seleccione la forma en que se recibió el pago. Algunas opciones pueden requerir información adicional." & vbCrLf
        Mensaje = Mensaje & "SPEI: El tipo de cadena de pago actualmente maneja solo uno llamado SPEI. Si selecciona la opción será requerida mas información." & vbCrLf
        Mensaje = Mensaje & "CEP: Cuando recibe una transferencia electronica SPEI, solicite el comprobante de la transferencia para poder descargar el archivo CEP de la pagina de BANXICO. Ingrese los datos, descargue el archivo y de clic en el botón leer CEP." & vbCrLf
        Mensaje = Mensaje & "Operacion: Expresar el número de cheque, número de autorización, número de referencia, CLAVE DE RASTREO en caso de ser SPEI, línea de captura o algún número de referencia análogo que identifique la operación que ampara el pago efectuado." & vbCrLf
        Mensaje = Mensaje & "Numero de cuenta Emisor: Número de la cuenta con la que se realiza el pago.(Considerar las reglas de obligatoriedad publicadas en la página del SAT.)" & vbCrLf
        Mensaje = Mensaje & "Numero de cuenta receptor: El número de cuenta receptor darlo de alta En Almacen > Configurar > Pestaña Configuración. (Considerar las reglas de obligatoriedad publicadas en la página del SAT.)" & vbCrLf
        Mensaje = Mensaje & "Institucion Financiera: Seleccione la institucion financiera que emite el pago (Emisor) y la institucion financiera que recibe el pago (Receptor). En este caso, el Emisor es nuestro cliente, y el Receptor es nuestra empresa o negocio."
        Msj = New frmMensaje

        With Msj

            .tbMensaje.Text = Mensaje.Trim
            .ShowDialog(Me)
            .Dispose()

        End With

    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles pbDocumentos.Click

        ' The worked example counts 15 days from 23 November: 23 + 15 = 38, less November's 30
        ' days, gives 8 December.
        MsgBox("Es la fecha de inicio del conteo de días de plazo. " & vbCrLf & vbCrLf &
               "EJEMPLO: Si el periodo de tiempo asignado es [Quincena(s)] y el campo [A partir de:] se asigna a un 23 de noviembre de algun año," & vbCrLf &
               "entonces, a partir de ese dia, se contarán 15 dias de la quincena. " & vbCrLf & vbCrLf &
               "Esto es: 23 DE NOVIEMBRE + 15 (Días) = 8 DE DICIEMBRE PARA SU ABONO.", MsgBoxStyle.Information, "USO DEL CAMPO [A PARTIR DE:]")

    End Sub

    Private Sub PictureBox1_MouseHover(sender As Object, e As EventArgs) Handles pbDocumentos.MouseHover
        ' Sets the user control's own cursor, which the picture box inherits while the pointer
        ' stays over it; MouseLeave restores it.
        Cursor = Cursors.Hand
    End Sub

    Private Sub PictureBox1_MouseLeave(sender As Object, e As EventArgs) Handles pbDocumentos.MouseLeave
        Cursor = Cursors.Default
    End Sub

    Private Sub pbBELTAVEL_Click(sender As System.Object, e As System.EventArgs) Handles pbBELTAVEL.Click, pbG3S.Click
        ' Both picture boxes share this handler, which hands the help address to the operating
        ' system to open with its default handler.
        Dim ObjTmp As New System.Diagnostics.Process

        With ObjTmp
            .StartInfo.FileName = "http://www.soporte.example/Ayuda/CxC/CapturaDePago.php"
            .Start()
        End With
    End Sub

    Private Sub ucCapturaDePago_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ' If the control is disposed without a registration, the total drops to 0.00 and the end
        ' code becomes CANCELADO, the same state the cancel key sets below.
        If ClickEnRegistrar = False Then
            tbTotalDelPago.Text = "0.00"
            pCodigoDeFin = "CANCELADO"
        End If
    End Sub

    Friend Sub frmCapturaDePago_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' The character is uppercased before taking its code, so a letter matches ga_Columnas in
        ' either case. A match zeroes the total, marks the capture CANCELADO and raises
        ' SalirDeAbonos.
        Dim KeyAscii As Short = CShort(Asc(UCase(e.KeyChar)))

        If KeyAscii = ga_Columnas Then
            tbTotalDelPago.Text = "0.00"
            pCodigoDeFin = "CANCELADO"
            RaiseEvent SalirDeAbonos()
        End If
    End Sub

    Private Sub tbValorDeDocumento_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles tbValor.KeyPress
        Dim KeyAscii As Short = CShort(Asc(UCase(e.KeyChar)))

        Select Case KeyAscii
            ' The filter is per character only: backspace (8), digits 48 to 57, comma (44) and
            ' period (46) pass, but repeated separators are not stopped here. The whole text is
            ' judged later by IsNumeric in the TextChanged handler.
            Case 8, 48 To 57, 44, 46 ' Numeros
            ' Enter triggers the same action as the add-document button, and the key is not marked
            ' handled.
            Case 13 ' ENTER
                btnIngresarDocumentoClick()
            ' The ga_Columnas key is let through untouched, so it still reaches the control-level
            ' handler.
            Case ga_Columnas

            Case Else
                ' Only e.Handled drops the key; KeyAscii is a local copy.
                KeyAscii = 0
                e.Handled = True
        End Select
    End Sub

    Private Sub tbImporteMN_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles tbImporteMN.KeyPress, tbTipoCambio.KeyPress
        Dim KeyAscii As Short = CShort(Asc(UCase(e.KeyChar)))

        If KeyAscii = 13 Then
            btnRegistrarClick()
        Else
            ' A key is kept only when SoloNumeros hands back the same code, so any different
            ' return value blocks it. Enter is caught first and runs the register action.
            If KeyAscii <> oProcGenerales.SoloNumeros(KeyAscii, True) Then
                e.Handled = True
            End If
        End If
    End Sub


    ''' <summary>
    ''' Stamps the current date and time, then loads the current credit notes for pProveedor into
    ''' table "NDCV" of pNDCVigentes. If the user accepts, it lists them and sums them by currency.
    ''' Finally it clears Cargando and picks the field that gets focus.
    ''' </summary>
    Private Sub frmCapturaDePago_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        '|-->
        Dim drNDC As System.Data.OleDb.OleDbDataReader = Nothing

        Dim TotalAPagar As Decimal = 0
        Dim TotalAPagarMN As Decimal = 0
        Dim SumaPagosUSD As Decimal = 0
        Dim SumaPagosMN As Decimal = 0
        '|-->
        dtpFechaDePago.Value = Now
        dtpHoraDePago.Value = Now
        '|-->
        If IsNumeric(tbTotalAPagar.Text) Then TotalAPagar = CDec(Replace(tbTotalAPagar.Text, "$", ""))
        If IsNumeric(tbTotalAPagarMN.Text) Then TotalAPagarMN = CDec(Replace(tbTotalAPagarMN.Text, "$", ""))
        '|-->
        Try
            ' Any error while fetching or loading is swallowed; the NDCV table then does not
            ' exist, and no credit notes are offered.
            drNDC = oMantProveedores.NDCVigentesPorProveedor(pBaseDeDatos, pServidor, pProveedor)
            '|-->
            If drNDC.HasRows Then
                pNDCVigentes.Tables.Add("NDCV")
                pNDCVigentes.Tables("NDCV").Load(drNDC)
            End If
            '|-->
            Call drNDC.Close()
        Catch ex As Exception
        End Try
        '|-->
        If pNDCVigentes.Tables.Contains("NDCV") Then
            If pNDCVigentes.Tables("NDCV").Rows.Count > 0 Then
                ' DefaultButton2 makes No the default answer, so pressing Enter declines the
                ' notes.
                If MsgBox("El cliente tiene notas de credito vigentes. Desea utilizarlas para el pago?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "NOTAS DE CREDITO DISPONIBLES") = MsgBoxResult.Yes Then
                    tcFormasDePago.TabPages.Add(tpNotasDeCredito)
                    ' Rows are listed in reader order, and the loop stops right after the note
                    ' that lifts its currency's sum to the amount due. With 1,000 MN due and MN
                    ' notes of 600, 500 and 300, the sum reaches 600 and then 1,100, so the loop
                    ' exits and the 300 note is never listed. Either currency reaching its own
                    ' total ends the loop for both.
                    For Each drTmp As DataRow In pNDCVigentes.Tables("NDCV").Rows
                        ' Each note starts as a row of 13 empty cells; column 4 and those past 9
                        ' are not filled here.
                        Dim Valores(0 To 12) As Object
                        dgvNotasDeCredito.Rows.Add(Valores)
                        dgvNotasDeCredito.Item(0, dgvNotasDeCredito.Rows.Count - 1).Value = drTmp.Item("IdNDCE")
                        dgvNotasDeCredito.Item(1, dgvNotasDeCredito.Rows.Count - 1).Value = drTmp.Item("NotaDeCredito")
                        dgvNotasDeCredito.Item(2, dgvNotasDeCredito.Rows.Count - 1).Value = drTmp.Item("FechaNDC")
                        dgvNotasDeCredito.Item(3, dgvNotasDeCredito.Rows.Count - 1).Value = drTmp.Item("Cliente")
                        ' This format gives thousands separators and exactly two decimals, so
                        ' 1234.5 becomes "1,234.50".
                        dgvNotasDeCredito.Item(5, dgvNotasDeCredito.Rows.Count - 1).Value = Format(drTmp.Item("ImporteDevolucion"), "###,###,###,##0.00")
                        dgvNotasDeCredito.Item(6, dgvNotasDeCredito.Rows.Count - 1).Value = Format(drTmp.Item("ImporteDevolucionMN"), "###,###,###,##0.00")
                        dgvNotasDeCredito.Item(7, dgvNotasDeCredito.Rows.Count - 1).Value = drTmp.Item("Moneda")
                        dgvNotasDeCredito.Item(8, dgvNotasDeCredito.Rows.Count - 1).Value = drTmp.Item("TipoCambio")
                        dgvNotasDeCredito.Item(9, dgvNotasDeCredito.Rows.Count - 1).Value = drTmp.Item("Complemento_UUID")
                        '|-->
                        If drTmp.Item("Moneda") = pMonedaNacional Then
                            SumaPagosMN = SumaPagosMN + drTmp.Item("ImporteDevolucionMN")
                            If SumaPagosMN >= pTotalAPagarMN Then Exit For
                        Else
                            SumaPagosUSD = SumaPagosUSD + drTmp.Item("ImporteDevolucion")
                            If SumaPagosUSD >= pTotalAPagar Then Exit For
                        End If
                    Next
                    '|-->
                    tbSumaNDC.Text = Format(SumaPagosUSD, "###,###,###,##0.00")
                    tbSumaNDCMN.Text = Format(SumaPagosMN, "###,###,###,##0.00")
                End If
            End If
        End If
        '|-->
        Cargando = False
        '|-->
        If (SumaPagosUSD > 0) Or (SumaPagosMN > 0) Then
            ' A positive sum means the notes were accepted and listed, so focus goes to the grid;
            ' declining leaves both sums at 0, and focus goes to tbImporteMN.
            tcFormasDePago.SelectedTab = tpNotasDeCredito
            dgvNotasDeCredito.Select()
            dgvNotasDeCredito.Focus()
        Else
            tbImporteMN.SelectAll()
            tbImporteMN.Select()
            tbImporteMN.Focus()
        End If
        '|-->
    End Sub

    Private Sub GotFocusEnCampos_GotFocus(sender As Object, e As System.EventArgs) Handles tbImporteMN.GotFocus, tbValor.GotFocus, tbNumeroDeDocumento.GotFocus, tbTipoCambio.GotFocus
        ' Colours each of the four fields yellow. The first time tbValor gains focus, it is
        ' prefilled with the amount due in the selected currency.
        Call oProcGenerales.PintaFondoDelObjeto(sender, Color.Yellow)

        Try
            If sender.name = "tbValor" Then
                Dim TipoCambio As Decimal = 0
                Dim ValorDeCambio As Decimal = 0
                Dim TotalAPagar As Decimal = 0

                If IsNumeric(tbTipoCambio.Text) Then TipoCambio = CDec(tbTipoCambio.Text)
                If IsNumeric(tbTotalAPagar.Text) Then TotalAPagar = CDec(tbTotalAPagar.Text)

                If pPriVezGFValor = True Then
                    If cmbMonedaD.SelectedValue = pMonedaCompra Then
                        ' Formatting then parsing back limits the amount to at most four decimals:
                        ' 1234.56789 becomes "1,234.5679" and then 1234.5679.
                        ValorDeCambio = CDec(Format(TotalAPagar, "###,###,###,##0.00##"))
                        tbValor.Text = Format(ValorDeCambio, "###,###,###,##0.00##")
                    Else
                        ' For a currency other than pMonedaCompra, the amount due is divided by
                        ' the exchange rate: 1000 / 3 rounds to 333.333333 and shows as
                        ' "333.3333". A zero rate makes the Decimal division throw; the empty
                        ' Catch swallows it, pPriVezGFValor stays True and the text is not
                        ' selected.
                        ValorDeCambio = CDec(TotalAPagar / TipoCambio)
                        ValorDeCambio = System.Math.Round(ValorDeCambio, 6)
                        tbValor.Text = Format(ValorDeCambio, "###,###,###,##0.00##")
                    End If
                    ' Cleared only after a successful prefill, so later visits keep what the user
                    ' typed.
                    pPriVezGFValor = False
                End If
            End If

            sender.selectall()

        Catch ex As System.Exception
        End Try

    End Sub

    Private Sub LostFocusEnCampos_LostFocus(sender As Object, e As EventArgs) Handles tbImporteMN.LostFocus, tbValor.LostFocus, tbNumeroDeDocumento.LostFocus, tbTipoCambio.LostFocus
        Dim Nombre As Object

        If (TypeOf sender Is TextBox) Then
            Nombre = sender.name

            If Nombre = "tbImporteMN" Then
                ' Only tbImporteMN is reformatted as currency on leaving; all four fields get
                ' their white background back.
                oProcGenerales.AplicaFormatoDeMoneda(sender, sender.text)
            End If
        End If

        Call oProcGenerales.PintaFondoDelObjeto(sender, Color.White)
    End Sub

    Private Sub tbCambio_TextChanged(sender As Object, e As System.EventArgs) Handles tbCambio.TextChanged
        If Cargando = True Then Exit Sub

        ' Non-empty text is required first because CDbl needs a value. The text then turns red
        ' when negative, black at zero and blue when positive.
        Call oProcGenerales.ValidaQueElTextoNoQuedeVacio(tbCambio)
        If CDbl(tbCambio.Text) < 0 Then
            tbCambio.ForeColor = Color.Red
        ElseIf CDbl(tbCambio.Text) = 0 Then
            tbCambio.ForeColor = Color.Black
        ElseIf CDbl(tbCambio.Text) > 0 Then
            tbCambio.ForeColor = Color.Blue
        End If

    End Sub

    Private Sub tbImporteMN_TextChanged(sender As Object, e As System.EventArgs) Handles tbImporteMN.TextChanged
        If Cargando = True Then Exit Sub

        Call oProcGenerales.ValidaQueElTextoNoQuedeVacio(sender)
        ' tbImporteMN, tbSumaDocumentosMN and tbSumaNDCMN all recalculate through SumaTodo, except
        ' while Cargando is set.
        SumaTodo()
    End Sub

    Private Sub tbMoneda_TextChanged(sender As Object, e As EventArgs) Handles tbMoneda.TextChanged
        ' Only the total box in the operation's currency is shown; unlike its neighbours, this
        ' handler also runs during loading.
        If tbMoneda.Text = pMonedaNacional Then
            tbTotalAPagar.Visible = False
            tbTotalAPagarMN.Visible = True
        Else
            tbTotalAPagar.Visible = True
            tbTotalAPagarMN.Visible = False
        End If
    End Sub

    Private Sub tbSumaDocumentosMN_TextChanged(sender As Object, e As EventArgs) Handles tbSumaDocumentosMN.TextChanged
        If Cargando = True Then Exit Sub

        Call oProcGenerales.ValidaQueElTextoNoQuedeVacio(sender)
        SumaTodo()
    End Sub

    Private Sub tbSumaNDCMN_TextChanged(sender As Object, e As EventArgs) Handles tbSumaNDCMN.TextChanged
        If Cargando = True Then Exit Sub

        Call oProcGenerales.ValidaQueElTextoNoQuedeVacio(sender)
        SumaTodo()
    End Sub

    Private Sub tbTotalDelPago_TextChanged(sender As Object, e As EventArgs) Handles tbTotalDelPago.TextChanged
        If Cargando = True Then Exit Sub
        '|-->
        If ValidarSiHabilitaBotonRegistrar() = True Then
            btnRegistrar.Enabled = True
        Else
            btnRegistrar.Enabled = False
        End If
        '|-->
    End Sub

    Private Sub ValorYNumeroDeDocumento_TextChanged(sender As Object, e As EventArgs) Handles tbValor.TextChanged, tbNumeroDeDocumento.TextChanged
        Dim TipoCambio As Decimal = 0
        Dim NumeroDeDocumento As Object = Nothing
        Dim Valor As Decimal = 0
        Dim ValorMN As Decimal = 0
        '|-->
        If IsNumeric(tbTipoCambio.Text) Then TipoCambio = CDec(tbTipoCambio.Text)
        '|-->
        If tbNumeroDeDocumento.Text.Trim.Length > 0 Then NumeroDeDocumento = tbNumeroDeDocumento.Text
        ' Non-numeric text counts as 0, and the MN value is Valor times TipoCambio: 50 × 20.1234
        ' gives 1006.17, shown as "1,006.17".
        If IsNumeric(tbValor.Text) Then Valor = CDec(tbValor.Text)
        ValorMN = Valor * TipoCambio
        tbValorMN.Text = Format(ValorMN, "###,###,###,##0.00##")
        '|-->
        If IsNothing(NumeroDeDocumento) = True And Valor = 0 Then
            btnIngresarDocumento.Enabled = False
        ElseIf IsNothing(NumeroDeDocumento) = True And Valor > 0 Then
            If cmbFormaDePago.SelectedValue = "01" Then
                btnIngresarDocumento.Enabled = True
            Else
                btnIngresarDocumento.Enabled = False
            End If
        Else
            btnIngresarDocumento.Enabled = True
        End If
        '|-->
    End Sub

End Class
