Partial Public Class ucArmaKits
    Inherits System.Windows.Forms.UserControl

#Region "DELEGADOS"
    ''' <summary>
    ''' A handler signature with no parameters and no return value.
    ''' </summary>
    Delegate Sub CerrarElControlEventHandler()
#End Region

#Region "PROPIEDADES DE SALIDA"
#End Region

#Region "METODOS PRIVADOS"
#Region "METODO PRIVADO: MOVER VALORES A PROPIEDADES DE SALIDA"
    ''' <summary>
    ''' Turns the current inputs into typed local values, then assigns them to the output fields
    ''' together. Blank text leaves a string as Nothing, non-numeric text leaves a number at 0, and
    ''' an unselected combo box (SelectedIndex -1) gives DBNull.Value. That way, no choice stays
    ''' distinct from a real key.
    ''' </summary>
    Private Sub MoverValoresAPropiedadesDeSalida()

        '--------------------------------------------------------------------------------------------------
        ' Limpia las propiedades de salida antes de mover los datos
        '--------------------------------------------------------------------------------------------------
        Dim wProducto As String = Nothing
        ' All locals start from Nothing, 0 or the defaults on each call, so no value from an
        ' earlier call leaks into the output fields.
        Dim wCantidad As Decimal = 0
        Dim wDescripcion As String = Nothing
        Dim wClaveSAT As String = Nothing
        Dim wPresentacion = Nothing
        Dim wContenido As Decimal = 0
        Dim wUnidadDeMedida = Nothing
        Dim wMedida = Nothing
        Dim wMarca = Nothing
        Dim wClaveAlterna = Nothing
        Dim wModelo = Nothing
        Dim wColor = Nothing
        Dim wTalla = Nothing
        Dim wCosto As Decimal = 0
        Dim wCostoMN As Decimal = 0
        Dim wCostoTotal As Decimal = 0
        Dim wCostoTotalMN As Decimal = 0

        '--------------------------------------------------------------------------------------------------
        ' Producto
        '--------------------------------------------------------------------------------------------------

        If Len(tbProducto.Text.Trim) > 0 Then
            ' Stored trimmed. Text that is only spaces stays Nothing rather than becoming an empty
            ' string.
            wProducto = tbProducto.Text.Trim
        End If

        '--------------------------------------------------------------------------------------------------
        ' Cantidad
        '--------------------------------------------------------------------------------------------------
        If IsNumeric(tbCantidad.Text) Then
            ' IsNumeric guards the implicit String-to-Decimal conversion. For example, "12.5"
            ' becomes 12.5, while "abc" fails the test and leaves 0.
            wCantidad = tbCantidad.Text
        End If

        '--------------------------------------------------------------------------------------------------
        ' Descripción
        '--------------------------------------------------------------------------------------------------
        If Len(tbDescripcion.Text.Trim) > 0 Then
            wDescripcion = tbDescripcion.Text.Trim
        End If

        '--------------------------------------------------------------------------------------------------
        ' Clave SAT
        '--------------------------------------------------------------------------------------------------
        If Len(tbClaveSAT.Text.Trim) > 0 Then
            wClaveSAT = tbClaveSAT.Text.Trim
        End If

        '--------------------------------------------------------------------------------------------------
        ' Codigo alterno
        '--------------------------------------------------------------------------------------------------
        If Len(tbCodigoAlterno.Text.Trim) > 0 Then
            Dim wCodigoAlterno As String = tbCodigoAlterno.Text.Trim
        End If


        '--------------------------------------------------------------------------------------------------
        ' Presentación, contenido, clave unidad de medida, unidad de medida;
        ' y marca, departamento, familia, modelo, color,  talla
        '--------------------------------------------------------------------------------------------------
        If cmbPresentacion.SelectedIndex >= 0 Then
            ' SelectedValue is the key of the chosen item, not its displayed text.
            wPresentacion = cmbPresentacion.SelectedValue
        Else
            wPresentacion = DBNull.Value
        End If

        If IsNumeric(tbContenido.Text) Then
            wContenido = tbContenido.Text
        End If

        If cmbUnidadDeMedida.SelectedIndex >= 0 Then
            ' The unit combo feeds two outputs: its key here goes to pClaveMedida, and its
            ' displayed text in the next block goes to pUnidad.
            wUnidadDeMedida = cmbUnidadDeMedida.SelectedValue
        Else
            wUnidadDeMedida = DBNull.Value
        End If

        If cmbUnidadDeMedida.SelectedIndex >= 0 Then
            ' Text returns the name shown in the combo, so pUnidad gets the readable unit name
            ' while pClaveMedida keeps its key.
            wMedida = cmbUnidadDeMedida.Text
        Else
            wMedida = DBNull.Value
        End If

        If cmbMarca.SelectedIndex >= 0 Then
            wMarca = cmbMarca.SelectedValue
        Else
            wMarca = DBNull.Value
        End If

        If cmbDepartamento.SelectedIndex >= 0 Then
            Dim wLineaAcept = cmbDepartamento.SelectedValue
        Else
            Dim wLineaAcept = DBNull.Value
        End If

        If cmbFamilia.SelectedIndex >= 0 Then
            Dim wFamiliaAccpt = cmbFamilia.SelectedValue
        Else
            Dim wFamiliaAccpt = DBNull.Value
        End If

        If Len(tbModelo.Text.Trim) >= 0 Then
            wModelo = tbModelo.Text.Trim
        Else
            wModelo = DBNull.Value
        End If

        If cmbColor.SelectedIndex >= 0 Then
            wColor = cmbColor.SelectedValue
        Else
            wColor = DBNull.Value
        End If

        If cmbTalla.SelectedIndex >= 0 Then
            wTalla = cmbTalla.SelectedValue
        Else
            wTalla = DBNull.Value
        End If

        '--------------------------------------------------------------------------------------------------
        ' Costos y precios
        '--------------------------------------------------------------------------------------------------
        If IsNumeric(tbCosto.Text) Then
            ' When SumarizarValoresProductosKit has run, tbCosto holds the kit cost it formatted.
            ' The captured unit price therefore follows the latest summary.
            wCosto = tbCosto.Text
        End If

        If IsNumeric(tbCostoMN.Text) Then
            wCostoMN = tbCostoMN.Text
        End If

        '--------------------------------------------------------------------------------------------------
        ' Mover valores a las propiedades de salida
        '--------------------------------------------------------------------------------------------------
        pCantidad = wCantidad
        ' The output fields are assigned only here, after every input has been read.
        pProducto = wProducto
        pDescripcion = wDescripcion
        pPresentacion = wPresentacion
        pContenido = wContenido
        pClaveMedida = wUnidadDeMedida
        pUnidad = wMedida
        ' The kit's dollar and local-currency costs are taken from the cost text boxes, not
        ' recomputed from the grid.
        pPrecioUnitario = wCosto
        pPrecioUnitarioMN = wCostoMN

        pDescuentoUnitario = wCostoTotalMN

        pClaveSAT = wClaveSAT
        ' Taken from the price-capture control as they are, with no conversion.
        pImpRet = UcCapturarPrecios1.ArrImpRet
        pImpTra = UcCapturarPrecios1.ArrImpTra

    End Sub

#End Region

#Region "METODO PRIVADO: SUMARIZAR VALORES DE LOS PRODUCTOS DE LOS KITS"
    ''' <summary>
    ''' Walks every grid row once. For each row it multiplies quantity by unit cost in both
    ''' currencies, adds to the running totals and stores per-row figures in arrDatos, indexed by
    ''' the row's Index. It then shows counts and costs in the text boxes. For example, rows of 2 ×
    ''' 10.00 USD / 180.00 MN and 3 × 5.00 USD / 90.00 MN give 5 items, 35.00 USD and 630.00 MN.
    ''' </summary>
    Private Sub SumarizarValoresProductosKit()
        Dim wPrecioUnitario As Decimal = 0
        Dim wPrecioUnitarioMN As Decimal = 0
        Dim wCantidad As Decimal = 0
        Dim wImporte As Decimal = 0
        Dim wImporteMN As Decimal = 0
        Dim wTotalCantidad As Decimal = 0
        Dim wTotalCosto As Decimal = 0
        Dim wTotalCostoMN As Decimal = 0
        ' The first dimension holds seven fields and the second has one column per grid row. With
        ' no rows the upper bound is -1, the second dimension is empty and both loops over it do
        ' nothing.
        Dim arrDatos(6, dgvProductos.Rows.Count - 1) As Object
        Dim wReqSurtPedidos As Boolean = False
        Dim wFrac As Decimal
        Dim wFracMN As Decimal
        Dim wTFrac As Decimal
        Dim wTFracMN As Decimal

        '---------------------------------------------------------------------------------------------------------------------------
        ' Verifica si el kit requiere ser surtido por piezas
        '---------------------------------------------------------------------------------------------------------------------------
        wReqSurtPedidos = chbRequiereSP.Checked

        '---------------------------------------------------------------------------------------------------------------------------
        ' Sumariza los costos de los productos que conforman los kits agregados al renglón
        '---------------------------------------------------------------------------------------------------------------------------
        For Each wProductosKit As DataGridViewRow In dgvProductos.Rows
            '---------------------------------------------------------------------------------------------------------------------------
            ' Obtiene los valores de los precios unitarios
            '---------------------------------------------------------------------------------------------------------------------------
            wCantidad = wProductosKit.Cells(5).Value                        ' Cantidad de productos
            ' Cell values are converted implicitly to Decimal, so a cell that does not convert
            ' raises an exception for the whole summary.
            wPrecioUnitario = wProductosKit.Cells(6).Value                  ' Precio unitario en dólares
            wPrecioUnitarioMN = wProductosKit.Cells(7).Value                ' Precio unitario en moneda nacional
            '---------------------------------------------------------------------------------------------------------------------------
            ' Calcula los costos con base a las cantidad de cada producto
            '---------------------------------------------------------------------------------------------------------------------------
            wImporte = wPrecioUnitario * wCantidad                          ' Importe en dolares
            ' Each row's amount is quantity times unit cost. For example, 2 × 10.00 gives 20.00
            ' USD and 2 × 180.00 gives 360.00 MN.
            wImporteMN = wPrecioUnitarioMN * wCantidad                      ' Importe en moneda nacional
            '---------------------------------------------------------------------------------------------------------------------------
            ' Incrementa los acumuladores de cantidades y costos
            '---------------------------------------------------------------------------------------------------------------------------
            wTotalCantidad = wTotalCantidad + wCantidad                     ' Suma de cantidades
            wTotalCosto = wTotalCosto + wImporte                            ' Costo total de los productos en dólares
            wTotalCostoMN = wTotalCostoMN + wImporteMN                      ' Costo total de los productos en moneda nacional
            '---------------------------------------------------------------------------------------------------------------------------
            ' Guarda los costos y cantidades de cada producto
            '---------------------------------------------------------------------------------------------------------------------------
            arrDatos(0, wProductosKit.Index) = wProductosKit.Index          ' Indice del registro del DataGrid
            arrDatos(1, wProductosKit.Index) = wCantidad                    ' Cantidad de productos
            arrDatos(2, wProductosKit.Index) = wImporte                     ' Costo de compra en dólares
            arrDatos(3, wProductosKit.Index) = wImporteMN                   ' Costo de compra en moneda nacional
            arrDatos(4, wProductosKit.Index) = 0                            ' Fracción
            arrDatos(5, wProductosKit.Index) = 0                            ' Fracción de costos en dólares
            arrDatos(6, wProductosKit.Index) = 0                            ' Fracción de costos en moneda nacional
        Next

        '---------------------------------------------------------------------------------------------------------------------------
        ' Muestra el total de artículos agregados
        '---------------------------------------------------------------------------------------------------------------------------
        tbCantidadSP.Text = Format(dgvProductos.Rows.Count, "###,###,###,##0")
        tbTotalArticulos.Text = Format(wTotalCantidad, "###,###,###,##0.###")

        '---------------------------------------------------------------------------------------------------------------------------
        ' Si el kit se surte por piezas, calcula las fracciones de costo dólares y moneda nacional de cada producto
        ' de lo contrario, se pasan los costos al renglón de cada producto, senciallamente
        '---------------------------------------------------------------------------------------------------------------------------
        If wReqSurtPedidos Then
            '---------------------------------------------------------------------------------------------------------------------------
            ' Calcula las fracciones en dólares y en moneda nacional de los costos del kit
            '---------------------------------------------------------------------------------------------------------------------------
            For wCont = 0 To arrDatos.GetLength(1) - 1
                '---------------------------------------------------------------------------------------------------------------------------
                ' Cálcula el porcentaje de participación del costo de cada producto dentro del costo total del kit
                '---------------------------------------------------------------------------------------------------------------------------
                arrDatos(4, wCont) = If(wTotalCosto = 0, 0D, (arrDatos(2, wCont) * 100) / wTotalCosto)      ' Porcentaje de participación en dólares
                arrDatos(5, wCont) = (arrDatos(4, wCont) * wTotalCosto) / 100                   ' Costo fraccionado
                arrDatos(4, wCont) = If(wTotalCostoMN = 0, 0D, (arrDatos(3, wCont) * 100) / wTotalCostoMN)  ' Porcentaje de participación en moneda nacional
                arrDatos(6, wCont) = (arrDatos(4, wCont) * wTotalCostoMN) / 100                 ' Costo fraccionado
            Next

            '---------------------------------------------------------------------------------------------------------------------------
            ' Iincrementa los costos acumulados del kit de surtido por piezas
            '---------------------------------------------------------------------------------------------------------------------------
            wTotalCosto = 0 : wTotalCostoMN = 0
            For wCont = 0 To arrDatos.GetLength(1) - 1
                wTotalCosto = wTotalCosto + arrDatos(5, wCont)
                wTotalCostoMN = wTotalCostoMN + arrDatos(6, wCont)
            Next

            '---------------------------------------------------------------------------------------------------------------------------
            ' Inicializa los costos del renglón del kit
            '---------------------------------------------------------------------------------------------------------------------------
            tbCosto.Text = Format(0, "###,###,###,##0.00####")
            tbCostoMN.Text = Format(0, "###,###,###,##0.00####")
            tbTotalCosto.Text = Format(wTotalCosto, "###,###,###,##0.00####")
            tbTotalCostoMN.Text = Format(wTotalCostoMN, "###,###,###,##0.00####")

            '---------------------------------------------------------------------------------------------------------------------------
            ' Muestra los costos del kit en base a las piezas del mismo
            '---------------------------------------------------------------------------------------------------------------------------
            tbCosto.Text = Format(wTotalCosto, "###,###,###,##0.00####")
            tbCostoMN.Text = Format(wTotalCostoMN, "###,###,###,##0.00####")

            '---------------------------------------------------------------------------------------------------------------------------
            ' Muestra los costos totales del renglón
            '---------------------------------------------------------------------------------------------------------------------------
            tbCostoTotal.Text = Format(wTotalCosto, "###,###,###,##0.00####")
            tbCostoTotalMN.Text = Format(wTotalCostoMN, "###,###,###,##0.00####")

        Else
            '---------------------------------------------------------------------------------------------------------------------------
            ' Pasa los costos del kit al del renglón
            '---------------------------------------------------------------------------------------------------------------------------
            tbCosto.Text = Format(wImporte, "###,###,###,##0.00####")
            tbCostoMN.Text = Format(wImporteMN, "###,###,###,##0.00####")
            tbTotalCosto.Text = Format(wTotalCosto, "###,###,###,##0.00####")
            tbTotalCostoMN.Text = Format(wTotalCostoMN, "###,###,###,##0.00####")

            '---------------------------------------------------------------------------------------------------------------------------
            ' Muestra los costos del kit
            '---------------------------------------------------------------------------------------------------------------------------
            tbCosto.Text = Format(wTotalCosto, "###,###,###,##0.00####")
            tbCostoMN.Text = Format(wTotalCostoMN, "###,###,###,##0.00####")

            '---------------------------------------------------------------------------------------------------------------------------
            ' Muestra los costos totales del renglón
            '---------------------------------------------------------------------------------------------------------------------------
            tbCostoTotal.Text = Format(wTotalCosto, "###,###,###,##0.00####")
            tbCostoTotalMN.Text = Format(wTotalCostoMN, "###,###,###,##0.00####")
        End If

    End Sub
#End Region

#Region "METODO PRIVADO: VALIDAR PRODUCTO SIMILAR"
    ''' <summary>
    ''' Looks up the code in PS through ObtenerNombreDelProducto and reports back through the ByRef
    ''' arguments. DPS gets the name to display, PC gets the captured product name, and PV drops to
    ''' False once a non-blank name comes back. PV still True afterwards means no name was resolved.
    ''' </summary>
    Private Sub ValidarProductoSimilar(ByRef PV As Boolean, ByRef PC As String, ByRef PS As String, ByRef DPS As String)
        Dim wRes As String = ""

        ' When PV is True, PC is always cleared first. A blank PS leaves DPS untouched and PV
        ' True. A lookup that returns blank empties DPS and leaves PC as Nothing.
        If PV Then
            PC = Nothing
            If PS.Trim.Length > 0 Then
                ' PS is trimmed before the lookup, so spaces around the typed code do not affect
                ' the result.
                wRes = ObtenerNombreDelProducto(PS.Trim)            ' Obtiene el nombre del presentador que se capturó como similar
                If wRes.Trim.Length > 0 Then
                    DPS = wRes                                      ' Despliega el nombre del producto similar en el textbox correspondiente
                    PC = wRes                                       ' Asigna el nombre del producto similar al control del nombre del producto capturado
                    PV = False
                Else
                    DPS = ""
                End If
            End If

        Else
            ' When PV is False, the lookup is repeated only if PC and PS differ after trimming.
            ' Equal values leave all four arguments as they were.
            If PC.Trim <> PS.Trim Then
                PC = Nothing
                ' PV goes back to True before the lookup, so a failed or skipped lookup leaves the
                ' caller flagged as still needing a name.
                PV = True
                If PS.Trim.Length > 0 Then
                    wRes = ObtenerNombreDelProducto(PS.Trim)        ' Obtiene el nombre del presentador que se capturó como similar
                    If wRes.Trim.Length > 0 Then
                        DPS = wRes                                  ' Despliega el nombre del producto similar en el textbox correspondiente
                        PC = wRes                                   ' Asigna el nombre del producto similar al control del nombre del producto capturado
                        PV = False
                    Else
                        DPS = ""
                    End If
                End If
            End If
        End If
    End Sub

#End Region

#Region "METODO PRIVADO: VERIFICAR INFORMACION D E PRODUCTOS DE KITS"
    ' ---------------------------------------------------------------------------------------------
    ' ESTE METODO SE CONFIGURO PARA HABILITAR EL BOTON 
    ' ---------------------------------------------------------------------------------------------

    Private Sub VerificaHabilitarBotonAgregarProducto()
        ' Enables btnAgregarProducto only when the kit inputs are complete for the current mode;
        ' otherwise it falls through to disable it.
        Dim wCantidadKit As Decimal = 0

        ' A blank or non-numeric quantity stays 0, which blocks the button when the kit is sold
        ' whole.
        If IsNumeric(tbCantidadKit.Text) Then wCantidadKit = tbCantidadKit.Text
        ' By pieces, a non-blank product is enough. For example, product "A" with a blank quantity
        ' enables the button here but not when sold whole.
        If chbRequiereSP.Checked Then                               ' CORRESPONDE A UN KIT QUE SE VENDE SOLAMENTE POR PIEZAS
            ' -----------------------------------------------------------------------------------
            ' PARA PODER AGREGAR AL GRID
            ' SE NECESITA UN PRODUCTO Y
            ' DE UNO A MAS ARTICULOS DE CADA PRODUCTO
            ' -----------------------------------------------------------------------------------
            If Len(tbProductoKit.Text.Trim) > 0 Then btnAgregarProducto.Enabled = True : Exit Sub
        Else                                                        ' SI SE VENDE EL KIT AL MAYOREO
            ' -----------------------------------------------------------------------------------
            ' PARA PODER SER AGREGAR UN PRODUCTO DE UN KIT AL GRID
            ' SE NECESITA UN PRODUCTO Y LA CANTIDAD NECESARIO DE CADA PRODUCTO
            ' -----------------------------------------------------------------------------------
            If Len(tbProductoKit.Text.Trim) > 0 And wCantidadKit > 0 Then btnAgregarProducto.Enabled = True : Exit Sub
        End If
        ' Reached only when neither condition held, because each enabling branch leaves the method
        ' through Exit Sub.
        btnAgregarProducto.Enabled = False
    End Sub
#End Region
#End Region


End Class
