' Builds, shows and delivers a payment-type invoice for one record. InicializarControl calls
' GenerarFactura, which loads a DataSet, fills the form and the private fields through
' MostrarInformacionEnPantalla, binds the Crystal report and its subreports, and exports the PDF.
' The send-by-mail and WhatsApp buttons then rebuild the same file name from those fields, so they
' rely on GenerarFactura having run first. Mail settings, recipients and the PDF/XML folders all
' come from that DataSet. GrabarPDFyXML reads finished files into byte arrays and hands them to
' the maintenance class for storage.
Imports System.IO
Imports clsGARLERA7N
Imports clsAVI7N
Imports clsALVIVIO
Imports CrystalDecisions.Shared

Public Class frmRptFactura40PPD
    ''' <summary>
    ''' These invoice and SMTP values stay Nothing until MostrarInformacionEnPantalla copies them
    ''' from the first row of the Factura and Generales tables; calling Trim on them before that
    ''' throws.
    ''' </summary>
    Private EmisorRFC As String = Nothing
    Private Fecha As String = Nothing
    Private Serie As String = Nothing
    Private Folio As String = Nothing
    Private ServidorSMTP As String = Nothing
    Private UsuarioSMTP As String = Nothing
    Private PasswordSMTP As String = Nothing
    Private PuertoSMTP As String = Nothing

    ''' <summary>
    ''' Mail is sent only when at least one of the PDF/XML checkboxes is checked; otherwise the
    ''' click does nothing.
    ''' </summary>
    Private Sub btnProcesar_Click(sender As Object, e As EventArgs) Handles btnProcesar.Click
        EnviarArchivosPorCorreo()
    End Sub

    ''' <summary>
    ''' Opens a chat link with a prefilled text and Explorer windows pointing at the files; no file
    ''' is attached by code, so the user has to add the PDF to the chat by hand.
    ''' </summary>
    Private Sub btnWhatsApp_Click(sender As Object, e As EventArgs) Handles btnWhatsApp.Click
        ' Any exception, including a Trim on fields that were never loaded, ends up in the Catch
        ' below.
        Try
            ' 1. Definir parte común si se repite
            Dim Cadena As String = "_factura_"

            ' 2. Construir la ruta del PDF, con una sola llamada a Path.Combine
            Dim rutaArchivoPDF As String = Path.Combine(
        tbRutaDeFacturasPDF.Text,
        EmisorRFC.Trim() & Cadena & Replace(Mid(Fecha.Trim(), 1, 10), "-", "") & "_" & Serie.Trim() & Folio.Trim() & ".pdf"
    )

            ' Same base name as the PDF, but in the XML folder. Only the PDF's existence is
            ' checked below, so a missing XML is not caught there.
            Dim rutaArchivoXML As String = Path.Combine(
        tbRutaDeFacturasXML.Text,
        EmisorRFC.Trim() & Cadena & Replace(Mid(Fecha.Trim(), 1, 10), "-", "") & "_" & Serie.Trim() & Folio.Trim() & ".xml"
    )

            ' 3. Validar existencia del PDF
            If Not File.Exists(rutaArchivoPDF) Then
                MessageBox.Show("El archivo PDF no se encontró en la ruta especificada.",
                            "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' 4. Validar que se haya ingresado un número depurado
            Dim celularDepurado As String = tbCelular.Text.Trim()

            ' The check runs on the trimmed text before non-digits are stripped, so input made
            ' only of symbols, such as "--", passes and yields just "52".
            If String.IsNullOrWhiteSpace(celularDepurado) Then
                MessageBox.Show("Por favor ingresa un número celular válido.",
                            "Advertencia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ' Anteponer el código de país para México
            Dim celularConPais As String = "52" & New String(celularDepurado.Where(AddressOf Char.IsDigit).ToArray())

            ' 5. Crear el mensaje de WhatsApp
            Dim mensajeWhatsApp As String = "Hola, te adjunto el archivo PDF desde la aplicación."

            ' 6. Construir la URL
            Dim urlWhatsApp As String = String.Format("https://wa.me/{0}?text={1}", celularConPais, Uri.EscapeDataString(mensajeWhatsApp))

            ' 7. Abrir WhatsApp Web
            Process.Start(urlWhatsApp)

            ' 8. Abrir el Explorador de Windows con el archivo seleccionado
            Process.Start("explorer.exe", "/select," & rutaArchivoPDF)
            ' Explorer's "/select," switch opens the folder with the file highlighted. This second
            ' call opens a separate window for the XML.
            Process.Start("explorer.exe", "/select," & rutaArchivoXML)

        Catch ex As Exception
            ' Manejar el error si algo sale mal
            MessageBox.Show("Ocurrió un error al intentar abrir WhatsApp: " & ex.Message,
                        "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' A single handler serves both checkboxes and tells them apart by the control's name. It also
    ''' runs when MostrarInformacionEnPantalla sets Checked from the customer row, as long as the
    ''' value actually changes.
    ''' </summary>
    Private Sub chbEnviarPDF_CheckedChanged(sender As Object, e As EventArgs) Handles chbEnviarPDF.CheckedChanged, chbEnviarXML.CheckedChanged
        Select Case sender.name
            Case "chbEnviarPDF"
                If chbEnviarPDF.CheckState = CheckState.Checked Then
                    chbEnviarPDF.Text = "Si"
                Else
                    chbEnviarPDF.Text = "No"
                End If
            Case "chbEnviarXML"
                If chbEnviarXML.CheckState = CheckState.Checked Then
                    chbEnviarXML.Text = "Si"
                Else
                    chbEnviarXML.Text = "No"
                End If
        End Select

        ' The e-mail boxes are hidden only when neither attachment is selected, which matches the
        ' condition EnviarArchivosPorCorreo uses to decide whether to send.
        If chbEnviarPDF.CheckState = CheckState.Unchecked And chbEnviarXML.CheckState = CheckState.Unchecked Then
            tbEMail1.Visible = False
            tbEMail2.Visible = False
        Else
            tbEMail1.Visible = True
            tbEMail2.Visible = True
        End If
    End Sub

    Private Sub frmRptFactura_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Normal
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Returns 0 when the Factura table has rows and the PDF was exported, and 1 with MsgError
    ''' filled in when no invoice data came back.
    ''' </summary>
    Private Function GenerarFactura(Optional ByRef MsgError As String = "") As Integer
        Dim ErrorValidacion As Integer = 0
        Dim ArchivoPDF As String
        Dim NombreDelPDF As String
        Dim Almacen As String = ""
        Dim AppFolder As String = Application.StartupPath
        Dim folder As String = ""
        Dim nombreDelReporte As String = "rptFactura40PPD.rpt"
        Dim mantenimiento As New clsMantCFDI40PPD

        Me.Cursor = Cursors.WaitCursor

        'Recupero la informacion que sera mostrada
        Dim DT As New DataSet
        DT = mantenimiento.DSConsultarInformacion40PPD(BDD, SRV, IdFacturaE, IdAbonoE)

        If DT.Tables("Factura").Rows.Count > 0 Then
            ' The first Almacen row's Prefijo selects a warehouse-specific report file. It stays
            ' "" when there are no rows.
            If DT.Tables("Almacen").Rows.Count > 0 Then
                Almacen = DT.Tables("Almacen").Rows(0).Item("Prefijo").ToString().Trim()
            End If

            ' Report lookup order: prefix plus NombreRpt40 in the startup folder, then NombreRpt40
            ' alone, then the relative default name. Example: prefix "MX" first tries AppFolder\MX
            ' followed by NombreRpt40.
            If File.Exists(Path.Combine(AppFolder, Almacen.Trim() + NombreRpt40)) Then
                nombreDelReporte = Path.Combine(AppFolder, Almacen.Trim() + NombreRpt40)
            Else
                If File.Exists(Path.Combine(AppFolder, NombreRpt40)) Then
                    nombreDelReporte = Path.Combine(AppFolder, NombreRpt40)
                End If
            End If

            ' Must come before the file name is built below, because it sets EmisorRFC, Fecha,
            ' Serie, Folio and the PDF folder text box.
            MostrarInformacionEnPantalla(DT)

            'Genero el PDF
            Dim reporte As New CrystalDecisions.CrystalReports.Engine.ReportDocument()  'Declaro la variable del reporte
            reporte.Load(nombreDelReporte)
            'Insertando el dataset en el objeto CrystalReportViewer 
            Try
                reporte.SetDataSource(DT.Tables("Factura"))
            Catch ex As Exception
                MsgBox("Ha ocurrido un error: " & ex.Message)
            End Try

            ' Each subreport is bound in its own Try, so one failing binding shows a message and
            ' the remaining ones and the export still run.
            Try
                reporte.Subreports.Item("rptUUIDRelacionados").SetDataSource(DT.Tables("Relacionados"))
            Catch ex As Exception
                MsgBox("Ha ocurrido un error: " & ex.Message)
            End Try

            Try
                reporte.Subreports.Item("rptImpFact").SetDataSource(DT.Tables("ImpuestosDR"))
            Catch ex As Exception
                MsgBox("Ha ocurrido un error: " & ex.Message)
            End Try

            Try
                reporte.Subreports.Item("rptImpPFact").SetDataSource(DT.Tables("ImpuestosP"))
            Catch ex As Exception
                MsgBox("Ha ocurrido un error: " & ex.Message)
            End Try

            Try
                reporte.Subreports.Item("rptPagosYDocRel").SetDataSource(DT.Tables("PagYDocRel"))
            Catch ex As Exception
                MsgBox("Ha ocurrido un error: " & ex.Message)
            End Try

            ' Name pattern shared by every method here: RFC, "_factura_", the first 10 characters
            ' of Fecha with dashes removed, "_", then Serie and Folio. Example: "RFC1",
            ' "YYYY-MM-DD...", "A", "15" gives "RFC1_factura_YYYYMMDD_A15.pdf".
            NombreDelPDF = EmisorRFC.Trim() & "_factura_" & Replace(Mid(Fecha.Trim(), 1, 10), "-", "") & "_" & Serie.Trim() & Folio.Trim() & ".pdf"
            ArchivoPDF = Path.Combine(tbRutaDeFacturasPDF.Text, EmisorRFC.Trim() & "_factura_" & Replace(Mid(Fecha.Trim(), 1, 10), "-", "") & "_" & Serie.Trim() & Folio.Trim() & ".pdf")

            reporte.ExportToDisk(ExportFormatType.PortableDocFormat, ArchivoPDF)

            ' Almacenamos la variable ArchivoPDF para usarla fuera del procedimiento
            mdlDefinicionesGlobales.NombrePDF = NombreDelPDF
            ' The plain name and the full path are both published to the global module for code
            ' outside this form.
            mdlDefinicionesGlobales.ArchivoPDF = ArchivoPDF

            CrystalReportViewer1.ReportSource = reporte
            CrystalReportViewer1.Show()
            CrystalReportViewer1.Visible = True
        Else
            MsgError = "No se encontraron datos para generar la factura. Credito[" & IdFacturaE.ToString().Trim() & "] NumeroDeAbono[" & IdAbonoE.ToString().Trim() & "]. Notifique a su administrador de sistemas."
            ErrorValidacion = 1
        End If

        Me.Cursor = Cursors.Default
        Return ErrorValidacion
    End Function

    ''' <summary>
    ''' Returns 1 and fills both ByRef messages when any of the four SMTP values is null, empty or
    ''' blank; otherwise it returns 0 and leaves them untouched. CodError receives the number as
    ''' text.
    ''' </summary>
    Private Function ValidaParametrosSMTP(ByRef CodError As String, ByRef MsgError As String) As Integer
        Dim ErrorVal As Integer = 0

        If String.IsNullOrWhiteSpace(ServidorSMTP) Or String.IsNullOrWhiteSpace(UsuarioSMTP) Or String.IsNullOrWhiteSpace(PasswordSMTP) Or String.IsNullOrWhiteSpace(PuertoSMTP) Then
            ErrorVal = 1
            CodError = ErrorVal
            MsgError = "La informacion de servidor SMTP esta incompleta. Verifique en el modulo de almacen pestaña SAT"
        End If

        Return ErrorVal
    End Function

    Private Sub EnviarArchivosPorCorreo()
        Dim ErrorValidacion As Integer = 0
        Dim CodError As String = ""
        Dim MsgError As String = ""

        ' With neither box checked, nothing happens and no message is shown.
        If chbEnviarPDF.CheckState = CheckState.Checked Or chbEnviarXML.CheckState = CheckState.Checked Then
            ErrorValidacion = ValidaParametrosSMTP(CodError, MsgError)
            ' When validation fails, only MsgError is shown with the print-only note, and no mail
            ' is attempted.
            If ErrorValidacion = 0 Then
                Try
                    Dim attachmentPDF As Net.Mail.Attachment = Nothing
                    Dim attachmentXMLCFDI As Net.Mail.Attachment = Nothing

                    ' Disposing the message at the end of the Using also releases the attachment
                    ' file handles.
                    Using TheMail As New Net.Mail.MailMessage()

                    'del
                    TheMail.From = New Net.Mail.MailAddress(UsuarioSMTP.Trim())

                    'asunto
                    TheMail.Subject = "Envio de Comprobante Fiscal Digital por Internet (CFDI)."

                    'Si hay destinatario 1 - receptor 
                    If tbEMail1.Text.Trim() > "" Then
                        ' Trimmed text compares greater than "" only when it is non-empty, so
                        ' blank recipient boxes are skipped.
                        TheMail.To.Add(tbEMail1.Text.Trim())
                    End If

                    'Si hay destinatario 2
                    If tbEMail2.Text.Trim() > "" Then
                        TheMail.To.Add(tbEMail2.Text.Trim())
                    End If

                    'Armo el cuerpo del mensaje
                    TheMail.Body = "Se envia como documento adjunto archivo en formato PDF de factura digital y archivo XML"

                    'Agrego los archivos adjuntos PDF y/o XML seleccionados.
                    If chbEnviarPDF.CheckState = CheckState.Checked Then
                        ' Attaches the file GenerarFactura exported, rebuilt with the same naming
                        ' rule. If the file is absent, this throws and the generic "not sent"
                        ' message appears.
                        attachmentPDF = New Net.Mail.Attachment(Path.Combine(tbRutaDeFacturasPDF.Text, EmisorRFC.Trim() & "_factura_" & Replace(Mid(Fecha.Trim(), 1, 10), "-", "") & "_" & Serie.Trim() & Folio.Trim() & ".pdf"))
                        TheMail.Attachments.Add(attachmentPDF)
                    End If
                    If chbEnviarXML.CheckState = CheckState.Checked Then
                        attachmentXMLCFDI = New Net.Mail.Attachment(Path.Combine(tbRutaDeFacturasXML.Text, EmisorRFC.Trim() & "_factura_" & Replace(Mid(Fecha.Trim(), 1, 10), "-", "") & "_" & Serie.Trim() & Folio.Trim() & ".xml"))
                        TheMail.Attachments.Add(attachmentXMLCFDI)
                    End If

                    Using smtp As New Net.Mail.SmtpClient()

                    smtp.Host = ServidorSMTP.Trim()
                    ' The port text is converted to Integer implicitly. Non-numeric text throws
                    ' and is reported by the same Catch.
                    smtp.Port = PuertoSMTP.Trim()
                    smtp.EnableSsl = True
                    smtp.Credentials = New System.Net.NetworkCredential(UsuarioSMTP.Trim(), PasswordSMTP.Trim())

                    smtp.Send(TheMail)
                    MsgBox("Correo enviado!")
                    ' The form is hidden only after a successful send. On failure it stays open so
                    ' the user can retry.
                    Me.Hide()
                    End Using
                    End Using

                Catch ex As Exception
                    ' Every failure (bad address, missing file, connection or authentication
                    ' error) ends up here, and ex.Message is not shown.
                    MsgBox("El correo no ha sido enviado!")
                End Try
            Else
                MsgBox(MsgError + ". Se realiza unicamente el proceso de impresion")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each non-blank path is read entirely into its own byte array. A blank path leaves that array
    ''' Nothing, and all three arrays go to the maintenance class along with their names.
    ''' </summary>
    Private Sub GrabarPDFyXML(ByVal IdVentaE As Integer,
                              ByVal Consecutivo As Integer,
                              ByVal NombrePDF As String,
                              ByVal FacturaPDF As String,
                              ByVal NombreXML As String,
                              ByVal FacturaXML As String,
                              ByVal NombreXMLC As String,
                              ByVal XMLCancelacion As String)
        Dim resultado As Boolean = False
        Dim Facturapdfb As Byte() = Nothing
        Dim FacturaXMLb As Byte() = Nothing
        Dim XMLCanceladob As Byte() = Nothing
        Dim ElFileStream As FileStream
        Dim MsgError As String = Nothing
        Dim mantenimiento As New clsMantCFDI40

        'Leo la factura PDF
        If FacturaPDF.Trim() > "" Then
            ElFileStream = Nothing
            ElFileStream = New FileStream(FacturaPDF.Trim(), FileMode.OpenOrCreate, FileAccess.Read)
            ' ReDim to Length - 1 sizes the array to exactly the file length. A zero-length file
            ' gives an empty array.
            ReDim Facturapdfb(CInt(ElFileStream.Length) - 1)
            ElFileStream.Read(Facturapdfb, 0, Facturapdfb.Length)
            ElFileStream.Close()
        End If

        'Leo la factura XML
        If FacturaXML.Trim() > "" Then
            ElFileStream = Nothing
            ElFileStream = New FileStream(FacturaXML.Trim(), FileMode.OpenOrCreate, FileAccess.Read)
            ReDim FacturaXMLb(CInt(ElFileStream.Length) - 1)
            ElFileStream.Read(FacturaXMLb, 0, FacturaXMLb.Length)
            ElFileStream.Close()
        End If

        'Leo la información XML de cancelacion
        If XMLCancelacion.Trim() > "" Then
            ElFileStream = Nothing
            ElFileStream = New FileStream(XMLCancelacion.Trim(), FileMode.OpenOrCreate, FileAccess.Read)
            ReDim XMLCanceladob(CInt(ElFileStream.Length) - 1)
            ElFileStream.Read(XMLCanceladob, 0, XMLCanceladob.Length)
            ElFileStream.Close()
        End If

        resultado = mantenimiento.GrabarPDFyXML40PPD(BDD, SRV, IdVentaE, Consecutivo, NombrePDF, Facturapdfb, NombreXML, FacturaXMLb, NombreXMLC, XMLCanceladob, MsgError)
    End Sub

    ''' <summary>
    ''' Entry point for callers. It generates and displays the invoice, then shows MsgError only
    ''' when GenerarFactura reports the no-data case.
    ''' </summary>
    Public Sub InicializarControl()
        Dim MsgError As String = Nothing
        Dim MostrarMsg As Integer = 0

        MostrarMsg = GenerarFactura(MsgError)

        If MostrarMsg > 0 Then
            MsgBox(MsgError)
        End If
    End Sub

    ''' <summary>
    ''' Each block reads only the first row of its table. A table with no rows leaves the controls
    ''' or fields as they were.
    ''' </summary>
    Private Sub MostrarInformacionEnPantalla(DS As DataSet)
        If DS.Tables("Almacen").Rows.Count > 0 Then
            tbRutaDeFacturasPDF.Text = DS.Tables("Almacen").Rows(0).Item("Ruta archivo de facturas PDF").ToString().Trim()
            tbRutaDeFacturasXML.Text = DS.Tables("Almacen").Rows(0).Item("Ruta archivo de facturas XML").ToString().Trim()
        End If

        If DS.Tables("Cliente").Rows.Count > 0 Then
            ' Assigning Checked triggers chbEnviarPDF_CheckedChanged when the value changes, which
            ' updates the "Si"/"No" text and the e-mail box visibility.
            chbEnviarPDF.Checked = IIf(DS.Tables("Cliente").Rows(0).Item("Enviar factura por correo"), True, False)
            chbEnviarXML.Checked = IIf(DS.Tables("Cliente").Rows(0).Item("Enviar XML por correo"), True, False)
            tbEMail1.Text = DS.Tables("Cliente").Rows(0).Item("e-mail1").ToString().Trim()
            tbEMail2.Text = DS.Tables("Cliente").Rows(0).Item("e-mail2").ToString().Trim()
        End If

        If DS.Tables("Generales").Rows.Count > 0 Then
            ' These four values feed ValidaParametrosSMTP and the SmtpClient in
            ' EnviarArchivosPorCorreo.
            ServidorSMTP = DS.Tables("Generales").Rows(0).Item("ServidorDeCorreoSMTP").ToString().Trim()
            UsuarioSMTP = DS.Tables("Generales").Rows(0).Item("UsuarioDeCorreoSMTP").ToString().Trim()
            PasswordSMTP = DS.Tables("Generales").Rows(0).Item("PasswordDeCorreoSMTP").ToString().Trim()
            PuertoSMTP = DS.Tables("Generales").Rows(0).Item("PuertoDeCorreoSMTP").ToString().Trim()
        End If

        If DS.Tables("Factura").Rows.Count > 0 Then
            ' These fields feed the file name built in GenerarFactura, btnWhatsApp_Click and
            ' EnviarArchivosPorCorreo.
            EmisorRFC = DS.Tables("Factura").Rows(0).Item("Emisor_rfc").ToString().Trim()
            Fecha = DS.Tables("Factura").Rows(0).Item("fecha").ToString().Trim()
            Serie = DS.Tables("Factura").Rows(0).Item("Serie").ToString().Trim()
            Folio = DS.Tables("Factura").Rows(0).Item("Folio").ToString().Trim()
        End If
    End Sub
End Class
