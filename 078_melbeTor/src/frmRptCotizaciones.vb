Imports CrystalDecisions
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data
Imports System.Net.Mail
Imports clsGARLERA7N
Imports System.IO
Imports System.Diagnostics
Public Class frmRptCotizaciones
    Dim objReporte As New CrystalDecisions.CrystalReports.Engine.ReportDocument
    Dim RutaCOT = Path.Combine(Application.StartupPath, "Cotizaciones")
    Dim nPDF = ""
    Dim aPDF = ""
    Dim eMail1 = ""
    Dim eMail2 = ""
    Dim Movil = ""

    Public WriteOnly Property NombrePDF As String
        Set(value As String)
            nPDF = value
        End Set
    End Property

    Public WriteOnly Property ArchivoPDF As String
        Set(value As String)
            aPDF = value
        End Set
    End Property
    Public WriteOnly Property Mail1
        Set(value)
            eMail1 = value
        End Set
    End Property
    Public WriteOnly Property Mail2
        Set(value)
            eMail2 = value
        End Set
    End Property

    Public WriteOnly Property Celular
        Set(value)
            Movil = value
        End Set
    End Property

    Private Sub chbEnviarPDF_CheckedChanged(sender As Object, e As System.EventArgs) Handles chbEnviarPDF.CheckedChanged
        If chbEnviarPDF.CheckState = CheckState.Checked Then
            chbEnviarPDF.Text = "Si"
        Else
            chbEnviarPDF.Text = "No"
        End If
    End Sub

    Private Sub btnAbrirCarpeta_Click(sender As Object, e As EventArgs) Handles btnAbrirCarpeta.Click
        ' Verificar que la ruta del directorio exista
        If Not System.IO.Directory.Exists(RutaCOT) Then
            ' Si el directorio no existe, crearlo.
            Directory.CreateDirectory(RutaCOT)
        End If

        Try
            ' Obtener la ruta completa del archivo PDF
            Dim rutaArchivoPDF As String = Path.Combine(RutaCOT, nPDF)

            ' Abrir el explorador y seleccionar el archivo PDF
            Process.Start("explorer.exe", "/select," & rutaArchivoPDF)
        Catch ex As Exception
            ' Manejar cualquier error que ocurra al intentar seleccionar el archivo
            MessageBox.Show("Ocurrió un error al intentar obtener el archivo PDF: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    Private Sub btnProcesar_Click(sender As Object, e As EventArgs) Handles btnProcesar.Click
        Dim res As Integer = 0
        Dim CodError As String = ""
        Dim MsgError As String = ""

        'VARIABLE PARA DEFINIR LA RUTA DE LOS ARCHIVOS A ENVIAR
        Dim APPATH_ As String = Application.StartupPath() ' Define el APPATH_ como la ruta donde se ejecuta el programa

        Me.Cursor = Cursors.WaitCursor
        If chbEnviarPDF.Checked = True Then
            Dim Campo01 As String
            Dim Campo02 As String
            If tbEMail1.Text.Trim() > "" Or tbEMail2.Text.Trim() > "" Then
                res = ValidaParametrosSMTP(CodError, MsgError)
                If res = 0 Then
                    Try
                        ' ENVIAR ARCHIVO A CORRREO
                        '------------------------------------------------------------------------------------------------------
                        ' Ruta del archivo PDF cotizacion
                        Dim rutaArchivo As String = Path.Combine(pRAF_PDF, "Cotizacion_" & Format(ORPT, "00000000000000") & ".pdf")

                        ' Adjuntar el archivo PDF
                        Using Attachment As New System.Net.Mail.Attachment(rutaArchivo)

                        ' Crear el mensaje de correo electrónico
                        Using Msg As New System.Net.Mail.MailMessage()
                        Msg.From = New System.Net.Mail.MailAddress(UsrSMTP.Trim())
                        Msg.Subject = "Cotizacion de productos solicitados."

                        ' Añadir direcciones de correo electrónico
                        If tbEMail1.Text.Trim() > "" Then Msg.[To].Add(tbEMail1.Text.Trim())
                        If tbEMail2.Text.Trim() > "" Then Msg.[To].Add(tbEMail2.Text.Trim())

                        ' Establecer el cuerpo del mensaje
                        Msg.Body = "Se envia COTIZACION como documento adjunto archivo en formato PDF. NO RESPONDA A ESTE MENSAJE"

                        ' Añadir el archivo adjunto al mensaje
                        Msg.Attachments.Add(Attachment)

                        ' Configurar el cliente SMTP y enviar el correo
                        Using client As System.Net.Mail.SmtpClient = New System.Net.Mail.SmtpClient()
                        client.Host = SrvSMTP.Trim()  ' Dirección del servidor SMTP
                        client.Port = CInt(PtoSMTP.Trim())  ' Puerto del servidor SMTP
                        client.EnableSsl = True  ' Con SSL (STARTTLS)

                        ' Establecer las credenciales para autenticación en el servidor SMTP
                        client.Credentials = New System.Net.NetworkCredential(UsrSMTP.Trim(), PwdSMTP.Trim())

                        ' Enviar el mensaje
                        client.Send(Msg)
                        End Using
                        End Using
                        End Using

                        ' Mostrar mensaje de éxito
                        MsgBox("Correo enviado!")

                    Catch ex As Exception
                        ' Mostrar mensaje de error si ocurre algún problema
                        MsgBox("El correo no ha sido enviado! " & ex.Message)
                    End Try
                Else
                    MsgBox("No cuenta con la configuracion de correo para envio de documentos.", MsgBoxStyle.Critical, "ERROR DE CUENTA DE ENVIO DE CORREO")
                End If
            Else
                Dim mensajeAviso As String
                mensajeAviso = "No se tiene especificado ninguna direccion de correo. El proceso terminara."
                MsgBox(mensajeAviso, MsgBoxStyle.Critical, "NO HAY DESTINATARIOS")
            End If
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnWhatsApp_Click(sender As Object, e As EventArgs) Handles btnWhatsApp.Click
        ' 1. Construir la ruta del archivo PDF en la carpeta de salida
        Try
            Dim oPath = Path.Combine(RutaCOT, nPDF)
            If Not File.Exists(oPath) Then
                MessageBox.Show("El archivo PDF no se encontró en la ruta especificada.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' 2. Obtener el número celular desde el TextBox
            Dim numeroCelular As String = tbCelular.Text.Trim()
            If String.IsNullOrWhiteSpace(numeroCelular) Then
                MessageBox.Show("Por favor ingresa un número celular válido.", "Advertencia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ' 3. Formatear el número para México (52 + número)
            Dim numeroFormateado As String = "52" & New String(numeroCelular.Where(Function(c) Char.IsDigit(c)).ToArray())

            ' 4. Preparar el mensaje de WhatsApp
            Dim mensaje As String = "Hola, te adjunto el archivo PDF desde la aplicación."
            Dim url As String = $"https://wa.me/{numeroFormateado}?text={Uri.EscapeDataString(mensaje)}"

            ' 5. Abrir el enlace en el navegador predeterminado
            Process.Start(url)

            ' 6. Mostrar la carpeta donde está el archivo para que el usuario pueda adjuntarlo
            Process.Start("explorer.exe", "/select," & oPath)

        Catch ex As Exception
            MessageBox.Show("Ocurrió un error al intentar abrir WhatsApp: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub frmRptCotizaciones_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'VARIABLES PARA EL PROCESAMIENTO Y PINTADO DEL REPORTE.
        Me.Cursor = Cursors.WaitCursor

        Dim Autoriza As String = Nothing
        Dim res As Integer = 0

        tbEMail1.Text = eMail1
        tbEMail2.Text = eMail2
        tbCelular.Text = Movil
        tbRutaCOT.Text = RutaCOT

        With CrystalReportViewer1
            .Visible = True
        End With

        WindowState = FormWindowState.Normal ' <--- Quita del ciclo del Maximizable, Minimizable y Normal        
        Me.Cursor = Cursors.Default

    End Sub

    Private Function ValidaParametrosSMTP(ByRef CodError As String, ByRef MsgError As String) As Integer
        Dim ret As Integer = 0
        If SrvSMTP.Trim = "" Or UsrSMTP.Trim = "" Or PwdSMTP.Trim = "" Or PtoSMTP.Trim = "" Then
            ret = 1
            CodError = CStr(ret)
            MsgError = "La informacion de servidor SMTP esta incompleta. Verifique en el modulo de almacen pestaña SAT"
        End If
        Return ret
    End Function


End Class
