Imports clsAVI7N
Partial Public Class ucArmaKits
    Inherits System.Windows.Forms.UserControl


    ''' <summary>
    ''' Empty text fields stay Nothing, non-numeric fields become 0, and combos with no selection
    ''' become DBNull.Value so they can be stored as database nulls.
    ''' </summary>
    Private Sub MoverValoresAPropiedadesDeSalida()
        'Fecha: 3/Feb/2022
        'Obtener los valores de los campos de texto y combos para validar que estén completos y asignar los valores a las 
        'propiedades de salida de valores una vez capturados, validados y corregidos
        Dim NPv_Producto As String = Nothing
        Dim NPv_CantidadTextoAConvertir As Decimal = 0.0
        Dim NPv_Descripcion As String = Nothing
        Dim NPv_ClaveSAT As String = Nothing
        Dim NPv_CodigoAlterno As String = Nothing
        Dim NPv_Presentacion = Nothing
        Dim NPv_ContenidoTextoAConvertir As Decimal = 0.0
        Dim NPv_ClaveMedida = Nothing
        Dim NPv_Unidad = Nothing
        Dim NPv_Marca = Nothing
        Dim NPv_Departamento = Nothing
        Dim NPv_Familia = Nothing
        Dim NPv_Modelo = Nothing
        Dim NPv_Color = Nothing
        Dim NPv_Talla = Nothing
        Dim NPv_CostoAConvertir As Decimal = 0.0
        Dim NPv_CostoMNAConvertir As Decimal = 0.0
        Dim NPv_DescuentoAConvertir As Decimal = 0.0

        If Me.tbProducto.Text.Trim.Length > 0 Then
            NPv_Producto = Me.tbProducto.Text.Trim
        End If
        If IsNumeric(Me.tbCantidad.Text) Then
            NPv_CantidadTextoAConvertir = CDec(Me.tbCantidad.Text)
        End If
        If Me.tbDescripcion.Text.Trim().Length > 0 Then
            NPv_Descripcion = Me.tbDescripcion.Text.Trim
        End If
        If Me.tbClaveSAT.Text.Trim().Length > 0 Then
            NPv_ClaveSAT = Me.tbClaveSAT.Text.Trim
        End If
        If Me.tbCodigoAlterno.Text.Trim().Length > 0 Then
            NPv_CodigoAlterno = Me.tbCodigoAlterno.Text.Trim
        End If
        If Me.cmbPresentacion.SelectedIndex >= 0 Then
            NPv_Presentacion = Me.cmbPresentacion.SelectedValue
        Else
            NPv_Presentacion = DBNull.Value
        End If
        If IsNumeric(Me.tbContenido.Text) Then
            NPv_ContenidoTextoAConvertir = CDec(Me.tbContenido.Text)
        End If
        If Me.cmbUnidadDeMedida.SelectedIndex >= 0 Then
            NPv_ClaveMedida = Me.cmbUnidadDeMedida.SelectedValue
        Else
            NPv_ClaveMedida = DBNull.Value
        End If
        ' The unit keeps the displayed text, while the measure key keeps SelectedValue from the
        ' same combo.
        If Me.cmbUnidadDeMedida.SelectedIndex >= 0 Then
            NPv_Unidad = Me.cmbUnidadDeMedida.Text
        Else
            NPv_Unidad = DBNull.Value
        End If
        If Me.cmbMarca.SelectedIndex >= 0 Then
            NPv_Marca = Me.cmbMarca.SelectedValue
        Else
            NPv_Marca = DBNull.Value
        End If
        If Me.cmbDepartamento.SelectedIndex >= 0 Then
            NPv_Departamento = Me.cmbDepartamento.SelectedValue
        Else
            NPv_Departamento = DBNull.Value
        End If
        If Me.cmbFamilia.SelectedIndex >= 0 Then
            NPv_Familia = Me.cmbFamilia.SelectedValue
        Else
            NPv_Familia = DBNull.Value
        End If

        If Len(Me.tbModelo.Text.Trim) >= 0 Then
            NPv_Modelo = Me.tbModelo.Text.Trim
        Else

            NPv_Modelo = DBNull.Value
        End If
        If Me.cmbColor.SelectedIndex >= 0 Then
            NPv_Color = Me.cmbColor.SelectedValue
        Else
            NPv_Color = DBNull.Value
        End If
        If Me.cmbTalla.SelectedIndex >= 0 Then
            NPv_Talla = Me.cmbTalla.SelectedValue
        Else
            NPv_Talla = DBNull.Value
        End If
        If IsNumeric(Me.tbCosto.Text) Then
            NPv_CostoAConvertir = CDec(Me.tbCosto.Text)
        End If
        If IsNumeric(Me.tbCostoMN.Text) Then
            NPv_CostoMNAConvertir = CDec(Me.tbCostoMN.Text)
        End If

        pCantidad = NPv_CantidadTextoAConvertir
        pProducto = NPv_Producto
        pDescripcion = NPv_Descripcion
        pPresentacion = NPv_Presentacion
        pContenido = NPv_ContenidoTextoAConvertir
        pClaveMedida = NPv_ClaveMedida
        pUnidad = NPv_Unidad
        pPrecioUnitario = NPv_CostoAConvertir
        pPrecioUnitarioMN = NPv_CostoMNAConvertir
        pDescuentoUnitario = NPv_DescuentoAConvertir
        pClaveSAT = NPv_ClaveSAT

        ' The retained and transferred tax arrays come from the price capture control, not from
        ' this form's fields.
        pImpRet = Me.UcCapturarPrecios1.ArrImpRet
        pImpTra = Me.UcCapturarPrecios1.ArrImpTra
    End Sub

    Private Sub SumarizarValoresProductosKit()
        'Fecha: 16/Mar/2022
        'Realizar la suma de los productos que quedarán diferenciados en este nuevo Kit
        Dim NPv_ArrCapturados(6, Me.dgvProductos.Rows.Count - 1)
        Dim NPv_CapturarSP As Boolean = False
        Dim NPv_Cantidad As Decimal = 0
        Dim NPv_CantidadTotal As Decimal = 0
        Dim NPv_Costo As Decimal = 0
        Dim NPv_CostoPartida As Decimal = 0
        Dim NPv_CostoPartidaMN As Decimal = 0
        Dim NPv_CostoTotal As Decimal = 0
        Dim NPv_CostoTotalMN As Decimal = 0

        NPv_CapturarSP = Me.chbRequiereSP.Checked
        For Each NPv_Fila As DataGridViewRow In Me.dgvProductos.Rows
            ' Columns 4, 5 and 6 must hold the quantity, the foreign cost and the local cost. CDec
            ' raises an exception on a DBNull or non-numeric cell.
            NPv_Cantidad = CDec(NPv_Fila.Cells(4).Value)
            NPv_Costo = CDec(NPv_Fila.Cells(5).Value)
            Dim NPv_CostoMN As Decimal = CDec(NPv_Fila.Cells(6).Value)
            NPv_CostoPartida = (NPv_Costo * NPv_Cantidad)
            NPv_CostoPartidaMN = (NPv_CostoMN * NPv_Cantidad)

            NPv_CantidadTotal += NPv_Cantidad
            NPv_CostoTotal += NPv_CostoPartida
            NPv_CostoTotalMN += NPv_CostoPartidaMN
            ' Row 0 keeps the grid index, and rows 4 to 6 start at zero and are filled only when
            ' spreading by share.
            NPv_ArrCapturados(0, NPv_Fila.Index) = NPv_Fila.Index
            NPv_ArrCapturados(1, NPv_Fila.Index) = NPv_Cantidad
            NPv_ArrCapturados(2, NPv_Fila.Index) = NPv_CostoPartida
            NPv_ArrCapturados(3, NPv_Fila.Index) = NPv_CostoPartidaMN
            NPv_ArrCapturados(4, NPv_Fila.Index) = 0
            NPv_ArrCapturados(5, NPv_Fila.Index) = 0
            NPv_ArrCapturados(6, NPv_Fila.Index) = 0
        Next

        'Escribir los totales capturados elsubproducto y en la cantidad piezas y valores
        Me.tbCantidadSP.Text = Format(Me.dgvProductos.Rows.Count, "###,###,###,##0")
        Me.tbTotalArticulos.Text = Format(NPv_CantidadTotal, "###,###,###,##0.###")

        ' With no grid rows, both loops run zero times and both totals stay at zero.
        If NPv_CapturarSP Then
            'Calcular el porcentaje de participación del componente en el kit y el costo total
            For n = 0 To NPv_ArrCapturados.GetLength(1) - 1
                ' When the foreign-currency total is zero, the share is left at zero.
                NPv_ArrCapturados(4, n) = If(NPv_CostoTotal = 0, 0D, (NPv_ArrCapturados(2, n) * 100) / NPv_CostoTotal)
                ' Each part is weighted by its share of the total. For parts of 30 and 70 with a
                ' total of 100, the shares are 30 and 70, the weighted costs are 30 and 70, and the
                ' spread total stays 100.
                NPv_ArrCapturados(5, n) = (NPv_ArrCapturados(4, n) * NPv_CostoTotal) / 100

                ' Row 4 is overwritten with the local-currency share, so after the loop it holds
                ' only that share. A zero local-currency total leaves the share at zero too.
                NPv_ArrCapturados(4, n) = If(NPv_CostoTotalMN = 0, 0D, (NPv_ArrCapturados(3, n) * 100) / NPv_CostoTotalMN)
                NPv_ArrCapturados(6, n) = (NPv_ArrCapturados(4, n) * NPv_CostoTotalMN) / 100
            Next
            'Totalizar el costo con la lista de participación 
            NPv_CostoTotal = 0
            NPv_CostoTotalMN = 0
            For m = 0 To NPv_ArrCapturados.GetLength(1) - 1
                NPv_CostoTotal += NPv_ArrCapturados(5, m)
                NPv_CostoTotalMN += NPv_ArrCapturados(6, m)
            Next

            'Escribir los totales capturados en el producto como los valores iniciales en cero
            Me.tbCosto.Text = Format(0, "###,###,###,##0.00####")
            Me.tbCostoMN.Text = Format(0, "###,###,###,##0.00####")
            Me.tbTotalCosto.Text = Format(NPv_CostoTotal, "###,###,###,##0.00####")
            Me.tbTotalCostoMN.Text = Format(NPv_CostoTotalMN, "###,###,###,##0.00####")

            'Escribir los totales pasados por la lista de participación en la pantalla de productos que conforman el kit
            Me.tbCosto.Text = Format(NPv_CostoTotal, "###,###,###,##0.00####")
            Me.tbCostoMN.Text = Format(NPv_CostoTotalMN, "###,###,###,##0.00####")
            Me.tbCostoTotal.Text = Format(NPv_CostoTotal, "###,###,###,##0.00####")
            Me.tbCostoTotalMN.Text = Format(NPv_CostoTotalMN, "###,###,###,##0.00####")

        Else
            'Escribir los totales capturados en el producto como los valores de la suma de costos
            Me.tbCosto.Text = Format(NPv_CostoPartida, "###,###,###,##0.00####")
            Me.tbCostoMN.Text = Format(NPv_CostoPartidaMN, "###,###,###,##0.00####")
            Me.tbTotalCosto.Text = Format(NPv_CostoTotal, "###,###,###,##0.00####")
            Me.tbTotalCostoMN.Text = Format(NPv_CostoTotalMN, "###,###,###,##0.00####")

            'Escribir los totales pasados por la lista de participación en la pantalla de productos que conforman el kit como los valores de la suma de costos pasados
            Me.tbCosto.Text = Format(NPv_CostoTotal, "###,###,###,##0.00####")
            Me.tbCostoMN.Text = Format(NPv_CostoTotalMN, "###,###,###,##0.00####")
            Me.tbCostoTotal.Text = Format(NPv_CostoTotal, "###,###,###,##0.00####")
            Me.tbCostoTotalMN.Text = Format(NPv_CostoTotalMN, "###,###,###,##0.00####")

        End If
    End Sub

    ''' <summary>
    ''' All four arguments are ByRef outputs. PV marks the replacement as pending, PC receives the
    ''' approved name, PS is the replacement code and DPS is its description.
    ''' </summary>
    Private Sub ValidarProductoSimilar(ByRef PV As Boolean, ByRef PC As String, ByRef PS As String, ByRef DPS As String)
        'Fecha: 20/Ene/2022
        'Verificar si el producto y el código son iguales para considerar que se aprobó el cambio. 
        'Si se cambiaron los valores buscar el nombre del producto en la base de datos si el código está activo
        'En caso de se encuentre un nombre del producto crear un mensaje de al termiar la pantalla de producto
        ',informando que se aprobó el producto similar se asignó a los campos para reemplazar el producto
        Dim NPv_Des_ProdSimi As String = ""

        ' While pending, PC is cleared. It is filled only when PS names a product whose name
        ' lookup returns text, and then PV becomes False.
        If PV Then
            PC = Nothing
            ' PS must not be Nothing. When PS is blank, PC stays Nothing and DPS keeps its old
            ' value.
            If PS.Trim.Length > 0 Then
                'Pasar el producto similar buscado a sus datos originales
                NPv_Des_ProdSimi = ObtenerNombreDelProducto(PS.Trim)
                If NPv_Des_ProdSimi.Trim.Length > 0 Then
                    'Se encontró el producto similar
                    DPS = NPv_Des_ProdSimi
                    PC = NPv_Des_ProdSimi
                    PV = False
                    Exit Sub
                Else
                    DPS = ""
                End If
            End If
        Else
            ' PC must not be Nothing here. Once a name lookup succeeds, PC holds a product name,
            ' and this line compares it with the code in PS.
            If PC.Trim = PS.Trim Then
                'Todo está bien
                Exit Sub
            Else
                ' A mismatch marks the replacement as pending again before the lookup is retried.
                PC = Nothing
                PV = True
                If PS.Trim.Length > 0 Then
                    'Pasar el producto similar buscado a sus datos originales
                    NPv_Des_ProdSimi = ObtenerNombreDelProducto(PS.Trim)
                    If NPv_Des_ProdSimi.Trim.Length > 0 Then
                        'Se encontró el producto similar
                        DPS = NPv_Des_ProdSimi
                        PC = NPv_Des_ProdSimi
                        PV = False
                        Exit Sub
                    Else
                        DPS = ""
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' With the replacement flag checked, only a kit product name is needed. Without it, the kit
    ''' quantity must also be above zero.
    ''' </summary>
    Private Sub VerificaHabilitarBotonAgregarProducto()
        'Fecha: 16/Mar/2022
        'Habilita o deshabilita el botón Agregar según la cantidad mínima requerida 
        '- Si el producto no lleva SP. debe tener un número mayor a cero
        '- Si el producto lleva SP. debe tener un SP nombrado

        'Declarar variables
        Dim NPv_CantidadKit As Decimal = 0
        ' A non-numeric or empty kit quantity counts as zero, which keeps the button disabled when
        ' no replacement is required.
        If IsNumeric(Me.tbCantidadKit.Text) Then
            NPv_CantidadKit = CDec(Me.tbCantidadKit.Text)
        End If
        If Me.chbRequiereSP.Checked Then
            If Me.tbProductoKit.Text.Trim.Length > 0 Then
                Me.btnAgregarProducto.Enabled = True
            Else
                Me.btnAgregarProducto.Enabled = False
            End If
        Else
            ' And evaluates both sides. Both are plain reads, so the order has no side effects.
            If Me.tbProductoKit.Text.Trim.Length > 0 And
                NPv_CantidadKit > 0 Then
                Me.btnAgregarProducto.Enabled = True
            Else
                Me.btnAgregarProducto.Enabled = False
            End If
        End If
    End Sub

    Public Delegate Sub CerrarElControlEventHandler()

End Class
