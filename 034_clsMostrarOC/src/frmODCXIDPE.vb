Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports clsEspere
Imports System.Net.Mail

''' <summary>
''' Form that builds a supplier purchase order report from sale or order data, exports it as a PDF
''' under RutaODC, and then lets staff mail it, open it in Explorer or start a wa.me chat. The
''' caller must set the write-only properties and then call one of the two Generar methods, because
''' those methods are what set nPDF, which every button below relies on.
''' </summary>
Public Class frmODCXIDPE
    ''' <summary>
    ''' Base report file name. GenerarReporte* prefixes it with pPFIJO, so a prefix "A" loads
    ''' "ArptOrdenDeCompraXIdP.rpt" from the startup folder.
    ''' </summary>
    Const rptODC As String = "rptOrdenDeCompraXIdP.rpt"
    ''' <summary>
    ''' Output folder for every PDF, shown read-only in tbRutaODC on Load. The Generar methods
    ''' create it if it does not exist.
    ''' </summary>
    Dim RutaODC = Path.Combine(Application.StartupPath, "OrdenesDeCompra")
    ''' <summary>
    ''' Captured once when the form is constructed, so the date part of nPDF stays the same for the
    ''' life of this instance.
    ''' </summary>
    Dim Fecha As Date = Now
    ''' <summary>
    ''' PDF file name, empty until a Generar method runs. Before that, Path.Combine(RutaODC, nPDF)
    ''' yields only the folder path, so the WhatsApp check finds no file and the mail attachment
    ''' fails into its Catch.
    ''' </summary>
    Dim nPDF = ""

    ''' <summary>
    ''' The four SMTP settings are filled from the "Generales" row in Load, and all four must be
    ''' non-blank for ValidaParametrosSMTP to return 0.
    ''' </summary>
    Dim ServidorSMTP As String = ""
    Dim UsuarioSMTP As String = ""
    Dim PasswordSMTP As String = ""
    Dim PuertoSMTP As String = ""

    ''' <summary>
    ''' Used only by the tbCelular key filter for its SoloNumeros check.
    ''' </summary>
    Dim oProcGenerales As New clsProcGenerales.clsProcGenerales

    Dim pSVR As String = ""
    Dim pBDD As String = ""
    Dim pALM As Int32 = 0
    ''' <summary>
    ''' Starts as an empty DataSet so the Tables.Contains check in Load is still valid when the
    ''' caller never assigns DGyCP.
    ''' </summary>
    Dim pDGyCP As New DataSet
    Dim pIVE As Int32 = 0
    Dim pIPE As Int32 = 0
    Dim pPRO As Int32 = 0
    ''' <summary>
    ''' Untyped because the caller may pass Nothing or DBNull. The Generar methods turn both into ""
    ''' before calling Trim on it.
    ''' </summary>
    Dim pPFIJO = Nothing

    ''' <summary>
    ''' These properties only store values into the p* fields and are never read back. Load reads
    ''' pDGyCP, so DGyCP must be set before the form loads. The others must be set before a Generar
    ''' method or btnCambiarDomicilio runs.
    ''' </summary>
    Public WriteOnly Property Servidor As String
        Set(value As String)
            pSVR = value
        End Set
    End Property
    Public WriteOnly Property BaseDeDatos As String
        Set(value As String)
            pBDD = value
        End Set
    End Property
    Public WriteOnly Property Almacen As Int32
        Set(value As Int32)
            pALM = value
        End Set
    End Property
    Public WriteOnly Property DGyCP As DataSet
        Set(value As DataSet)
            pDGyCP = value
        End Set
    End Property
    ''' <summary>
    ''' Sale id used by GenerarReporteOrdenesDeCompra and in its "no information" message, and
    ''' passed to the address dialog.
    ''' </summary>
    Public WriteOnly Property IdVentaE As Int32
        Set(value As Int32)
            pIVE = value
        End Set
    End Property
    ''' <summary>
    ''' Order id used in the PDF file name by both Generar methods, as the product filter in
    ''' GenerarReporteOrdenDeCompra.
    ''' </summary>
    Public WriteOnly Property IdPedidoE As Int32
        Set(value As Int32)
            pIPE = value
        End Set
    End Property
    Public WriteOnly Property Proveedor As Int32
        Set(value As Int32)
            pPRO = value
        End Set
    End Property
    Public WriteOnly Property PFIJO
        Set(value)
            pPFIJO = value
        End Set
    End Property

    ''' <summary>
    ''' Only switches the caption between "Si" and "No". btnProcesar reads the check state directly.
    ''' </summary>
    Private Sub chbEnviarPDF_CheckedChanged(sender As Object, e As EventArgs) Handles chbEnviarPDF.CheckedChanged
        If chbEnviarPDF.Checked Then
            chbEnviarPDF.Text = "Si"
        Else
            chbEnviarPDF.Text = "No"
        End If
    End Sub
    ''' <summary>
    ''' The "/select," argument makes Explorer open the folder with the PDF highlighted. If nPDF is
    ''' still empty, the path is just the folder itself.
    ''' </summary>
    Private Sub btnAbrirCarpeta_Click(sender As Object, e As EventArgs) Handles btnAbrirCarpeta.Click
        Try
            Dim rutaArchivoPDF As String = Path.Combine(RutaODC, nPDF)
            Process.Start("explorer.exe", "/select," & rutaArchivoPDF)
        Catch ex As Exception
            MessageBox.Show("Ocurrió un error al intentar obtener el archivo PDF: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Prefills the address dialog with the warehouse delivery address (looked up by pALM) and
    ''' shows it modally. After the dialog closes, the sale-based report is always rebuilt and
    ''' re-exported, whichever Generar method produced the current one.
    ''' </summary>
    Private Sub btnCambiarDomicilio_Click(sender As Object, e As EventArgs) Handles btnCambiarDomicilio.Click
        Dim oVenta As New clsAVI7N.clsMantOpCaja
        Dim dr As OleDb.OleDbDataReader = Nothing
        Dim nDomicilio = Nothing
        Dim nEntreCalles = Nothing
        Dim nReferencia = Nothing
        Dim nColonia = Nothing
        Dim nMpio = Nothing
        Dim nEstado = Nothing
        Dim nRecibe = Nothing
        Dim nTelefono = Nothing
        Dim nCelular = Nothing
        dr = oVenta.ObtenerDomicilioDeEntregaAlmacen(pBDD, pSVR, pALM)
        ' With no rows, every n* value stays Nothing, and assigning Nothing to a TextBox Text
        ' leaves the box empty.
        If dr.HasRows Then
            dr.Read()
            nDomicilio = dr("DomicilioEntrega").ToString.Trim
            nEntreCalles = dr("EntreCallesEntrega").ToString.Trim
            nColonia = dr("ColoniaEntrega").ToString.Trim
            nMpio = dr("MunicipioEntrega").ToString.Trim
            nEstado = dr("EstadoEntrega").ToString.Trim
            nReferencia = dr("ReferenciaEntrega").ToString.Trim
            nRecibe = dr("RecibeEntrega").ToString.Trim
            nTelefono = dr("TelefonoEntrega").ToString.Trim
            nCelular = dr("CelularEntrega").ToString.Trim
        End If
        dr.Close()
        Dim frm As New frmDomicilioEntrega
        With frm
            .Servidor = pSVR
            .BaseDeDatos = pBDD
            ' The address is saved under the sale id pIVE, the one the regenerated report reads.
            .IdVentaE = pIVE
            .tbDomicilio.Text = nDomicilio
            .tbEntreCalles.Text = nEntreCalles
            .tbColonia.Text = nColonia
            .tbMunicipio.Text = nMpio
            .tbEstado.Text = nEstado
            .tbReferencia.Text = nReferencia
            .tbRecibe.Text = nRecibe
            .tbTelefono.Text = nTelefono
            .tbCelular.Text = nCelular
            .ShowDialog()
        End With
        frm.Dispose()
        'Regenera PDF
        GenerarReporteOrdenesDeCompra()
    End Sub
    Private Sub btnWhatsApp_Click(sender As Object, e As EventArgs) Handles btnWhatsApp.Click
        Try
            ' 1. Ruta del archivo PDF que quieres enviar
            Dim rutaArchivoPDF As String = Path.Combine(RutaODC, nPDF)

            ' Verifica si el archivo existe
            If Not File.Exists(rutaArchivoPDF) Then
                MessageBox.Show("El archivo PDF no se encontró en la ruta especificada.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' 2. Obtén el número celular del TextBox
            Dim celularNumero As String = tbCelular.Text.Trim() ' Aquí obtienes el número celular desde el TextBox

            ' Verifica si el número celular está vacío
            If String.IsNullOrWhiteSpace(celularNumero) Then
                MessageBox.Show("Por favor ingresa un número celular válido.", "Advertencia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ' Aquí puedes añadir el código de país si es necesario (depende de tu región)
            ' Ejemplo: "52" para México
            Dim countryCode As String = "52"
            ' Keeps only the digits and puts the country code in front, so " (33) 1234-5678 "
            ' becomes "3312345678" and then "523312345678".
            Dim fullPhoneNumber As String = countryCode & New String(celularNumero.Where(AddressOf Char.IsDigit).ToArray())

            ' 3. El mensaje opcional que quieres enviar por WhatsApp (puedes personalizarlo)
            Dim mensaje As String = "Hola, te adjunto el archivo PDF desde la aplicación."

            ' 4. Crear la URL de WhatsApp con el número de teléfono y el mensaje
            Dim urlWhatsApp As String = $"https://wa.me/{fullPhoneNumber}?text={Uri.EscapeDataString(mensaje)}"

            ' 5. Abrir WhatsApp Web con el número de teléfono ingresado
            Process.Start(urlWhatsApp)

            ' 6. Opcional: Abrir la ubicación del archivo PDF en el explorador (para adjuntarlo manualmente)
            Process.Start("explorer.exe", "/select," & rutaArchivoPDF)

        Catch ex As Exception
            ' Mostrar el mensaje de error si algo sale mal
            MessageBox.Show("Ocurrió un error al intentar abrir WhatsApp: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Key filter for the mobile number. Uppercasing first means letter keys reach SoloNumeros as
    ''' upper-case codes. A zero result from SoloNumeros swallows the key, and the designer caps the
    ''' box at 10 characters.
    ''' </summary>
    Private Sub tbCelular_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles tbCelular.KeyPress
        Dim iRes As Int16

        iRes = Asc(UCase(e.KeyChar))

        ' Keys.Enter is 13, the same code as a carriage return, so Enter skips the SoloNumeros
        ' check. It is still swallowed by the check at the end of the method.
        If iRes = Keys.Enter Then

        Else
            iRes = oProcGenerales.SoloNumeros(iRes, False)
            If iRes = 0 Then
                e.Handled = True
            End If
        End If

        ' Enter and Esc are always swallowed, whatever SoloNumeros returned.
        If e.KeyChar = ControlChars.Cr Or e.KeyChar = ChrW(27) Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Runs once when the form first loads. It reads the mail settings from the first "Generales"
    ''' row and allows editing the address boxes only when all four settings are present.
    ''' </summary>
    Private Sub frmOrdenDeCompra_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Caso As Int32 = 0
        Dim CodError As String = ""
        Dim MsgError As String = ""

        tbRutaODC.Text = RutaODC.trim

        ' If the table is missing or has no rows, the SMTP fields stay "", validation returns 1,
        ' and both e-mail boxes are disabled.
        If pDGyCP.Tables.Contains("Generales") Then
            If pDGyCP.Tables("Generales").Rows.Count > 0 Then
                With pDGyCP.Tables("Generales").Rows(0)
                    ServidorSMTP = .Item("ServidorDeCorreoSMTP")
                    UsuarioSMTP = .Item("UsuarioDeCorreoSMTP")
                    PasswordSMTP = .Item("PasswordDeCorreoSMTP")
                    PuertoSMTP = .Item("PuertoDeCorreoSMTP")
                End With
            End If
        End If

        Caso = ValidaParametrosSMTP(CodError, MsgError)

        ' Caso 1 means at least one SMTP setting is blank after trimming.
        If Caso = 1 Then
            tbEMail1.Enabled = False
            tbEMail2.Enabled = False
        Else
            tbEMail1.Enabled = True
            tbEMail2.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Sale-based variant. Products come from the sale pIVE and the supplier pPRO, and the delivery
    ''' address comes from the sale. Only when the sale has no delivery address is the address built
    ''' from the customer data of the first product row, and that is also the only case where the
    ''' e-mail boxes get filled.
    ''' </summary>
    Public Sub GenerarReporteOrdenesDeCompra() 'Modificado para devolver los productos de todos los pedidos de una venta con un mismo proveedor | 01-02-2025
        Dim iError As Int32 = 0
        Dim Archivo As String = ""
        Dim PrinterSettings As New System.Drawing.Printing.PrinterSettings
        Dim PrinterName = PrinterSettings.PrinterName

        ' Copies the connection values into SVR and BDD, which live outside this class, before the
        ' data calls below.
        SVR = pSVR
        BDD = pBDD

        ' With pIPE = 42 and pPRO = 7 the name becomes "ODC_" + the date as yyyyMMdd +
        ' "_0000042_PRV00007.pdf". A repeat call on the same form therefore rewrites the same
        ' file.
        nPDF = "ODC_" & Replace(Format(Fecha, "yyyy-MM-dd"), "-", "") & "_" & Format(pIPE, "0000000") & "_PRV" & Format(pPRO, "00000") & ".pdf"

        ' Or evaluates both tests. IsDBNull(Nothing) is False, so the Is Nothing test is what
        ' catches an unset prefix.
        If IsDBNull(pPFIJO) = True Or pPFIJO Is Nothing Then
            pPFIJO = ""
        End If

        ' A failure here shows a message and ends the method.
        Try
            If Not System.IO.Directory.Exists(RutaODC) Then
                System.IO.Directory.CreateDirectory(RutaODC)
            End If
        Catch ex As Exception
            MsgBox("Error al crear la carpeta de OrdenesDeCompra")
            Exit Sub
        End Try

        Archivo = Path.Combine(Application.StartupPath, (pPFIJO.Trim + rptODC))
        ' A missing report file shows a message, sets iError and ends the method before the
        ' load step below.
        If Not File.Exists(Archivo) Then
            MsgBox("No se encuentra el archivo " & Archivo & " necesario para generar el reporte.", vbCritical + vbOKOnly, "ARCHIVO NO ENCONTRADO")
            iError = 10
            Exit Sub
        End If


        Dim dsDatos As New DataSet
        dsDatos.Tables.Add("ODC") 'Productos
        dsDatos.Tables.Add("DDE") 'Domicilio de entrega 

        Dim drProductosSolicitados As OleDb.OleDbDataReader = Nothing
        Dim drDomicilioEntrega As OleDb.OleDbDataReader = Nothing
        Dim oPedidos As New clsAVI7N.clsMantPedidos
        Dim oVentas As New clsAVI7N.clsMantOpCaja
        ' The sale id pIVE is what gets passed into ProductosSobrePedidoPorIdPedidoE here.
        drProductosSolicitados = oPedidos.ProductosSobrePedidoPorIdPedidoE(pBDD, pSVR, pIVE, pPRO)
        drDomicilioEntrega = oVentas.ObtenerDomicilioDeEntrega(pBDD, pSVR, pIVE)

        If drProductosSolicitados.HasRows Then
            ' DataTable.Load takes its column names and types from the reader, so the report's
            ' field names must match the query's column names.
            dsDatos.Tables("ODC").Load(drProductosSolicitados)
        End If
        If drDomicilioEntrega.HasRows Then
            dsDatos.Tables("DDE").Load(drDomicilioEntrega)
        Else
            ' The fallback schema uses the same column names the subreport reads from a real
            ' delivery-address row, with IdVentaE as the key column.
            dsDatos.Tables("DDE").Columns.Add("IdVentaE", GetType(Integer))
            dsDatos.Tables("DDE").Columns.Add("DomicilioEntrega", GetType(String))
            dsDatos.Tables("DDE").Columns.Add("EntreCallesEntrega", GetType(String))
            dsDatos.Tables("DDE").Columns.Add("ColoniaEntrega", GetType(String))
            dsDatos.Tables("DDE").Columns.Add("MunicipioEntrega", GetType(String))
            dsDatos.Tables("DDE").Columns.Add("EstadoEntrega", GetType(String))
            dsDatos.Tables("DDE").Columns.Add("ReferenciaEntrega", GetType(String))
            dsDatos.Tables("DDE").Columns.Add("TelefonoEntrega", GetType(String))
            dsDatos.Tables("DDE").Columns.Add("CelularEntrega", GetType(String))
            dsDatos.Tables("DDE").Columns.Add("RecibeEntrega", GetType(String))
            dsDatos.Tables("DDE").Columns.Add("ObservacionesEntrega", GetType(String))

            ' With no product rows, DDE keeps its columns but has no row. The report is then
            ' skipped further down anyway.
            If dsDatos.Tables("ODC").Rows.Count > 0 Then
                Dim drNuevaFilaDDE As DataRow = dsDatos.Tables("DDE").NewRow()
                Dim drMinimoDatosODC As DataRow = dsDatos.Tables("ODC").Rows(0)

                drNuevaFilaDDE("IdVentaE") = pIVE
                ' The three parts are joined with single spaces even when one is empty. For
                ' example, Calle "Juarez", NoExterior "12" and NoInterior "" give "Juarez 12 ".
                drNuevaFilaDDE("DomicilioEntrega") = drMinimoDatosODC("CalleCliente").ToString.Trim + " " + drMinimoDatosODC("NoExteriorCliente").ToString.Trim + " " + drMinimoDatosODC("NoInteriorCliente").ToString.Trim
                drNuevaFilaDDE("EntreCallesEntrega") = ""
                drNuevaFilaDDE("ColoniaEntrega") = drMinimoDatosODC("ColoniaCliente").ToString.Trim
                drNuevaFilaDDE("MunicipioEntrega") = drMinimoDatosODC("MunicipioNombreCliente").ToString.Trim
                drNuevaFilaDDE("EstadoEntrega") = drMinimoDatosODC("EstadoCliente").ToString.Trim
                drNuevaFilaDDE("TelefonoEntrega") = drMinimoDatosODC("TelefonoCliente").ToString.Trim
                drNuevaFilaDDE("CelularEntrega") = drMinimoDatosODC("CelularCliente").ToString.Trim
                drNuevaFilaDDE("RecibeEntrega") = ""
                drNuevaFilaDDE("ObservacionesEntrega") = ""

                dsDatos.Tables("DDE").Rows.Add(drNuevaFilaDDE)

                ' Only filled on this fallback path. When the sale has its own delivery address,
                ' the boxes keep whatever they already held.
                tbEMail1.Text = drMinimoDatosODC("eMail1Cliente").ToString.Trim
                tbEMail2.Text = drMinimoDatosODC("eMail2Cliente").ToString.Trim
            End If
        End If


        ' This test always passes because ODC was added above. The row count is the real check.
        If dsDatos.Tables.Contains("ODC") Then
            If dsDatos.Tables("ODC").Rows.Count > 0 Then
                Dim rptODCompra As New ReportDocument

                rptODCompra.Load(Archivo)
                rptODCompra.SetDataSource(dsDatos.Tables("ODC"))
                ' The subreport name must match the one inside the .rpt file, and it receives the
                ' single-row DDE table as its data.
                rptODCompra.Subreports("siDomicilioEntrega").SetDataSource(dsDatos.Tables("DDE"))

                Dim rutaArchivo = Path.Combine(RutaODC, nPDF)
                ' Writes the PDF before showing the preview, so the buttons can use the file right
                ' away. An existing file with the same name is replaced.
                rptODCompra.ExportToDisk(ExportFormatType.PortableDocFormat, rutaArchivo)

                Dim rptAnterior As ReportDocument = TryCast(CrystalReportViewer1.ReportSource, ReportDocument)
                CrystalReportViewer1.ReportSource = rptODCompra
                If rptAnterior IsNot Nothing Then
                    rptAnterior.Close()
                    rptAnterior.Dispose()
                End If
                CrystalReportViewer1.Show()
                CrystalReportViewer1.Visible = True
                Me.BringToFront()
                ' Showing the form here lets a caller call a Generar method on a hidden instance
                ' and have the preview appear.
                Me.Show()
            Else
                MsgBox("No se encontró informacion de IdVentaE[" + pIVE.ToString.Trim + "]. Proveedor[" + pPRO.ToString.Trim + "].", vbInformation + vbOKOnly, "SIN INFORMACION")
            End If
        Else
            MsgBox("No se encontró informacion de IdVentaE[" + pIVE.ToString.Trim + "]. Proveedor[" + pPRO.ToString.Trim + "].", vbInformation + vbOKOnly, "SIN INFORMACION")
        End If
    End Sub
    ''' <summary>
    ''' Order-based variant. Products come from order pIPE and supplier pPRO. The DDE row is always
    ''' built from the customer fields of the first product row, with IdPedidoE as its key column,
    ''' and the e-mail and mobile boxes are prefilled from the same row.
    ''' </summary>
    Public Sub GenerarReporteOrdenDeCompra() 'Proceso para grabar archivo PDF en disco duro
        Dim iError As Int32 = 0
        Dim Archivo As String = ""
        Dim PrinterSettings As New System.Drawing.Printing.PrinterSettings
        Dim PrinterName = PrinterSettings.PrinterName

        SVR = pSVR
        BDD = pBDD

        nPDF = "ODC_" & Replace(Format(Fecha, "yyyy-MM-dd"), "-", "") & "_" & Format(pIPE, "0000000") & "_PRV" & Format(pPRO, "00000") & ".pdf"

        If IsDBNull(pPFIJO) = True Or pPFIJO Is Nothing Then
            pPFIJO = ""
        End If

        Try
            If Not System.IO.Directory.Exists(RutaODC) Then
                System.IO.Directory.CreateDirectory(RutaODC)
            End If
        Catch ex As Exception
            MsgBox("Error al crear la carpeta de OrdenesDeCompra")
            Exit Sub
        End Try

        Archivo = Path.Combine(Application.StartupPath, (pPFIJO.Trim + rptODC))
        If Not File.Exists(Archivo) Then
            MsgBox("No se encuentra el archivo " & Archivo & " necesario para generar el reporte.", vbCritical + vbOKOnly, "ARCHIVO NO ENCONTRADO")
            iError = 10
            Exit Sub
        End If

        Dim dsSolicitado As New DataSet
        dsSolicitado.Tables.Add("ODC") 'Productos
        dsSolicitado.Tables.Add("DDE") 'Domicilio de entrega 

        Dim drProductosSolicitados As OleDb.OleDbDataReader = Nothing
        Dim drDomicilioEntrega As OleDb.OleDbDataReader = Nothing
        Dim oPedidos As New clsAVI7N.clsMantPedidos
        Dim oVentas As New clsAVI7N.clsMantOpCaja
        drProductosSolicitados = oPedidos.ProductosSobrePedidoPorIdPedidoE(pBDD, pSVR, pIPE, pPRO)
        drDomicilioEntrega = oVentas.ObtenerDomicilioDeEntregaAlmacen(pBDD, pSVR, pALM)
        drDomicilioEntrega.Close()
        If drProductosSolicitados.HasRows Then dsSolicitado.Tables("ODC").Load(drProductosSolicitados)
        ' Unlike the sale-based variant, this schema is always added by hand here, so it never
        ' depends on the address reader.
        dsSolicitado.Tables("DDE").Columns.Add("IdPedidoE", GetType(Int32))
        dsSolicitado.Tables("DDE").Columns.Add("DomicilioEntrega", GetType(String))
        dsSolicitado.Tables("DDE").Columns.Add("EntreCallesEntrega", GetType(String))
        dsSolicitado.Tables("DDE").Columns.Add("ColoniaEntrega", GetType(String))
        dsSolicitado.Tables("DDE").Columns.Add("MunicipioEntrega", GetType(String))
        dsSolicitado.Tables("DDE").Columns.Add("EstadoEntrega", GetType(String))
        dsSolicitado.Tables("DDE").Columns.Add("ReferenciaEntrega", GetType(String))
        dsSolicitado.Tables("DDE").Columns.Add("TelefonoEntrega", GetType(String))
        dsSolicitado.Tables("DDE").Columns.Add("CelularEntrega", GetType(String))
        dsSolicitado.Tables("DDE").Columns.Add("RecibeEntrega", GetType(String))
        dsSolicitado.Tables("DDE").Columns.Add("ObservacionesEntrega", GetType(String))
        If dsSolicitado.Tables("ODC").Rows.Count > 0 Then
            Dim rwN As DataRow = dsSolicitado.Tables("DDE").NewRow
            Dim rwODC As DataRow = dsSolicitado.Tables("ODC").Rows(0)
            rwN("IdPedidoE") = pIPE
            rwN("DomicilioEntrega") = rwODC("CalleCliente").ToString.Trim + " " + rwODC("NoExteriorCliente").ToString.Trim + " " + rwODC("NoInteriorCliente").ToString.Trim
            rwN("EntreCallesEntrega") = ""
            rwN("ColoniaEntrega") = rwODC("ColoniaCliente").ToString.Trim
            rwN("MunicipioEntrega") = rwODC("MunicipioNombreCliente").ToString.Trim
            rwN("EstadoEntrega") = rwODC("EstadoCliente").ToString.Trim
            rwN("TelefonoEntrega") = rwODC("TelefonoCliente").ToString.Trim
            rwN("CelularEntrega") = rwODC("CelularCliente").ToString.Trim
            rwN("RecibeEntrega") = ""
            rwN("ObservacionesEntrega") = ""
            dsSolicitado.Tables("DDE").Rows.Add(rwN)

            tbEMail1.Text = rwODC("eMail1Cliente").ToString.Trim
            tbEMail2.Text = rwODC("eMail2Cliente").ToString.Trim

            ' Prefills the number the WhatsApp button uses, which saves staff typing it in.
            tbCelular.Text = rwODC("CelularCliente").ToString.Trim
        End If

        If dsSolicitado.Tables.Contains("ODC") Then
            If dsSolicitado.Tables("ODC").Rows.Count > 0 Then
                Dim rptODCompra As New ReportDocument

                rptODCompra.Load(Archivo)
                rptODCompra.SetDataSource(dsSolicitado.Tables("ODC"))
                rptODCompra.Subreports("siDomicilioEntrega").SetDataSource(dsSolicitado.Tables("DDE"))

                Dim rutaArchivo = Path.Combine(RutaODC, nPDF)
                rptODCompra.ExportToDisk(ExportFormatType.PortableDocFormat, rutaArchivo)

                CrystalReportViewer1.ReportSource = rptODCompra
                CrystalReportViewer1.Show()
                CrystalReportViewer1.Visible = True
                Me.BringToFront()
                Me.Show()
            Else
                MsgBox("No se encontró informacion de IdPedidoE[" + pIPE.ToString.Trim + "]. Proveedor[" + pPRO.ToString.Trim + "].", vbInformation + vbOKOnly, "SIN INFORMACION")
            End If
        Else
            MsgBox("No se encontró informacion de IdPedidoE[" + pIPE.ToString.Trim + "]. Proveedor[" + pPRO.ToString.Trim + "].", vbInformation + vbOKOnly, "SIN INFORMACION")
        End If
    End Sub
    ''' <summary>
    ''' Mail is only attempted when the mail check box is checked and at least one address is given.
    ''' A successful send hides the form. With mail unchecked, the form simply hides. With
    ''' incomplete SMTP settings, only a message is shown and the form stays open.
    ''' </summary>
    Private Sub btnProcesar_Click(sender As Object, e As EventArgs) Handles btnProcesar.Click
        Dim permitirEnviar As Boolean = True

        If chbEnviarPDF.Checked Then
            ' Both boxes blank stops everything, including the hide, so the user can type an
            ' address and press again.
            If tbEMail1.Text.Trim.Length = 0 And tbEMail2.Text.Trim.Length = 0 Then
                MsgBox("No tiene especificada al menos una direccion de correo electronico. Ingrese una.", vbCritical + vbOKOnly, "CORREO ELECTRONICO")
                permitirEnviar = False
            End If
        End If

        If permitirEnviar Then
            'Validaciones de parametros
            Dim Caso As Int32 = 0
            Dim CodError As String = ""
            Dim MsgError As String = ""

            If chbEnviarPDF.CheckState = CheckState.Checked Then
                Caso = ValidaParametrosSMTP(CodError, MsgError)
                If Caso = 0 Then 'Todos los parametros requeridos existen para el servidor SMTP
                    Dim miAdjunto As Attachment = Nothing
                    Dim miCorreo As MailMessage = Nothing
                    Dim miSMTP As SmtpClient = Nothing
                    Try
                        ' Attaches the file produced by the last Generar call. If that file does
                        ' not exist, this throws and ends in the "no enviado" message.
                        miAdjunto = New Attachment(Path.Combine(RutaODC, nPDF))

                        miCorreo = New MailMessage
                        miCorreo.From = New MailAddress(UsuarioSMTP.Trim)
                        miCorreo.Subject = "Envio de Orden de Compra (PDF)."
                        ' String comparison with "" is True for any non-empty text, so each filled
                        ' box adds one recipient.
                        If tbEMail1.Text.Trim > "" Then miCorreo.To.Add(tbEMail1.Text.Trim)
                        If tbEMail2.Text.Trim > "" Then miCorreo.To.Add(tbEMail2.Text.Trim)
                        miCorreo.Body = "Se envia como documento adjunto archivo en formato PDF de Orden de Compra"
                        miCorreo.Attachments.Add(miAdjunto)

                        miSMTP = New SmtpClient
                        miSMTP.Host = ServidorSMTP.Trim
                        ' The port text is converted implicitly to an Integer, so "587" becomes
                        ' 587. Non-numeric text throws and is caught below.
                        miSMTP.Port = PuertoSMTP.Trim
                        miSMTP.EnableSsl = True
                        ' The sender address and the login user are the same setting, UsuarioSMTP.
                        miSMTP.Credentials = New System.Net.NetworkCredential(UsuarioSMTP.Trim, PasswordSMTP.Trim)
                        miSMTP.Send(miCorreo)

                        MsgBox("Correo enviado!", vbInformation + vbOKOnly, "CORREO ENVIADO")
                        ' Hide, not Close, keeps this instance and its generated file available to
                        ' the caller.
                        Me.Hide()
                    Catch ex As Exception
                        ' Every failure, whether attachment, address format, port or server, ends
                        ' in this one message, and the exception text is not shown.
                        MsgBox("El correo no ha sido enviado!", vbCritical + vbOKOnly, "CORREO NO ENVIADO")
                    Finally
                        If miCorreo IsNot Nothing Then miCorreo.Dispose()
                        If miAdjunto IsNot Nothing Then miAdjunto.Dispose()
                        If miSMTP IsNot Nothing Then miSMTP.Dispose()
                    End Try
                Else
                    MsgError = "La informacion de servidor SMTP esta incompleta. Verifique en el modulo de almacen pestaña CONFIGURACION (Parametros para correo)"
                    MsgBox(MsgError + ". Se realiza unicamente el proceso de impresión")
                End If
            Else
                Me.Hide()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns 1 when any of the four SMTP settings is blank after trimming, and 0 otherwise. On
    ''' failure CodError receives "1" through implicit conversion, and MsgError is left unchanged.
    ''' </summary>
    Private Function ValidaParametrosSMTP(ByRef CodError As String, ByRef MsgError As String) As Integer
        Dim Resp As Int32 = 0

        If ServidorSMTP.Trim = "" Or UsuarioSMTP.Trim = "" Or PasswordSMTP.Trim = "" Or PuertoSMTP.Trim = "" Then
            Resp = 1
            CodError = Resp
        End If

        Return Resp
    End Function
End Class
