Imports clsDispersarConcentrar

Partial Public Class ucConvertirProducto
    Inherits System.Windows.Forms.UserControl

    ' Variables a nivel de clase para tener acceso desde toda la clase

    ' Opciones para poder llenar los grid

#Region "Mover información a pantalla"

    ''' <summary>
    ''' Aquí se pasarán los datos automáticos de las tablas y seguramente también campos individuales
    ''' </summary>
    ''' <param name="dsData">Dataset con las 3 tablas (Compras, Productos y Surtido)</param>
    ''' <remarks>SE DEBEN crear los renglones dentro del grid, con object[]{lista de datos que van, si hay que poner valores iniciales se ponen}</remarks>
    Private Sub MoverInformacionAPantalla(ByVal dsData As DataSet)
        ' Establecer los valores dentro del objeto grid
        Dim rData As DataRow
        ' Re-sized before each Rows.Add so the new row gets one empty slot per column; the cells
        ' are then filled one by one by index.
        Dim objRenglon() As Object


        ' Limpiar el grid
        dgvCompras.Rows.Clear()
        ' Clearing DataSource keeps the grid unbound, so rows can be added by hand with Rows.Add.
        dgvCompras.DataSource = Nothing


        ' Hay solo una compra seleccionada, entonces tomar ese primer renglón
        rData = dsData.Tables("Compras").Rows(0)
        ' 36 as the upper bound gives 37 Nothing slots, enough for cells 0 through 35 written
        ' below.
        ReDim objRenglon(36)
        ' The flag stays raised while the purchase row is filled and coloured, and is lowered only
        ' after the payment colouring ends.
        pCargandoGrid = True
        dgvCompras.Rows.Add(objRenglon)
        ' Rows.Count - 1 addresses the row just added. Every cell below uses the same expression,
        ' so no other row may be added between these lines.
        dgvCompras(0, dgvCompras.Rows.Count - 1).Value = rData("IdCompraE")
        dgvCompras(1, dgvCompras.Rows.Count - 1).Value = rData("Proveedor")
        ' Name and description fields are trimmed, while their numeric keys are stored as they
        ' come.
        dgvCompras(2, dgvCompras.Rows.Count - 1).Value = rData("ProveedorNombre").ToString.Trim
        dgvCompras(3, dgvCompras.Rows.Count - 1).Value = rData("AlmacenCompra")
        dgvCompras(4, dgvCompras.Rows.Count - 1).Value = rData("AlmacenNombreCompra").ToString.Trim
        dgvCompras(5, dgvCompras.Rows.Count - 1).Value = rData("Fecha")
        dgvCompras(6, dgvCompras.Rows.Count - 1).Value = rData("TipoDeDocumento")
        dgvCompras(7, dgvCompras.Rows.Count - 1).Value = rData("TipoDeDocumentoDescripcion").ToString.Trim
        dgvCompras(8, dgvCompras.Rows.Count - 1).Value = rData("SFactura")
        dgvCompras(9, dgvCompras.Rows.Count - 1).Value = rData("NFactura")
        dgvCompras(10, dgvCompras.Rows.Count - 1).Value = rData("Remision")
        dgvCompras(11, dgvCompras.Rows.Count - 1).Value = rData("OrdenDeCompra")
        dgvCompras(12, dgvCompras.Rows.Count - 1).Value = rData("FechaSurtido")
        dgvCompras(13, dgvCompras.Rows.Count - 1).Value = rData("TotalSurtido")
        dgvCompras(14, dgvCompras.Rows.Count - 1).Value = rData("Moneda")
        dgvCompras(15, dgvCompras.Rows.Count - 1).Value = rData("TipoCambio")
        dgvCompras(16, dgvCompras.Rows.Count - 1).Value = rData("PorcentajeDescuento")
        dgvCompras(17, dgvCompras.Rows.Count - 1).Value = rData("TotalCostoFinal")
        dgvCompras(18, dgvCompras.Rows.Count - 1).Value = rData("TotalCostoFinalMN")
        dgvCompras(19, dgvCompras.Rows.Count - 1).Value = rData("PiezasTSurtidas")
        dgvCompras(20, dgvCompras.Rows.Count - 1).Value = rData("PiezasTDProveedor")
        dgvCompras(21, dgvCompras.Rows.Count - 1).Value = rData("PiezasATTraspasadas")
        dgvCompras(rc_PiezasRTTraspasadas, dgvCompras.Rows.Count - 1).Value = rData("PiezasRTTraspasadas")
        dgvCompras(rc_PiezasATConvertidas, dgvCompras.Rows.Count - 1).Value = rData("PiezasATConvertidas")
        dgvCompras(rc_PiezasRTConvertidas, dgvCompras.Rows.Count - 1).Value = rData("PiezasRTConvertidas")
        dgvCompras(rc_PiezasTVendidas, dgvCompras.Rows.Count - 1).Value = rData("PiezasTVendidas")
        dgvCompras(rc_PiezasTDCliente, dgvCompras.Rows.Count - 1).Value = rData("PiezasTDCliente")
        dgvCompras(rc_PiezasTAInventario, dgvCompras.Rows.Count - 1).Value = rData("PiezasTAInventario")
        dgvCompras(rc_PiezasTRInventario, dgvCompras.Rows.Count - 1).Value = rData("PiezasTRInventario")
        dgvCompras(rc_PiezasTMerma, dgvCompras.Rows.Count - 1).Value = rData("PiezasTMerma")
        dgvCompras(rc_PiezasTExistencia, dgvCompras.Rows.Count - 1).Value = rData("PiezasTExistencia")
        dgvCompras(rc_PiezasTApartado, dgvCompras.Rows.Count - 1).Value = rData("PiezasTApartado")
        dgvCompras(rc_Situacion, dgvCompras.Rows.Count - 1).Value = rData("Situacion")
        dgvCompras(rc_FechaIngreso, dgvCompras.Rows.Count - 1).Value = rData("FechaIngreso")
        dgvCompras(rc_UsuarioIngreso, dgvCompras.Rows.Count - 1).Value = rData("UsuarioIngreso")
        ' The origin purchase id is written only when it is numeric, so a null value leaves that
        ' cell empty instead of holding DBNull.
        If IsNumeric(rData("IdCompraEO")) Then dgvCompras(rc_IdCompraEO, dgvCompras.Rows.Count - 1).Value = rData("IdCompraEO")

        ' Establecer el color que le corresponde del grid
        If rData("Situacion") = "C" Then
            dgvCompras.Rows(dgvCompras.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Gold
        ElseIf rData("Situacion") = "I" Then
            dgvCompras.Rows(dgvCompras.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Chartreuse
        End If

        ' Used only in the partial-payment branch; the Date.MinValue and 0 defaults are replaced
        ' before any comparison.
        Dim dFechaDePago As Date = Date.MinValue
        Dim nDiasDeCredito As Integer = 0
        Dim dFechaLimitePago As Date = Date.MinValue

        ' Estilo y color de fuente
        If rData("TotalSurtido") = rData("TotalPagado") Then
            ' Pagado completamente
            dgvCompras.Rows(dgvCompras.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Green
            dgvCompras.Rows(dgvCompras.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Gold
        ElseIf rData("TotalSurtido") > rData("TotalPagado") And rData("TotalPagado") >= 0 Then
            ' Parcialidades
            If IsDate(rData("APartirDe")) Then
                ' Only a valid start date gets a deadline colour. For example, a start date plus
                ' 30 days of credit that is still ahead of Now gives red with gold text; once
                ' passed, it gives gold with red text.
                dFechaDePago = CDate(rData("APartirDe"))
                ' The column name contains spaces and is read as it stands; its value is the
                ' number of credit days.
                nDiasDeCredito = rData("Equivalencia en dias")
                If DateAdd(DateInterval.Day, nDiasDeCredito, dFechaDePago) > Now Then
                    ' Dentro de tiempo
                    dgvCompras.Rows(dgvCompras.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Red
                    dgvCompras.Rows(dgvCompras.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Gold
                Else
                    ' Fuera de tiempo
                    dgvCompras.Rows(dgvCompras.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Gold
                    dgvCompras.Rows(dgvCompras.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Red
                End If
            End If


        End If

        pCargandoGrid = False

        ' Ahora el dgvProductos
        Dim nRenglones As Integer = 0
        ' Running totals over the purchased products, passed on as items, pieces and final cost.
        Dim nTotalPiezasSel As Decimal = 0
        Dim nTotalSumaCostosFinalesSel As Decimal = 0

        ' The products table is optional. Without it or with no rows, dgvProductosSEL gets nothing
        ' and the converted totals are left alone.
        If dsData.Tables.Contains("Productos") AndAlso dsData.Tables("Productos").Rows.Count > 0 Then
            ' Hay detalle de compra lo mostramos
            For Each rData In dsData.Tables("Productos").Rows
                ' 17 slots. Column 2 is never written in this load, while column 3 takes the
                ' delivered pieces.
                ReDim objRenglon(16)
                dgvProductosSEL.Rows.Add(objRenglon)
                dgvProductosSEL(0, dgvProductosSEL.Rows.Count - 1).Value = rData("IdCompraE")
                dgvProductosSEL(1, dgvProductosSEL.Rows.Count - 1).Value = rData("IdCompraD")
                dgvProductosSEL(3, dgvProductosSEL.Rows.Count - 1).Value = rData("PiezasSurtidas")
                ' Each product adds its delivered pieces and its final cost in national currency
                ' to the totals, and nRenglones counts one item per row.
                nTotalPiezasSel += rData("PiezasSurtidas")
                dgvProductosSEL(4, dgvProductosSEL.Rows.Count - 1).Value = rData("Producto").ToString.Trim
                nRenglones += 1
                dgvProductosSEL(5, dgvProductosSEL.Rows.Count - 1).Value = rData("Descripcion").ToString.Trim
                dgvProductosSEL(6, dgvProductosSEL.Rows.Count - 1).Value = rData("Presentacion")
                dgvProductosSEL(7, dgvProductosSEL.Rows.Count - 1).Value = rData("ContenidoDeLaPresentacion")
                dgvProductosSEL(8, dgvProductosSEL.Rows.Count - 1).Value = rData("ClaveUnidad")
                dgvProductosSEL(9, dgvProductosSEL.Rows.Count - 1).Value = rData("ClaveUnidadNombre")
                dgvProductosSEL(10, dgvProductosSEL.Rows.Count - 1).Value = rData("DCostoMN")
                dgvProductosSEL(11, dgvProductosSEL.Rows.Count - 1).Value = rData("DPorcentajeDescuento")
                dgvProductosSEL(12, dgvProductosSEL.Rows.Count - 1).Value = rData("DImpRetUnitarioMN")
                dgvProductosSEL(13, dgvProductosSEL.Rows.Count - 1).Value = rData("DImpTraUnitarioMN")
                dgvProductosSEL(14, dgvProductosSEL.Rows.Count - 1).Value = rData("DCostoFinalMN")
                nTotalSumaCostosFinalesSel += rData("DCostoFinalMN")
                dgvProductosSEL(15, dgvProductosSEL.Rows.Count - 1).Value = rData("ClaveProdServ")
            Next rData
            ' The totals are passed in the order items, quantity, amount, matching the three
            ' converted boxes.
            SumarValoresDispersos(nRenglones, nTotalPiezasSel, nTotalSumaCostosFinalesSel)
        End If

        ' Acomodar el ancho de las columnas de acuerdo con el contenido
        Me.dgvCompras.AutoResizeColumns()
        Me.dgvProductosPE.AutoResizeColumns()
        Me.dgvProductosSEL.AutoResizeColumns()

    End Sub

    ''' <summary>
    ''' Mueve la información de los productos conforme se va regresando producto
    ''' </summary>
    ''' <param name="dsData">Dataset con la información, UNA fila que corresponde con el producto devuelto</param>
    Private Sub MoverInformacionDeProductosAPantalla(ByVal dsData As DataSet)
        Dim rData As DataRow

        ' The grid is hidden while it is rebuilt and shown again only after resizing. Only this
        ' grid is cleared, so rows already in dgvProductosSEL survive each reload.
        Me.dgvProductosPE.Visible = False
        Me.dgvProductosPE.Rows.Clear()

        Dim nTotalRetenciones As Decimal = 0
        Dim nTotalTraslados As Decimal = 0
        Dim nTotalSumaCostosFinales As Decimal = 0

        ' Este grid solo muestra NO SELECCIONADAS
        For Each rData In dsData.Tables("Productos").Rows
            ' Verificación de que ya no vienen las seleccionadas
            If IsNumeric(rData("IdCompraD")) Then
                With Me.dgvProductosPE
                    Dim Renglon(16) As Object
                    .Rows.Add(Renglon)
                    .Item(0, .Rows.Count - 1).Value = rData("IdCompraE")
                    .Item(1, .Rows.Count - 1).Value = rData("IdCompraD")
                    ' Here column 3 takes the stock on hand, not the delivered pieces, and
                    ' ProcesarDispersion later reads this column as the most that can be
                    ' converted.
                    .Item(3, .Rows.Count - 1).Value = rData("PiezasExistencia")
                    .Item(4, .Rows.Count - 1).Value = rData("Producto").ToString.Trim
                    .Item(5, .Rows.Count - 1).Value = rData("Descripcion").ToString.Trim
                    .Item(6, .Rows.Count - 1).Value = rData("Presentacion").ToString.Trim
                    .Item(7, .Rows.Count - 1).Value = rData("ContenidoDeLaPresentacion").ToString.Trim
                    .Item(8, .Rows.Count - 1).Value = rData("ClaveUnidad").ToString.Trim
                    .Item(9, .Rows.Count - 1).Value = rData("ClaveUnidadNombre")
                    .Item(10, .Rows.Count - 1).Value = rData("DCostoMN")
                    .Item(11, .Rows.Count - 1).Value = rData("DPorcentajeDescuento")
                    .Item(12, .Rows.Count - 1).Value = rData("DImpRetUnitarioMN")
                    nTotalRetenciones += rData("DImpRetUnitarioMN")
                    .Item(13, .Rows.Count - 1).Value = rData("DImpTraUnitarioMN")
                    nTotalTraslados += rData("DImpTraUnitarioMN")
                    ' This grid takes DCostoFinal, while the initial load of dgvProductosSEL used
                    ' DCostoFinalMN.
                    .Item(14, .Rows.Count - 1).Value = rData("DCostoFinal")
                    nTotalSumaCostosFinales += rData("DCostoFinal")
                    .Item(15, .Rows.Count - 1).Value = rData("ClaveProdServ")
                End With
            End If

        Next rData

        ' Acomodar el ancho de las columnas de acuerdo con el contenido
        Me.dgvCompras.AutoResizeColumns()
        Me.dgvProductosPE.AutoResizeColumns()
        ' Repainting happens before the grid becomes visible again, so the user sees the finished
        ' list at once.
        Me.dgvProductosPE.Refresh()
        Me.dgvProductosPE.Visible = True
        Me.dgvProductosSEL.AutoResizeColumns()

    End Sub

#End Region

#Region "Iniciar dispersión de productos"

    ''' <summary>
    ''' Inicia la dispersión de un producto para llevarlo a una lista de dispersados
    ''' </summary>
    ''' <param name="Renglon">Renglón que se encontró seleccionado en dgvProductos</param>
    Private Sub ProcesarDispersion(ByVal Renglon As Integer)
        ' The dialog object lives only for one call: it is created after the quantity check and
        ' ended with Finalizar.
        Dim oclsDispersar As clsDispersarConcentrar.clsDispersarValor
        Dim nCantidadADispersar As Decimal = 0
        Dim nCantidadDispersada As Decimal = 0
        Dim nCantidadMaximaDispersar As Decimal = 0
        Dim nCantidadMinimaADispersar As Decimal = 0

        ' Stock that is not numeric counts as zero. With zero or less, no dialog opens and nothing
        ' changes.
        If IsNumeric(dgvProductosPE.Item(3, Renglon).Value) Then
            nCantidadADispersar = dgvProductosPE.Item(3, Renglon).Value
        End If
        If nCantidadADispersar > 0 Then

            Dim nCantidadTotalMultiplicado As Decimal = 0
            Dim nCantidadTraslado As Decimal = 0
            Dim nCantidadTrasladoMultiplicado As Decimal = 0
            Dim nCantidadRetencion As Decimal = 0

            ' The dialog is limited from 1 to the full stock of the row and starts at the full
            ' stock.
            nCantidadMinimaADispersar = 1
            nCantidadMaximaDispersar = nCantidadADispersar

            ' Preparar la clase para dispersar el producto
            oclsDispersar = New clsDispersarConcentrar.clsDispersarValor
            ' The selection value "X" and a zero ValorDispersion are set before DispersarValor.
            ' Afterwards ValorEstablecido and ValorDispersion are read back as the user's choice.
            oclsDispersar.SeleccionDeIngreso = "X"
            oclsDispersar.ValorEstablecido = nCantidadADispersar
            oclsDispersar.ValorMinimo = nCantidadMinimaADispersar
            oclsDispersar.ValorMaximo = nCantidadMaximaDispersar
            oclsDispersar.ValorDispersion = 0
            oclsDispersar.DispersarValor()

            ' Only "A" applies the conversion. Any other result leaves both grids and all totals
            ' untouched, but still reaches Finalizar.
            If oclsDispersar.Salir = "A" Then

                ' Aquí se acepto la dispersión por lo tanto se debe trasladar de
                ' dgvProductosPE a dgvProductosSEL
                Dim nNuevoRenglon As Integer
                ' The item count rises by one only when the accepted quantity is positive. A zero
                ' quantity still adds a row but counts no item.
                Dim nAplicar As Integer = IIf(oclsDispersar.ValorEstablecido > 0, 1, 0)
                Dim nNuevaCantidadADispersar As Decimal = 0
                Dim nNuevaCantidadDispersa As Decimal = 0
                Dim nNuevaCantidadTotal As Decimal = 0

                ' Worked case: accept 4 of 10 with ValorDispersion 12 and a unit cost of 50 in
                ' column 10. The converted quantity is 4 × 12 = 48, the amount is 50 × 4 = 200,
                ' and the new unit value is 50 / 12 ≈ 4.166667, so 48 × 4.166667 keeps the amount
                ' near 200.
                nCantidadADispersar = oclsDispersar.ValorEstablecido
                nCantidadDispersada = oclsDispersar.ValorDispersion
                nCantidadTotalMultiplicado = nCantidadADispersar * nCantidadDispersada
                nCantidadRetencion = dgvProductosPE.Item(10, Renglon).Value
                nCantidadTraslado = nCantidadRetencion * nCantidadADispersar
                nNuevaCantidadDispersa = nCantidadRetencion / nCantidadDispersada

                ' El renglón que se convirtió
                dgvCompras.Rows(pRCompras).DefaultCellStyle.BackColor = Color.Green
                dgvCompras.Rows(pRCompras).DefaultCellStyle.ForeColor = Color.Yellow
                ' El renglón del producto que se convirtió
                dgvProductosPE.Rows(pRProducto).DefaultCellStyle.BackColor = Color.Green
                dgvProductosPE.Rows(pRProducto).DefaultCellStyle.ForeColor = Color.Yellow
                ' Lo pasa a los detalles señalados
                Dim objNuevoRenglon() As Object
                ' 22 slots. Columns 0 and 1 get zero, columns 2 and 3 keep the source purchase and
                ' detail ids, and source columns 4 to 13 land two places to the right. Column 4 is
                ' left empty.
                ReDim objNuevoRenglon(21)
                dgvProductosSEL.Rows.Add(objNuevoRenglon)
                dgvProductosSEL(0, dgvProductosSEL.Rows.Count - 1).Value = 0
                dgvProductosSEL(1, dgvProductosSEL.Rows.Count - 1).Value = 0
                dgvProductosSEL(2, dgvProductosSEL.Rows.Count - 1).Value = dgvProductosPE.Item(0, Renglon).Value
                dgvProductosSEL(3, dgvProductosSEL.Rows.Count - 1).Value = dgvProductosPE.Item(1, Renglon).Value
                ' Column 5 holds the accepted quantity, not the source row's stock.
                dgvProductosSEL(5, dgvProductosSEL.Rows.Count - 1).Value = nCantidadADispersar
                dgvProductosSEL(6, dgvProductosSEL.Rows.Count - 1).Value = dgvProductosPE.Item(4, Renglon).Value
                dgvProductosSEL(7, dgvProductosSEL.Rows.Count - 1).Value = dgvProductosPE.Item(5, Renglon).Value
                dgvProductosSEL(8, dgvProductosSEL.Rows.Count - 1).Value = dgvProductosPE.Item(6, Renglon).Value
                dgvProductosSEL(9, dgvProductosSEL.Rows.Count - 1).Value = dgvProductosPE.Item(7, Renglon).Value
                dgvProductosSEL(10, dgvProductosSEL.Rows.Count - 1).Value = dgvProductosPE.Item(8, Renglon).Value
                dgvProductosSEL(11, dgvProductosSEL.Rows.Count - 1).Value = dgvProductosPE.Item(9, Renglon).Value
                dgvProductosSEL(12, dgvProductosSEL.Rows.Count - 1).Value = dgvProductosPE.Item(10, Renglon).Value
                dgvProductosSEL(13, dgvProductosSEL.Rows.Count - 1).Value = dgvProductosPE.Item(11, Renglon).Value
                dgvProductosSEL(14, dgvProductosSEL.Rows.Count - 1).Value = dgvProductosPE.Item(12, Renglon).Value
                dgvProductosSEL(15, dgvProductosSEL.Rows.Count - 1).Value = dgvProductosPE.Item(13, Renglon).Value
                dgvProductosSEL(16, dgvProductosSEL.Rows.Count - 1).Value = nCantidadTraslado
                ' Columns 17 and 18 receive formatted strings (the quantity with three decimals,
                ' the unit value with two to six), not numbers, so later reads must parse the
                ' text.
                dgvProductosSEL(17, dgvProductosSEL.Rows.Count - 1).Value = Format(nCantidadDispersada * nCantidadADispersar, "###,###,###,##0.000")
                dgvProductosSEL(18, dgvProductosSEL.Rows.Count - 1).Value = Format(nNuevaCantidadDispersa, "###,###,###,##0.00####")
                dgvProductosSEL(19, dgvProductosSEL.Rows.Count - 1).Value = dgvProductosPE.Item(15, Renglon).Value

                ' En los que salen descontamos de una vez
                SumarValoresADispersar(nAplicar, nCantidadADispersar, nCantidadADispersar * nCantidadRetencion)

                ' En los que ya entraron refrescamos su totalidad (si se pudiera)
                SumarValoresDispersos(nAplicar, nCantidadDispersada * nCantidadADispersar, nNuevaCantidadDispersa * (nCantidadDispersada * nCantidadADispersar))

                ' Elegir el objeto del producto dispersado
                If IsNumeric(dgvProductosPE.Item(0, Renglon).Value) Then
                    Dim nIdCompraD As Integer = dgvProductosPE.Item(0, Renglon).Value
                End If
            End If
            ' Finalizar runs whether or not the conversion was accepted, before the reference is
            ' dropped.
            oclsDispersar.Finalizar()
            oclsDispersar = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Se encarga de concentrar los datos de varios renglones
    ''' </summary>
    Private Sub ProcesarConcentracion(ByVal Renglon As Integer)
    End Sub

#End Region

#Region "Sumador de valores"

    ''' <summary>
    ''' Undoes SumarValoresADispersar by parsing each box, subtracting and writing it back. The
    ''' amount is rewritten with exactly two decimals, while the sum keeps up to six.
    ''' </summary>
    Private Sub RestarValoresADispersar(ByVal NArticulos As Integer, ByVal NCantidad As Decimal, ByVal NImporte As Decimal)
        Dim nNArticulos As Integer = 0
        Dim nNCantidad As Decimal = 0
        Dim nNImporte As Decimal = 0
        If IsNumeric(tbArticulosConvertir.Text) Then nNArticulos = tbArticulosConvertir.Text
        If IsNumeric(tbCantidadConvertir.Text) Then nNCantidad = tbCantidadConvertir.Text
        If IsNumeric(tbImporteConvertir.Text) Then nNImporte = tbImporteConvertir.Text
        nNArticulos -= NArticulos
        nNCantidad -= NCantidad
        nNImporte -= NImporte
        Me.tbArticulosConvertir.Text = Format(nNArticulos, "###,###,###,##0")
        Me.tbCantidadConvertir.Text = Format(nNCantidad, "###,###,###,##0.000")
        Me.tbImporteConvertir.Text = Format(nNImporte, "###,###,###,##0.00")
    End Sub

    ''' <summary>
    ''' Same subtract-and-reformat pass over the converted boxes. Text that is not numeric is read
    ''' as zero, so the result may go below zero.
    ''' </summary>
    Private Sub RestarValoresDispersos(ByVal NArticulos As Integer, ByVal NCantidad As Decimal, ByVal NImporte As Decimal)
        Dim nNArticulos As Integer = 0
        Dim nNCantidad As Decimal = 0
        Dim nNImporte As Decimal = 0
        If IsNumeric(tbArticulosConvertidos.Text) Then nNArticulos = tbArticulosConvertidos.Text
        If IsNumeric(tbCantidadConvertida.Text) Then nNCantidad = tbCantidadConvertida.Text
        If IsNumeric(tbImporteConvertido.Text) Then nNImporte = tbImporteConvertido.Text
        nNArticulos -= NArticulos
        nNCantidad -= NCantidad
        nNImporte -= NImporte
        Me.tbArticulosConvertidos.Text = Format(nNArticulos, "###,###,###,##0")
        Me.tbCantidadConvertida.Text = Format(nNCantidad, "###,###,###,##0.000")
        Me.tbImporteConvertido.Text = Format(nNImporte, "###,###,###,##0.00")
    End Sub

    ''' <summary>
    ''' Parses the current box text, adds the new values and writes them back. The amount format
    ''' "##0.00####" shows 200 as "200.00" and 4.1666666 as "4.166667", and the next call parses
    ''' that rounded text.
    ''' </summary>
    Private Sub SumarValoresADispersar(ByVal NArticulos As Integer, ByVal NCantidad As Decimal, ByVal NImporte As Decimal)
        Dim nNArticulos As Integer = 0
        Dim nNCantidad As Decimal = 0
        Dim nNImporte As Decimal = 0
        If IsNumeric(Me.tbArticulosConvertir.Text) Then nNArticulos = Me.tbArticulosConvertir.Text
        If IsNumeric(Me.tbCantidadConvertir.Text) Then nNCantidad = Me.tbCantidadConvertir.Text
        If IsNumeric(Me.tbImporteConvertir.Text) Then nNImporte = Me.tbImporteConvertir.Text
        nNArticulos += NArticulos
        nNCantidad += NCantidad
        nNImporte += NImporte
        Me.tbArticulosConvertir.Text = Format(nNArticulos, "###,###,###,##0")
        Me.tbCantidadConvertir.Text = Format(nNCantidad, "###,###,###,##0.000")
        Me.tbImporteConvertir.Text = Format(nNImporte, "###,###,###,##0.00####")
    End Sub

#End Region

End Class
