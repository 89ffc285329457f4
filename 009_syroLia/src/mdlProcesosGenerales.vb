Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Printing


Module mdlProcesosGenerales

    ''' <summary>
    ''' Returns the trimmed customer name and fills RFC, RegFis and PersonaFoM through ByRef. Only
    ''' the first row of the reader is used. If no row is found, a message is shown, an empty string
    ''' is returned, and all three ByRef arguments keep the values the caller passed in.
    ''' </summary>
    Function BuscarNombreDelCliente(ByVal BDD As String, ByVal SRV As String, ByVal Cliente As Integer, ByRef RFC As Object, ByRef RegFis As Object, ByRef PersonaFoM As Object) As String
        'Se obtiene el nombre y el RFC del cliente y si son Personas Físicas o Morales
        Dim NombreCliente As String = ""
        Dim rdClientes As Data.OleDb.OleDbDataReader = Nothing
        Dim oCte As New clsAVI7N.clsMantClientes
        rdClientes = oCte.ConsultaDatosClientes(BDD, SRV, Cliente)
        If rdClientes.HasRows = True Then
            rdClientes.Read()
            NombreCliente = rdClientes.Item("Nombre").ToString.Trim
            RFC = rdClientes.Item("RFC").ToString.Trim
            ' A null tax regime leaves RegFis unchanged, so callers should set it to a default
            ' before the call. PersonaFoM, unlike the other fields, is not trimmed.
            If rdClientes.Item("ClaveRegimenFiscal") IsNot DBNull.Value Then
                RegFis = rdClientes.Item("ClaveRegimenFiscal").ToString.Trim
            End If
            PersonaFoM = rdClientes.Item("PersonaFisicaOMoral").ToString
        Else 'No se encontró el proveedor
            MsgBox("No se ha encontrado el registro del proveedor especificado.", MsgBoxStyle.Exclamation, "PROVEEDOR")
        End If
        Return NombreCliente
    End Function

    ''' <summary>
    ''' Prints a setup test report on Impresora1 using the report file that matches tktAnchoI1. If
    ''' Impresora2 is not blank, it then prints either a drawn label (ImprimeEtiquetas) or the same
    ''' loaded report on that printer. The result is False only when a report file is missing.
    ''' Falling back to the on-screen preview still returns True.
    ''' </summary>
    Function ImprimirMensajeDeConfiguracionDeImpresoras(ByVal Impresora1 As Object, ByVal tktAnchoI1 As Integer, ByVal Impresora2 As Object,
                                                        ByVal ImprimeEtiquetas As Boolean, ByVal tktAnchoI2 As Integer) As Boolean
        ' The result starts as True, and only the two missing-file checks below change it, by
        ' returning False directly.
        ImprimirMensajeDeConfiguracionDeImpresoras = True
        Dim RutaEjecutable As String = Application.StartupPath
        Dim ArchivoDeReporte As String = ""
        Dim ArchivoDeReporte48mm As String = "rptConfiguracion48.rpt"
        Dim ArchivoDeReporte58mm As String = "rptConfiguracion58.rpt"
        Dim ArchivoDeReporte80mm As String = "rptConfiguracion80.rpt"

        Dim pr As New System.Drawing.Printing.PrinterSettings
        Dim ImpresoraPredeterminada As String = pr.PrinterName

        Dim CrImprimir As CrystalDecisions.CrystalReports.Engine.ReportDocument

        Dim prtolT1 As New clsPrtrOL.PrtrOL
        Dim continuar1 As Boolean = True
        Dim continuar2 As Boolean = True

        ' A width of 0 is treated as 80mm after warning the user. Any width other than 48, 58 or
        ' 80 leaves ArchivoDeReporte empty. For example, with 70 the combined path is the startup
        ' folder itself, File.Exists is False for a folder, and the function returns False.
        If tktAnchoI1 = 0 Then 'En caso de que no sea especificado el tamaño de papel de la impresora1.
            MsgBox("No se especificó el ancho del ticket. Se tomará 80mm como predefinido")
            tktAnchoI1 = 80
        End If
        Select Case tktAnchoI1
            Case 48
                ArchivoDeReporte = ArchivoDeReporte48mm
            Case 58
                ArchivoDeReporte = ArchivoDeReporte58mm
            Case 80
                ArchivoDeReporte = ArchivoDeReporte80mm
        End Select
        If Not IO.File.Exists(IO.Path.Combine(Application.StartupPath, ArchivoDeReporte)) Then
            MsgBox("El archivo de formato de reporte no existe. Notifique a su administrador de sistemas.")
            Return False
        End If

        ' continuar1 starts as True, so the report goes to Impresora1 unless this check changes
        ' the flag.
        prtolT1.VerificaImpresoraT1EnLinea(Impresora1, continuar1)

        ' One ReportDocument is loaded here and reused for both printers and every preview. It
        ' stays open until it is closed at the end of the function.
        CrImprimir = New ReportDocument
        CrImprimir.Load(ArchivoDeReporte)
        ' Impresora1 must not be Nothing, because ToString is called on it. A blank name sends the
        ' report to the preview instead of a printer.
        If Impresora1.ToString.Trim = "" Then 'En caso de que no esté especificado
            MsgBox("No se ha asignado Impresora1. El reporte se enviará a pantalla")
            Dim frmVistaPrevia As New frmReporte
            frmVistaPrevia.CrystalReportViewer1.ReportSource = CrImprimir
            frmVistaPrevia.CrystalReportViewer1.Show()
            frmVistaPrevia.CrystalReportViewer1.Visible = True
            ' ShowDialog blocks until the user closes the preview, so the second printer is
            ' handled only afterwards.
            frmVistaPrevia.ShowDialog()
            frmVistaPrevia.Dispose()
        ElseIf continuar1 = True Then 'En caso de que la impresora esté disponible y en línea
            ' Setting an unknown printer name or printing can throw. Any exception here is turned
            ' into the same on-screen preview rather than a failure result.
            Try
                CrImprimir.PrintOptions.PrinterName = Impresora1
                ' The arguments request one uncollated copy, and 0 for both the start and end page
                ' prints every page.
                CrImprimir.PrintToPrinter(1, False, 0, 0)
            Catch ex As Exception
                MsgBox("La impresora [" & Impresora1 & "] seleccionada no esta instalada en este equipo. El reporte se enviará a pantalla.")
                Dim frmVistaPrevia As New frmReporte
                frmVistaPrevia.CrystalReportViewer1.ReportSource = CrImprimir
                frmVistaPrevia.CrystalReportViewer1.Show()
                frmVistaPrevia.CrystalReportViewer1.Visible = True
                frmVistaPrevia.ShowDialog()
                frmVistaPrevia.Dispose()
            End Try
        Else 'En caso de que la impresora no esté disponible o no se encuentre en línea
            MsgBox("La impresora [" & Impresora1 & "] seleccionada no esta disponible o esta fuera de linea. El reporte se enviará a pantalla.")
            Dim frmVistaPrevia As New frmReporte
            frmVistaPrevia.CrystalReportViewer1.ReportSource = CrImprimir
            frmVistaPrevia.CrystalReportViewer1.Show()
            frmVistaPrevia.CrystalReportViewer1.Visible = True
            frmVistaPrevia.ShowDialog()
            frmVistaPrevia.Dispose()
        End If

        ' A blank Impresora2 skips the second printer entirely. As with Impresora1, it must not be
        ' Nothing.
        If Impresora2.ToString.Trim.Length > 0 Then
            ' The label branch draws directly with GDI+ and does not use the Crystal report or
            ' check the report file for the second width.
            If ImprimeEtiquetas Then
                Dim pDocumentI2 As New PrintDocument
                pDocumentI2.PrinterSettings.PrinterName = Impresora2
                ' The page is drawn in a single PrintPage call. HasMorePages is left False, so
                ' exactly one label is printed. Each line moves alto down by 10, or by 14 after
                ' the larger bold title. The rows start at 0, 10, 20, 34 and 44, and the 4-unit
                ' translation shifts them to 4, 14, 24, 38 and 48.
                AddHandler pDocumentI2.PrintPage, Sub(s As Object, g As System.Drawing.Printing.PrintPageEventArgs)

                                                      Dim FechaDeSalidaHTA As DateTime = Date.Today
                                                      Dim TextoL1 As String = "BUEN DIA"
                                                      Dim TextoL2 As String = "LISTA PARA TRABAJAR"
                                                      Dim TextoL3 As String = "***********************"

                                                      Dim FontTituloI2 As System.Drawing.Font = New Font("Arial", 9, FontStyle.Bold)
                                                      Dim FontBarSysI2 As System.Drawing.Font = New Font("3 of 9 Barcode", 20)
                                                      Dim FontDataI2 As System.Drawing.Font = New Font("Arial", 7)
                                                      Dim FontDetInf As System.Drawing.Font = New Font("Arial", 5, FontStyle.Bold)
                                                      Dim alto As Single = 0
                                                      With g.Graphics
                                                          .TranslateTransform(0, 4)
                                                          .DrawString(String.Format("Fecha: {0:yyyy-MM-dd}", FechaDeSalidaHTA), FontDataI2, Brushes.Black, 2, alto)
                                                          alto += 10
                                                          .DrawString(TextoL3, FontDataI2, Brushes.Black, 2, alto)
                                                          alto += 10

                                                          .DrawString(TextoL1, FontTituloI2, Brushes.Black, 2, alto)
                                                          alto += 14
                                                          .DrawString(TextoL2, FontDataI2, Brushes.Black, 2, alto)
                                                          alto += 10
                                                          .DrawString(TextoL3, FontDataI2, Brushes.Black, 2, alto)
                                                          alto += 10
                                                      End With
                                                  End Sub
                ' PaperSize dimensions are in hundredths of an inch, so the label is 2 inches wide
                ' and 0.98 inches tall. The last row at 48 plus its font height stays inside the
                ' 98-unit height.
                pDocumentI2.DefaultPageSettings.PaperSize = New System.Drawing.Printing.PaperSize("EtiquetaG3S", 200, 98)
                ' Margins are zeroed on the document and on the printer's default page settings,
                ' so drawing starts at the edge of the printable area.
                pDocumentI2.DefaultPageSettings.Margins = New System.Drawing.Printing.Margins(0, 0, 0, 0)
                pDocumentI2.DefaultPageSettings.PrinterSettings.DefaultPageSettings.Margins = New System.Drawing.Printing.Margins(0, 0, 0, 0)
                ' Print raises PrintPage synchronously. This branch has no preview fallback, and
                ' an exception from Print is not caught inside this function.
                pDocumentI2.Print()
            Else
                ' Unlike the first printer, a width of 0 is not defaulted here. An unmatched width
                ' fails the existence check below and returns False, but by then the first
                ' printer's output has already been produced.
                Select Case tktAnchoI2
                    Case 48
                        ArchivoDeReporte = ArchivoDeReporte48mm
                    Case 58
                        ArchivoDeReporte = ArchivoDeReporte58mm
                    Case 80
                        ArchivoDeReporte = ArchivoDeReporte80mm
                End Select
                If Not IO.File.Exists(IO.Path.Combine(Application.StartupPath, ArchivoDeReporte)) Then
                    MsgBox("El archivo de formato de reporte no existe. Notifique a su administrador de sistemas.")
                    Return False
                End If

                ' continuar2 starts as True and decides between printing and the preview in the
                ' same way continuar1 does for the first printer.
                prtolT1.VerificaImpresoraT2EnLinea(Impresora2, continuar2)
                If continuar2 = True Then
                    Try
                        ' The report already loaded at the start is reassigned to the second
                        ' printer and printed again, using the same one-copy, all-pages request.
                        CrImprimir.PrintOptions.PrinterName = Impresora2
                        CrImprimir.PrintToPrinter(1, False, 0, 0)
                    Catch ex As Exception
                        MsgBox("La impresora [" & Impresora2 & "] seleccionada no esta instalada en este equipo. El reporte se enviará a pantalla.")
                        Dim frmVistaPrevia As New frmReporte
                        frmVistaPrevia.CrystalReportViewer1.ReportSource = CrImprimir
                        frmVistaPrevia.CrystalReportViewer1.Show()
                        frmVistaPrevia.CrystalReportViewer1.Visible = True
                        frmVistaPrevia.ShowDialog()
                        frmVistaPrevia.Dispose()
                    End Try
                Else
                    MsgBox("La impresora [" & Impresora2 & "] seleccionada no esta disponible o esta fuera de linea. El reporte se enviará a pantalla.")
                    Dim frmVistaPrevia As New frmReporte
                    frmVistaPrevia.CrystalReportViewer1.ReportSource = CrImprimir
                    frmVistaPrevia.CrystalReportViewer1.Show()
                    frmVistaPrevia.CrystalReportViewer1.Visible = True
                    frmVistaPrevia.ShowDialog()
                    frmVistaPrevia.Dispose()
                End If

            End If

        End If
        ' Closing and disposing errors are swallowed, so cleanup never changes the result.
        Try : CrImprimir.Close() : CrImprimir.Dispose() : Catch ex As Exception : End Try
        ' Reaching this line means no report file was missing, so the value returned is still
        ' True.
        Return ImprimirMensajeDeConfiguracionDeImpresoras
    End Function

    ''' <summary>
    ''' Adds the payments columns to a table supplied by the caller, which must not be Nothing.
    ''' Calling it twice on the same table throws because column names must be unique. The table is
    ''' only modified, so ByRef does not replace the caller's reference.
    ''' </summary>
    Sub DefinirTablaAbonos(ByRef dtABO As DataTable)
        dtABO.Columns.Add("IdVentaE", System.Type.GetType("System.Int32"))
        dtABO.Columns.Add("IdAbonoE", System.Type.GetType("System.Int32"))
        ' FechaDeCobro is stored as text, so sorting or comparing it follows string order rather
        ' than date order.
        dtABO.Columns.Add("FechaDeCobro", System.Type.GetType("System.String"))
        dtABO.Columns.Add("TotalACobrar", System.Type.GetType("System.Decimal"))
        ' Each amount column is paired with a column of the same name ending in MN. Moneda and
        ' TipoCambio sit alongside these pairs in the same row.
        dtABO.Columns.Add("TotalACobrarMN", System.Type.GetType("System.Decimal"))
        dtABO.Columns.Add("Moneda", System.Type.GetType("System.String"))
        dtABO.Columns.Add("TipoCambio", System.Type.GetType("System.Decimal"))
        dtABO.Columns.Add("DiasVencidos", System.Type.GetType("System.Int32"))
        dtABO.Columns.Add("Abono", System.Type.GetType("System.Decimal"))
        dtABO.Columns.Add("AbonoMN", System.Type.GetType("System.Decimal"))
        dtABO.Columns.Add("Interes", System.Type.GetType("System.Decimal"))
        dtABO.Columns.Add("InteresMN", System.Type.GetType("System.Decimal"))
        dtABO.Columns.Add("InteresMoratorio", System.Type.GetType("System.Decimal"))
        dtABO.Columns.Add("InteresMoratorioMN", System.Type.GetType("System.Decimal"))
        dtABO.Columns.Add("GastosCobranza", System.Type.GetType("System.Decimal"))
        dtABO.Columns.Add("GastosCobranzaMN", System.Type.GetType("System.Decimal"))
        dtABO.Columns.Add("BonificacionI", System.Type.GetType("System.Decimal"))
        dtABO.Columns.Add("BonificacionIMN", System.Type.GetType("System.Decimal"))
        dtABO.Columns.Add("BonificacionIM", System.Type.GetType("System.Decimal"))
        dtABO.Columns.Add("BonificacionIMMN", System.Type.GetType("System.Decimal"))
        dtABO.Columns.Add("BonificacionGC", System.Type.GetType("System.Decimal"))
        dtABO.Columns.Add("BonificacionGCMN", System.Type.GetType("System.Decimal"))
        dtABO.Columns.Add("Saldo", System.Type.GetType("System.Decimal"))
        dtABO.Columns.Add("SaldoMN", System.Type.GetType("System.Decimal"))
        dtABO.Columns.Add("VersionFactura", System.Type.GetType("System.String"))
    End Sub

End Module
