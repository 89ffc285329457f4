Partial Public Class ucCompraIndividual
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Sends one price-list entry for a purchase line to RegrabarPrecioEnLDP and interprets the
    ''' first returned row: a "Resultado" of "NOK" shows the "Codigo de error" column and returns
    ''' False. Moneda, FechaDesde and FechaHasta are untyped, so they can carry DBNull for
    ''' open-ended values.
    ''' </summary>
    Private Function ActualizarListaDePrecioDelProducto(ByVal IdCompraE As Integer, ByVal IdCompraD As Integer, ByVal Lista As Integer, ByVal PrecioDeVenta As Decimal, ByVal Moneda As Object, ByVal TipoCambio As Decimal, ByVal Descuento As Decimal, ByVal HastaAgotarExistencias As Boolean, ByVal FechaDesde As Object, ByVal FechaHasta As Object, ByVal ValorEnPuntos As Decimal, ByVal CantidadInicialDeProductoParaPrecio As Decimal, ByVal CantidadFinalDeProductoParaPrecio As Decimal) As Boolean
        Dim Respuesta As Boolean = True
        Dim dr As OleDb.OleDbDataReader = Nothing

        dr = oMantListasDePrecios.RegrabarPrecioEnLDP(pBaseDeDatos, pServidor, IdCompraE, IdCompraD, Lista, PrecioDeVenta, Moneda, TipoCambio, Descuento, HastaAgotarExistencias, FechaDesde, FechaHasta, ValorEnPuntos, CantidadInicialDeProductoParaPrecio, CantidadFinalDeProductoParaPrecio)
        ' A result with no rows is treated as a failure too, so the function returns True only
        ' when a row came back and it was not "NOK".
        If dr.HasRows Then
            dr.Read()
            If dr.Item("Resultado") = "NOK" Then
                MsgBox("Ha ocurrido un error al actualizar los datos del producto para esa lista de precios CodError[" & dr.Item("Codigo de error") & "]", vbCritical, "ERROR AL ACTUALIZAR INFORMACION")
                Respuesta = False
            End If
        Else
            MsgBox("Ha ocurrido un error al actualizar los datos del producto para esa lista de precios. [No se obtuvo respuesta]", vbCritical, "ERROR AL ACTUALIZAR INFORMACION")
            Respuesta = False
        End If
        dr.Close()
        Return Respuesta

    End Function

    ''' <summary>
    ''' Builds one purchase detail line from grid row Renglon and sends it to the detail procedure.
    ''' Column layout: 0 product id, 1 code, 2 ordered quantity, 3 cost, 4 description, 5
    ''' presentation, 6 contents, 7 unit name, 9 supplied, 10 returned, 11 discount, gp_ClaveSAT SAT
    ''' key. Lot, price-list and location arguments are sent as Nothing or zero. The result is True
    ''' in every case; a "NOK" answer only produces a message.
    ''' </summary>
    Private Function ActualizarRegistroCompraDetalle(ByVal Renglon As Integer) As Boolean
        Dim Resp As Boolean = True
        Dim dr As OleDb.OleDbDataReader = Nothing
        Dim ValorNulo As Object = Nothing
        Dim OrdenDeCompraR As Integer = 0
        Dim SecuenciaDelDetalleR As Integer = 0
        Dim SecuenciaDeAjusteR As Integer = 0
        Dim DiasDeCreditoR As Decimal = 0
        Dim ClvLoteR As Object = Nothing
        Dim ClvLoteRandomR As Object = Nothing
        Dim ClvLoteAjusteR As Object = Nothing
        Dim FCLoteR As Object = Nothing
        Dim PKGR As Boolean = False
        Dim DescuentoPorLoteR As Boolean = False
        Dim IdAlmacenR As Integer = 0
        Dim Contenido As Decimal = 0
        Dim UnidadDeMedida As String
        Dim Serie As Object = System.DBNull.Value
        Dim Marca As Object = System.DBNull.Value
        Dim Departamento As Object = System.DBNull.Value
        Dim Familia As Object = System.DBNull.Value
        Dim ClaveSAT As Object

        Dim CodigoDeProducto As String
        Dim Descripcion As String
        Dim IdProducto As Integer
        Dim CostoPedido As Object
        Dim Descuento As Decimal = 0
        Dim Costeo As Boolean = False
        Dim IdMoneda As Object
        Dim IdTipoCambio As Decimal = 1
        Dim CantidadPedida As Decimal = 0
        Dim CantidadSurtida As Decimal = 0
        Dim CantidadDevuelta As Decimal = 0
        Dim NotasDelRenglon = System.DBNull.Value
        Dim IdMedida As Integer = 0

        IdProducto = CInt(dgvProductos.Rows(Renglon).Cells(0).Value)
        CodigoDeProducto = CInt(dgvProductos.Rows(Renglon).Cells(1).Value)
        CantidadPedida = CDec(dgvProductos.Rows(Renglon).Cells(2).Value)
        CostoPedido = dgvProductos.Rows(Renglon).Cells(3).Value
        Descripcion = CStr(dgvProductos.Rows(Renglon).Cells(4).Value)
        ' The presentation cell may hold either its numeric id or its display text.
        If IsNumeric(dgvProductos.Rows(Renglon).Cells(5).Value) Then
            IdMedida = CInt(dgvProductos.Rows(Renglon).Cells(5).Value)
        Else
            ' Text is matched against Descripcion in the PRE table; single quotes are doubled so
            ' the DataTable.Select filter stays valid (Caja 'A' becomes Caja ''A''), and & ""
            ' turns a Nothing cell into an empty string. With no match IdMedida stays 0.
            Dim r() As DataRow = pDGyCP.Tables("PRE").Select("Descripcion = '" & Replace(dgvProductos.Rows(Renglon).Cells(5).Value & "", "'", "''") & "'")
            If r.Length > 0 Then
                IdMedida = r(0).Item("Presentacion")
            End If
        End If
        Contenido = CDec(dgvProductos.Rows(Renglon).Cells(6).Value)
        ' The unit name from the grid is replaced by its ClaveUnidad from UdeMSAT when found;
        ' otherwise the grid text is sent as is. Any lookup error is swallowed and the line is
        ' still saved.
        Try
            UnidadDeMedida = CStr(dgvProductos.Rows(Renglon).Cells(7).Value)
            Dim r() As DataRow = pDGyCP.Tables("UdeMSAT").Select("Nombre = '" & Replace(dgvProductos.Rows(Renglon).Cells(7).Value & "", "'", "''") & "'")
            If r.Length > 0 Then
                UnidadDeMedida = r(0).Item("ClaveUnidad")
            End If

        Catch ex As Exception

        End Try
        ' Non-numeric or empty quantity cells leave the quantity at 0.
        If IsNumeric(dgvProductos.Rows(Renglon).Cells(9).Value) Then
            CantidadSurtida = CDec(dgvProductos.Rows(Renglon).Cells(9).Value)
        End If
        If IsNumeric(dgvProductos.Rows(Renglon).Cells(10).Value) Then
            CantidadDevuelta = CDec(dgvProductos.Rows(Renglon).Cells(10).Value)
        End If
        If IsNumeric(dgvProductos.Rows(Renglon).Cells(11).Value) Then
            Descuento = CDec(dgvProductos.Rows(Renglon).Cells(11).Value)
        Else
            Descuento = 0
        End If
        ClaveSAT = dgvProductos.Rows(Renglon).Cells(gp_ClaveSAT).Value
        ' A blank SAT key is replaced by the fixed default key before saving.
        If ClaveSAT Is Nothing OrElse ClaveSAT.ToString.Trim = "" Then
            ClaveSAT = "01010101"
        End If
        ' With no currency selected, IdMoneda stays Nothing; a non-numeric exchange rate keeps the
        ' default 1.
        If cmbMoneda.SelectedIndex >= 0 Then IdMoneda = cmbMoneda.SelectedValue
        If IsNumeric(tbTipoCambio.Text) Then IdTipoCambio = tbTipoCambio.Text

        CantidadPedida = CDec(dgvProductos.Rows(Renglon).Cells(2).Value)
        Contenido = dgvProductos.Rows(Renglon).Cells(6).Value


        ' Arguments are positional and must match the procedure's parameter order exactly; the
        ' inventory variant below sends different values in several of the same positions.
        dr = oMantCompras.ActualizarRegistroCompraDetalle(pBaseDeDatos, pServidor, pIdCompraE, IdProducto, ValorNulo, CostoPedido, Descripcion, ClaveSAT, Costeo, PKGR, DescuentoPorLoteR, IdAlmacenR, IdMedida, Contenido, UnidadDeMedida, Marca, Departamento, Familia, ClvLoteR, ClvLoteRandomR, ClvLoteAjusteR, FCLoteR, IdMoneda, IdTipoCambio, CantidadPedida, CantidadSurtida, CantidadDevuelta, Descuento, ValorNulo, ValorNulo, ValorNulo, ValorNulo, OrdenDeCompraR, SecuenciaDelDetalleR, SecuenciaDeAjusteR, DiasDeCreditoR, ValorNulo, ValorNulo, ValorNulo, pNombreDeUsuario, Now, ValorNulo, ValorNulo)
        ' An empty result is ignored silently; only an explicit "NOK" is reported.
        If dr.HasRows Then
            dr.Read()
            If dr.Item("Resultado") = "NOK" Then
                MsgBox("Ocurrio un error al registrar producto: " & dgvProductos.Rows(Renglon).Cells(3).Value & ". Notifiquelo a su administrador de sistemas.", vbCritical, "ERROR AL REGISRAR PRODUCTO")
            End If
        End If
        dr.Close()

        Return Resp
    End Function

    ''' <summary>
    ''' Saves a detail line built from a DataRow (columns Secuencia, Producto, Descripcion,
    ''' ClaveProdServ, Presentacion, Contenido, UnidadMedida, Marca, Departamento, Familia,
    ''' Cantidad, Costo, Descuento) instead of from the grid. ALM, NAV, ZNA and ANA go in the
    ''' positions the grid version fills with lot values. Always returns True.
    ''' </summary>
    Private Function ActualizarRegistroCompraDetalleInventario(ByVal IdCompraD As Integer, ByVal ALM As Integer, ByVal NAV As Integer, ByVal ZNA As Integer, ByVal ANA As Integer, ByVal dr As DataRow) As Boolean
        Dim Resp As Boolean = True
        Dim dr1 As OleDb.OleDbDataReader = Nothing
        Dim ValorNulo As Object = Nothing
        Dim SecuenciaDeAjusteR As Integer = 0
        Dim SecuenciaDelDetalleR As Integer = 0
        Dim PKGR As Boolean = False
        Dim DescuentoPorLoteR As Boolean = False
        Dim DiasDeCreditoR As Integer = 0
        Dim DiasDeCredito As Decimal = 0
        Dim PrecioLista1 As Object = Nothing
        Dim PrecioLista2 As Object = Nothing
        Dim PrecioLista3 As Object = Nothing
        Dim PrecioU1 As Object = Nothing
        Dim PrecioU2 As Object = Nothing
        Dim PrecioU3 As Object = Nothing
        Dim Esmt As Boolean = False
        Dim NotasDelRenglon = DBNull.Value
        Dim Serie = DBNull.Value
        Dim NCDP As Object
        Dim CorrelativoOrigen As Integer
        Dim CorrelativoProductoNC As Integer
        Dim CodigoDeProducto1 As Object
        Dim Descripcion1 As String
        Dim ClaveSAT1 As Object
        Dim IdMedida1 As Integer
        Dim Contenido As Decimal
        Dim UnidadMedida1 As String
        Dim Marca1 As Object
        Dim Departamento1 As Object
        Dim Familia1 As Object
        Dim IdAduana1 As Object
        ' Currency defaults to "MXN" and the rate to 1 unless the form supplies valid values.
        Dim Moneda1 As Object = "MXN"
        Dim TipoCambio1 As Decimal = 1
        Dim Cantidad As Decimal
        Dim Precio As Decimal
        Dim PrecioH1 As Decimal
        Dim Descuento1 As Decimal
        Dim IdPedimento As Object

        SecuenciaDeAjusteR = CInt(dr.Item("Secuencia"))
        CodigoDeProducto1 = dr.Item("Producto").ToString.Trim
        Descripcion1 = dr.Item("Descripcion").ToString.Trim
        ' Same default SAT key rule as for grid lines.
        If dr.Item("ClaveProdServ").ToString.Trim.Length = 0 Then
            ClaveSAT1 = "01010101"
        Else
            ClaveSAT1 = dr.Item("ClaveProdServ").ToString.Trim
        End If
        ' A non-numeric Presentacion leaves IdMedida1 at 0.
        If IsNumeric(dr.Item("Presentacion")) Then IdMedida1 = CInt(dr.Item("Presentacion"))
        Contenido = CDec(dr.Item("Contenido"))
        ' DataRow.Item throws when the column is absent, so a row without UnidadMedida is saved
        ' with an empty unit.
        Try
            UnidadMedida1 = dr.Item("UnidadMedida").ToString.Trim
        Catch ex As Exception
            UnidadMedida1 = ""
        End Try

        Marca1 = dr.Item("Marca")

        Departamento1 = dr.Item("Departamento")
        Familia1 = dr.Item("Familia")
        If cmbMoneda.SelectedIndex >= 0 Then Moneda1 = cmbMoneda.SelectedValue
        If IsNumeric(tbTipoCambio.Text) Then TipoCambio1 = tbTipoCambio.Text
        Cantidad = CDec(dr.Item("Cantidad"))
        ' Both price arguments receive the same cost; when Costo is not numeric both stay 0.
        If IsNumeric(dr.Item("Costo")) Then
            Precio = CDec(dr.Item("Costo"))
            PrecioH1 = Precio
        End If
        If IsNumeric(dr.Item("Descuento")) Then
            Descuento1 = CDec(dr.Item("Descuento"))
        Else
            Descuento1 = 0
        End If
        ' Passes IdCompraD where the grid version passes the product id, and the product code
        ' where that version passes the cost.
        dr1 = oMantCompras.ActualizarRegistroCompraDetalle(pBaseDeDatos, pServidor, pIdCompraE, IdCompraD, ValorNulo, CodigoDeProducto1, Descripcion1, ClaveSAT1, Esmt, PKGR, DescuentoPorLoteR, DiasDeCreditoR, IdMedida1, Contenido, UnidadMedida1, Marca1, Departamento1, Familia1, ALM, NAV, ZNA, ANA, Moneda1, TipoCambio1, Cantidad, Precio, PrecioH1, Descuento1, PrecioLista1, PrecioLista2, PrecioLista3, PrecioU1, CorrelativoOrigen, CorrelativoProductoNC, SecuenciaDelDetalleR, DiasDeCredito, IdAduana1, PrecioU2, PrecioU3, pNombreDeUsuario, Now, ValorNulo, ValorNulo)
        If dr1.HasRows Then
            dr1.Read()
            If dr1.Item("Resultado") = "NOK" Then
                MsgBox("Ocurrio un error al registrar producto: " & dr.Item("Producto") & ". Notifiquelo a su administrador de sistemas.", vbCritical, "ERROR AL REGISRAR PRODUCTO")
            End If
        End If
        dr1.Close()

        Return Resp
    End Function
    ''' <summary>
    ''' Saves the purchase header from the form and, on success, the grid lines and the payable.
    ''' Order matters: the header must be accepted before any detail line is written, and the
    ''' payable is registered last. Returns False only when the header procedure answers "NOK"; an
    ''' empty answer still returns True without writing lines.
    ''' </summary>
    Private Function ActualizarRegistroCompraEncabezado(ByVal MDP As String, ByVal FDP As String, ByVal ANT As Decimal, ByVal TPAG As Decimal, ByVal TPAGMN As Decimal, ByVal PZO As Integer, ByVal PDT As Object, ByVal APD As Object) As Boolean
        Dim Resp As Boolean = True
        Dim dr As OleDb.OleDbDataReader = Nothing

        Dim IdCompraE As Integer = 0
        Dim TipoDeDocumento As String = ""
        Dim Fecha As Date
        Dim SFactura As Object 'Serie de Factura
        Dim FolioFactura As Object
        Dim Remision As Object
        Dim OrdenDeCompra As Object
        Dim FechaDePedido As Object
        Dim FechaDeSurtido As Object
        Dim ImportePedido As Decimal = 0
        Dim ImporteSurtido As Decimal = 0
        Dim FechaFactura As Object = Nothing
        Dim Descuento As Decimal = 0
        Dim Flete As Decimal = 0
        Dim Moneda As Object
        Dim IdTipoCambio As Decimal = 1
        Dim XMLUUID = Nothing
        Dim Descuento2 As Decimal = 0

        ' 0 is sent when the supplier box is not numeric; this value is separate from pIdCompraE,
        ' which identifies the purchase.
        If IsNumeric(tbProveedor.Text) Then IdCompraE = tbProveedor.Text ' Es IdProveedor

        TipoDeDocumento = cmbTipoDeDocumento.SelectedValue

        Fecha = dtpFecha.Value

        ' Blank optional text fields stay Nothing rather than empty strings.
        If tbSFactura.Text.Trim.Length > 0 Then SFactura = tbSFactura.Text.Trim
        If tbNFactura.Text.Trim.Length > 0 Then FolioFactura = tbNFactura.Text.Trim
        If tbRemision.Text.Trim.Length > 0 Then Remision = tbRemision.Text.Trim
        If tbOrdenDeCompra.Text.Trim.Length > 0 Then OrdenDeCompra = tbOrdenDeCompra.Text.Trim
        ' IsDate is always True for a DateTimePicker value, so these dates are always taken; the
        ' MinDate check is what marks an unset order date.
        If IsDate(dtpFechaPedido.Value) Then FechaDePedido = dtpFechaPedido.Value
        If dtpFechaPedido.Value = dtpFechaPedido.MinDate Then FechaDePedido = DBNull.Value
        If IsDate(dtpFechaSurtido.Value) Then FechaDeSurtido = dtpFechaSurtido.Value
        If IsDate(dtpFechaFactura.Value) Then FechaFactura = dtpFechaFactura.Value


        If IsNumeric(tbTotalPedido.Text) Then ImportePedido = CDec(tbTotalPedido.Text)
        ' A zero order total also clears the order date, e.g. tbTotalPedido "abc" gives
        ' ImportePedido 0 and FechaDePedido DBNull.
        If ImportePedido = 0 Then
            FechaDePedido = DBNull.Value
        End If
        If IsNumeric(tbTotalSurtido.Text) Then ImporteSurtido = CDec(tbTotalSurtido.Text)
        If IsNumeric(tbPorcDescuento.Text) Then Descuento = CDec(tbPorcDescuento.Text)
        If IsNumeric(tbFlete.Text) Then Flete = tbFlete.Text
        If cmbMoneda.SelectedIndex >= 0 Then
            Moneda = cmbMoneda.SelectedValue
        Else
            ' With no currency selected the header falls back to pMON, and that same value is
            ' passed on to the payable.
            Moneda = pMON
        End If
        If IsNumeric(tbTipoCambio.Text) Then
            IdTipoCambio = tbTipoCambio.Text
        Else
            IdTipoCambio = 1
        End If
        If mtbUUID.Text.Trim.Length > 0 Then
            XMLUUID = mtbUUID.Text.Trim
        End If

        ' With no term (PZO = 0) both term values are cleared, both for the header and for the
        ' payable call below.
        If PZO = 0 Then
            PDT = Nothing
            APD = Nothing
        End If
        ' Positional argument list; it must match the procedure's parameter order.
        dr = oMantCompras.ActualizarRegistroCompraEncabezado(pBaseDeDatos, pServidor, pIdCompraE, pAlmacenCompra, IdCompraE, TipoDeDocumento, ViaXML, Fecha, SFactura, FolioFactura, Remision, OrdenDeCompra, FechaDePedido, FechaDeSurtido, ImportePedido, ImporteSurtido, FechaFactura, Descuento, Flete, Moneda, IdTipoCambio, XMLUUID, MDP, FDP, ANT, TPAG, PZO, PDT, APD, Descuento2, pNombreDeUsuario, Now)
        If dr.HasRows Then
            dr.Read()
            If dr.Item("Resultado") = "NOK" Then
                MsgBox("Ha ocurrido un error al registrar el producto en COMPRAS. Notifique a su administrador de sistemas.", vbExclamation, "PRODUCTO DE COMPRA")
                Resp = False
            Else
                'Recorrer el detalle para grabar en las tablas 
                dr.Close()
                Dim fbpR As New frmProgressBar
                ' Progress runs from 0 to the last row index, so a one-line grid shows 0 to 0.
                With fbpR
                    .ValorMinimo = 0
                    .ValorMaximo = dgvProductos.Rows.Count - 1
                    .Valor = 0
                    .TopMost = True
                    .StartPosition = FormStartPosition.CenterParent
                    .Show()
                End With
                Try
                ' Detail lines are written only for document type "F"; other types save the header
                ' alone.
                If cmbTipoDeDocumento.SelectedValue = "F" Then
                    For i As Integer = 0 To dgvProductos.Rows.Count - 1
                        ' Each line's result is ignored, so one failed line does not stop the
                        ' rest.
                        ActualizarRegistroCompraDetalle(i)

                        fbpR.Valor = i
                        fbpR.Refresh()
                    Next
                End If
                Finally
                ' The progress form is released before the payable is registered.
                fbpR.Dispose()
                End Try
                ' Only "PPD" purchases get a payable; the supplied total fills both amount
                ' arguments.
                If MDP = "PPD" Then
                    RegistrarCuentaPorPagar(pIdCompraE, ANT, PZO, PDT, APD, ImporteSurtido, ImporteSurtido, Moneda, IdTipoCambio)
                End If
            End If
        End If
        dr.Close()

        Return Resp
    End Function
    ''' <summary>
    ''' Records one tax row for a purchase line, always with type "T". CInt on Porcentaje rounds to
    ''' the nearest even integer on ties (16.5 gives 16, 17.5 gives 18). The procedure's answer is
    ''' not read, so the result is always True.
    ''' </summary>
    Private Function ActualizarRegistroImpuestosDetalleInventario(ByVal IdCompraE As Integer, ByVal IdCompraD As Integer, ByVal Moneda As Object, ByVal TipoCambio As Decimal, ByVal ir As DataRow) As Boolean
        Dim Respuesta As Boolean = True

        oMantCompras.RegistrarImpuestoCompraDetalle(pBaseDeDatos, pServidor, IdCompraE, IdCompraD, "T", ir.Item("Impuesto"), CDec(ir.Item("Tasa")), CDec(ir.Item("Importe")), CDec(ir.Item("Base")), ir.Item("ClaveImpuesto"), CInt(ir.Item("Porcentaje")), Moneda, TipoCambio)
        Return Respuesta
    End Function
    ''' <summary>
    ''' Deletes the purchase whose id is in tbIdCompraE; a non-numeric box sends 0. Returns False
    ''' only on an explicit "NOK", whose MsgError text is shown.
    ''' </summary>
    Private Function BorrarCompra() As Boolean
        Dim Resp As Boolean = True
        Dim dr As OleDb.OleDbDataReader = Nothing

        Dim IdCompraE As Integer = 0

        If IsNumeric(tbIdCompraE.Text) Then IdCompraE = tbIdCompraE.Text

        dr = oMantCompras.BorrarCompra(pBaseDeDatos, pServidor, IdCompraE)

        ' No returned row counts as success.
        If dr.HasRows Then
            dr.Read()
            If dr.Item("Resultado") = "NOK" Then
                MsgBox("Ha ocurrido un error al eliminar la compra. [" & dr.Item("MsgError").ToString.Trim & "] Notifique a su administrador de sistemas.", vbExclamation, "BORRAR COMPRA")
                Resp = False
            End If
        End If
        dr.Close()

        Return Resp

    End Function
End Class
