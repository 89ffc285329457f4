' Prints a printer-configuration test page on up to two printers, picking a Crystal Reports layout
' file by ticket width (48, 58 or 80 mm) from the application's startup folder. The first printer
' always gets the report, or an on-screen viewer when it is unnamed, offline or rejects the print.
' The second printer then gets either a small drawn label or the same report reloaded in the
' layout for its own width. One ReportDocument is shared by both stages and is closed and disposed
' at the end.
Option Strict Off
Option Explicit On

Imports System.Drawing.Printing
Imports System.IO
Imports clsPrtrOL.PrtrOL
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.Windows.Forms

Public Module mdlProcesosGenerales

    ''' <summary>
    ''' Returns False only when a needed layout file is missing; every other path, including the
    ''' on-screen fallbacks, reaches the final return with True.
    ''' </summary>
    Public Function ImprimirMensajeDeConfiguracionDeImpresoras(Impresora1 As Object, tktAnchoI1 As Integer, Impresora2 As Object, ImprimeEtiquetas As Boolean, tktAnchoI2 As Integer) As Boolean
        Dim blnRegresar As Boolean
        Dim NombreDirectorioReportes, NombreArchivoReporte As String
        Dim NombreArchivoReporte48, NombreArchivoReporte58, NombreArchivoReporte80 As String
        Dim rptReportDoc As ReportDocument
        Dim gFrmReporte As frmReporte

        Dim StuPS = New PrinterSettings()
        Dim NombreImpresoraDefault As String = StuPS.PrinterName

        Dim PrtrT1OL As New clsPrtrOL.PrtrOL
        Dim bitImpresora1EnLinea, bitImpresora2EnLinea As Boolean

        blnRegresar = True
        NombreDirectorioReportes = System.Windows.Forms.Application.StartupPath
        NombreArchivoReporte = ""
        NombreArchivoReporte48 = "rptConfiguracion48.rpt"
        NombreArchivoReporte58 = "rptConfiguracion58.rpt"
        NombreArchivoReporte80 = "rptConfiguracion80.rpt"

        bitImpresora1EnLinea = True
        bitImpresora2EnLinea = True

        ' A zero width is treated as 80 mm, but only for the first printer; the second printer's
        ' width gets no such default.
        If tktAnchoI1 = 0 Then
            MsgBox("No se especificó el ancho del ticket. Se tomará 80mm como predefinido")
            tktAnchoI1 = 80
        End If
        ' Any other width leaves the name empty, so the combined path is the startup folder
        ' itself, File.Exists returns False for it and the function stops with False.
        Select Case tktAnchoI1
            Case 48
                NombreArchivoReporte = NombreArchivoReporte48
            Case 58
                NombreArchivoReporte = NombreArchivoReporte58
            Case 80
                NombreArchivoReporte = NombreArchivoReporte80
        End Select
        'VERIFICA QUE EXISTA EL ARCHIVO DE REPORTE
        If Not (File.Exists(Path.Combine(System.Windows.Forms.Application.StartupPath, NombreArchivoReporte))) Then
            MsgBox("El archivo de formato de reporte no existe. Notifique a su administrador de sistemas.")
            Return False
        End If

        ' The flag starts True and is read afterwards to choose between printing directly and
        ' showing the viewer.
        PrtrT1OL.VerificaImpresoraT1EnLinea(Impresora1, bitImpresora1EnLinea)
        'OBTIENE EL REPORTE CON EL FORMATO CORRESPONDIENTE
        rptReportDoc = New ReportDocument
        rptReportDoc.Load(Path.Combine(NombreDirectorioReportes, NombreArchivoReporte))

        ' An empty or all-blank name sends the report to the viewer; the dialog is modal, so the
        ' form is disposed only after the user closes it, and the document stays open because it
        ' is closed only at the end.
        If Impresora1.ToString().Trim = "" Then
            MsgBox("No se ha asignado Impresora1. El reporte se enviará a pantalla")
            gFrmReporte = New frmReporte
            gFrmReporte.CrystalReportViewer1.ReportSource = rptReportDoc
            gFrmReporte.CrystalReportViewer1.Show()
            gFrmReporte.CrystalReportViewer1.Visible = True
            gFrmReporte.ShowDialog()
            gFrmReporte.Dispose()
        Else
            If bitImpresora1EnLinea Then
                Try
                    rptReportDoc.PrintOptions.PrinterName = CType(Impresora1, String)
                    ' One copy, not collated; start and end page 0 ask for all pages.
                    rptReportDoc.PrintToPrinter(1, False, 0, 0)
                Catch ex As Exception
                    MsgBox("La impresora [" & Impresora1 & "] seleccionada no esta instalada en este equipo. El reporte se enviará a pantalla.")
                    gFrmReporte = New frmReporte
                    gFrmReporte.CrystalReportViewer1.ReportSource = rptReportDoc
                    gFrmReporte.CrystalReportViewer1.Show()
                    gFrmReporte.CrystalReportViewer1.Visible = True
                    gFrmReporte.ShowDialog()
                    gFrmReporte.Dispose()
                End Try
            Else
                MsgBox("La impresora [" & Impresora1 & "] seleccionada no esta disponible o esta fuera de linea. El reporte se enviará a pantalla.")
                gFrmReporte = New frmReporte
                gFrmReporte.CrystalReportViewer1.ReportSource = rptReportDoc
                gFrmReporte.CrystalReportViewer1.Show()
                gFrmReporte.CrystalReportViewer1.Visible = True
                gFrmReporte.ShowDialog()
                gFrmReporte.Dispose()
            End If

        End If

        ' The second printer is used only when its name has non-blank text; a blank name just
        ' shows a message and nothing else is printed or displayed for it.
        If Impresora2.ToString().Trim.Length > 0 Then
            If ImprimeEtiquetas Then

                'LUEGO SE IMPRIME LA ETIQUETA
                Dim Etiqueta As New PrintDocument()
                Etiqueta.PrinterSettings.PrinterName = CType(Impresora2, String)

                ' The handler draws five text lines from the top, moving down 10, 10, 14 and 10
                ' units in turn, each 2 units from the left edge. For example, the greeting sits
                ' at Y 20 before the 4-unit shift applied by TranslateTransform, so at 24 on the
                ' page. The fonts are created and disposed on every page.
                AddHandler Etiqueta.PrintPage,
                    Sub(s As Object,
                        g As Printing.PrintPageEventArgs)
                        Dim DatoEnEscalaMovX As Single
                        Dim DatoEnEscalaMovY As Single

                        Dim ffBarCodes3of9 As Font 'ARIAL  9 BOLD
                        Dim ff1 As Font 'CODIGOS DE BARRA 3 OF 9
                        Dim ff2 As Font 'ARIAL  7
                        Dim ff3 As Font 'ARIAL  5 BOLD

                        DatoEnEscalaMovX = 0
                        DatoEnEscalaMovY = 0

                        Dim Fecha As Date = Date.Today
                        Dim LBuenDia As String = "BUEN DIA"
                        Dim sLListaParaTrabajar As String = "LISTA PARA TRABAJAR"
                        Dim sAsteriscos As String = "***********************"
                        ffBarCodes3of9 = New Font("Arial", 9, FontStyle.Bold)
                        ff1 = New Font("3 of 9 Barcode", 20)
                        ff2 = New Font("Arial", 7)
                        ff3 = New Font("Arial", 5, FontStyle.Bold)

                        'ENVIA A LA IMPRESORA
                        g.Graphics.TranslateTransform(0, 4)

                        g.Graphics.DrawString(String.Format("Fecha: {0:yyyy-MM-dd}", Fecha), ff2, Brushes.Black, DatoEnEscalaMovX + 2, DatoEnEscalaMovY)
                        DatoEnEscalaMovY += 10

                        g.Graphics.DrawString(sAsteriscos, ff2, Brushes.Black, DatoEnEscalaMovX + 2, DatoEnEscalaMovY)
                        DatoEnEscalaMovY += 10

                        g.Graphics.DrawString(LBuenDia, ffBarCodes3of9, Brushes.Black, DatoEnEscalaMovX + 2, DatoEnEscalaMovY)
                        DatoEnEscalaMovY += 14

                        g.Graphics.DrawString(sLListaParaTrabajar, ff2, Brushes.Black, DatoEnEscalaMovX + 2, DatoEnEscalaMovY)
                        DatoEnEscalaMovY += 10

                        g.Graphics.DrawString(sAsteriscos, ff2, Brushes.Black, DatoEnEscalaMovX + 2, DatoEnEscalaMovY)
                        DatoEnEscalaMovY += 10

                        ffBarCodes3of9.Dispose()
                        ff1.Dispose()
                        ff2.Dispose()
                        ff3.Dispose()
                    End Sub

                ' Configure the media size of the label.
                Etiqueta.DefaultPageSettings.PaperSize = New Printing.PaperSize("EtiquetaG3S", 200, 98)

                ' Strip the printable area out of the margins.
                Etiqueta.DefaultPageSettings.Margins =
                    New Printing.Margins(0, 0, 0, 0)
                ' Zero margins are set on the document's page settings and on the printer
                ' settings' defaults, so both settings objects agree that the whole label is
                ' printable.
                Etiqueta.DefaultPageSettings.PrinterSettings.DefaultPageSettings.Margins =
                    New Printing.Margins(0, 0, 0, 0)

                ' The label is drawn with its own page size, set above as 200 by 98 in PaperSize's
                ' hundredths of an inch, that is 2 by 0.98 inches; the shared report document is
                ' not used in this branch.
                Etiqueta.Print()

            Else
                ' An unmatched width keeps the file name chosen for the first printer, so the
                ' second printer then gets that layout.
                Select Case tktAnchoI2
                    Case 48
                        NombreArchivoReporte = NombreArchivoReporte48
                    Case 58
                        NombreArchivoReporte = NombreArchivoReporte58
                    Case 80
                        NombreArchivoReporte = NombreArchivoReporte80
                End Select
                ' On a missing file the shared document is closed and disposed here, because this
                ' early return skips the cleanup at the end.
                If Not (File.Exists(Path.Combine(System.Windows.Forms.Application.StartupPath, NombreArchivoReporte))) Then
                    MsgBox("El archivo de formato de reporte no existe. Notifique a su administrador de sistemas.")
                    rptReportDoc.Close()
                    rptReportDoc.Dispose()
                    Return False
                End If
                ' The same ReportDocument is closed before loading the second layout, so only one
                ' report file is held open at a time.
                rptReportDoc.Close()
                rptReportDoc.Load(Path.Combine(NombreDirectorioReportes, NombreArchivoReporte))

                ' As with the first printer, the flag this call sees decides between direct
                ' printing and the viewer.
                PrtrT1OL.VerificaImpresoraT2EnLinea(Impresora2, bitImpresora2EnLinea)

                If bitImpresora2EnLinea Then
                    Try
                        rptReportDoc.PrintOptions.PrinterName = CType(Impresora2, String)
                        rptReportDoc.PrintToPrinter(1, False, 0, 0)
                    Catch ex As Exception
                        MsgBox("La impresora [" & Impresora2 & "] seleccionada no esta instalada en este equipo. El reporte se enviará a pantalla.")
                        gFrmReporte = New frmReporte
                        gFrmReporte.CrystalReportViewer1.ReportSource = rptReportDoc
                        gFrmReporte.CrystalReportViewer1.Show()
                        gFrmReporte.CrystalReportViewer1.Visible = True
                        gFrmReporte.ShowDialog()
                        gFrmReporte.Dispose()
                    End Try
                Else
                    MsgBox("La impresora [" & Impresora2 & "] seleccionada no esta disponible o esta fuera de linea. El reporte se enviará a pantalla.")
                    gFrmReporte = New frmReporte
                    gFrmReporte.CrystalReportViewer1.ReportSource = rptReportDoc
                    gFrmReporte.CrystalReportViewer1.Show()
                    gFrmReporte.CrystalReportViewer1.Visible = True
                    gFrmReporte.ShowDialog()
                    gFrmReporte.Dispose()
                End If
            End If
        Else
            MsgBox("La impresora [" & Impresora2 & "] seleccionada no esta disponible o esta fuera de linea. El reporte se enviará a pantalla.")
        End If

        ' Cleanup errors are swallowed so that they cannot change the True result.
        Try
            rptReportDoc.Close()
            rptReportDoc.Dispose()
        Catch ex As Exception
        End Try

        Return blnRegresar
    End Function

End Module
