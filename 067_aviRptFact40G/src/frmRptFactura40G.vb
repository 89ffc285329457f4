' Shows a tax invoice or a transfer document in the report viewer, exports it to PDF, and then
' lets the user mail the PDF and XML or share them by hand through WhatsApp. A caller first runs
' InicializarControl or InicializarControlTraslado. Each one queries a DataSet, copies its rows
' into the form fields and text boxes through MostrarInformacionEnPantalla, loads the matching
' report file and exports the PDF. The button handlers later reuse EmisorRFC, Fecha, Serie, Folio
' and TipoDeDocumento to rebuild the same file names in the PDF and XML folders. The form owns the
' report document in the viewer, and LiberarReporte releases it before a new one is shown and when
' the form closes.
Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Net.Mail

Public Class frmRptFactura40G
    ''' <summary>
    ''' These four are filled from the first Factura row by MostrarInformacionEnPantalla and stay
    ''' Nothing until then, so every file-name build that calls Trim on them depends on an earlier
    ''' Inicializar call.
    ''' </summary>
    Dim EmisorRFC As String = Nothing
    Dim Fecha As String = Nothing
    Dim Serie As String = Nothing
    Dim Folio As String = Nothing
    ''' <summary>
    ''' Mail settings are read from the first Generales row and kept as text; PuertoSMTP is
    ''' converted with CInt only at send time.
    ''' </summary>
    Dim ServidorSMTP As String = Nothing
    Dim UsuarioSMTP As String = Nothing
    Dim PasswordSMTP As String = Nothing
    Dim PuertoSMTP As String = Nothing
    ''' <summary>
    ''' Empty for an invoice and "T" for a transfer; it picks the "_factura_" or "_traslado_" part
    ''' of the file names when mailing or sharing.
    ''' </summary>
    Dim TipoDeDocumento As String = Nothing
    ''' <summary>
    ''' Supplies the DataSet whose Factura, Almacen, Cliente, Generales, Relacionados and Impuestos
    ''' tables are read throughout the form.
    ''' </summary>
    Dim oDSFacura40 As New clsAVI7N.clsDSFactura40
    Dim oMantCFDI40 As New teldeLin.clsMantCFDI40
    Dim oProcGenerales As New clsProcGenerales.clsProcGenerales

    ''' <summary>
    ''' With an Addenda the files are left for manual upload and the form is only hidden; otherwise
    ''' they go out by mail. A Nothing Addenda compares equal to "" in VB string comparison, so it
    ''' takes the mail branch.
    ''' </summary>
    Private Sub btnProcesar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcesar.Click
        If Addenda > "" Then
            Dim sMsg As String
            sMsg = "La factura contendrá una ADDENDA, y necesita llenar algo de información adicional." & vbCrLf
            sMsg = sMsg & "Los archivos no se enviarán de forma automática, ya que requiere subirlos a un portal especifico." & vbCrLf
            sMsg = sMsg & "Tome nota de la serie y numero de factura y tome los archivos de las carpetas [FacturasPDF] y [FacturasXML]"
            MsgBox(sMsg, MsgBoxStyle.Information, "FACTURA CON ADDENDA")
            Me.Hide()
        Else
            Call EnviarArchivosPorCorreo()
        End If

    End Sub

    ''' <summary>
    ''' Opens a WhatsApp chat with a preset text and selects the files in Explorer so the user can
    ''' attach them by hand; the code sends no file itself.
    ''' </summary>
    Private Sub btnWhatsApp_Click(sender As Object, e As EventArgs) Handles btnWhatsApp.Click
        Try
            ' Validaciones iniciales
            Dim Documento As String = "_factura_"
            If TipoDeDocumento = "T" Then
                Documento = "_traslado_"
            End If


            ' Construir la ruta del archivo PDF
            Dim rutaPDF As String = Path.Combine(tbRutaDeFacturasPDF.Text, EmisorRFC.Trim() & Documento & Replace(Mid(Fecha.Trim(), 1, 10), "-", "") & "_" & Serie.Trim() & Folio.Trim() + ".pdf")
            ' Both paths use the export name pattern: the RFC, the document kind, the first ten
            ' characters of Fecha with dashes dropped (a yyyy-MM-dd start becomes yyyyMMdd), an
            ' underscore, then Serie and Folio joined. For example, RFC X, serie A and folio 15
            ' give X_factura_yyyyMMdd_A15.pdf.
            Dim rutaXML As String = Path.Combine(tbRutaDeFacturasXML.Text, EmisorRFC.Trim() & Documento & Replace(Mid(Fecha.Trim(), 1, 10), "-", "") & "_" & Serie.Trim() & Folio.Trim() + ".xml")
            'Verificar si el archivo PDF existe
            If Not File.Exists(rutaPDF) Then
                ' Stops before opening anything if the PDF has not been exported to the PDF folder
                ' shown on screen.
                MessageBox.Show("El archivo PDF no se encontró en la ruta especificada.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If


            ' Validar número de celular
            Dim numeroCelular As String = tbCelular.Text.Trim()

            ' Validar que el número de celular no esté vacío
            If String.IsNullOrWhiteSpace(numeroCelular) Then
                MessageBox.Show("Por favor ingresa un número celular válido.", "Advertencia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If

            ' Preparar el texto para el mensaje de WhatsApp
            Dim textoPredeterminado As String = "Hola, te adjunto el archivo PDF desde la aplicación."
            ' Keeps only the digits typed and prefixes 52, so "12-34 56" becomes the chat number
            ' 52123456; the preset text is URL-escaped so its spaces and comma survive in the
            ' query string.
            Dim urlWhatsApp As String = $"https://wa.me/{"52" & New String(numeroCelular.Where(AddressOf Char.IsDigit).ToArray())}?text={Uri.EscapeDataString(textoPredeterminado)}"

            ' Abrir WhatsApp con el mensaje preimpreso
            Process.Start(urlWhatsApp)

            ' Abrir el explorador de archivos en la ubicación del PDF
            Process.Start("explorer.exe", "/select," & rutaPDF)
            ' Opens one Explorer window per file, each with its file selected; any exception here
            ' or above, including a Trim on a field that is still Nothing, ends in the Catch
            ' message box.
            Process.Start("explorer.exe", "/select," & rutaXML)

        Catch ex As Exception
            ' Manejo de excepciones
            MessageBox.Show("Ocurrió un error al intentar abrir WhatsApp: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub


    ''' <summary>
    ''' Handles both checkboxes. The Si/No caption follows the box that raised the event, found
    ''' through its late-bound name, and the address boxes stay visible while at least one file is
    ''' to be mailed. Setting Checked in MostrarInformacionEnPantalla also raises this handler, so
    ''' the captions and visibility match the loaded client.
    ''' </summary>
    Private Sub chbEnviarPDF_CheckedChanged(sender As Object, e As EventArgs) Handles chbEnviarXML.CheckedChanged, chbEnviarPDF.CheckedChanged

        Select Case sender.name
            Case Is = "chbEnviarPDF"
                If chbEnviarPDF.CheckState = CheckState.Checked Then
                    chbEnviarPDF.Text = "Si"
                Else
                    chbEnviarPDF.Text = "No"
                End If
            Case Is = "chbEnviarXML"
                If chbEnviarXML.CheckState = CheckState.Checked Then
                    chbEnviarXML.Text = "Si"
                Else
                    chbEnviarXML.Text = "No"
                End If
        End Select
        If chbEnviarPDF.CheckState = CheckState.Unchecked And chbEnviarXML.CheckState = CheckState.Unchecked Then
            tbEMail1.Visible = False
            tbEMail2.Visible = False
        Else
            tbEMail1.Visible = True
            tbEMail2.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Restores the normal window state and repaints once when the form first loads.
    ''' </summary>
    Private Sub frmRptFactura_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Normal
        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Releases the report held by the viewer so its document does not outlive the form.
    ''' </summary>
    Private Sub frmRptFactura_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Call LiberarReporte()
    End Sub

    ''' <summary>
    ''' Detaches the viewer first so it no longer points at a document that is about to be closed
    ''' and disposed; does nothing when the viewer holds no ReportDocument.
    ''' </summary>
    Private Sub LiberarReporte()
        Dim rptAnterior As ReportDocument = TryCast(CrystalReportViewer1.ReportSource, ReportDocument)
        If rptAnterior IsNot Nothing Then
            CrystalReportViewer1.ReportSource = Nothing
            rptAnterior.Close()
            rptAnterior.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Returns 0 after showing and exporting the invoice. Returns 1 with MsgError set when the
    ''' query yields no Factura row or the main data source fails. Subreport failures only show a
    ''' message box, and the export continues with the main data.
    ''' </summary>
    Private Function GenerarFactura(Optional ByRef MsgError As String = "") As Integer
        Dim iRes As Integer = 0
        Dim Prefijo As String = Nothing
        Dim AppPath As String = System.Windows.Forms.Application.StartupPath
        Dim rptFormulario As ReportDocument
        Dim NombrePDF As String = ""
        Dim ArchivoPDF As String = ""
        Dim NombreFisicoRpt As String = ""

        Cursor = Cursors.WaitCursor
        Dim dsReporte As New DataSet
        '.0 Consultar informacion
        dsReporte = oDSFacura40.DSConsultarInformacion(BDD, SVR, IdFacturaE)

        If dsReporte.Tables("Factura").Rows.Count > 0 Then
            Prefijo = dsReporte.Tables("Factura").Rows(0).Item("Prefijo").ToString.Trim

            '.1 Verificamos si el reporte con prefijo existe (Cada prefijo debera tener un reporte propio)
            If File.Exists(Path.Combine(AppPath, Prefijo.Trim & NombreRPT)) Then
                NombreFisicoRpt = Path.Combine(AppPath, Prefijo.Trim & NombreRPT)
            Else
                ' Falls back to the report without a prefix: prefix A with NombreRPT R tries AR
                ' first, then R; if neither file exists, NombreFisicoRpt stays empty.
                If File.Exists(Path.Combine(AppPath, NombreRPT)) Then
                    NombreFisicoRpt = Path.Combine(AppPath, NombreRPT)
                End If
            End If
            '.3 Enviamos la informacion a la pantalla de factura
            Call MostrarInformacionEnPantalla(dsReporte)
            '.4 Consultamos informacion de reporte y enviamos la informacion a la pantalla de factura
            rptFormulario = New ReportDocument
            ' MostrarInformacionEnPantalla, just called, has filled EmisorRFC, Fecha, Serie, Folio
            ' and the PDF folder box, and the export name built below depends on that order.
            rptFormulario.Load(NombreFisicoRpt)
            Try
                rptFormulario.SetDataSource(dsReporte.Tables("Factura"))
            Catch ex As Exception
                MsgError = "Ha ocurrido un error: " & ex.Message
                ' The half-built document never reaches the viewer, so it is closed and disposed
                ' here, and the cursor is restored because this early return skips the normal
                ' reset.
                rptFormulario.Close()
                rptFormulario.Dispose()
                Cursor = Cursors.Default
                Return 1
            End Try

            Try
                ' Each subreport is fed separately, so a missing subreport or table costs only
                ' that section.
                rptFormulario.Subreports.Item("rptUUIDRelacionados").SetDataSource(dsReporte.Tables("Relacionados"))
            Catch ex As Exception
                MsgBox("Ha ocurrido un error: " & ex.Message)
            End Try

            Try
                rptFormulario.Subreports.Item("rptImpFact").SetDataSource(dsReporte.Tables("Impuestos"))
            Catch ex As Exception
                MsgBox("Ha ocurrido un error: " & ex.Message)
            End Try

            '.5 Generamos archivo PDF
            NombrePDF = EmisorRFC.Trim & "_factura_" & Replace(Mid(Fecha.Trim, 1, 10), "-", "") & "_" & Serie.Trim & Folio.Trim + ".pdf"
            ' NombrePDF is the bare file name and ArchivoPDF the full path in the PDF folder on
            ' screen; ExportToDisk writes the file that the mail and WhatsApp handlers later look
            ' for under the same name.
            ArchivoPDF = Path.Combine(Me.tbRutaDeFacturasPDF.Text, EmisorRFC.Trim & "_factura_" & Replace(Mid(Fecha.Trim, 1, 10), "-", "") & "_" & Serie.Trim & Folio.Trim + ".pdf")
            rptFormulario.ExportToDisk(CrystalDecisions.Shared.ExportFormatType.PortableDocFormat, ArchivoPDF)

            ' Both names are also stored in mdlDefinicionesGlobales, replacing whatever an earlier
            ' document left there.
            mdlDefinicionesGlobales.NombrePDF = NombrePDF
            mdlDefinicionesGlobales.ArchivoPDF = ArchivoPDF
            ' The previous report is released before the new one is attached, so the viewer holds
            ' one open document at a time.
            Call LiberarReporte()
            CrystalReportViewer1.ReportSource = rptFormulario
            CrystalReportViewer1.Show()
            CrystalReportViewer1.Visible = True
        Else
            MsgError = "No se encontraron datos para generar la factura. IdFacturaE[" & IdFacturaE.ToString.Trim() & "]. Notifique a su administrador de sistemas."
            iRes = 1
        End If
        Cursor = Cursors.Default
        Return iRes
    End Function
    ''' <summary>
    ''' Follows the same flow as GenerarFactura, with three differences. The prefix comes from the
    ''' first Almacen row, or is empty when there is none. The report file is NombreTRA. The
    ''' exported name uses "_traslado_", which matches TipoDeDocumento "T".
    ''' </summary>
    Private Function GenerarTraslado(Optional ByRef MsgError As String = "") As Integer
        Dim iRes As Integer = 0
        Dim Prefijo As String = Nothing
        Dim AppPath As String = System.Windows.Forms.Application.StartupPath
        Dim rptFormulario As ReportDocument
        Dim NombrePDF As String = ""
        Dim ArchivoPDF As String = ""
        Dim NombreFisicoRpt As String = ""

        Cursor = Cursors.WaitCursor
        Dim dsReporte As New DataSet
        '.0 Consultar informacion
        dsReporte = oDSFacura40.DSConsultarInformacion(BDD, SVR, IdFacturaE)

        If dsReporte.Tables("Factura").Rows.Count > 0 Then
            If dsReporte.Tables("Almacen").Rows.Count > 0 Then
                Prefijo = dsReporte.Tables("Almacen").Rows(0).Item("Prefijo").ToString.Trim
            Else
                Prefijo = ""
            End If
            '.1 Verificamos si el reporte con prefijo existe (Cada prefijo debera tener un reporte propio)
            If File.Exists(Path.Combine(AppPath, Prefijo.Trim & NombreTRA)) Then
                NombreFisicoRpt = Path.Combine(AppPath, Prefijo.Trim & NombreTRA)
            Else
                ' With an empty prefix, the first test has already checked this same file.
                If File.Exists(Path.Combine(AppPath, NombreTRA)) Then
                    NombreFisicoRpt = Path.Combine(AppPath, NombreTRA)
                End If
            End If
            '.3 Enviamos la informacion a la pantalla de factura
            Call MostrarInformacionEnPantalla(dsReporte)
            '.4 Consultamos informacion de reporte y enviamos la informacion a la pantalla de factura
            rptFormulario = New ReportDocument
            rptFormulario.Load(NombreFisicoRpt)
            Try
                rptFormulario.SetDataSource(dsReporte.Tables("Factura"))
            Catch ex As Exception
                MsgError = "Ha ocurrido un error: " & ex.Message
                rptFormulario.Close()
                rptFormulario.Dispose()
                Cursor = Cursors.Default
                Return 1
            End Try

            Try
                rptFormulario.Subreports.Item("rptUUIDRelacionados").SetDataSource(dsReporte.Tables("Relacionados"))
            Catch ex As Exception
                MsgBox("Ha ocurrido un error: " & ex.Message)
            End Try

            Try
                rptFormulario.Subreports.Item("rptImpFact").SetDataSource(dsReporte.Tables("Impuestos"))
            Catch ex As Exception
                MsgBox("Ha ocurrido un error: " & ex.Message)
            End Try

            '.5 Generamos archivo PDF
            NombrePDF = EmisorRFC.Trim & "_traslado_" & Replace(Mid(Fecha.Trim, 1, 10), "-", "") & "_" & Serie.Trim & Folio.Trim + ".pdf"
            ArchivoPDF = Path.Combine(Me.tbRutaDeFacturasPDF.Text, EmisorRFC.Trim & "_traslado_" & Replace(Mid(Fecha.Trim, 1, 10), "-", "") & "_" & Serie.Trim & Folio.Trim + ".pdf")
            rptFormulario.ExportToDisk(CrystalDecisions.Shared.ExportFormatType.PortableDocFormat, ArchivoPDF)

            mdlDefinicionesGlobales.NombrePDF = NombrePDF
            mdlDefinicionesGlobales.ArchivoPDF = ArchivoPDF
            Call LiberarReporte()
            CrystalReportViewer1.ReportSource = rptFormulario
            CrystalReportViewer1.Show()
            CrystalReportViewer1.Visible = True
        Else
            MsgError = "No se encontraron datos para generar el traslado. IdFacturaE[" & IdFacturaE.ToString.Trim() & "]. Notifique a su administrador de sistemas."
            iRes = 1
        End If
        Cursor = Cursors.Default
        Return iRes
    End Function

    ''' <summary>
    ''' Returns 1 and sets both outputs when any of host, user, password or port is blank or
    ''' Nothing; CodError receives the number as text. Otherwise it returns 0 and leaves the outputs
    ''' untouched.
    ''' </summary>
    Private Function ValidaParametrosSMTP(ByRef CodError As String, ByRef MsgError As String) As Integer
        Dim iRes As Integer = 0

        If String.IsNullOrWhiteSpace(ServidorSMTP) Or _
            String.IsNullOrWhiteSpace(UsuarioSMTP) Or _
            String.IsNullOrWhiteSpace(PasswordSMTP) Or _
            String.IsNullOrWhiteSpace(PuertoSMTP) Then

            iRes = 1
            CodError = iRes
            MsgError = "La informacion de servidor SMTP esta incompleta. Verifique en el modulo de almacen pestaña SAT"
        End If
        Return iRes
    End Function

    ''' <summary>
    ''' Runs only when at least one of the two checkboxes is on; otherwise it returns without a
    ''' message. With incomplete SMTP data it reports that only printing was done and sends nothing.
    ''' </summary>
    Private Sub EnviarArchivosPorCorreo()
        Dim iValidaSMTP As Integer = 0
        Dim sCodError As String = ""
        Dim sMsgError As String = ""
        If chbEnviarPDF.CheckState = CheckState.Checked Or chbEnviarXML.CheckState = CheckState.Checked Then
            '.1 Verificamos los parametros del servidor SMTP 
            iValidaSMTP = ValidaParametrosSMTP(sCodError, sMsgError)
            If iValidaSMTP = 0 Then
                Dim Documento As String = "_factura_"
                If TipoDeDocumento = "T" Then
                    Documento = "_traslado_"
                End If
                ' These are declared outside the Try so the Finally can dispose whatever was
                ' created before a failure.
                Dim Archivo_PDF As System.Net.Mail.Attachment = Nothing
                Dim Archivo_XML As System.Net.Mail.Attachment = Nothing
                Dim Correo As System.Net.Mail.MailMessage = Nothing
                Dim SMTP As System.Net.Mail.SmtpClient = Nothing
                Try
                    '.1 Tomamos documentos a enviar
                    Archivo_PDF = New System.Net.Mail.Attachment(Path.Combine(tbRutaDeFacturasPDF.Text, EmisorRFC.Trim & Documento & Replace(Mid(Fecha.Trim, 1, 10), "-", "") & "_" & Serie.Trim & Folio.Trim + ".pdf"))
                    If chbEnviarXML.CheckState = CheckState.Checked Then
                        Archivo_XML = New System.Net.Mail.Attachment(Path.Combine(tbRutaDeFacturasXML.Text, EmisorRFC.Trim & Documento & Replace(Mid(Fecha.Trim, 1, 10), "-", "") & "_" & Serie.Trim & Folio.Trim + ".xml"))
                    End If

                    Correo = New System.Net.Mail.MailMessage
                    '.2 Llenamos el contenido del correo
                    Correo.From = New System.Net.Mail.MailAddress(UsuarioSMTP.Trim)  'Este sera nuestro correo, es decir de donde saldra.
                    Correo.Subject = "Envio de Comprobante Fiscal Digital por Internet (CFDI)."      'Este va ser el asunto del mail:
                    ' Blank addresses are skipped; if both are blank the message has no
                    ' recipients, and the exception that Send throws ends in the Catch.
                    If tbEMail1.Text.Trim > "" Then
                        Correo.To.Add(tbEMail1.Text.Trim) 'Este ira el correo destinatario -quien recibira el correo-
                    End If
                    If tbEMail2.Text.Trim > "" Then
                        Correo.To.Add(tbEMail2.Text.Trim) 'Este ira el correo destinatario -quien recibira el correo-
                    End If
                    Correo.Body = "Se envia como documento adjunto archivo en formato PDF de factura digital y archivo XML"                 'Este es el contenido del mensaje a enviar.
                    'Finalmente AGREGAMOS los archivos adjuntos
                    Correo.Attachments.Add(Archivo_PDF)
                    If Archivo_XML IsNot Nothing Then
                        Correo.Attachments.Add(Archivo_XML)
                    End If

                    SMTP = New System.Net.Mail.SmtpClient
                    '.3 Definimos el SMTP, el puerto, etc
                    SMTP.Host = ServidorSMTP.Trim ' El nombre de nuestro servidor de correo
                    ' CInt throws on a port that is not numeric, which also ends in the Catch
                    ' message.
                    SMTP.Port = CInt(PuertoSMTP.Trim)
                    SMTP.EnableSsl = True ' Usamos ssl (STARTTLS)
                    SMTP.Credentials = New System.Net.NetworkCredential(UsuarioSMTP.Trim, PasswordSMTP.Trim)
                    SMTP.Send(Correo)
                    MsgBox("Correo enviado!")
                    ' The form is hidden only after a successful send; on failure it stays open so
                    ' the addresses can be corrected and the send retried.
                    Me.Hide()
                Catch ex As Exception
                    MsgBox("El correo no ha sido enviado! " & ex.Message)
                Finally
                    ' Disposing the attachments releases the handles they hold on the PDF and XML
                    ' files.
                    If Archivo_PDF IsNot Nothing Then Archivo_PDF.Dispose()
                    If Archivo_XML IsNot Nothing Then Archivo_XML.Dispose()
                    If Correo IsNot Nothing Then Correo.Dispose()
                    If SMTP IsNot Nothing Then SMTP.Dispose()
                End Try
            Else
                MsgBox(sMsgError & ". Se realiza unicamente el proceso de impresion")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads up to four files, the PDF and XML pair and the CPDF and CXML pair, into byte arrays
    ''' and hands them with their names, BDD, SVR and both ids to GrabarPDFyXML40. A blank path
    ''' leaves its array Nothing, so only named files are loaded.
    ''' </summary>
    Private Sub GrabarPDFyXML(ByVal IdFacturaE As Integer, ByVal IdAbonoE As Integer, ByVal NombrePDF As String, ByVal FacturaPDF As String, _
                          ByVal NombreXML As String, ByVal FacturaXML As String, _
                          ByVal NombreCPDF As String, ByVal FacturaCPDF As String, _
                          ByVal NombreCXML As String, ByVal FacturaCXML As String)
        'Aqui debemos grabar el XML firmado
        Dim bolExito As Boolean = False
        Dim bytFacturaPDF As Byte() = Nothing
        Dim bytFacturaXML As Byte() = Nothing
        Dim bytCFacturaPDF As Byte() = Nothing
        Dim bytCFacturaXML As Byte() = Nothing
        Dim fs As FileStream
        Dim MsgError As String = Nothing

        Dim oMantCFDI As New teldeLin.clsMantCFDI40
        If FacturaPDF.Trim > "" Then
            fs = Nothing
            fs = New FileStream(FacturaPDF.Trim, System.IO.FileMode.OpenOrCreate, FileAccess.Read)
            ' The buffer is sized from the stream length, so a zero-length file yields an empty
            ' array rather than Nothing.
            bytFacturaPDF = New Byte(fs.Length - 1) {}
            fs.Read(bytFacturaPDF, 0, bytFacturaPDF.Length)
            fs.Close()
        End If
        If FacturaXML.Trim > "" Then
            fs = Nothing
            fs = New FileStream(FacturaXML.Trim, System.IO.FileMode.OpenOrCreate, FileAccess.Read)
            bytFacturaXML = New Byte(fs.Length - 1) {}
            fs.Read(bytFacturaXML, 0, bytFacturaXML.Length)
            fs.Close()
        End If

        If FacturaCPDF.Trim > "" Then
            fs = Nothing
            fs = New FileStream(FacturaCPDF.Trim, System.IO.FileMode.OpenOrCreate, FileAccess.Read)
            bytCFacturaPDF = New Byte(fs.Length - 1) {}
            fs.Read(bytCFacturaPDF, 0, bytCFacturaPDF.Length)
            fs.Close()
        End If
        If FacturaCXML.Trim > "" Then
            fs = Nothing
            fs = New FileStream(FacturaCXML.Trim, System.IO.FileMode.OpenOrCreate, FileAccess.Read)
            bytCFacturaXML = New Byte(fs.Length - 1) {}
            fs.Read(bytCFacturaXML, 0, bytCFacturaXML.Length)
            fs.Close()
        End If
        bolExito = oMantCFDI.GrabarPDFyXML40(BDD, SVR, IdFacturaE, IdAbonoE, NombrePDF, bytFacturaPDF, NombreXML, bytFacturaXML, NombreCPDF, bytCFacturaPDF, NombreCXML, bytCFacturaXML, MsgError)
    End Sub

    ''' <summary>
    ''' Entry point for an invoice: clears TipoDeDocumento so later file names use "_factura_", then
    ''' builds the report and shows any error text returned.
    ''' </summary>
    Public Sub InicializarControl()
        Dim sMsgError As String = Nothing
        Dim iRes As Integer = 0


        TipoDeDocumento = ""
        '.1 Generamos la factura
        iRes = GenerarFactura(sMsgError)
        If iRes > 0 Then
            '.3 Mostramos mensaje de error
            MsgBox(sMsgError)
        End If
    End Sub

    ''' <summary>
    ''' Entry point for a transfer: TipoDeDocumento "T" makes the mail and WhatsApp handlers look
    ''' for the "_traslado_" files that GenerarTraslado exports.
    ''' </summary>
    Public Sub InicializarControlTraslado()
        Dim sMsgError As String = Nothing
        Dim iRes As Integer = 0

        TipoDeDocumento = "T"
        '.1 Generamos la factura
        iRes = GenerarTraslado(sMsgError)
        If iRes > 0 Then
            '.3 Mostramos mensaje de error
            MsgBox(sMsgError)
        End If
    End Sub
    ''' <summary>
    ''' Copies the first row of each table into the screen and the form fields. A table with no rows
    ''' leaves its controls and fields as they were, so they keep any values from a document loaded
    ''' earlier on this form.
    ''' </summary>
    Private Sub MostrarInformacionEnPantalla(ByVal DS As DataSet)
        If DS.Tables("Almacen").Rows.Count > 0 Then
            tbRutaDeFacturasPDF.Text = DS.Tables("Almacen").Rows(0).Item("Ruta archivo de facturas PDF").ToString.Trim
            tbRutaDeFacturasXML.Text = DS.Tables("Almacen").Rows(0).Item("Ruta archivo de facturas XML").ToString.Trim
        End If
        If DS.Tables("Cliente").Rows.Count > 0 Then
            chbEnviarPDF.Checked = IIf(DS.Tables("Cliente").Rows(0).Item("Enviar factura por correo"), True, False)
            chbEnviarXML.Checked = IIf(DS.Tables("Cliente").Rows(0).Item("Enviar XML por correo"), True, False)
            tbEMail1.Text = DS.Tables("Cliente").Rows(0).Item("e-mail1").ToString.Trim
            tbEMail2.Text = DS.Tables("Cliente").Rows(0).Item("e-mail2").ToString.Trim
        End If
        If DS.Tables("Generales").Rows.Count > 0 Then
            ServidorSMTP = DS.Tables("Generales").Rows(0).Item("ServidorDeCorreoSMTP").ToString.Trim
            UsuarioSMTP = DS.Tables("Generales").Rows(0).Item("UsuarioDeCorreoSMTP").ToString.Trim
            PasswordSMTP = DS.Tables("Generales").Rows(0).Item("PasswordDeCorreoSMTP").ToString.Trim
            PuertoSMTP = DS.Tables("Generales").Rows(0).Item("PuertoDeCorreoSMTP").ToString.Trim
        End If
        If DS.Tables("Factura").Rows.Count > 0 Then
            EmisorRFC = DS.Tables("Factura").Rows(0).Item("Emisor_rfc").ToString.Trim
            ' Fecha keeps its full text; only its first ten characters go into file names.
            Fecha = DS.Tables("Factura").Rows(0).Item("fecha").ToString.Trim
            Serie = DS.Tables("Factura").Rows(0).Item("Serie").ToString.Trim
            Folio = DS.Tables("Factura").Rows(0).Item("Folio").ToString.Trim
        End If
    End Sub

End Class
