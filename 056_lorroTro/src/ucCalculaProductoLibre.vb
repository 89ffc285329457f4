Public Class ucCalculaProductoLibre

    ''' <summary>
    ''' Raised only from BotonAceptarClick, after btnAceptar_Click has checked that at least one
    ''' transfer tax is ticked and that any zero total was confirmed. The owner reads the calculated
    ''' properties when it handles this event.
    ''' </summary>
    Public Event CerrarElControl()


    ''' <summary>
    ''' Server and database names are passed with a tax-type letter to
    ''' oMantImpuestos.ConsultaDatosImpuestos. Both must be set before InicializarElControl runs,
    ''' because that is when the tax grids are loaded.
    ''' </summary>
    Private pServidor As String = ""
    Property Servidor() As String
        Get
            Return pServidor
        End Get
        Set(ByVal Value As String)
            pServidor = Value
        End Set
    End Property

    Private pBaseDeDatos As String = ""
    Property BaseDeDatos() As String
        Get
            Return pBaseDeDatos
        End Get

        Set(ByVal Value As String)
            pBaseDeDatos = Value
        End Set
    End Property


    ''' <summary>
    ''' Shown in the read-only tbProducto by MoverValoresAPantalla; nothing in this class changes
    ''' it.
    ''' </summary>
    Private pProducto As String = ""
    Property Producto() As String
        Get
            Return pProducto
        End Get
        Set(ByVal Value As String)
            pProducto = Value
        End Set
    End Property


    ''' <summary>
    ''' Shown trimmed when the control is initialised. btnAceptar_Click replaces it with the trimmed
    ''' text of tbDescripcion just before raising CerrarElControl.
    ''' </summary>
    Private pDescripcion As String = ""
    Property Descripcion() As String
        Get
            Return pDescripcion
        End Get
        Set(ByVal Value As String)
            pDescripcion = Value
        End Set
    End Property


    ''' <summary>
    ''' Shown with three decimals at initialisation. Every recalculation overwrites it with the
    ''' quantity read from tbCantidad, rounded to six decimals.
    ''' </summary>
    Private pCantidad As Decimal = 0.0
    Property Cantidad() As Decimal
        Get
            Return pCantidad
        End Get

        Set(ByVal Value As Decimal)
            pCantidad = Value
        End Set
    End Property


    ''' <summary>
    ''' Not shown at initialisation, because the price box always starts at zero. After a
    ''' recalculation with a ticked retention, it holds unit price plus unit transfer tax minus unit
    ''' retention, not the typed price.
    ''' </summary>
    Private pPrecioPorUnidad As Decimal = 0
    Property PrecioPorUnidad() As Decimal
        Get
            Return pPrecioPorUnidad
        End Get

        Set(ByVal Value As Decimal)
            pPrecioPorUnidad = Value
        End Set
    End Property


    ''' <summary>
    ''' Per-unit retained and transferred tax amounts, filled by CalculaPrecioPorUnidad through
    ''' CalculaPrecioDelProducto.
    ''' </summary>
    Private pImpRetPU As Decimal = 0
    Property ImpRetPU() As Decimal
        Get
            Return pImpRetPU
        End Get

        Set(ByVal Value As Decimal)
            pImpRetPU = Value
        End Set
    End Property


    Private pImpTraPU As Decimal = 0
    Property ImpTraPU() As Decimal
        Get
            Return pImpTraPU
        End Get
        Set(ByVal Value As Decimal)
            pImpTraPU = Value
        End Set
    End Property

    ''' <summary>
    ''' Unit price without transfer tax. It equals the typed price unless the tax is extracted from
    ''' the price because no retention is ticked.
    ''' </summary>
    Private pPrecioPorUnidadSI As Decimal = 0
    Property PrecioPorUnidadSI() As Decimal
        Get
            Return pPrecioPorUnidadSI
        End Get
        Set(ByVal Value As Decimal)
            pPrecioPorUnidadSI = Value
        End Set
    End Property


    ''' <summary>
    ''' The value shown in tbSubTotal.
    ''' </summary>
    Private pTotalGlobalSI As Decimal = 0
    Property TotalGlobalSI() As Decimal
        Get
            Return pTotalGlobalSI
        End Get
        Set(ByVal Value As Decimal)
            pTotalGlobalSI = Value
        End Set
    End Property


    ''' <summary>
    ''' The value shown in tbTotal. Without a ticked retention this is price times quantity. With
    ''' one, it is that amount plus transfer tax minus retention.
    ''' </summary>
    Private pTotalGlobal As Decimal = 0
    Property TotalGlobal() As Decimal
        Get
            Return pTotalGlobal
        End Get
        Set(ByVal Value As Decimal)
            pTotalGlobal = Value
        End Set
    End Property


    ''' <summary>
    ''' Every recalculation sets this to zero, and ImporteDescontado too.
    ''' </summary>
    Private pDescuento As Decimal = 0
    Property Descuento() As Decimal
        Get
            Return pDescuento
        End Get

        Set(ByVal Value As Decimal)
            pDescuento = Value
        End Set
    End Property


    Private pImporteDescontado As Decimal = 0
    Property ImporteDescontado() As Decimal
        Get
            Return pImporteDescontado
        End Get

        Set(ByVal Value As Decimal)
            pImporteDescontado = Value
        End Set
    End Property

    ''' <summary>
    ''' Totals shown in tbTotalImpRet and tbTotalImpTra respectively.
    ''' </summary>
    Private pImpRetG As Decimal = 0
    Property ImpRetG() As Decimal
        Get
            Return pImpRetG
        End Get

        Set(ByVal Value As Decimal)
            pImpRetG = Value
        End Set
    End Property


    Private pImpTraG As Decimal = 0
    Property ImpTraG() As Decimal
        Get
            Return pImpTraG
        End Get
        Set(ByVal Value As Decimal)
            pImpTraG = Value
        End Set
    End Property

    ''' <summary>
    ''' Two-dimensional detail of retained taxes: the first index 0..4 is the field, the second is
    ''' the grid row. Field 0 is the row's Descripcion cell (empty when unticked), 1 is the rate, 2
    ''' is the amount, 3 is the Impuesto cell and 4 is the Porcentaje cell as an integer.
    ''' </summary>
    Private pDetImpRet As Object(,)
    Property DetImpRet() As Object(,)
        Get
            Return pDetImpRet
        End Get
        Set(ByVal Value As Object(,))
            pDetImpRet = Value
        End Set
    End Property

    ''' <summary>
    ''' Same layout as DetImpRet, built from the transfer-tax grid.
    ''' </summary>
    Private pDetImpTra As Object(,)
    Property DetImpTra() As Object(,)
        Get
            Return pDetImpTra
        End Get
        Set(ByVal Value As Object(,))
            pDetImpTra = Value
        End Set
    End Property


    Private pPrecioDeVentaMI As Decimal = 0
    ''' <summary>
    ''' CalculaPrecioDelProducto resets its working copy to zero before each calculation, so after
    ''' any recalculation this property reads back zero.
    ''' </summary>
    Private pAportacionExcenta As Decimal = 0
    Private pValorEnPuntos As Decimal = 0
    Property AportacionExcenta() As Decimal
        Get
            AportacionExcenta = pAportacionExcenta
        End Get

        Set(ByVal Value As Decimal)
            pAportacionExcenta = Value
        End Set
    End Property

    ''' <summary>
    ''' CalculaPrecioPorProducto assigns zero to this property on every run.
    ''' </summary>
    Property ValorEnPuntos() As Decimal
        Get
            ValorEnPuntos = pValorEnPuntos
        End Get
        Set(ByVal Value As Decimal)
            pValorEnPuntos = Value
        End Set
    End Property

    ''***********************
    Dim wCantidad As Object = 0
    ''' <summary>
    ''' Object-typed working copies passed ByRef into CalculaPrecioPorProducto. wCantidad and
    ''' wPrecioPorUnidad are not reset between calls, so a non-numeric box keeps the last numeric
    ''' value it held.
    ''' </summary>
    Dim wPrecioPorUnidad As Object = 0
    Dim wImpRetPU As Object = 0
    Dim wImpTraPU As Object = 0
    Dim wPrecioPorUnidadSI As Object = 0
    Dim wTotalGlobalSI As Object = 0
    Dim wTotalGlobal As Object = 0
    Dim wDescuento As Object = 0
    Dim wImporteDescontado As Object = 0
    Dim wImpuestosRetenidos As Object = 0
    Dim wImpuestosTrasladados As Object = 0
    Dim wDetImpRet As Object(,) = Nothing
    Dim wDetImpTra As Object(,) = Nothing
    Dim wAportacionExcenta As Object = 0

    ''' <summary>
    ''' Column indexes of dgvImpuestosR in the order the designer adds them. Index 6 is the
    ''' ValorMaximo column, headed "%", and it is read as the tax rate.
    ''' </summary>
    Const ir_Impuesto As Integer = 0
    Const ir_Porcentaje As Integer = 1
    Const ir_IncluirImpuesto As Integer = 2
    Const ir_Descripcion As Integer = 3
    Const ir_RangoOFijo As Integer = 4
    Const ir_ValorMinimo As Integer = 5
    Const ir_ValorMaximo As Integer = 6
    Const ir_Factor As Integer = 7
    Const ir_LocalOFederal As Integer = 8
    Const ir_Columnas As Integer = 9

    ''' <summary>
    ''' Same column order for dgvImpuestosT.
    ''' </summary>
    Const it_Impuesto As Integer = 0
    Const it_Porcentaje As Integer = 1
    Const it_IncluirImpuesto As Integer = 2
    Const it_Descripcion As Integer = 3
    Const it_RangoOFijo As Integer = 4
    Const it_ValorMinimo As Integer = 5
    Const it_ValorMaximo As Integer = 6
    Const it_Factor As Integer = 7
    Const it_LocalOFederal As Integer = 8
    Const it_Columnas As Integer = 9

    ''' <summary>
    ''' Selector values for CalculaPrecioDelProducto. Only gp_Cantidad, gp_PrecioUnitario and
    ''' gp_ImpTrasladados lead to a calculation.
    ''' </summary>
    Const gp_Cantidad As Integer = 0
    Const gp_PrecioUnitario As Integer = 1
    Const gp_SubTotal As Integer = 2
    Const gp_ImpTrasladados As Integer = 3
    Const gp_ImporteExcento As Integer = 4
    Const gp_Total As Integer = 5
    Const gp_Campos As Integer = 6

    ''' <summary>
    ''' A checkbox click only marks the cell dirty. Committing at once makes the cell Value reflect
    ''' the tick before the totals are recomputed; without the commit the change would be seen only
    ''' after the cell leaves edit mode. Mono's grid neither marks a clicked check cell dirty nor
    ''' raises this event: its click comes through CellContentClick, with the tick still only in the
    ''' edited value (where .NET has already committed it, so nothing runs twice).
    ''' </summary>
    Private Sub dgvImpuestosT_CurrentCellDirtyStateChanged(
    sender As Object,
    e As System.EventArgs) _
    Handles dgvImpuestosT.CurrentCellDirtyStateChanged, dgvImpuestosT.CellContentClick
        If dgvImpuestosT.IsCurrentCellDirty OrElse dgvImpuestosT.CurrentCell.EditedFormattedValue <> dgvImpuestosT.CurrentCell.Value Then
            dgvImpuestosT.CommitEdit(DataGridViewDataErrorContexts.Commit)
            CalculaPrecioDelProducto(gp_Cantidad)
        End If
    End Sub

    ''' <summary>
    ''' Same immediate commit and recalculation for the retention grid.
    ''' </summary>
    Private Sub dgvImpuestosR_CurrentCellDirtyStateChanged(
    sender As Object,
    e As System.EventArgs) _
    Handles dgvImpuestosR.CurrentCellDirtyStateChanged, dgvImpuestosR.CellContentClick
        If dgvImpuestosR.IsCurrentCellDirty OrElse dgvImpuestosR.CurrentCell.EditedFormattedValue <> dgvImpuestosR.CurrentCell.Value Then
            dgvImpuestosR.CommitEdit(DataGridViewDataErrorContexts.Commit)
            CalculaPrecioDelProducto(gp_Cantidad)
        End If
    End Sub

    ''' <summary>
    ''' Entry point the owner calls after setting Servidor, BaseDeDatos, Producto, Descripcion and
    ''' Cantidad.
    ''' </summary>
    Sub InicializarElControl()

        ' The field index is the fixed first dimension, so a later ReDim Preserve can grow the row
        ' dimension. This leaves a single empty entry until the first recalculation.
        ReDim pDetImpTra(4, 0)
        pDetImpTra(0, 0) = ""
        pDetImpTra(1, 0) = 0
        pDetImpTra(2, 0) = 0
        pDetImpTra(3, 0) = ""
        pDetImpTra(4, 0) = 0

        ReDim pDetImpRet(4, 0)
        pDetImpRet(0, 0) = ""
        pDetImpRet(1, 0) = 0
        pDetImpRet(2, 0) = 0
        pDetImpRet(3, 0) = ""
        pDetImpRet(4, 0) = 0

        ' Screen values are reset before the grids are reloaded. Every tax therefore starts
        ' unticked, with all totals at zero.
        MoverValoresAPantalla()
        ActualizaInformacionDeImpuestos()
    End Sub

    ''' <summary>
    ''' Copies the input properties to the boxes and zeroes every monetary box. For example, a
    ''' Cantidad of 1234.5 shows as "1,234.500", and each money box shows "0.00".
    ''' </summary>
    Private Sub MoverValoresAPantalla()
        tbProducto.Text = pProducto
        tbDescripcion.Text = pDescripcion.Trim
        tbCantidad.Text = Format(pCantidad, "###,###,###,##0.000")
        tbPrecioUnitario.Text = Format(0, "###,###,###,##0.00##")
        tbSubTotal.Text = Format(0, "###,###,###,##0.00##")
        tbTotalImpTra.Text = Format(0, "###,###,###,##0.00##")
        tbTotalImpRet.Text = Format(0, "###,###,###,##0.00##")
        tbTotal.Text = Format(0, "###,###,###,##0.00##")
    End Sub


    ''' <summary>
    ''' Reloads both grids from the database: "R" rows go to the retention grid and "T" rows to the
    ''' transfer grid. A type with no rows gets one blank, unticked placeholder row, and its grid is
    ''' disabled so the row cannot be ticked.
    ''' </summary>
    Private Sub ActualizaInformacionDeImpuestos()
        Dim rsData As OleDb.OleDbDataReader = Nothing

        dgvImpuestosR.Rows.Clear()
        rsData = oMantImpuestos.ConsultaDatosImpuestos(pBaseDeDatos, pServidor, "R")
        If rsData.HasRows Then
            LlenarDGVImpRet(rsData)
        Else
            ' The placeholder keeps "0" in the rate column so that the CDec conversion in
            ' CalculaPrecioPorProducto has a number to read.
            With dgvImpuestosR
                .Rows.Add(New String(9) {})
                .Item(ir_Impuesto, 0).Value = ""
                .Item(ir_Porcentaje, 0).Value = "0"
                .Item(ir_IncluirImpuesto, 0).Value = False
                .Item(ir_Descripcion, 0).Value = ""
                .Item(ir_RangoOFijo, 0).Value = ""
                .Item(ir_ValorMinimo, 0).Value = "0"
                .Item(ir_ValorMaximo, 0).Value = "0"
                .Item(ir_Factor, 0).Value = ""
                .Item(ir_LocalOFederal, 0).Value = ""
            End With
            tbTotImpRet.Text = Format(0, "###,###,###,##0.00##")
            rsData.Close()
            dgvImpuestosR.Enabled = False
        End If

        dgvImpuestosT.Rows.Clear()
        ' The same reader variable is reused for the transfer query; LlenarDGVImpRet has already
        ' closed the first reader when rows existed.
        rsData = oMantImpuestos.ConsultaDatosImpuestos(pBaseDeDatos, pServidor, "T")
        If rsData.HasRows Then
            LlenarDGVImpTra(rsData)
        Else
            With dgvImpuestosT
                .Rows.Add(New String(9) {})
                .Item(it_Impuesto, 0).Value = ""
                .Item(it_Porcentaje, 0).Value = "0"
                .Item(it_IncluirImpuesto, 0).Value = False
                .Item(it_Descripcion, 0).Value = ""
                .Item(it_RangoOFijo, 0).Value = ""
                .Item(it_ValorMinimo, 0).Value = "0"
                .Item(it_ValorMaximo, 0).Value = "0"
                .Item(it_Factor, 0).Value = ""
                .Item(it_LocalOFederal, 0).Value = ""
            End With
            ' With no transfer taxes the grid is disabled, so btnAceptar_Click finds no ticked row
            ' and will not accept.
            tbTotImpTra.Text = Format(0, "###,###,###,##0.00##")
            rsData.Close()
            dgvImpuestosT.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Fills the retention grid from the reader, one row per record, with every tax unticked. The
    ''' grid is hidden and disabled while rows are added, so it is not redrawn or clicked part-way
    ''' through.
    ''' </summary>
    Private Sub LlenarDGVImpRet(ByVal rsData As OleDb.OleDbDataReader)

        Dim NoRow As Integer = 0

        dgvImpuestosR.Visible = False
        dgvImpuestosR.Rows.Clear()
        dgvImpuestosR.Enabled = False
        Do While rsData.Read
            With dgvImpuestosR
                ' The grid was cleared first, so the counter NoRow always equals the index of the
                ' row just added.
                .Rows.Add(New String(9) {})
                .Item(ir_Impuesto, NoRow).Value = rsData.Item("Impuesto").ToString.Trim
                .Item(ir_Porcentaje, NoRow).Value = rsData.Item("Porcentaje").ToString.Trim
                .Item(ir_IncluirImpuesto, NoRow).Value = False
                .Item(ir_Descripcion, NoRow).Value = rsData.Item("Descripcion").ToString.Trim
                .Item(ir_RangoOFijo, NoRow).Value = rsData.Item("RangoOFijo").ToString.Trim
                .Item(ir_ValorMinimo, NoRow).Value = rsData.Item("ValorMinimo").ToString.Trim
                .Item(ir_ValorMaximo, NoRow).Value = rsData.Item("ValorMaximo").ToString.Trim
                .Item(ir_Factor, NoRow).Value = rsData.Item("Factor").ToString.Trim
                .Item(ir_LocalOFederal, NoRow).Value = rsData.Item("LocalOFederal").ToString.Trim

            End With

            NoRow = NoRow + 1
        Loop
        ' The reader is closed here, once every record has been read.
        rsData.Close()
        dgvImpuestosR.Enabled = True
        dgvImpuestosR.Visible = True

    End Sub

    ''' <summary>
    ''' Mirror of LlenarDGVImpRet for the transfer grid, with the same hide, fill, close and show
    ''' order.
    ''' </summary>
    Private Sub LlenarDGVImpTra(ByVal rsData As OleDb.OleDbDataReader)

        Dim NoRow As Integer = 0
        dgvImpuestosT.Visible = False
        dgvImpuestosT.Rows.Clear()
        dgvImpuestosT.Enabled = False
        Do While rsData.Read

            With dgvImpuestosT
                .Rows.Add(New String(9) {})
                .Item(it_Impuesto, NoRow).Value = rsData.Item("Impuesto").ToString.Trim
                .Item(it_Porcentaje, NoRow).Value = rsData.Item("Porcentaje").ToString.Trim
                .Item(it_IncluirImpuesto, NoRow).Value = False
                .Item(it_Descripcion, NoRow).Value = rsData.Item("Descripcion").ToString.Trim
                .Item(it_RangoOFijo, NoRow).Value = rsData.Item("RangoOFijo").ToString.Trim
                .Item(it_ValorMinimo, NoRow).Value = rsData.Item("ValorMinimo").ToString.Trim
                .Item(it_ValorMaximo, NoRow).Value = rsData.Item("ValorMaximo").ToString.Trim
                .Item(it_Factor, NoRow).Value = rsData.Item("Factor").ToString.Trim
                .Item(it_LocalOFederal, NoRow).Value = rsData.Item("LocalOFederal").ToString.Trim
            End With

            NoRow = NoRow + 1
        Loop
        rsData.Close()
        dgvImpuestosT.Enabled = True
        dgvImpuestosT.Visible = True

    End Sub


    ''' <summary>
    ''' Recomputes everything from the two input boxes and the ticked grid rows. It shows the
    ''' results in the total boxes and then copies them into the backing fields that the public
    ''' properties return.
    ''' </summary>
    Private Sub CalculaPrecioDelProducto(ByVal iCampo As Integer)
        ' Outputs are cleared on each call, so a value from an earlier calculation cannot leak
        ' into this one.
        wImpRetPU = 0
        wImpTraPU = 0
        wPrecioPorUnidadSI = 0
        wTotalGlobalSI = 0
        wTotalGlobal = 0
        wDescuento = 0
        wImporteDescontado = 0
        wImpuestosRetenidos = 0
        wImpuestosTrasladados = 0
        ReDim wDetImpTra(4, 0)
        ReDim wDetImpRet(4, 0)
        wAportacionExcenta = 0

        ' The text, with its thousands separators, is passed on as a string and converted to
        ' Decimal inside CalculaPrecioPorProducto.
        If IsNumeric(tbCantidad.Text) Then
            wCantidad = tbCantidad.Text
        End If
        If IsNumeric(tbPrecioUnitario.Text) Then
            wPrecioPorUnidad = tbPrecioUnitario.Text
        End If

        ' Every handled selector runs the same calculation. Any other value skips it, and the
        ' zeroed outputs are then displayed and stored.
        Select Case iCampo
            Case gp_Cantidad
                CalculaPrecioPorProducto(wCantidad, wPrecioPorUnidad, wImpRetPU, wImpTraPU, wPrecioPorUnidadSI, wTotalGlobalSI, wTotalGlobal, wDescuento, wImporteDescontado, wImpuestosRetenidos, wImpuestosTrasladados, wDetImpRet, wDetImpTra, wAportacionExcenta)

            Case gp_PrecioUnitario
                CalculaPrecioPorProducto(wCantidad, wPrecioPorUnidad, wImpRetPU, wImpTraPU, wPrecioPorUnidadSI, wTotalGlobalSI, wTotalGlobal, wDescuento, wImporteDescontado, wImpuestosRetenidos, wImpuestosTrasladados, wDetImpRet, wDetImpTra, wAportacionExcenta)

            Case gp_ImpTrasladados
                CalculaPrecioPorProducto(wCantidad, wPrecioPorUnidad, wImpRetPU, wImpTraPU, wPrecioPorUnidadSI, wTotalGlobalSI, wTotalGlobal, wDescuento, wImporteDescontado, wImpuestosRetenidos, wImpuestosTrasladados, wDetImpRet, wDetImpTra, wAportacionExcenta)

        End Select

        ' Money formats show at least two and at most four decimals, so 0.123456 is shown as
        ' "0.1235". The stored properties keep six decimals.
        tbSubTotal.Text = Format(wTotalGlobalSI, "###,###,###,##0.00##")
        tbTotalImpTra.Text = Format(wImpuestosTrasladados, "###,###,###,##0.00##")
        tbTotalImpRet.Text = Format(wImpuestosRetenidos, "###,###,###,##0.00##")
        tbTotal.Text = Format(wTotalGlobal, "###,###,###,##0.00##")

        ' After the calculation the ByRef arguments hold Decimals, so these assignments store
        ' rounded numbers.
        pCantidad = wCantidad
        pPrecioPorUnidad = wPrecioPorUnidad
        pImpRetPU = wImpRetPU
        pImpTraPU = wImpTraPU
        pPrecioPorUnidadSI = wPrecioPorUnidadSI
        pTotalGlobalSI = wTotalGlobalSI
        pTotalGlobal = wTotalGlobal
        pDescuento = wDescuento
        pImporteDescontado = wImporteDescontado
        pImpRetG = wImpuestosRetenidos
        pImpTraG = wImpuestosTrasladados
        pDetImpRet = wDetImpRet
        pDetImpTra = wDetImpTra
        pAportacionExcenta = wAportacionExcenta


    End Sub


    ''' <summary>
    ''' Commits a pending transfer-grid edit, then recalculates only when both quantity and price
    ''' are numeric and strictly positive.
    ''' </summary>
    Private Sub dgvImpuestos_CurrentCellDirtyStateChanged(
    sender As Object,
    e As System.EventArgs)
        If dgvImpuestosT.IsCurrentCellDirty Then
            dgvImpuestosT.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
        If IsNumeric(tbCantidad.Text) And IsNumeric(tbPrecioUnitario.Text) Then
            ' The box texts are compared with 0.0 as numbers through late-bound conversion.
            If tbCantidad.Text > 0.0 And tbPrecioUnitario.Text > 0.0 Then
                CalculaPrecioDelProducto(gp_ImpTrasladados)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Validates before handing the result to the owner. At least one transfer tax must be ticked,
    ''' while retentions are optional. A total of zero needs explicit confirmation.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim iCuenta As Integer = 0
        Dim dPrecioVenta As Decimal = 0.0


        ' Rows are counted by their Incluir cell, which starts as False and becomes True when
        ' ticked.
        For I = 0 To dgvImpuestosT.RowCount - 1
            If dgvImpuestosT.Rows(I).Cells(it_IncluirImpuesto).Value = True Then
                iCuenta = iCuenta + 1
            End If
        Next
        If iCuenta = 0 Then
            MsgBox("Seleccione un impuesto para aplicar.", MsgBoxStyle.Information, "IMPUESTOS")
            Exit Sub
        Else
            ' A non-numeric total leaves dPrecioVenta at zero, which leads to the zero-value
            ' confirmation.
            If IsNumeric(tbTotal.Text) Then
                dPrecioVenta = tbTotal.Text
            End If
            If dPrecioVenta = 0 Then
                ' The No button is the default, so pressing Enter on this prompt cancels the
                ' acceptance.
                If MsgBox("El producto tiene valor cero (0). Es correcto?", _
                          MsgBoxStyle.Information + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "VALOR EN CERO") = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
        End If

        ' The description must be stored before the event is raised, so the owner reads the edited
        ' text.
        Descripcion = tbDescripcion.Text.Trim
        BotonAceptarClick()

    End Sub

    ''' <summary>
    ''' The price box keeps its own background and only selects its text. The description box is
    ''' painted yellow, and tbDescripcion_LostFocus paints it back to white.
    ''' </summary>
    Private Sub CamposDeTotales_GotFocus(ByVal sender As Object, _
                                         ByVal e As System.EventArgs) Handles tbPrecioUnitario.GotFocus, tbDescripcion.GotFocus
        If sender.name = "tbPrecioUnitario" Then
            tbPrecioUnitario.SelectAll()
        Else
            oProcGenerales.PintaFondoDelObjeto(sender, Color.Yellow, False)
            sender.selectall()
        End If
    End Sub


    ''' <summary>
    ''' Enter in the description moves focus to the quantity box; other keys are left alone.
    ''' </summary>
    Private Sub tbDescripcion_KeyPress(ByVal sender As Object, _
                     ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbDescripcion.KeyPress
        Dim TeclaPresionada As Short = Asc(UCase(e.KeyChar))
        If TeclaPresionada = 13 Then
            tbCantidad.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter moves focus onward according to the sender's name. Any other key goes through
    ''' oProcGenerales.SoloNumeros, and a zero result swallows the key.
    ''' </summary>
    Private Sub CamposDeTotales_KeyPress(ByVal sender As Object, _
                     ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbPrecioUnitario.KeyPress
        Dim KeyAscii As Short = Asc(UCase(e.KeyChar))
        If KeyAscii = 13 Then
            Select Case sender.name
                Case "tbCantidad"
                    tbPrecioUnitario.Focus()

                Case "tbPrecioUnitario"
                    btnAceptar.Focus()

            End Select
        Else
            KeyAscii = oProcGenerales.SoloNumeros(KeyAscii, True)
            If KeyAscii = 0 Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub tbDescripcion_LostFocus(ByVal sender As Object, _
                                    ByVal e As System.EventArgs) Handles tbDescripcion.LostFocus
        oProcGenerales.PintaFondoDelObjeto(sender, Color.White, False)
    End Sub

    ''' <summary>
    ''' Reformats the sender's text, maps its name to a selector and recalculates. Names that are
    ''' not listed keep the default selector zero, which is gp_Cantidad.
    ''' </summary>
    Private Sub CamposDeTotales_LostFocus(ByVal sender As Object, _
                                          ByVal e As System.EventArgs)
        Dim Campo As Short = 0
        If IsNumeric(sender.text) Then
            sender.text = Format(CDec(sender.text), "###,###,###,##0.00##")
        Else
            ' A non-numeric entry is replaced with this literal text, not with a formatted zero.
            sender.text = "$0.00"
        End If
        Select Case sender.name
            Case "tbCantidad"
                Campo = gp_Cantidad

            Case "tbTotalImpTra"
                Campo = gp_ImpTrasladados

            Case "tbImporteExcento"
                Campo = gp_ImporteExcento

        End Select
        CalculaPrecioDelProducto(Campo)
        oProcGenerales.PintaFondoDelObjeto(sender, Color.White, False)
    End Sub

    ''' <summary>
    ''' Normalises the price to two to six decimals, then recalculates. For example, "1234.5"
    ''' becomes "1,234.50", and text that is not a number becomes "0.00".
    ''' </summary>
    Private Sub tbPrecioUnitario_LostFocus(ByVal sender As Object, _
                                          ByVal e As System.EventArgs) Handles tbPrecioUnitario.LostFocus
        If IsNumeric(tbPrecioUnitario.Text) Then
            tbPrecioUnitario.Text = Format(CDec(tbPrecioUnitario.Text), "###,###,###,##0.00####")
        Else
            tbPrecioUnitario.Text = Format(0, "###,###,###,##0.00####")
        End If
        CalculaPrecioDelProducto(gp_PrecioUnitario)
    End Sub


    ''' <summary>
    ''' The event is raised here; the owner decides what closing the control means.
    ''' </summary>
    Private Sub BotonAceptarClick()
        RaiseEvent CerrarElControl()

    End Sub


    '*********************************************************************
    '*          PRECIO DE PRODUCTO LIBRE(DEL 2/DIC/13 AL 15/DEC/13       *
    '*            RESTA EL IMPUESTO A LA RETENCION, DE LO CPS            *
    '*                                                                   *
    '*********************************************************************
    Private Sub CalculaPrecioPorProducto(ByRef Cantidad As Object, _
                                         ByRef PrecioPorUnidad As Object, _
                                         ByRef ImpRetPU As Object, _
                                         ByRef ImpTraPU As Object, _
                                         ByRef PrecioPorUnidadSI As Object, _
                                         ByRef TotalGlobalSI As Object, _
                                         ByRef TotalGlobal As Object, _
                                         ByRef Descuento As Object, _
                                         ByRef ImporteDescontado As Object, _
                                         ByRef ImpuestosRetenidos As Object, _
                                         ByRef ImpuestosTrasladados As Object, _
                                         ByRef DetImpRet(,) As Object, _
                                         ByRef DetImpTra(,) As Object, _
                                         ByRef AportacionExcenta As Object)
        ' Computes subtotal, taxes and total from quantity, unit price and the ticked rows of both
        ' grids. Results are written back through the ByRef arguments, each rounded to six
        ' decimals.
        Dim wCantidad As Decimal = 0
        Dim wPrecioPorUnidad As Decimal = 0
        Dim wImpRetPU As Decimal = 0
        Dim wImpTraPU As Decimal = 0
        Dim wPrecioPorUnidadSI As Decimal = 0
        Dim wTotalGlobalSI As Decimal = 0
        Dim wTotalGlobal As Decimal = 0
        Dim wImpuestosRetenidos As Decimal = 0
        Dim wImpuestosTrasladados As Decimal = 0
        Dim wDetImpRet(,) As Object = Nothing
        Dim wDetImpTra(,) As Object = Nothing
        Dim wAportacionExcenta As Decimal = 0

        Dim wImpuesto As String = ""
        Dim wPorcentaje As Decimal = 0
        Dim wIncluirImpuesto As String = ""
        Dim wTotImp As Integer = 0
        ' The field index is first so that ReDim Preserve can extend the row dimension inside the
        ' loops.
        ReDim wDetImpRet(4, 0)
        ReDim wDetImpTra(4, 0)

        Dim I As Integer

        Dim wSustituyeLaRetencion As String = ""


        ' *** SE CALCULA EL SUBTOTAL DEL PRODUCTO*************************
        If IsNumeric(PrecioPorUnidad) Then wPrecioPorUnidad = PrecioPorUnidad
        If IsNumeric(Cantidad) Then wCantidad = Cantidad
        ' Gross amount: for example, a price of 116 and a quantity of 2 give 232.
        wTotalGlobal = Math.Round(wPrecioPorUnidad * wCantidad, 6)

        '****************************************** REVISA EL IMPUESTO 
        'DE CEDULAS DE PROFESIONALES PUESTO EN LAS RETENCIONES*******
        If dgvImpuestosR.Rows.Count > 0 Then
            ' The first ticked retention row decides the mode through its Descripcion cell. A
            ' non-empty value makes transfer taxes be added on top of the price instead of
            ' extracted from it, and changes the final price and total formulas.
            For I = 0 To dgvImpuestosR.Rows.Count - 1
                If dgvImpuestosR.Rows(I).Cells(2).Value = True Then
                    wSustituyeLaRetencion = dgvImpuestosR.Rows(I).Cells(3).Value
                    Exit For
                End If
            Next
        End If

        Dim wInfoImpuestosLibres As Integer = 0
        '****************** SE CALCULAN LOS IMPUESTOS TRASLADADOS *********************************
        If dgvImpuestosT.Rows.Count > 0 Then
            ' Every row of the transfer grid gets a detail entry, whether ticked or not.
            For I = 0 To dgvImpuestosT.Rows.Count - 1
                ReDim Preserve wDetImpTra(4, I)
                wImpuesto = dgvImpuestosT.Rows(I).Cells(3).Value
                ' Literal cell indexes follow the designer order: 3 is Descripcion, 6 is the "%"
                ' rate, 0 is Impuesto and 1 is Porcentaje. CInt needs a number in Porcentaje.
                wPorcentaje = CDec(dgvImpuestosT.Rows(I).Cells(6).Value)
                wIncluirImpuesto = dgvImpuestosT.Rows(I).Cells(0).Value
                wTotImp = CInt(dgvImpuestosT.Rows(I).Cells(1).Value)
                '****************************************************
                If dgvImpuestosT.Rows(I).Cells(2).Value = True Then 'Si esta marcado el incluir impuesto
                    wInfoImpuestosLibres = wInfoImpuestosLibres + 1
                    If "T" = "T" Then
                        ''Si la taza esta incluida en el pecio entonces
                        'se resta la taza del precio.
                        If wSustituyeLaRetencion.Trim > "" Then
                            ' Tax added on top of the price. With 232 at 16%, the tax is 37.12 and
                            ' the unit tax is 18.56, while the subtotal stays 232. With several
                            ' ticked rows, the last one overwrites the amount.
                            wTotalGlobalSI = wTotalGlobal
                            wImpuestosTrasladados = Math.Round(wTotalGlobal * (wPorcentaje / 100), 6)
                            wPrecioPorUnidadSI = wPrecioPorUnidad
                            wImpTraPU = Math.Round(wPrecioPorUnidad * (wPorcentaje / 100), 6)
                        Else
                            ' Tax extracted from the price. With 232 at 16%, the subtotal is 200,
                            ' the tax 32, the unit price without tax 100 and the unit tax 16.
                            wTotalGlobalSI = Math.Round(wTotalGlobal / (1 + wPorcentaje / 100), 6)
                            ' Each ticked row extracts its rate from the same gross amount and
                            ' adds the result. Two ticked 16% rows on 232 give a tax of 64 with a
                            ' subtotal of 200.
                            wImpuestosTrasladados = Math.Round(wImpuestosTrasladados + (wTotalGlobal - wTotalGlobalSI), 6)
                            wPrecioPorUnidadSI = Math.Round(wPrecioPorUnidad / (1 + wPorcentaje / 100), 6)
                            wImpTraPU = Math.Round(wPrecioPorUnidad - wPrecioPorUnidadSI, 6)
                        End If

                    End If
                    ' Field 2 records the running transfer total at this row, so in extracted mode
                    ' it is cumulative over the ticked rows.
                    wDetImpTra(0, I) = wImpuesto   ''Nombre
                    wDetImpTra(1, I) = wPorcentaje ''Tasa
                    wDetImpTra(2, I) = wImpuestosTrasladados     ''Importe impuesto
                    wDetImpTra(3, I) = wIncluirImpuesto ''Incluir
                    wDetImpTra(4, I) = wTotImp
                Else
                    ''Si no esta marcado el impuesto
                    wDetImpTra(0, I) = ""   ''Nombre
                    wDetImpTra(1, I) = wPorcentaje ''Tasa
                    wDetImpTra(2, I) = 0   ''Importe impuesto
                    wDetImpTra(3, I) = wIncluirImpuesto ''Incluir
                    wDetImpTra(4, I) = wTotImp

                End If
            Next
            ' With nothing ticked, the gross amount passes through untaxed.
            If wInfoImpuestosLibres = 0 Then
                wTotalGlobalSI = wTotalGlobal
                wImpuestosTrasladados = 0.0
                wPrecioPorUnidadSI = wPrecioPorUnidad
                wImpTraPU = 0.0
            End If

        Else

            ' Only reached when the grid has no rows; a single entry is written from the initial
            ' local values.
            wTotalGlobalSI = wTotalGlobal
            wImpuestosTrasladados = 0.0
            wPrecioPorUnidadSI = wPrecioPorUnidad
            wImpTraPU = 0.0
            wDetImpTra(0, 0) = "" ''Nombre
            wDetImpTra(1, 0) = wPorcentaje   ''Tasa
            wDetImpTra(2, 0) = wImpuestosTrasladados   ''Importe impuesto
            wDetImpTra(3, 0) = wIncluirImpuesto ''Incluir
            wDetImpTra(4, 0) = wTotImp

        End If

        ''********************* SE CALCULAN LOS IMPUESTOS RETENIDOS ****************************** 
        If dgvImpuestosR.Rows.Count > 0 Then
            ' Retained taxes never reduce the subtotal. Each ticked row overwrites the retained
            ' amount, so the last ticked row wins.
            For I = 0 To dgvImpuestosR.Rows.Count - 1
                ReDim Preserve wDetImpRet(4, I)
                wImpuesto = dgvImpuestosR.Rows(I).Cells(3).Value
                wPorcentaje = CDec(dgvImpuestosR.Rows(I).Cells(6).Value)
                wIncluirImpuesto = dgvImpuestosR.Rows(I).Cells(0).Value
                wTotImp = CInt(dgvImpuestosR.Rows(I).Cells(1).Value)

                '****************************************************
                If dgvImpuestosR.Rows(I).Cells(2).Value = True Then 'Si esta marcado el incluir impuesto
                    wInfoImpuestosLibres = wInfoImpuestosLibres + 1
                    If "R" = "R" Then
                        wTotalGlobalSI = wTotalGlobal ''Como los impuestos ret, van haci, estos no se restan
                        ' For example, 232 at 10% gives a retention of 23.2 and a unit retention
                        ' of 11.6.
                        wImpuestosRetenidos = Math.Round(wTotalGlobal * (wPorcentaje / 100), 6)
                        wPrecioPorUnidadSI = wPrecioPorUnidad
                        wImpRetPU = Math.Round(wPrecioPorUnidad * (wPorcentaje / 100), 6)
                    End If
                    wDetImpRet(0, I) = wImpuesto   ''Nombre
                    wDetImpRet(1, I) = wPorcentaje ''Tasa
                    wDetImpRet(2, I) = wImpuestosRetenidos   ''Importe impuesto
                    wDetImpRet(3, I) = wIncluirImpuesto
                    wDetImpRet(4, I) = wTotImp

                Else
                    ''Si no esta marcado el impuesto
                    wDetImpRet(0, I) = ""   ''Nombre
                    wDetImpRet(1, I) = wPorcentaje ''Tasa
                    wDetImpRet(2, I) = 0   ''Importe impuesto
                    wDetImpRet(3, I) = wIncluirImpuesto
                    wDetImpRet(4, I) = wTotImp

                End If
            Next
            ' The counter also includes the transfer rows ticked above, so these values are reset
            ' only when neither grid has a ticked row.
            If wInfoImpuestosLibres = 0 Then
                wTotalGlobalSI = wTotalGlobal
                wImpuestosRetenidos = 0.0
                wPrecioPorUnidadSI = wPrecioPorUnidad
                wImpRetPU = 0.0
            End If

        Else
            wTotalGlobalSI = wTotalGlobal
            wImpuestosRetenidos = 0.0
            wPrecioPorUnidadSI = wPrecioPorUnidad
            wImpRetPU = 0.0
            wDetImpRet(0, 0) = ""  ''Nombre
            wDetImpRet(1, 0) = wPorcentaje   ''Tasa
            wDetImpRet(2, 0) = wImpuestosRetenidos   ''Importe impuesto
            wDetImpRet(3, 0) = wIncluirImpuesto
            wDetImpRet(4, 0) = wTotImp

        End If


        If IsNumeric(AportacionExcenta) Then wAportacionExcenta = AportacionExcenta

        ' Retention mode. A price of 116, quantity 2, 16% transfer and 10% retention give a unit
        ' price of 116 + 18.56 - 11.6 = 122.96, and a total of 232 + 37.12 - 23.2 = 245.92.
        If wSustituyeLaRetencion.Trim > "" Then
            Cantidad = Math.Round(wCantidad, 6)
            PrecioPorUnidad = Math.Round((wPrecioPorUnidad + wImpTraPU) - wImpRetPU, 6)
            ImpRetPU = Math.Round(wImpRetPU, 6)
            ImpTraPU = Math.Round(wImpTraPU, 6)
            PrecioPorUnidadSI = Math.Round(wPrecioPorUnidadSI, 6)
            TotalGlobalSI = Math.Round(wTotalGlobalSI, 6)
            TotalGlobal = Math.Round((wTotalGlobal + wImpuestosTrasladados) - wImpuestosRetenidos, 6)
            Descuento = 0
            ImporteDescontado = 0
            ImpuestosRetenidos = Math.Round(wImpuestosRetenidos, 6)
            ImpuestosTrasladados = Math.Round(wImpuestosTrasladados, 6)
            DetImpRet = wDetImpRet
            DetImpTra = wDetImpTra
            AportacionExcenta = Math.Round(wAportacionExcenta, 6)
            ' This sets the class property, not an argument, so every calculation clears
            ' ValorEnPuntos.
            ValorEnPuntos = 0

        Else
            ' Extracted mode: the total stays the gross amount (232 in the example above), with
            ' the subtotal and tax taken out of it.
            Cantidad = Math.Round(wCantidad, 6)
            PrecioPorUnidad = Math.Round(wPrecioPorUnidad, 6)
            ImpRetPU = Math.Round(wImpRetPU, 6)
            ImpTraPU = Math.Round(wImpTraPU, 6)
            PrecioPorUnidadSI = Math.Round(wPrecioPorUnidadSI, 6)
            TotalGlobalSI = Math.Round(wTotalGlobalSI, 6)
            TotalGlobal = Math.Round(wTotalGlobal, 6)
            Descuento = 0
            ImporteDescontado = 0
            ImpuestosRetenidos = Math.Round(wImpuestosRetenidos, 6)
            ImpuestosTrasladados = Math.Round(wImpuestosTrasladados, 6)
            DetImpRet = wDetImpRet
            DetImpTra = wDetImpTra
            AportacionExcenta = Math.Round(wAportacionExcenta, 6)
            ValorEnPuntos = 0

        End If

    End Sub
    ''' <summary>
    ''' The incoming value is ignored. The argument receives whatever PrecioDesglosado holds after
    ''' CapturarInformacion returns.
    ''' </summary>
    Private Sub DesglosaIVADelPrecioDeVenta(ByRef Cantidad As Object)
        Dim oDesgloseDelIVA As New clsDesgloseDelIVA.clsDesgloseDelIVA
        oDesgloseDelIVA.CapturarInformacion()
        Cantidad = oDesgloseDelIVA.PrecioDesglosado
    End Sub
End Class
