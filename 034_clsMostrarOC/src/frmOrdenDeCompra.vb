Imports System.IO
Imports System.Net.Mail

''' <summary>
''' Builds a purchase-order report for one order and one supplier, exports it to a PDF and offers
''' ways to deliver that PDF. The caller sets the connection, order, supplier, prefix and
''' general-settings properties, then calls GenerarReporteOrdenDeCompra, which fills the viewer,
''' writes the file to RutaODC under the name held in nPDF, and may fill the e-mail boxes. Load
''' reads the SMTP settings from the "Generales" table, and ValidaParametrosSMTP decides whether
''' e-mail is possible. The button handlers all reuse RutaODC and nPDF, so they act on whatever file
''' the last generation produced; changing the address runs the generation again.
''' </summary>
Public Class frmOrdenDeCompra
    Const rptODC As String = "rptODCXIdPE.rpt"

    ''' <summary>
    ''' Folder beside the executable where every PDF is written; GenerarReporteOrdenDeCompra creates
    ''' it if it is missing.
    ''' </summary>
    Dim RutaODC = Path.Combine(Application.StartupPath, "OrdenesDeCompra")
    ''' <summary>
    ''' Taken once when the form is built, so every regeneration in this window produces the same
    ''' file name.
    ''' </summary>
    Dim Fecha As Date = Now
    ''' <summary>
    ''' File name of the last generated PDF; empty until GenerarReporteOrdenDeCompra runs, in which
    ''' case the folder and e-mail actions point at RutaODC itself.
    ''' </summary>
    Dim nPDF = ""
    ''' <summary>
    ''' The four SMTP values stay empty unless Load finds a "Generales" row; any empty one makes
    ''' ValidaParametrosSMTP return 1.
    ''' </summary>
    Dim ServidorSMTP As String = ""
    Dim UsuarioSMTP As String = ""
    Dim PasswordSMTP As String = ""
    Dim PuertoSMTP As String = ""

    Dim oProcGenerales As New clsProcGenerales.clsProcGenerales

    Dim pSVR As String                  'Parametro
    Dim pBDD As String                  'Parametro
    Dim pDGyCP As New DataSet
    Dim pIVE As Integer
    Dim pIPE As Integer
    Dim pPRO As Integer
    ''' <summary>
    ''' Optional prefix placed in front of rptODC to pick a report file; Nothing or DBNull is turned
    ''' into "" before use.
    ''' </summary>
    Dim pPFIJO
    Public WriteOnly Property Servidor() As String
        Set(value As String)
            pSVR = value
        End Set
    End Property
    Public WriteOnly Property BaseDeDatos() As String
        Set(value As String)
            pBDD = value
        End Set
    End Property
    Public WriteOnly Property DGyCP() As DataSet
        Set(value As DataSet)
            pDGyCP = value
        End Set
    End Property
    Public WriteOnly Property IdVentaE() As Integer
        Set(value As Integer)
            pIVE = value
        End Set
    End Property
    Public WriteOnly Property IdPedidoE() As Integer
        Set(value As Integer)
            pIPE = value
        End Set
    End Property
    Public WriteOnly Property Proveedor() As Integer
        Set(value As Integer)
            pPRO = value
        End Set
    End Property
    Public WriteOnly Property PFIJO()
        Set(value)
            pPFIJO = value
        End Set
    End Property
    Private Sub chbEnviarPDF_CheckedChanged(sender As Object, e As EventArgs) Handles chbEnviarPDF.CheckedChanged
        ' Keeps the checkbox caption in step with its state, so the default checked state from the
        ' designer reads "Si".
        If chbEnviarPDF.Checked Then
            chbEnviarPDF.Text = "Si"
        Else
            chbEnviarPDF.Text = "No"
        End If
    End Sub

    Private Sub btnAbrirCarpeta_Click(sender As Object, e As EventArgs) Handles btnAbrirCarpeta.Click
        ' The /select switch opens Explorer with the PDF highlighted; if the file does not exist,
        ' Explorer decides what to show, and only a failure to launch reaches the catch.
        Try
            ' Construir la ruta completa del archivo
            Dim rutaArchivo As String = Path.Combine(RutaODC, nPDF)

            ' Abrir el explorador y seleccionar el archivo
            System.Diagnostics.Process.Start("explorer.exe", "/select," & rutaArchivo)
        Catch ex As Exception
            MessageBox.Show("Ocurrió un error al intentar obtener el archivo PDF: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnCambiarDomicilio_Click(sender As Object, e As EventArgs) Handles btnCambiarDomicilio.Click
        '************************************************************************************************************
        'Se carga informacion del domicilio
        Dim oMantPedido As New clsAVI7N.clsMantPedidos
        ' Reader for the saved delivery address; only its first row is read.
        Dim oDR As OleDb.OleDbDataReader = Nothing

        ' These stay Nothing when the order has no saved address, and the dialog text boxes then
        ' start empty.
        Dim DomicilioEntrega = Nothing
        Dim EntreCallesEntrega = Nothing
        Dim ColoniaEntrega = Nothing
        Dim MunicipioEntrega = Nothing
        Dim EstadoEntrega = Nothing
        Dim ReferenciaEntrega = Nothing
        Dim RecibeEntrega = Nothing
        Dim TelefonoEntrega = Nothing
        Dim CelularEntrega = Nothing

        ' The reader is consumed here, before the dialog opens, so its values are copied into
        ' locals first.
        oDR = oMantPedido.ObtenerDomicilioDeEntregaPedido(pBDD, pSVR, pIPE)
        If oDR.HasRows Then
            oDR.Read()
            DomicilioEntrega = oDR("DomicilioEntrega").ToString.Trim
            EntreCallesEntrega = oDR("EntreCallesEntrega").ToString.Trim
            ColoniaEntrega = oDR("ColoniaEntrega").ToString.Trim
            MunicipioEntrega = oDR("MunicipioEntrega").ToString.Trim
            EstadoEntrega = oDR("EstadoEntrega").ToString.Trim
            ReferenciaEntrega = oDR("ReferenciaEntrega").ToString.Trim
            RecibeEntrega = oDR("RecibeEntrega").ToString.Trim
            TelefonoEntrega = oDR("TelefonoEntrega").ToString.Trim
            CelularEntrega = oDR("CelularEntrega").ToString.Trim
        End If
        oDR.Close()

        ' The dialog gets the same server, database and order identifiers so it can save the
        ' address against this order.
        Dim ofrmDDE As New frmDomicilioEntrega
        With ofrmDDE
            .Servidor = pSVR
            .BaseDeDatos = pBDD
            .IdVentaE = pIVE
            .IdPedidoE = pIPE

            .tbDomicilio.Text = DomicilioEntrega
            .tbEntreCalles.Text = EntreCallesEntrega
            .tbColonia.Text = ColoniaEntrega
            .tbMunicipio.Text = MunicipioEntrega
            .tbEstado.Text = EstadoEntrega
            .tbReferencia.Text = ReferenciaEntrega
            .tbRecibe.Text = RecibeEntrega
            .tbTelefono.Text = TelefonoEntrega
            .tbCelular.Text = CelularEntrega

            ' Modal: the code below runs only after the dialog closes, whether or not an address
            ' was saved.
            .ShowDialog()
        End With
        ofrmDDE.Dispose()

        ' Rebuilds and re-exports the PDF so a new address appears in both the viewer and the file
        ' on disk.
        Call GenerarReporteOrdenDeCompra()
        '************************************************************************************************************
    End Sub
    Private Sub btnWhatsApp_Click(sender As Object, e As EventArgs) Handles btnWhatsApp.Click
        ' Checks the file first, so no chat is opened for a PDF that was never generated.
        Try
            ' Construir la ruta completa del archivo
            Dim rutaArchivo As String = Path.Combine(RutaODC, nPDF)

            ' Verificar que el archivo existe
            If Not File.Exists(rutaArchivo) Then
                MessageBox.Show("El archivo PDF no se encontró en la ruta especificada.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If

            ' Obtener el número de celular del TextBox
            Dim numeroCelular As String = tbCelular.Text.Trim()

            ' Verificar que se ingresó un número válido
            If String.IsNullOrWhiteSpace(numeroCelular) Then
                MessageBox.Show("Por favor ingresa un número celular válido.", "Advertencia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If

            ' Limpiar el número (remover espacios, guiones, etc.) y agregar código de país
            numeroCelular = "52" + New String(numeroCelular.Where(Function(c) Char.IsDigit(c)).ToArray())

            ' Mensaje personalizado
            Dim mensaje As String = "Hola, te adjunto el archivo PDF desde la aplicación."

            ' Crear URL de WhatsApp Web
            Dim whatsappURL As String = $"https://wa.me/{numeroCelular}?text={Uri.EscapeDataString(mensaje)}"

            ' Abrir WhatsApp
            System.Diagnostics.Process.Start(whatsappURL)

            ' Abrir el explorador y seleccionar el archivo
            System.Diagnostics.Process.Start("explorer.exe", "/select," & rutaArchivo)

        Catch ex As Exception
            MessageBox.Show("Ocurrió un error al intentar abrir WhatsApp: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ' Validación para que solo acepte números en el tbCelular
    Private Sub tbCelular_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbCelular.KeyPress
        ' Enter (13) skips the digit check; SoloNumeros returns 0 for a rejected key, which
        ' cancels it.
        Dim codigoTecla As Short = Asc(UCase(e.KeyChar))
        If codigoTecla <> 13 Then
            codigoTecla = oProcGenerales.SoloNumeros(codigoTecla, False)
            If codigoTecla = 0 Then
                e.Handled = True
            End If
        End If
        ' Enter and Esc are always swallowed, so neither reaches the form as a keystroke.
        If e.KeyChar = ChrW(13) Or e.KeyChar = ChrW(27) Then e.Handled = True
    End Sub
    Private Sub frmOrdenDeCompra_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim rslt As Integer = 0
        Dim CodError As String = ""
        Dim MsgError As String = ""

        tbRutaODC.Text = RutaODC.trim()

        ' Only row 0 of "Generales" is read; each column is assigned straight to a String field.
        If pDGyCP.Tables.Contains("Generales") Then
            If pDGyCP.Tables("Generales").Rows.Count > 0 Then
                Dim DR = pDGyCP.Tables("Generales").Rows(0)

                ServidorSMTP = DR("ServidorDeCorreoSMTP")
                UsuarioSMTP = DR("UsuarioDeCorreoSMTP")
                PasswordSMTP = DR("PasswordDeCorreoSMTP")
                PuertoSMTP = DR("PuertoDeCorreoSMTP")
            End If
        End If

        ' A result of 1 means the SMTP settings are incomplete, and the address boxes are then
        ' locked because no mail can be sent.
        rslt = ValidaParametrosSMTP(CodError, MsgError)
        If rslt = 1 Then
            tbEMail1.Enabled = False
            tbEMail2.Enabled = False
        Else
            tbEMail1.Enabled = True
            tbEMail2.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Must run after the properties are set; it is the only place that sets nPDF and the only
    ''' producer of the PDF the other buttons use.
    ''' </summary>
    Sub GenerarReporteOrdenDeCompra()
        Dim codError As Integer = 0
        Dim rutaRPT As String = ""

        Dim vImpresoraDefault As New Drawing.Printing.PrinterSettings
        Dim ImpPredeterminada As String = vImpresoraDefault.PrinterName

        SVR = pSVR
        BDD = pBDD

        ' Date as yyyyMMdd, order padded to 7 digits, supplier to 5; order 42 and supplier 7 give
        ' ODC_<yyyyMMdd>_0000042_PRV00007.pdf.
        nPDF = "ODC_" & Replace(Format(Fecha, "yyyy-MM-dd"), "-", "") & "_" & Format(pIPE, "0000000") & "_PRV" & Format(pPRO, "00000") & ".pdf"

        If IsDBNull(pPFIJO) Or pPFIJO Is Nothing Then pPFIJO = ""

        Try
            If Not Directory.Exists(RutaODC) Then
                Directory.CreateDirectory(RutaODC)
            End If
        Catch ex As Exception
            ' The run continues after this message, so a later export into the missing folder
            ' fails and is reported by its own catch.
            MsgBox("Error al crear la carpeta de OrdenesDeCompra")
        End Try

        ' Wait window shown before the database and report work; every exit path below hides or closes it,
        ' each hide wrapped in its own Try.
        Dim oEsperar As New clsEspere.frmEspere

        With oEsperar
            .BringToFront()
            .Show()
            .Refresh()
        End With

        ' The prefix selects a report variant, e.g. a prefix of "A_" loads A_rptODCXIdPE.rpt from
        ' the startup folder.
        rutaRPT = Path.Combine(Application.StartupPath, pPFIJO.Trim + rptODC)

        If Not File.Exists(rutaRPT) Then
            Try
                oEsperar.Close()
            Catch ex As Exception

            End Try

            MsgBox("No se encuentra el archivo " & rutaRPT & " necesario para generar el reporte.", MsgBoxStyle.Critical, "ARCHIVO NO ENCONTRADO")
            codError = 10
            ' Leaves with no data loaded, so nPDF names a file that was not written in this run.
            Exit Sub
        End If

        '************************************************************************
        'Los Cursores con los Registro que forman el Reporte
        '************************************************************************
        Dim myDS As New DataSet
        ' The table names must match what the report and its subreport are bound to below.
        myDS.Tables.Add("ODC")
        myDS.Tables.Add("DDE")

        Dim oMantPedido As New clsAVI7N.clsMantPedidos
        Dim ODC As OleDb.OleDbDataReader = Nothing
        Dim DDE As OleDb.OleDbDataReader = Nothing
        ' ODC holds the supplier's lines for this order; DDE holds the saved delivery address, if
        ' any.
        ODC = oMantPedido.ProductosSobrePedidoPorIdPedidoE(pBDD, pSVR, pIPE, pPRO)
        DDE = oMantPedido.ObtenerDomicilioDeEntregaPedido(pBDD, pSVR, pIPE)
        If ODC.HasRows Then
            myDS.Tables("ODC").Load(ODC)
        End If
        ODC.Close()
        ' With no saved address, a one-row DDE table is built by hand with the same column names
        ' the loaded table would have, so the subreport still binds.
        If DDE.HasRows Then
            myDS.Tables("DDE").Load(DDE)
        Else
            'Si no hay DomicilioDeEntrega hay que ponerle algo.
            myDS.Tables("DDE").Columns.Add("IdPedidoE", GetType(Integer))
            myDS.Tables("DDE").Columns.Add("DomicilioEntrega", GetType(String))
            myDS.Tables("DDE").Columns.Add("EntreCallesEntrega", GetType(String))
            myDS.Tables("DDE").Columns.Add("ColoniaEntrega", GetType(String))
            myDS.Tables("DDE").Columns.Add("MunicipioEntrega", GetType(String))
            myDS.Tables("DDE").Columns.Add("EstadoEntrega", GetType(String))
            myDS.Tables("DDE").Columns.Add("ReferenciaEntrega", GetType(String))
            myDS.Tables("DDE").Columns.Add("TelefonoEntrega", GetType(String))
            myDS.Tables("DDE").Columns.Add("CelularEntrega", GetType(String))
            myDS.Tables("DDE").Columns.Add("RecibeEntrega", GetType(String))
            myDS.Tables("DDE").Columns.Add("ObservacionesEntrega", GetType(String))
            ' The fallback address comes from the first product row's customer data; with no
            ' product rows, DDE stays empty and no report is built below anyway.
            If myDS.Tables("ODC").Rows.Count > 0 Then
                Dim newrwDDE As DataRow = myDS.Tables("DDE").NewRow()
                Dim rwODC As DataRow = myDS.Tables("ODC").Rows(0)

                newrwDDE("IdPedidoE") = pIPE
                ' Street, exterior and interior numbers joined with spaces; an empty interior
                ' number leaves a trailing space.
                newrwDDE("DomicilioEntrega") = rwODC("CalleCliente").ToString.Trim + " " + rwODC("NoExteriorCliente").ToString.Trim + " " + rwODC("NoInteriorCliente").ToString.Trim
                newrwDDE("EntreCallesEntrega") = ""
                newrwDDE("ColoniaEntrega") = rwODC("ColoniaCliente").ToString.Trim
                newrwDDE("MunicipioEntrega") = rwODC("MunicipioNombreCliente").ToString.Trim
                newrwDDE("EstadoEntrega") = rwODC("EstadoCliente").ToString.Trim
                newrwDDE("TelefonoEntrega") = rwODC("TelefonoCliente").ToString.Trim
                newrwDDE("CelularEntrega") = rwODC("CelularCliente").ToString.Trim
                newrwDDE("RecibeEntrega") = ""
                newrwDDE("ObservacionesEntrega") = ""
                myDS.Tables("DDE").Rows.Add(newrwDDE)

                ' The e-mail boxes are filled from the customer only in this branch, when the
                ' order has no saved delivery address.
                tbEMail1.Text = rwODC("eMail1Cliente").ToString.Trim
                tbEMail2.Text = rwODC("eMail2Cliente").ToString.Trim
            End If
        End If
        DDE.Close()

        If myDS.Tables.Contains("ODC") Then
            If myDS.Tables("ODC").Rows.Count > 0 Then
                Dim oRPT As New CrystalDecisions.CrystalReports.Engine.ReportDocument
                oRPT.Load(rutaRPT)
                oRPT.SetDataSource(myDS.Tables("ODC"))
                ' The report file must contain a subreport named siDomicilioEntrega, or this line
                ' throws.
                oRPT.Subreports.Item("siDomicilioEntrega").SetDataSource(myDS.Tables("DDE"))

                Dim rutaYPDF As String = Path.Combine(RutaODC, nPDF)
                Try
                    ' Exported before the viewer is bound; if the export throws, the viewer keeps
                    ' its previous content.
                    oRPT.ExportToDisk(CrystalDecisions.[Shared].ExportFormatType.PortableDocFormat, rutaYPDF)

                    CrystalReportViewer1.ReportSource = oRPT
                    CrystalReportViewer1.Show()
                    CrystalReportViewer1.Visible = True
                    Me.BringToFront()
                    Me.Show()
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Exclamation, "ERROR AL GENERAR IMPRESION")
                End Try
                Try
                    oEsperar.Hide()
                Catch ex As Exception

                End Try
            Else
                ' Empty product results leave nPDF set but no new file written.
                MsgBox("No se encontró informacion de IdVentaE[" & pIVE.ToString.Trim & "]. Proveedor[" & pPRO.ToString.Trim & "].", MsgBoxStyle.Information, "SIN INFORMACION")
            End If
        Else
            MsgBox("No se encontró informacion de IdVentaE[" & pIVE.ToString.Trim & "]. Proveedor[" & pPRO.ToString.Trim & "].", MsgBoxStyle.Information, "SIN INFORMACION")
        End If

        Try
            oEsperar.Close()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub btnProcesar_Click(sender As Object, e As EventArgs) Handles btnProcesar.Click
        Dim bSigue As Boolean = True
        '+-----------------------------------------------------------------------------------------------------------------------------
        '| 
        '| Aqui se debera verificar si se quiere enviar mail y que exista la config. en la tabla SistCompaniaGrales
        '| 
        '+-----------------------------------------------------------------------------------------------------------------------------
        If chbEnviarPDF.Checked Then
            ' Mail needs at least one of the two addresses; an empty pair stops the whole process.
            If tbEMail1.Text.Trim.Length = 0 And tbEMail2.Text.Trim.Length = 0 Then
                MsgBox("No tiene especificada al menos una direccion de correo electronico. Ingrese una.", MsgBoxStyle.Critical, "CORREO ELECTRONICO")
                bSigue = False
            End If
        End If
        '+-----------------------------------------------------------------------------------------------------------------------------
        '| 
        '| Aqui se debe realizar las demas acciones como por ejemplo :
        '|     Imprimir Nota de Venta sin precios
        '|     Enviar Mail
        '| 
        '+-----------------------------------------------------------------------------------------------------------------------------
        If bSigue Then
            Dim rslt As Integer = 0
            Dim CodError As String = ""
            Dim MsgError As String = ""

            ' With mail unchecked, the form is only hidden; the PDF already on disk is the result.
            If chbEnviarPDF.CheckState = CheckState.Checked Then
                rslt = ValidaParametrosSMTP(CodError, MsgError)
                If rslt = 0 Then
                    Dim adjunto As Attachment = Nothing
                    Dim MMsg As MailMessage = Nothing
                    Dim smpt As SmtpClient = Nothing
                    Try
                        ' Opens the PDF generated earlier; a missing file throws and lands in the
                        ' catch as "not sent".
                        adjunto = New Attachment(Path.Combine(RutaODC, nPDF))
                        MMsg = New MailMessage
                        '**********************************************
                        MMsg.From = New MailAddress(UsuarioSMTP.Trim)
                        MMsg.Subject = "Envio de Orden de Compra (PDF)."

                        ' Both addresses go in To; each box is trimmed and added only if
                        ' non-empty.
                        If tbEMail1.Text.Trim > "" Then MMsg.To.Add(tbEMail1.Text.Trim)
                        If tbEMail2.Text.Trim > "" Then MMsg.To.Add(tbEMail2.Text.Trim)
                        MMsg.Body = "Se envia como documento adjunto archivo en formato PDF de Orden de Compra"
                        MMsg.Attachments.Add(adjunto)
                        '**********************************************
                        smpt = New SmtpClient
                        '**********************************************
                        smpt.Host = ServidorSMTP.Trim
                        ' The port text is converted to an Integer on assignment; non-numeric text
                        ' throws and ends in the not-sent message.
                        smpt.Port = PuertoSMTP.Trim 'Puerto convencional
                        smpt.EnableSsl = True  'Habilitar Ssl es negociable
                        smpt.Credentials = New System.Net.NetworkCredential(UsuarioSMTP.Trim, PasswordSMTP.Trim)  'ejecutamos credenciales para autenticarte
                        smpt.Send(MMsg)  'enviamos 
                        '**********************************************
                        MsgBox("Correo enviado!", MsgBoxStyle.Information, "CORREO ENVIADO")
                        ' The form is hidden only after a successful send; on failure it stays
                        ' open so the user can retry.
                        Me.Hide()
                    Catch ex As Exception
                        MsgBox("El correo no ha sido enviado!", MsgBoxStyle.Critical, "CORREO NO ENVIADO")
                    Finally
                        If MMsg IsNot Nothing Then MMsg.Dispose()
                        If adjunto IsNot Nothing Then adjunto.Dispose()
                        If smpt IsNot Nothing Then smpt.Dispose()
                    End Try
                Else
                    MsgError = "La informacion de servidor SMTP esta incompleta. Verifique en el modulo de almacen pestaña CONFIGURACION (Parametros para correo)"
                    ' The form stays visible here, since no mail was sent.
                    MsgBox(MsgError & ". Se realiza unicamente el proceso de impresión")
                End If
            Else
                Me.Hide()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns 0 when all four SMTP values are non-blank and 1 otherwise; on 1, CodError receives
    ''' "1", and MsgError is never changed.
    ''' </summary>
    Private Function ValidaParametrosSMTP(ByRef CodError As String, ByRef MsgError As String) As Integer
        Dim rslt As Integer = 0

        If ServidorSMTP.Trim = "" Or UsuarioSMTP.Trim = "" Or PasswordSMTP.Trim = "" Or PuertoSMTP.Trim = "" Then
            rslt = 1
            CodError = rslt
        End If

        Return rslt
    End Function
End Class
