' Builds a test email from the form's fields and sends it over SMTP with two file attachments. The
' two browse buttons only copy a chosen path into tbArchivoPDF or tbArchivoXML. btnEnviar_Click
' then requires every setting field and both paths, loads both files as attachments, sends over an
' SSL connection with the sender's credentials, and reports the outcome in a message box.
Imports System.Net.Mail

Public Class frmPruebaEnvioDeCorreo

    Private Sub btnBuscarPDF_Click(sender As System.Object, e As System.EventArgs) Handles btnBuscarPDF.Click
        Dim openFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        openFileDialog1.InitialDirectory = "c:\"
        openFileDialog1.Filter = "txt files (*.txt)|*.txt|All files (*.*)|*.*"
        ' FilterIndex is 1-based, so 2 preselects the second pair, All files (*.*), and any file
        ' type can be picked.
        openFileDialog1.FilterIndex = 2
        ' Puts the process's current directory back after the dialog closes, so browsing here does
        ' not shift relative paths.
        openFileDialog1.RestoreDirectory = True

        ' Cancelling leaves the existing path untouched.
        If (openFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            Try
                tbArchivoPDF.Text = openFileDialog1.FileName
            Catch ex As Exception
                Windows.Forms.MessageBox.Show("Cannot read file from disk. Original error: " & ex.Message)
            End Try
        End If
    End Sub

    Private Sub btnBuscarXML_Click(sender As System.Object, e As System.EventArgs) Handles btnBuscarXML.Click
        Dim openFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        openFileDialog1.InitialDirectory = "c:\"
        openFileDialog1.Filter = "txt files (*.txt)|*.txt|All files (*.*)|*.*"
        openFileDialog1.FilterIndex = 2
        openFileDialog1.RestoreDirectory = True

        If (openFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            Try
                tbArchivoXML.Text = openFileDialog1.FileName
            Catch ex As Exception
                Windows.Forms.MessageBox.Show("Cannot read file from disk. Original error: " & ex.Message)
            End Try
        End If
    End Sub

    Private Sub btnEnviar_Click(sender As System.Object, e As System.EventArgs) Handles btnEnviar.Click
        ' Checks stop at the first empty field, so one message appears per click, and Trim makes a
        ' field of only spaces count as empty. Only the subject, recipient and file checks also
        ' move focus.
        If tbServidor.Text.Trim() = "" Then
            MsgBox("Debe especificar el nombre del servidor de correo.", MsgBoxStyle.Critical, "ERROR PRUEBA DE CORREO")
            Exit Sub
        ElseIf tbUsuario.Text.Trim() = "" Then
            MsgBox("Debe especificar el usuario remitente de correo.", MsgBoxStyle.Critical, "ERROR PRUEBA DE CORREO")
            Exit Sub
        ElseIf tbPassword.Text.Trim() = "" Then
            MsgBox("Debe especificar la contraseña del usuario remitente de correo.", MsgBoxStyle.Critical, "ERROR PRUEBA DE CORREO")
            Exit Sub
        ElseIf tbPuerto.Text.Trim() = "" Then
            MsgBox("Debe especificar el puerto de envio de correo.", MsgBoxStyle.Critical, "ERROR PRUEBA DE CORREO")
            Exit Sub
        ElseIf tbAsunto.Text.Trim() = "" Then
            MsgBox("Debe especificar el mensaje motivo del correo.", MsgBoxStyle.Critical, "ERROR PRUEBA DE CORREO")
            tbAsunto.Focus()
            Exit Sub
        ElseIf tbDestinatario.Text.Trim() = "" Then
            MsgBox("Debe especificar la direccion de correo del destinatario.", MsgBoxStyle.Critical, "ERROR PRUEBA DE CORREO")
            tbDestinatario.Focus()
            Exit Sub
        ElseIf tbArchivoPDF.Text.Trim() = "" Then
            MsgBox("Debe seleccionar un archivo para simular un PDF.", MsgBoxStyle.Critical, "ERROR PRUEBA DE CORREO")
            btnBuscarPDF.Focus()
            Exit Sub
        ElseIf tbArchivoXML.Text.Trim() = "" Then
            MsgBox("Debe seleccionar un archivo para simular un XML.", MsgBoxStyle.Critical, "ERROR PRUEBA DE CORREO")
            btnBuscarXML.Focus()
            Exit Sub
        End If

        ' Declared outside the Try so Finally can dispose whatever was created before an
        ' exception, e.g. the first attachment when the second path cannot be opened.
        Dim attachment As System.Net.Mail.Attachment = Nothing
        Dim attachment2 As System.Net.Mail.Attachment = Nothing
        Dim mail As MailMessage = Nothing
        Dim smtp As SmtpClient = Nothing
        Try
            Dim attachmentFilename As String = tbArchivoPDF.Text.Trim()
            ' The Attachment constructor opens the file at this path, so a missing or locked file
            ' throws here before the message is built.
            attachment = New System.Net.Mail.Attachment(attachmentFilename)

            Dim attachmentFilename2 As String = tbArchivoXML.Text.Trim()
            attachment2 = New System.Net.Mail.Attachment(attachmentFilename2)

            mail = New MailMessage
            mail.From = New MailAddress(tbUsuario.Text.Trim())
            mail.Subject = tbAsunto.Text.Trim()
            ' To.Add parses the text as an address; an invalid one throws into the Catch.
            mail.To.Add(tbDestinatario.Text.Trim())
            mail.Body = tbMensaje.Text.Trim()
            mail.Attachments.Add(attachment)
            mail.Attachments.Add(attachment2)

            smtp = New SmtpClient
            smtp.Host = tbServidor.Text.Trim()
            ' CInt turns "587" into 587, but text such as "abc" throws and lands in the Catch.
            smtp.Port = CInt(tbPuerto.Text.Trim())
            ' SSL is enabled whatever port was entered.
            smtp.EnableSsl = True
            ' The sender address doubles as the login user name.
            smtp.Credentials = New System.Net.NetworkCredential(tbUsuario.Text.Trim(), tbPassword.Text.Trim())
            smtp.Send(mail)

            MsgBox("Correo enviado!")
        Catch ex As Exception
            ' Every failure, from opening files to sending, shows this same message without the
            ' exception text.
            MsgBox("El correo no ha sido enviado!")
        Finally
            ' Runs on success and failure alike; each object is checked for Nothing because an
            ' early exception leaves the later ones unassigned.
            If smtp IsNot Nothing Then smtp.Dispose()
            If mail IsNot Nothing Then mail.Dispose()
            If attachment IsNot Nothing Then attachment.Dispose()
            If attachment2 IsNot Nothing Then attachment2.Dispose()
        End Try

    End Sub

End Class
