Imports Xunit

''' <summary>
''' 019's credit note printout (talvoRio.clsRptNDC40 over frmRptNDC and the Crystal stand-in) on a
''' credit note written as 065's editor writes it: the returned part of a sale's line.
''' </summary>
Public Class Prueba019NotaDeCredito

    ''' <summary>
    ''' Two of four units of a line returned: the viewer is handed the note with its issuer and
    ''' receiver, the sale it comes from and half the line's tax; the PDF is named after the
    ''' issuer, date, series and folio. A note that does not exist gives the printout's message.
    ''' </summary>
    <Fact>
    Public Sub LaNotaDeCreditoSeImprimeConSuVentaYSusImpuestos()
        Using contestador As New ContestadorDeMensajes
            Dim E = Function(sql As String) PruebaReportes.Ejecutar(sql)
            E("INSERT INTO AVI002ALM (Almacen, Nombre, RFC) VALUES (1, 'SUCURSAL MATRIZ', 'XAXX010101000') ON DUPLICATE KEY UPDATE Nombre = 'SUCURSAL MATRIZ', RFC = 'XAXX010101000';" &
              "REPLACE INTO AVI023CLI (Cliente, Nombre, RFC) VALUES (965, 'CLIENTE NDC', 'XEXX010101000')")
            Dim venta = CInt(E("INSERT INTO VentasE (FechaDeVenta, Almacen, Cliente, FormaDePago, LetraDeFactura, NumeroDeFactura) VALUES ('2031-05-02', 1, 965, 1, 'F', 77); SELECT LAST_INSERT_ID()"))
            Dim renglon = CInt(E($"INSERT INTO VentasD (IdVentaE, Producto, Descripcion, Cantidad, Precio, Importe) VALUES ({venta}, 'N1', 'MARTILLO', 4, 100, 400); SELECT LAST_INSERT_ID()"))
            E($"INSERT INTO VentasDImpuestos (IdVentaE, IdVentaD, Impuesto, TipoFactor, TasaOCuota, Importe) VALUES ({venta}, {renglon}, '002', 'Tasa', 0.16, 64)")
            Dim nota = CInt(E("INSERT INTO NotasDeCreditoE (Descripcion, FechaNDC, Almacen, Cliente, Moneda, Serie, Folio) VALUES ('DEVOLUCION', '2031-05-03', 1, 965, 'MXN', 'NC', '12'); SELECT LAST_INSERT_ID()"))
            E($"INSERT INTO NotasDeCreditoD (IdNDCE, IdVentaE, IdVentaD, CantidadDevuelta) VALUES ({nota}, {venta}, {renglon}, 2)")

            Dim NombrePDF As String = Nothing, ArchivoPDF As String = Nothing
            Dim Impresion As New talvoRio.clsRptNDC40
            Impresion.GenerarReporteDeNotaDeCredito40("SERVIDOR", Prueba046Catalogos.Consulta("SELECT DATABASE()")(0), nota, NombrePDF, ArchivoPDF)
            Application.DoEvents()
            Assert.Equal("XAXX010101000_NDC_20310503_NC12.pdf", NombrePDF)
            Dim f = Application.OpenForms.Cast(Of Form).Last(Function(x) x.Name = "frmRptNDC")
            Assert.Equal($"{nota}|DEVOLUCION|1|NC|12||MXN|1|2031-05-03|XAXX010101000|SUCURSAL MATRIZ|965|XEXX010101000|CLIENTE NDC|200", PruebaReportes.Mostrado(f, "NDC")(0))
            Assert.Equal({$"{venta}|F|77"}, PruebaReportes.Mostrado(f, "rptUUIDRelacionados: Relacionados"))
            Assert.Equal({"002|Tasa|0.16|200|32"}, PruebaReportes.Mostrado(f, "rptImpNotaDeCredito: Impuestos"))
            f.Close()

            Impresion.GenerarReporteDeNotaDeCredito40("SERVIDOR", Prueba046Catalogos.Consulta("SELECT DATABASE()")(0), nota + 1000000, NombrePDF, ArchivoPDF)
            Application.DoEvents()
            Assert.Contains("No se encontraron datos para generar la nota de credito", contestador.Mensajes.Last())
            Assert.Equal("", NombrePDF)
            For Each g In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Name = "frmRptNDC").ToList()
                g.Close()
            Next
        End Using
    End Sub
End Class
