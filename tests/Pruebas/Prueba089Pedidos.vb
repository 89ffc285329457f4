Imports Xunit

''' <summary>
''' Terceros > Proveedores > Pedidos (089 ucPedidos in 046's frmPedidos): the supplier orders of the
''' branch, the newest first, and an order's purchase order printed from the list through 034.
''' </summary>
Public Class Prueba089Pedidos

    ''' <summary>
    ''' An order of two products made through 042's calls that 089's module makes shows in the list
    ''' with its supplier, quantity and amount, and prints its two lines.
    ''' </summary>
    <Fact>
    Public Sub ElPedidoSeListaYSeImprime()
        PruebaReportes.Ejecutar("REPLACE INTO AVI015PRO (Producto, Descripcion) VALUES ('OC1', 'CLAVO'), ('OC2', 'BROCA')")
        Dim proveedor = CInt(PruebaReportes.Ejecutar("INSERT INTO AVI010PRV (Nombre) VALUES ('PROVEEDOR PEDIDOS'); SELECT LAST_INSERT_ID()"))
        Dim IdPedidoE = Prueba034OrdenDeCompra.Pedido(proveedor, Nothing, "OC1:10:2.5", "OC2:3:40")
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Prueba046Catalogos.MenuPrincipal()
            Dim f = Prueba046Catalogos.Abrir(mdi, "TerProPedidos")
            Assert.Equal("frmPedidos", f.Name)
            Dim rejilla = CType(Prueba046Catalogos.Caja(f, "dgvPedidos"), DataGridView)
            Dim renglon = rejilla.Rows(0)
            Assert.Equal(IdPedidoE, CInt(renglon.Cells(0).Value))
            Assert.Equal("PROVEEDOR PEDIDOS", renglon.Cells(2).Value)
            Assert.Equal("13.000", renglon.Cells(11).Value)
            Assert.Equal("145.00", renglon.Cells(12).Value)
            Assert.Equal("S", renglon.Cells(14).Value)

            CType(Prueba046Catalogos.Caja(f, "btnImprimir"), Button).PerformClick()
            Application.DoEvents()
            Dim oc = Application.OpenForms.Cast(Of Form).Single(Function(x) x.Name = "frmOrdenDeCompra" AndAlso x.Visible)
            Assert.Equal(2, PruebaReportes.Mostrado(oc, "ODC").Length)
            oc.Close()
            Assert.Empty(contestador.Mensajes)
            mdi.Dispose()
        End Using
    End Sub
End Class
