' Builds a purchase order of two products for a new supplier and checks the form that clsMostrarOC
' opens for it. Pedido registers the order's header, sets its customer when one is given, then
' registers and fills each line, asserting that every step answers OK. The test then reads the
' form's ODC rows, its delivery-address row and its e-mail box. Base and Servidor go to every
' call, but MostrarOrdenDeCompra takes the server first while the clsMantPedidos calls take the
' base first.
Imports Xunit

''' <summary>
''' 034's purchase order (clsMostrarOC, as 089, 087 and 016 print it): an order of two products for
''' a supplier, registered through 042's clsMantPedidos calls that 089's module makes, is shown by
''' frmOrdenDeCompra with its lines and, the order having no delivery address, its customer's.
''' </summary>
Public Class Prueba034OrdenDeCompra
    ''' <summary>
    ''' The database name comes from AVI_BASEDEDATOS when it is set and not empty; otherwise the
    ''' fixed test base is used.
    ''' </summary>
    Private Shared ReadOnly Base As String = If(String.IsNullOrEmpty(Environ("AVI_BASEDEDATOS")), "AVI7PRUEBAS", Environ("AVI_BASEDEDATOS"))
    Private Const Servidor As String = "SERVIDOR\INSTANCIA,1433"

    ''' <summary>An order for a new supplier with the lines "product:quantity:price"; its IdPedidoE.</summary>
    Friend Shared Function Pedido(proveedor As Integer, cliente As Object, ParamArray lineas As String()) As Integer
        Dim oPedidos As New clsAVI7N.clsMantPedidos
        Dim dr = oPedidos.RegistrarPedidoEncabezado(Base, Servidor, 1, proveedor, Today)
        dr.Read()
        Assert.Equal("OK", dr("Resultado"))
        Dim IdPedidoE = CInt(dr("IdPedidoE"))
        ' The customer is written straight into PedidosE after the header exists, and only when a
        ' customer is given.
        If cliente IsNot Nothing Then PruebaReportes.Ejecutar($"UPDATE PedidosE SET Cliente = {cliente} WHERE IdPedidoE = {IdPedidoE}")
        For Each linea In lineas
            ' Each line reads "product:quantity:price", so "OC1:10:2.5" gives product OC1,
            ' quantity 10 and price 2.5.
            Dim r = linea.Split(":"c)
            dr = oPedidos.RegistrarPedidoDetalle(Base, Servidor, IdPedidoE, r(0))
            dr.Read()
            Dim IdPedidoD = CInt(dr("IdPedidoD"))
            Dim descripcion = CStr(PruebaReportes.Ejecutar($"SELECT Descripcion FROM AVI015PRO WHERE Producto = '{r(0)}'"))
            ' The same price goes into both price arguments, with a fixed product key, unit H87,
            ' currency MXN and a rate of 1.
            dr = oPedidos.ActualizarRegistroPedidoDetalle(Base, Servidor, IdPedidoE, IdPedidoD, "01010101", r(0), descripcion,
                                                          CDec(r(1)), "H87", "MXN", 1D, CDec(r(2)), CDec(r(2)), False, DBNull.Value, DBNull.Value)
            dr.Read()
            Assert.Equal("OK", dr("Resultado"))
        Next
        Return IdPedidoE
    End Function

    <Fact>
    Public Sub OrdenDeCompraDeUnPedidoDeDosProductos()
        PruebaReportes.Ejecutar("REPLACE INTO AVI015PRO (Producto, Descripcion) VALUES ('OC1', 'CLAVO'), ('OC2', 'BROCA');" &
                                "REPLACE INTO AVI023CLI (Cliente, Nombre, Calle, NoExterior, Colonia, `e-mail1`) VALUES (934, 'CLIENTE OC', 'HIDALGO', '5', 'CENTRO', 'oc@correo.mx')")
        Dim proveedor = CInt(PruebaReportes.Ejecutar("INSERT INTO AVI010PRV (Nombre) VALUES ('PROVEEDOR OC'); SELECT LAST_INSERT_ID()"))
        Dim IdPedidoE = Pedido(proveedor, 934, "OC1:10:2.5", "OC2:3:40")
        Using contestador As New ContestadorDeMensajes
            Call New clsMostrarOC.clsMostrarOC().MostrarOrdenDeCompra(Servidor, Base, New DataSet, IdPedidoE, proveedor, Nothing)
            Application.DoEvents()
            ' Single fails unless exactly one frmOrdenDeCompra is visible, so the DoEvents above
            ' must let the form appear first.
            Dim f = Application.OpenForms.Cast(Of Form).Single(Function(x) x.Name = "frmOrdenDeCompra" AndAlso x.Visible)
            Try
                Assert.Empty(contestador.Mensajes)
                Dim lineas = PruebaReportes.Mostrado(f, "ODC")
                Assert.Equal(2, lineas.Length)
                Assert.StartsWith($"{IdPedidoE}|1|", lineas(0))
                ' Each amount is quantity times price: 10 × 2.5 = 25 here and 3 × 40 = 120 on the
                ' second line.
                Assert.Contains("|PROVEEDOR OC|OC1|CLAVO|H87|10|2.5|25|934|CLIENTE OC|HIDALGO|5|", lineas(0))
                Assert.Contains("|OC2|BROCA|H87|3|40|120|", lineas(1))
                ' The order has no delivery address, so the customer's street and number fill the
                ' delivery row.
                Assert.Equal($"{IdPedidoE}|HIDALGO 5 ||CENTRO|||||||", PruebaReportes.Mostrado(f, "siDomicilioEntrega: DDE").Single())
                Assert.Equal("oc@correo.mx", PruebaReportes.Caja(Of TextBox)(f, "tbEMail1").Text)
            Finally
                f.Close()
            End Try
        End Using
    End Sub
End Class
