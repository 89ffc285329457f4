'Requeriimos el uso del siguiente Espacio de Nombres
Imports System.Drawing.Printing
Imports System.Drawing.Printing.PaperKind

''' <summary>
''' Prints one product label per call; each call builds its own PrintDocument, attaches a drawing
''' handler, sets the page size and sends the job to the named printer.
''' </summary>
Public Class clsImpresionEtiquetas

'PARA EL USO DE ESTA RUTINA DEBEMOS PASAR LOS SIGUIENTES PARAMETROS
'Nombre de la Impresora
'AlmacenNombre
'Producto
'Descripcion
'Cantidad
'Precio Unitario
'Fecha de la Venta 

    Public Sub ImprimirEtiqueta50x25(ByVal PrinterName As String, ByVal AlmacenNombre As String, ByVal Producto As String, _
                                     ByVal Descripcion As String, ByVal Cantidad As Decimal, ByVal PrecioUnitario As Decimal, ByVal FechaVenta As Date)
        'Creamos un nuevo objeto del tipo impresion
        Using P As New PrintDocument
        ' The handler is attached before Print is called because Print raises PrintPage and the
        ' handler draws the whole label; HasMorePages is never set, so exactly one page prints.
        ' The paper size of 200 by 98 hundredths of an inch is about 50.8 by 24.9 mm.
        With P
            'La impresora elegida
            .PrinterSettings.PrinterName = PrinterName
            'Formatea la impresión
            AddHandler P.PrintPage, Sub(ByVal s As Object, ByVal g As PrintPageEventArgs)
                                        'Cargamos las variables
                                        Dim Almacen As String = AlmacenNombre
                                        Dim Prod As String = Producto.Trim
                                        Dim desc As String = Descripcion
                                        Dim cant As Decimal = Cantidad
                                        Dim pu As Decimal = PrecioUnitario
                                        ' The line total is quantity times unit price, for example
                                        ' 3 × 12.50 = 37.50.
                                        Dim ptl As Decimal = (cant * pu)
                                        Dim fven As Date = FechaVenta
                                        ' The expiry date is always 15 days after the sale date;
                                        ' AddDays carries over month and year ends.
                                        Dim fcad As Date = FechaVenta.AddDays(15)

                                        ' A code shorter than 6 characters after trimming is
                                        ' padded with trailing spaces to 6, so "A12" becomes "A12
                                        ' ". The padding starts from the untrimmed Producto, so
                                        ' any leading spaces are kept, while longer codes stay
                                        ' trimmed.
                                        If Prod.Trim.Length < 6 Then Prod = Producto.PadRight(6)

                                        'Definimos los estilos de las fuentes
                                        Dim fBold9pt As New Font("Arial", 9, FontStyle.Bold)
                                        ' The code prints as bars only if a font family with this
                                        ' name is installed on the machine.
                                        Dim FBarCode20pt As New Font("3 of 9 Barcode", 20)
                                        Dim FArial7pt As New Font("Arial", 7)
                                        Dim FArial5pt As New Font("Arial", 5, FontStyle.Bold)

                                        'definimos la posición inicial
                                        Dim y As Single = 0

                                        'Movemos toda la etiqueta unos 4 pix hacia abajo
                                        ' para evitar que se corten las letras arriba de la etiqueta
                                        g.Graphics.TranslateTransform(0, 4)

                                        'Imprimimos el texto
                                        '       ANCHO       LINEA
                                        g.Graphics.DrawString(Almacen, fBold9pt, Brushes.Black, 2, y)

                                        'Saltamos renglon
                                        y = y + 14
                                        ' The asterisks are the Code 39 start and stop characters
                                        ' that scanners need; any padding spaces are encoded
                                        ' between them.
                                        g.Graphics.DrawString("*" & Prod & "*", FBarCode20pt, Brushes.Black, 2, y)

                                        'Saltamos renglon
                                        y = y + 20

                                        '       ANCHO       LINEA
                                        g.Graphics.DrawString(desc, FArial7pt, Brushes.Black, 2, y)
                                        y = y + 10

                                        ' The quantity uses default Decimal formatting, so it
                                        ' keeps the scale it was given: 2 prints "2" but 2.000
                                        ' prints "2.000".
                                        g.Graphics.DrawString(String.Format("Cantidad: {0}", cant), FArial7pt, Brushes.Black, 2, y)
                                        y = y + 10

                                        ' Both prices are rounded to two decimals with the current
                                        ' culture's separator, and the dollar sign is literal
                                        ' text.
                                        g.Graphics.DrawString(String.Format("Precio.U: ${0:0.00}   Total: ${1:0.00}", pu, ptl), FArial7pt, Brushes.Black, 2, y)
                                        y = y + 10

                                        ' The lines start at y = 0, 14, 34, 44, 54 and 64; after
                                        ' the 4-unit shift, this date line starts at 68, inside
                                        ' the 98-unit page height.
                                        g.Graphics.DrawString(String.Format("Venta: {0:yyyy-MM-dd}   Cad: {1:yyyy-MM-dd}", fven, fcad), FArial5pt, Brushes.Black, 2, y)
                                        fBold9pt.Dispose()
                                        FBarCode20pt.Dispose()
                                        FArial7pt.Dispose()
                                        FArial5pt.Dispose()
                                    End Sub
            'Definimos el tamaño del papel
            .DefaultPageSettings.PaperSize = New PaperSize("EtiquetaG3S", 200, 98)
            'Definimos los márgenes
            .DefaultPageSettings.Margins = New Margins(0, 0, 0, 0)
            'Aplicamos los márgenes a todas las páginas
            .DefaultPageSettings.PrinterSettings.DefaultPageSettings.Margins = New Margins(0, 0, 0, 0)
            'Ahora mandamos a imprimir la etiqueta
            .Print()
        End With
        End Using
    End Sub
End Class
