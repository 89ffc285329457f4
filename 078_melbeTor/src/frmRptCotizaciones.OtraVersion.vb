' Shows a quotation report viewer and, when the send-PDF box is checked, emails a quotation PDF to
' one or two typed addresses. The SMTP server, user, password and port come from shared
' module-level globals, and ValidaParametrosSMTP checks them before any mail is built. The
' attachment path is made from the global PDF folder and the ORPT key, so that file must already
' exist when the button is pressed. Any send failure is caught and reported with a single generic
' message.
Imports System.Net.Mail

Public Class frmRptCotizaciones

    Dim objReporte As New CrystalDecisions.CrystalReports.Engine.ReportDocument

    Public Sub InicializarControl()

        Dim qRepositorio As String

        Dim intMargenBuscar As Integer

    End Sub


    Public Sub InicializarControlTraslado()

        Dim qRepositorio As String

        Dim intMargenBuscar As Integer

    End Sub

    Private Sub frmRptCotizacion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor
        Me.CrystalReportViewer1.Visible = True
        Me.WindowState = FormWindowState.Normal
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' The caption mirrors the check state, showing "Si" when checked and "No" otherwise.
    ''' </summary>
    Private Sub chbEnviarPDF_CheckedChanged(sender As Object, e As EventArgs) Handles chbEnviarPDF.CheckedChanged
        If chbEnviarPDF.CheckState = CheckState.Checked Then
            chbEnviarPDF.Text = "Si"
        Else
            chbEnviarPDF.Text = "No"
        End If
    End Sub
    Private Sub btnProcesar_Click(sender As Object, e As EventArgs) Handles btnProcesar.Click
        Dim NumError As Integer = 0
        Dim CodError As String = ""
        Dim MsgError As String = ""
        Dim currentDirectory As String = Application.StartupPath

        Me.Cursor = Cursors.WaitCursor

        If chbEnviarPDF.Checked = True Then
            ' The string comparison is true for any non-blank trimmed text, so at least one of the
            ' two address boxes must be filled.
            If tbEMail1.Text.Trim() > "" Or tbEMail2.Text.Trim() > "" Then
                ' Mail is attempted only when this returns 0, which happens when all four SMTP
                ' globals are non-blank.
                NumError = ValidaParametrosSMTP(CodError, MsgError)
                If NumError = 0 Then

                    Try
                        ' With ORPT = 123 the file is Cotizacion_00000000000123.pdf inside
                        ' pRAF_PDF; a missing file throws here and lands in the Catch below.
                        Using attachment As System.Net.Mail.Attachment = New System.Net.Mail.Attachment(System.IO.Path.Combine(pRAF_PDF, "Cotizacion_" & Format(ORPT, "00000000000000") & ".pdf"))
                        Using mail As New MailMessage()
                        ' El emisor es el mismo que solicita el proceso
                        mail.From = New MailAddress(UsrSMTP.Trim())

                        mail.Subject = "Cotizacion de productos solicitados."

                        If tbEMail1.Text.Trim() > "" Then mail.[To].Add(tbEMail1.Text.Trim())
                        If tbEMail2.Text.Trim() > "" Then mail.[To].Add(tbEMail2.Text.Trim())

                        mail.Body = "Se envia COTIZACION como documento adjunto archivo en formato PDF. NO RESPONDA A ESTE MENSAJE"

                        mail.Attachments.Add(attachment)

                        Using smtp As New SmtpClient()

                        smtp.Host = SrvSMTP.Trim()
                        ' A non-numeric port string makes CInt throw, which is also caught and
                        ' shown as the generic failure.
                        smtp.Port = CInt(PtoSMTP.Trim())
                        smtp.EnableSsl = True
                        smtp.Credentials = (New System.Net.NetworkCredential(UsrSMTP.Trim(), PwdSMTP.Trim()))

                        smtp.Send(mail)
                        MsgBox("Correo enviado!")
                        End Using
                        End Using
                        End Using
                    Catch ex As Exception
                        ' No exception detail is shown, so a bad address, a missing file and a
                        ' rejected login all look the same to the user.
                        MsgBox("El correo no ha sido enviado!")
                    End Try


                Else
                    MsgBox("No cuenta con la configuracion de correo para envio de documentos.", MsgBoxStyle.Critical, "ERROR DE CUENTA DE ENVIO DE CORREO")
                End If
            Else
                MsgBox("No se tiene especificado ninguna direccion de correo. El proceso terminara.",
                       MsgBoxStyle.Critical,
                       "NO HAY DESTINATARIOS")
            End If
        End If


        ' The cursor is restored on every path because exceptions inside the send are caught.
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Returns 1 and fills both ByRef outputs when any SMTP setting is blank; on success they are
    ''' left as the caller passed them.
    ''' </summary>
    Private Function ValidaParametrosSMTP(ByRef CodError As String, ByRef MsgError As String) As Integer
        Dim rError As Integer = 0
        If SrvSMTP.Trim = "" Or UsrSMTP.Trim = "" Or PwdSMTP.Trim = "" Or PtoSMTP.Trim = "" Then
            rError = 1
            CodError = CStr(rError)
            MsgError = "La informacion de servidor SMTP esta incompleta. Verifique en el modulo de almacen pestaña SAT"
        End If

        Return rError
    End Function


End Class
