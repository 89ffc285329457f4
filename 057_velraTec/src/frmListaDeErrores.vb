' Prints the error list over as many pages as it needs. The click handler copies
' rtbListaDeErrores.Text into textoImprimir and zeroes posicionActual. PrintDocument then raises
' PrintPage once per page, and each call draws the slice that fits the margins and advances
' posicionActual, which carries the position from page to page.
Imports System.Drawing.Printing
Public Class frmListaDeErrores
    Dim textoImprimir As String
    Dim posicionActual As Integer
    Private Sub btnImprimir_Click(sender As Object, e As EventArgs) Handles btnImprimir.Click
        textoImprimir = rtbListaDeErrores.Text
        ' Zeroing is needed on every click, because a finished job leaves posicionActual at the
        ' end of the text.
        posicionActual = 0

        Using printDocument As New PrintDocument()
            AddHandler printDocument.PrintPage, AddressOf PrintPageHandler

            Using printDialog As New PrintDialog()
                printDialog.Document = printDocument

                If printDialog.ShowDialog() = DialogResult.OK Then
                    printDocument.Print()
                End If
            End Using
        End Using
    End Sub

    Private Sub PrintPageHandler(sender As Object, e As PrintPageEventArgs)
        Using font As New Font("Arial", 12)
            Dim printArea As RectangleF = e.MarginBounds

            Dim textoRestante As String = textoImprimir.Substring(posicionActual)

            ' Medir el texto que cabe en la página actual
            Dim caracteresAImprimir As Integer
            Dim lineasAImprimir As Integer
            ' caracteresAImprimir gets how many characters fit the margin rectangle; empty text
            ' gives 0, so one blank page prints.
            e.Graphics.MeasureString(textoRestante, font, printArea.Size, StringFormat.GenericTypographic, caracteresAImprimir, lineasAImprimir)

            ' Imprimir el texto que cabe en la página actual
            e.Graphics.DrawString(textoRestante.Substring(0, caracteresAImprimir), font, Brushes.Black, printArea, StringFormat.GenericTypographic)

            ' Actualizar la posición actual del texto
            posicionActual += caracteresAImprimir

            ' Verificar si hay más texto por imprimir
            e.HasMorePages = (posicionActual < textoImprimir.Length)
        End Using
    End Sub
End Class
