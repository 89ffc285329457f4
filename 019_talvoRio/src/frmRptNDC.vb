Imports clsGARLERA7N
Imports System.IO
Imports CrystalDecisions.Shared
Public Class frmRptNDC
    Dim EmisorRFC As String = Nothing
    Dim Fecha As String = Nothing
    Dim Serie As String = Nothing
    Dim Folio As String = Nothing
    Dim ServidorSMTP As String = Nothing
    Dim UsuarioSMTP As String = Nothing
    Dim PasswordSMTP As String = Nothing
    Dim PuertoSMTP As String = Nothing
    Dim TipoDeDocumento As String = Nothing
    Private oMantNDCC As New clsMantNDCCliente()

    ''' <summary>
    ''' Entry point that resets TipoDeDocumento, builds and shows the report, and shows a message
    ''' box with MsgError only when GenerarFactura returns a nonzero code.
    ''' </summary>
    Public Sub InicializarControl()
        Dim MsgError As String = Nothing
        Dim Resp As Integer = 0

        TipoDeDocumento = ""
        'Preparar el reporte y mostrar el reporte a usuario
        Resp = GenerarFactura(MsgError)
        If Resp > 0 Then
            MsgBox(MsgError)
        End If
    End Sub

    ''' <summary>
    ''' Returns 0 when the credit note was found, whether or not a subreport failed to bind, and 1
    ''' when the NDC table has no rows, with the reason written into MsgError for the caller.
    ''' </summary>
    Private Function GenerarFactura(Optional ByRef MsgError As String = "") As Integer
        Dim Resp As Integer = 0
        Dim Sucursal As String = ""
        Dim CarpetaLocal As String = Application.StartupPath
        Dim CarpetaLocalPlantillas As String = ""
        ' Kept as the template name when neither template file checked below exists in the startup
        ' folder.
        Dim ARCHIVOREPORTE As String = "rptNotaDeCredito40"
        Me.Cursor = Cursors.WaitCursor
        Dim DS As New DataSet

        Dim oMantNDCCli As New clsMantNDCCliente()

        'Llenar el dataset DS con la funcion que lo llena
        DS = oMantNDCCli.DSConsultarInformacion(BDD, SRV, NdC)

        'Validar si se pudo o no generar el dataset
        If DS.Tables("NDC").Rows.Count > 0 Then
            If DS.Tables("Almacen").Rows.Count > 0 Then
                ' The branch prefix comes from the first Almacen row and chooses the
                ' branch-specific template below.
                Sucursal = DS.Tables("Almacen").Rows(0)("Prefijo").ToString.Trim
            End If

            ' The prefix is joined to NombreNDC with no separator, so the branch's own template
            ' wins, then the shared NombreNDC file, then the default name.
            If File.Exists(System.IO.Path.Combine(CarpetaLocal, Sucursal.Trim + NombreNDC)) Then
                ARCHIVOREPORTE = System.IO.Path.Combine(CarpetaLocal, Sucursal.Trim + NombreNDC)
            Else
                If File.Exists(System.IO.Path.Combine(CarpetaLocal, NombreNDC)) Then
                    ARCHIVOREPORTE = System.IO.Path.Combine(CarpetaLocal, NombreNDC)
                End If
            End If

            ' Must run before the file name is built, since it fills EmisorRFC, Fecha, Serie,
            ' Folio and the PDF folder text box that the next lines read.
            MostrarInformacionEnPantalla(DS)

            'Generación del reporte, se espera que ya en este punto DS tenga los datos correctos.
            Dim oRpt As New CrystalDecisions.CrystalReports.Engine.ReportDocument()

            'Cargar el reporte elegido
            oRpt.Load(ARCHIVOREPORTE)

            'Asignar a la tabla del reporte la información del DS.tablas
            Try
                ' Each binding has its own Try, so a failure in one only shows a message and the
                ' subreports and PDF export still run.
                oRpt.SetDataSource(DS.Tables("NDC"))
            Catch ex As Exception
                MsgBox("Ha ocurrido un error: " & ex.Message)
            End Try

            Try
                ' The subreport name must match the one inside the loaded template.
                oRpt.Subreports("rptUUIDRelacionados").SetDataSource(DS.Tables("Relacionados"))
            Catch ex As Exception
                MsgBox("Ha ocurrido un error: " & ex.Message)
            End Try


            Try
                oRpt.Subreports("rptImpNotaDeCredito").SetDataSource(DS.Tables("Impuestos"))
            Catch ex As Exception
                MsgBox("Ha ocurrido un error: " & ex.Message)
            End Try


            ' Mid keeps the first 10 characters of Fecha and Replace drops hyphens; Serie "A" and
            ' Folio "15" give the suffix "_A15.pdf".
            Dim FileName As String = EmisorRFC.Trim + "_NDC_" + Replace(Mid(Fecha.Trim, 1, 10), "-", "") + "_" + Serie.Trim + Folio.Trim + ".pdf"
            ' Same name placed in the branch PDF folder; with an empty folder text Path.Combine
            ' returns just the name.
            Dim PDFFile As String = System.IO.Path.Combine(tbRutaDeFacturasPDF.Text, EmisorRFC.Trim + "_NDC_" + Replace(Mid(Fecha.Trim, 1, 10), "-", "") + "_" + Serie.Trim + Folio.Trim + ".pdf")
            ' The PDF is written to disk before the viewer shows the report.
            oRpt.ExportToDisk(ExportFormatType.PortableDocFormat, PDFFile)
            ' The bare name and the full path are both kept in NombrePDF and ArchivoPDF.
            NombrePDF = FileName
            ArchivoPDF = PDFFile

            CrystalReportViewer1.ReportSource = oRpt
            CrystalReportViewer1.Show()
            CrystalReportViewer1.Visible = True
        Else
            'Generar mensaje de error que lo obtenga el proceso que llame a GenerarFactura
            MsgError = "No se encontraron datos para generar la nota de credito. Nota[" + NdC.ToString.Trim + "]. Notifique a su administrador de sistemas."
            Resp = 1
        End If
        ' Reached on both the success and the no-data paths.
        Me.Cursor = Cursors.Default

        Return Resp
    End Function

    Private Sub MostrarInformacionEnPantalla(ByVal DS As DataSet)
        If DS.Tables("Almacen").Rows.Count > 0 Then
            tbRutaDeFacturasPDF.Text = DS.Tables("Almacen").Rows(0)("Ruta archivo de facturas PDF").ToString().Trim()
            tbRutaDeFacturasXML.Text = DS.Tables("Almacen").Rows(0)("Ruta archivo de facturas XML").ToString().Trim()
        End If

        If DS.Tables("Cliente").Rows.Count > 0 Then
            ' The client's flags set the check boxes; only the first Cliente row is read.
            chbEnviarPDFPorCorreo.Checked = IIf(DS.Tables("Cliente").Rows(0)("Enviar factura por correo"), True, False)
            chbEnviarXMLPorCorreo.Checked = IIf(DS.Tables("Cliente").Rows(0)("Enviar XML por correo"), True, False)
            tbEMail1.Text = DS.Tables("Cliente").Rows(0)("e-mail1").ToString().Trim()
            tbEMail2.Text = DS.Tables("Cliente").Rows(0)("e-mail2").ToString().Trim()
        End If

        If DS.Tables("Generales").Rows.Count > 0 Then
            ' Mail server settings are taken from the first Generales row into the form fields.
            ServidorSMTP = DS.Tables("Generales").Rows(0)("Servidor de correo SMTP").ToString().Trim()
            UsuarioSMTP = DS.Tables("Generales").Rows(0)("Usuario de correo SMTP").ToString().Trim()
            PasswordSMTP = DS.Tables("Generales").Rows(0)("Password de correo SMTP").ToString().Trim()
            PuertoSMTP = DS.Tables("Generales").Rows(0)("Puerto de correo SMTP").ToString().Trim()
        End If

        If DS.Tables("NDC").Rows.Count > 0 Then
            ' Same row-count test as GenerarFactura uses, so these fields are filled whenever the
            ' report is built.
            EmisorRFC = DS.Tables("NDC").Rows(0)("Emisor_rfc").ToString().Trim()
            Fecha = DS.Tables("NDC").Rows(0)("fecha").ToString().Trim()
            Serie = DS.Tables("NDC").Rows(0)("Serie").ToString().Trim()
            Folio = DS.Tables("NDC").Rows(0)("Folio").ToString().Trim()
        End If
    End Sub
End Class
