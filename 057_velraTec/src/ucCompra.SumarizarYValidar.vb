' Supports the purchase-capture user control in several ways: it copies computed tax rows from a
' DataSet into the withheld and transferred tax grids, totals the product grid in document
' currency and in national currency, and locks header, detail and footer controls after a
' spreadsheet or XML import. It also validates the purchase header and writes one product row
' through oMantCompras. SumarizaDetalleDeProductos reads the product grid and tbTipoCambio and,
' for non-invoice documents, fills the total text boxes and then calls CalcularTotalCompra.
' ValidaCompra later parses tbTotalSurtidoMN and tbTotalCompraMN as displayed, so its final check
' compares whatever those boxes hold when it runs. ActualizarRegistroCompraDetalle handles one
' grid row by index and reports a database-side rejection through its Boolean result.
Imports System.Data.OleDb
Imports System.Media

Partial Public Class ucCompra
    Inherits System.Windows.Forms.UserControl

#Region "VARIABLES GLOBALES DEL MODULO"
#End Region

#Region "DATA GRID PRODUCTOS"
    'PRODUCTOS GRID PRODUCTOS

#End Region

#Region "AYUDANTES"
    ''' <summary>
    ''' Both grids are cleared first, so a purchase without ImpuestosRyT rows shows none.
    ''' </summary>
    Private Sub MoverInformacionDeImpuestosAPantalla(dsCompra As DataSet) 'IMPORTAR IMPUESTOS RESULTANTES DEL PROCESO DE CALCULO DE TOTALES A PANTALLA
        ' Clearing here means each call replaces the grid contents rather than appending to rows
        ' left by an earlier call.
        WithholdingTaxGrid.Rows.Clear()
        TransferredTaxGrid.Rows.Clear()
        ' A DataSet without an ImpuestosRyT table leaves both grids empty instead of failing on
        ' the table lookup.
        If dsCompra.Tables.Contains("ImpuestosRyT") Then
            If dsCompra.Tables("ImpuestosRyT").Rows.Count > 0 Then

                For Each Renglon As DataRow In dsCompra.Tables("ImpuestosRyT").Rows
                    ' TipoDeImpuesto picks the target grid: "R" rows go to the withheld grid, "T"
                    ' rows go to the transferred grid, and rows with any other value are skipped.
                    If Renglon("TipoDeImpuesto") = "R" Then
                        ' The nine-element blank array only creates an empty row; its cells are
                        ' then filled by column index 0 to 7 on the last row, found as Rows.Count
                        ' - 1.
                        Dim Rows(8) As Object
                        WithholdingTaxGrid.Rows.Add(Rows)
                        WithholdingTaxGrid.Item(0, WithholdingTaxGrid.Rows.Count - 1).Value = Renglon("IdCompraD")
                        WithholdingTaxGrid.Item(1, WithholdingTaxGrid.Rows.Count - 1).Value = Renglon("Base")
                        WithholdingTaxGrid.Item(2, WithholdingTaxGrid.Rows.Count - 1).Value = Renglon("Impuesto").ToString.Trim
                        WithholdingTaxGrid.Item(3, WithholdingTaxGrid.Rows.Count - 1).Value = Renglon("Factor").ToString.Trim
                        WithholdingTaxGrid.Item(4, WithholdingTaxGrid.Rows.Count - 1).Value = Renglon("ValorMaximo").ToString.Trim
                        WithholdingTaxGrid.Item(5, WithholdingTaxGrid.Rows.Count - 1).Value = Renglon("Importe")
                        WithholdingTaxGrid.Item(6, WithholdingTaxGrid.Rows.Count - 1).Value = Renglon("ClaveImpuesto").ToString.Trim
                        WithholdingTaxGrid.Item(7, WithholdingTaxGrid.Rows.Count - 1).Value = Renglon("Porcentaje")
                    ElseIf Renglon("TipoDeImpuesto") = "T" Then
                        ' Same layout as the withheld branch: columns 0 to 7 receive IdCompraD,
                        ' Base, Impuesto, Factor, ValorMaximo, Importe, ClaveImpuesto and
                        ' Porcentaje.
                        Dim Rows(8) As Object
                        TransferredTaxGrid.Rows.Add(Rows)
                        TransferredTaxGrid.Item(0, TransferredTaxGrid.Rows.Count - 1).Value = Renglon("IdCompraD")
                        TransferredTaxGrid.Item(1, TransferredTaxGrid.Rows.Count - 1).Value = Renglon("Base")
                        TransferredTaxGrid.Item(2, TransferredTaxGrid.Rows.Count - 1).Value = Renglon("Impuesto")
                        TransferredTaxGrid.Item(3, TransferredTaxGrid.Rows.Count - 1).Value = Renglon("Factor").ToString.Trim
                        TransferredTaxGrid.Item(4, TransferredTaxGrid.Rows.Count - 1).Value = Renglon("ValorMaximo").ToString.Trim
                        TransferredTaxGrid.Item(5, TransferredTaxGrid.Rows.Count - 1).Value = Renglon("Importe")
                        TransferredTaxGrid.Item(6, TransferredTaxGrid.Rows.Count - 1).Value = Renglon("ClaveImpuesto").ToString.Trim
                        TransferredTaxGrid.Item(7, TransferredTaxGrid.Rows.Count - 1).Value = Renglon("Porcentaje")
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' One flag drives Visible on all ten document-currency total boxes together; the boxes ending
    ''' in MN are not touched here, so their visibility does not depend on this call.
    ''' </summary>
    Private Sub MostrarTotalesME(Mostrar As Boolean) 'APLICA LA INVISIBILIDAD DE LOS TOTALES EN PESOS SEGÚN SI ES MONEDA NACIONAL O NO

        tbSubTotal.Visible = Mostrar
        tbDescuento.Visible = Mostrar
        tbTotalImpRet.Visible = Mostrar
        tbTotalImpTra.Visible = Mostrar
        tbFlete.Visible = Mostrar
        tbTotalCompra.Visible = Mostrar
        tbAnticipo.Visible = Mostrar
        tbACredito.Visible = Mostrar
        tbTotalPagado.Visible = Mostrar
        tbSaldo.Visible = Mostrar

    End Sub
    ''' <summary>
    ''' Only Char.IsDigit characters and Backspace pass; a decimal point, minus sign or space is
    ''' swallowed with a beep, so a box using this handler only takes typed whole non-negative
    ''' numbers.
    ''' </summary>
    Private Sub OnlyNumbers_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If Not Char.IsDigit(e.KeyChar) AndAlso e.KeyChar <> ChrW(Keys.Back) Then
            e.Handled = True 'ELIMINA CARACTERES INVÁLIDOS
            SystemSounds.Beep.Play() 'EMITE SONIDO DE ERROR
        End If
    End Sub

    ''' <summary>
    ''' Locks the header, the add and delete-all buttons, the per-row edit columns and the discount
    ''' fields after a spreadsheet load. Unlike the XML version, it disables the whole pnlFactura
    ''' and leaves tbTotalSurtido editable and in the tab order.
    ''' </summary>
    Private Sub ProtegerCamposPorXL() 'DESHABILITA LA EDICIÓN DE LOS CAMPOS NECESARIOS CUANDO SE CAPTURAN DATOS MEDIANTE EXCEL
        'ENCABEZADO
        pnlDocumento.Enabled = False 'cmbTipoDeDocumento
        pnlFactura.Enabled = False
        btnLeerXL.Enabled = False
        dtpFechaFactura.Enabled = False
        cmbMoneda.Enabled = False
        ' ReadOnly is paired with TabStop = False so the locked box is also skipped when tabbing
        ' through the form.
        tbTipoCambio.ReadOnly = True
        tbTipoCambio.TabStop = False
        UuidTextBox.ReadOnly = True
        UuidTextBox.TabStop = False
        tbTotalSurtido.ReadOnly = False
        tbTotalSurtido.TabStop = True

        'DETALLE
        btnAgregarProducto.Enabled = False
        btnBorraTodo.Enabled = False
        ' The modify and delete columns are made read-only and hidden, so those per-row cells can
        ' neither be used nor seen.
        dgvProductos.Columns(gp_Modificar).ReadOnly = True 'Modificar
        dgvProductos.Columns(gp_Borrar).ReadOnly = True 'Borrar
        dgvProductos.Columns(gp_Modificar).Visible = False
        dgvProductos.Columns(gp_Borrar).Visible = False

        'PIE
        tbPorcDescuento.ReadOnly = True
        tbPorcDescuento.TabStop = False
        tbDescuento.ReadOnly = True
        tbDescuento.TabStop = False

        ' The edit button is disabled and hidden together with the row-edit columns above.
        btnEditar.Enabled = False
        btnEditar.Visible = False

    End Sub

    ''' <summary>
    ''' XML counterpart of ProtegerCamposPorXL. Here the series and number boxes are locked one by
    ''' one instead of disabling pnlFactura, and tbTotalSurtido is also made read-only and removed
    ''' from the tab order.
    ''' </summary>
    Private Sub ProtegerCamposPorXML() 'DESHABILITA LA EDICIÓN DE LOS CAMPOS NECESARIOS CUANDO SE CAPTURAN DATOS MEDIANTE XML
        'ENCABEZADO
        'cmbTipoDeDocumento
        pnlDocumento.Enabled = False
        btnLeerXML.Enabled = False
        tbSFactura.ReadOnly = True
        tbSFactura.TabStop = False
        tbNFactura.ReadOnly = True
        tbNFactura.TabStop = False
        dtpFechaFactura.Enabled = False
        cmbMoneda.Enabled = False
        tbTipoCambio.ReadOnly = True
        tbTipoCambio.TabStop = False
        UuidTextBox.ReadOnly = True
        UuidTextBox.TabStop = False
        tbTotalSurtido.ReadOnly = True
        tbTotalSurtido.TabStop = False

        'DETALLE
        btnAgregarProducto.Enabled = False
        btnBorraTodo.Enabled = False
        'Modificar
        dgvProductos.Columns(gp_Modificar).ReadOnly = True
        'Borrar
        dgvProductos.Columns(gp_Borrar).ReadOnly = True
        dgvProductos.Columns(gp_Modificar).Visible = False
        dgvProductos.Columns(gp_Borrar).Visible = False

        'PIE
        tbPorcDescuento.ReadOnly = True
        tbPorcDescuento.TabStop = False
        tbDescuento.ReadOnly = True
        tbDescuento.TabStop = False

        btnEditar.Enabled = False
        btnEditar.Visible = False

    End Sub

    ''' <summary>
    ''' Any exception from ReleaseComObject is swallowed, for example for an object that is not a
    ''' COM wrapper or for Nothing. GC.Collect runs in Finally whether or not the release succeeded.
    ''' </summary>
    Private Sub ReleaseExcelObject(ByVal obj As Object) 'RECOLECCION DE BASURA

        Try
            Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub

#End Region

#Region "PROCESOS"

    ''' <summary>
    ''' For each grid row, non-numeric cells count as zero. The method sums column 2, the withheld
    ''' and transferred tax columns and the row total in column 16, keeping each tax and total sum
    ''' twice: as entered and multiplied by the exchange rate. Column 2 is summed but is shown in
    ''' tbPiezasSurtidas with three decimals, and it has no national-currency counterpart.
    ''' </summary>
    Public Sub SumarizaDetalleDeProductos(Grid As DataGridView) 'CALCULO DE TOTALES DE PRODUCTOS EN EL CUERPO DE LA FACTURA SI NO ES UNA FACTURA

        Dim gImporte As Decimal = Decimal.Zero
        Dim gImpuestosRetenidos As Decimal = Decimal.Zero
        Dim gImpuestosTrasladados As Decimal = Decimal.Zero
        Dim gTotalDeLaOperacion As Decimal = Decimal.Zero
        Dim gTotalImpRetEnPesos As Decimal = Decimal.Zero
        Dim gTotalImpTraEnPesos As Decimal = Decimal.Zero
        Dim gTotalDeLaOperacionEnPesos As Decimal = Decimal.Zero

        'CONVERSION DE MONEDA PARA IMPORTES 
        Dim TipoDeCambio As Decimal = 1
        ' The rate starts at 1, so an empty or non-numeric tbTipoCambio makes every
        ' national-currency sum equal its document-currency sum.
        If IsNumeric(tbTipoCambio.Text) Then Decimal.TryParse(tbTipoCambio.Text, TipoDeCambio)

        'ITERACIÓN POR EL CONTENIDO DEL GRID SUMARIZANDO LOS TOTALES PARA LA COMPRA
        For i As Integer = 0 To Grid.Rows.Count - 1
            Dim gRowImporte As Decimal = Decimal.Zero
            Dim gRowImpuestosRetenidos As Decimal = Decimal.Zero
            Dim gRowImpuestosTrasladados As Decimal = Decimal.Zero
            Dim gRowTotalDeLaOperacion As Decimal = Decimal.Zero

            Dim gRowImpRetEnPesos As Decimal = Decimal.Zero
            Dim gRowImpTraEnPesos As Decimal = Decimal.Zero
            Dim gRowTotalDeLaOperacionEnPesos As Decimal = Decimal.Zero
            ' IsNumeric guards each late-bound conversion of the Object cell value to Decimal;
            ' empty or text cells leave that row value at zero.
            If IsNumeric(Grid.Item(2, i).Value) Then 'IMPORTE SIN IMPUESTOS
                gRowImporte = Grid.Item(2, i).Value
            End If
            If IsNumeric(Grid.Item(gp_ImpuestoR, i).Value) Then 'IMPUESTOS RETENIDOS
                gRowImpuestosRetenidos = Grid.Item(gp_ImpuestoR, i).Value
            End If
            If IsNumeric(Grid.Item(gp_ImpuestoT, i).Value) Then 'IMPUESTOS TRASLADADOS
                gRowImpuestosTrasladados = Grid.Item(gp_ImpuestoT, i).Value
            End If
            If IsNumeric(Grid.Item(16, i).Value) Then 'TOTAL DE ESTA COMPRA
                gRowTotalDeLaOperacion = Grid.Item(16, i).Value
            End If


            ' Conversion is done per row and then summed. Example: with rate 17.5, a row with
            ' transferred tax 16.00 and total 116.00 adds 280.00 and 2,030.00 to the peso sums.
            gRowImpRetEnPesos = gRowImpuestosRetenidos * TipoDeCambio
            gRowImpTraEnPesos = gRowImpuestosTrasladados * TipoDeCambio
            gRowTotalDeLaOperacionEnPesos = gRowTotalDeLaOperacion * TipoDeCambio

            ' Row values are reset to zero at the top of each iteration, so a blank cell never
            ' carries over the previous row's amount.
            gImporte += gRowImporte
            gImpuestosRetenidos += gRowImpuestosRetenidos
            gImpuestosTrasladados += gRowImpuestosTrasladados
            gTotalDeLaOperacion += gRowTotalDeLaOperacion

            gTotalImpRetEnPesos += gRowImpRetEnPesos
            gTotalImpTraEnPesos += gRowImpTraEnPesos
            gTotalDeLaOperacionEnPesos += gRowTotalDeLaOperacionEnPesos

        Next

        'Solo toca piezas si no se trata de una factura
        If cmbTipoDeDocumento.SelectedValue <> "F" Then
            ' The pattern adds group separators and always keeps at least one integer digit, for
            ' example 1234.5 is shown as 1,234.500. Format follows the current culture's
            ' separators.
            tbPiezasSurtidas.Text = Format(gImporte, "###,###,###,##0.000")
            tbTotalImpRet.Text = Format(gImpuestosRetenidos, "###,###,###,##0.00")
            tbTotalImpTra.Text = Format(gImpuestosTrasladados, "###,###,###,##0.00")
            ' Subtotal is the row totals minus both tax sums, for example total 1,160.00 with
            ' transferred 160.00 and withheld 0.00 gives 1,000.00. The same subtraction on the
            ' peso sums fills tbSubTotalMN.
            tbSubTotal.Text = Format((gTotalDeLaOperacion - (gImpuestosTrasladados + gImpuestosRetenidos)), "###,###,###,##0.00")
            tbTotalImpRetMN.Text = Format(gTotalImpRetEnPesos, "###,###,###,##0.00")
            tbTotalImpTraMN.Text = Format(gTotalImpTraEnPesos, "###,###,###,##0.00")
            tbSubTotalMN.Text = Format((gTotalDeLaOperacionEnPesos - (gTotalImpTraEnPesos + gTotalImpRetEnPesos)), "###,###,###,##0.00")
            ' CalcularTotalCompra is called last, after every total box in this block has been
            ' written.
            CalcularTotalCompra()
        End If
    End Sub

    ''' <summary>
    ''' Counts rows rather than amounts, despite the Decimal accumulator. Each row whose cell 0
    ''' converts to True adds 1, and the count is written as text to tbTotImpRet.
    ''' </summary>
    Private Sub SumarizaImpuestosRetenidos() 'SUMARIZACIÓN DE RENGLONES PARA SU IMPRESIÓN EN LA PANTALLA DE DETALLE
        Dim gTotRet As Decimal = Decimal.Zero
        For i = 0 To dgvImpuestosR.Rows.Count - 1
            If dgvImpuestosR.Rows(i).Cells(0).Value Then 'CHECAR CAMPO DE LA ACTUALIZACION
                gTotRet = gTotRet + 1
            End If
        Next
        tbTotImpRet.Text = gTotRet
    End Sub

    ''' <summary>
    ''' Same counting as SumarizaImpuestosRetenidos, applied to dgvImpuestosT; the count goes to
    ''' tbTotImpTra.
    ''' </summary>
    Private Sub SumarizaImpuestosTrasladados() 'SUMARIZACIÓN DE RENGLONES PARA SU IMPRESIÓN EN LA PANTALLA DE DETALLE
        Dim gTotTra As Decimal = Decimal.Zero
        For i = 0 To dgvImpuestosT.Rows.Count - 1
            If dgvImpuestosT.Rows(i).Cells(0).Value Then 'CHECAR CAMPO DE LA ACTUALIZACION
                gTotTra = gTotTra + 1
            End If
        Next
        tbTotImpTra.Text = gTotTra
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order and stop at the first failure: supplier, document type, and
    ''' document number (tbNFactura for "F", tbRemision otherwise). Then come a non-zero
    ''' tbTotalSurtido, at least one product row, and matching peso totals for types I, K and R.
    ''' Each failure shows a message, focuses the related control and sets Resultado to False.
    ''' Resultado is set True first, so it stays True only when every check passes.
    ''' </summary>
    Private Sub ValidaCompra(ByRef Resultado As Boolean) 'FUNCION QUE VALIDA QUE EL ENCABEZADO DE COMPRA SE HAYA CAPTURADO CORRECTAMENTE
        Dim Proveedor As Integer = 0
        Dim Documento As String = ""
        Dim ImporteMon As Decimal = Decimal.Zero
        Dim ImporteMonL As Decimal = Decimal.Zero
        Dim RenglonesProductos As Integer = 0
        Dim TotalDeCompraMN As Decimal = Decimal.Zero
        Dim TotalDeCompra As Decimal = Decimal.Zero

        Resultado = True
        ' Text that is not numeric leaves a value at its zero default, which the checks below
        ' treat as not entered.
        If IsNumeric(tbProveedor.Text) Then Proveedor = CType(tbProveedor.Text, Integer)
        ' With nothing selected, SelectedValue yields Nothing, and VB string comparison treats
        ' Nothing as equal to "", so the empty-document check below also catches it.
        Documento = cmbTipoDeDocumento.SelectedValue
        If IsNumeric(tbTotalSurtido.Text) Then ImporteMon = CType(tbTotalSurtido.Text, Decimal)
        If IsNumeric(tbTotalSurtidoMN.Text) Then ImporteMonL = CType(tbTotalSurtidoMN.Text, Decimal)
        ' Only the row count matters here; the rows' contents are not checked by this method.
        RenglonesProductos = dgvProductos.Rows.Count
        If IsNumeric(tbTotalCompra.Text) Then TotalDeCompra = CType(tbTotalCompra.Text, Decimal)
        If IsNumeric(tbTotalCompraMN.Text) Then TotalDeCompraMN = CType(tbTotalCompraMN.Text, Decimal)

        'INFORMAR QUE NO SE HA CAPTURADO UN PROVEEDOR
        If Proveedor = 0 Then
            MsgBox("Debe especificar un proveedor de la REMISION/NOTA/FACTURA", vbCritical, "PROVEEDOR")
            tbProveedor.Focus()
            Resultado = False
            Exit Sub
        End If
        'INFORMAR QUE NO SE HA CAPTURADO EL TIPO DE DOCUMENTO QUE AMPARA LA COMPRA
        If Documento = "" Then
            MsgBox("Debe seleccionar el tipo de documento que ampara la compra FACTURA/REMISION/TRASPASO/INVENTARIO", vbCritical, "TIPO DE DOCUMENTO")
            cmbTipoDeDocumento.Select()
            cmbTipoDeDocumento.Focus()
            Resultado = False
            Exit Sub
        Else 'SI SE CAPTURO EN TIPO DE DOCUMENTO VALIDAMOS QUE TRAIGA EN EL CONTROL CORRESPONDIENTE LA DESCRIPCION DEL DOCUMENTO
            If Documento = "F" Then
                If tbNFactura.Text.Trim.Length = 0 Then
                    MsgBox("Debe especificar la serie y número de FACTURA que ampara la compra.", vbCritical, "DOCUMENTO")
                    tbNFactura.Select()
                    tbNFactura.Focus()
                    Resultado = False
                    Exit Sub
                End If
            Else
                If tbRemision.Text.Trim.Length = 0 Then
                    MsgBox("Debe especificar el número de documento que ampara la compra REMISION/TRASPASO/INVENTARIO", vbCritical, "DOCUMENTO")
                    tbRemision.Select()
                    tbRemision.Focus()
                    Resultado = False
                    Exit Sub
                End If
            End If
        End If
        'INFORMAR QUE NO SE HA CAPTURADO EL TOTAL EN EL DOCUMENTO IMPORTADO
        If ImporteMon = Decimal.Zero Then
            ' A zero total and a non-numeric total both reach this message, because a failed parse
            ' leaves ImporteMon at zero.
            MsgBox("Debe indicar el valor del documento que ampara la compra REMISION/FACTURA", vbCritical, "TOTAL R. o F.")
            tbTotalSurtido.Focus()
            Resultado = False
            Exit Sub
        End If
        'INFORMAR QUE NO SE HAN CAPTURADO PRODUCTOS PARA LA COMPRA
        If RenglonesProductos = 0 Then
            MsgBox("Debe agregar los productos del documento REMISION/FACTURA", vbCritical, "PRODUCTOS")
            btnAgregarProducto.Focus()
            Resultado = False
            Exit Sub
        End If
        'PARA LOS DOCUMENTOS I, K Y R EL TOTAL SURTIDO EN MONEDA NACIONAL
        'DEBE COINCIDIR CON EL TOTAL DE COMPRA EN MONEDA NACIONAL.
        If cmbTipoDeDocumento.SelectedValue = "I" Or cmbTipoDeDocumento.SelectedValue = "K" Or cmbTipoDeDocumento.SelectedValue = "R" Then
            ' This is an exact Decimal comparison of the parsed text boxes, so 1,000.00 against
            ' 1,000.01 fails. The yellow highlight is reset right after the modal message closes,
            ' so it is visible only while the message is open.
            If Not ImporteMonL = TotalDeCompraMN Then
                tbTotalSurtidoMN.BackColor = Color.Yellow
                tbTotalCompraMN.BackColor = Color.Yellow
                MsgBox("La suma del valor de los productos del documento REMISION/FACTURA" & vbNewLine & _
                "no coincide con el total de la REMISION/FACTURA especificado." & vbNewLine & _
                "Verifique.", vbCritical, "PRODUCTOS")
                tbTotalSurtidoMN.BackColor = SystemColors.Control
                tbTotalCompraMN.BackColor = SystemColors.Control
                Resultado = False
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' The spreadsheet button ends enabled only when Cargando is False, the supplier is positive,
    ''' the document type is "I" and pProcesoDeOperacion is 2. Every other path disables it.
    ''' </summary>
    Private Sub VerificaSiActivaLeerXL() 'EVALUACION PARA ACTIVAR BOTON DE LECTURA DE EXCEL
        Dim Proveedor As Integer = 0
        Dim TipoDocto As String = Nothing
        Dim TotalSurtido As Decimal = Decimal.Zero
        Dim Documento As String = Nothing

        If Not Cargando Then
            If IsNumeric(tbProveedor.Text) Then Proveedor = CType(tbProveedor.Text, Integer)
            ' TipoDocto stays Nothing when no document type is selected, and Nothing never equals
            ' "I" in the test below.
            If cmbTipoDeDocumento.SelectedIndex >= 0 Then TipoDocto = cmbTipoDeDocumento.SelectedValue
            If tbRemision.Text.Trim.Length > 0 Then Documento = tbRemision.Text
            If IsNumeric(tbTotalSurtido.Text) Then TotalSurtido = CType(tbTotalSurtido.Text, Decimal)

            ' And evaluates both operands; the result is the same as AndAlso here because neither
            ' side has side effects.
            If Proveedor > 0 And TipoDocto = "I" Then
                If pProcesoDeOperacion = 2 Then
                    btnLeerXL.Enabled = True
                Else
                    btnLeerXL.Enabled = False
                End If
            Else
                btnLeerXL.Enabled = False
            End If
        Else
            btnLeerXL.Enabled = False
        End If
    End Sub

#End Region

#Region "ACTUALIZACIONES"

    ''' <summary>
    ''' Gathers one product row, given by its index in dgvProductos, together with the selected
    ''' currency and exchange rate, and sends them with pIdCompraE to
    ''' oMantCompras.ActualizarRegistroCompraDetalle. Returns False only when the returned reader
    ''' has a row whose Resultado is "NOK"; a reader with no rows counts as success.
    ''' </summary>
    Private Function ActualizarRegistroCompraDetalle(ByVal Renglon As Integer) As Boolean
        'ALMACENA LOS DATOS DEL PRODUCTOS CAPTURADO DEL DETALLE DE LA COMPRA
        Dim Resultado As Boolean = True
        Dim dr As OleDbDataReader = Nothing
        Dim cInventariado As Object = Nothing
        Dim cIdCompradetalle As Integer = 0
        Dim cIdRemision As Integer = 0
        Dim cIdCompraR As Integer = 0
        Dim cIvaAcreditable As Decimal = Decimal.Zero
        Dim Lote As Object = Nothing
        Dim Caducidad As Object = Nothing
        Dim cIva As Object = Nothing
        Dim IPS As Object = Nothing
        Dim cAplicaRetencion As Boolean = False
        Dim cIdContenedor As Integer = 0
        Dim ClaveTipoUnidad As Object = Nothing
        Dim cNumInterno As Object = Nothing
        Dim cModeloP As Object = Nothing
        Dim Descuento As Decimal = Decimal.Zero
        Dim extra01 As Object = Nothing
        Dim extra02 As Object = Nothing
        Dim extra03 As Object = Nothing
        Dim NumRenglon As Integer = 0
        Dim IdProductoC As Object = Nothing
        Dim cDescripcion As Object = Nothing
        Dim cUdMDetalle As String = Nothing
        Dim cIdSAT As Object = Nothing
        Dim Proveedor As Boolean = False
        Dim ClaveUnidad As String = Nothing
        Dim Moneda As Object = Nothing
        Dim TipoDeCambio As Decimal = Decimal.One
        Dim ImporteMN As Decimal = Decimal.Zero
        Dim cCantidad As Decimal = Decimal.Zero
        Dim PrecioEnMN As Decimal = Decimal.Zero
        Dim CantXPres As Integer = 0
        Dim cCantXPres As Decimal = Decimal.Zero
        Dim cDivisa As Object = System.DBNull.Value
        Dim cTipoCambio2 As Object = System.DBNull.Value
        Dim IdProdProv As Object = System.DBNull.Value
        Dim NumFactura As Object = System.DBNull.Value
        Dim cCodigoPostal As Object = System.DBNull.Value
        Dim cIdCompraD As Integer = 0
        Dim cImporte As Decimal = Decimal.Zero

        ' Cells 0 to 4 are assigned without IsNumeric checks, so they are expected to hold values
        ' convertible to the declared types.
        NumRenglon = dgvProductos.Rows(Renglon).Cells(0).Value
        cIdCompraD = dgvProductos.Rows(Renglon).Cells(1).Value
        cImporte = dgvProductos.Rows(Renglon).Cells(2).Value
        cDescripcion = dgvProductos.Rows(Renglon).Cells(3).Value
        cUdMDetalle = dgvProductos.Rows(Renglon).Cells(4).Value
        ' A numeric presentation cell is used directly as CantXPres. Otherwise its text is looked
        ' up by Descripcion in the PRE table of pDGyCP, and CantXPres stays 0 when no row matches.
        If IsNumeric(dgvProductos.Rows(Renglon).Cells(5).Value) Then 'PRESENTACION DEL PRODUCTO
            CantXPres = dgvProductos.Rows(Renglon).Cells(5).Value
        Else
            Dim FilasEncontradas() As DataRow = pDGyCP.Tables("PRE").Select("Descripcion = '" & EscaparValorFiltro(dgvProductos.Rows(Renglon).Cells(5).Value) & "'")
            If FilasEncontradas.Length > 0 Then
                CantXPres = FilasEncontradas(0)("Presentacion")
            End If
        End If
        cCantXPres = dgvProductos.Rows(Renglon).Cells(6).Value

        ' Any failure while reading or looking up the unit is swallowed. If the raw cell text was
        ' already assigned it stays in ClaveUnidad; a name match in UdeMSAT replaces it with that
        ' row's ClaveUnidad.
        Try
            ClaveUnidad = dgvProductos.Rows(Renglon).Cells(7).Value 'CAMPO DE CLAVE DE UNIDAD
            Dim FilasEncontradas() As DataRow = pDGyCP.Tables("UdeMSAT").Select("Nombre = '" & dgvProductos.Rows(Renglon).Cells(7).Value & "'")
            If FilasEncontradas.Length > 0 Then
                ClaveUnidad = FilasEncontradas(0)("ClaveUnidad") 'CLAVE DE UNIDAD DEL SAT
            End If
        Catch ex As Exception
        End Try
        ' A non-numeric quantity cell leaves cCantidad at zero.
        If IsNumeric(dgvProductos.Rows(Renglon).Cells(9).Value) Then
            cCantidad = dgvProductos.Rows(Renglon).Cells(9).Value
        End If

        If IsNumeric(dgvProductos.Rows(Renglon).Cells(gp_PrecioMN).Value) Then 'PRECIO MN 
            PrecioEnMN = dgvProductos.Rows(Renglon).Cells(gp_PrecioMN).Value
        End If
        ' A non-numeric discount cell is stored as zero rather than rejected.
        If IsNumeric(dgvProductos.Rows(Renglon).Cells(gp_Descuento).Value) Then 'PORCENTAJE DE DESCUENTO
            Descuento = dgvProductos.Rows(Renglon).Cells(gp_Descuento).Value
        Else
            Descuento = Decimal.Zero
        End If

        cIdSAT = dgvProductos.Rows(Renglon).Cells(gp_ClaveSAT).Value

        ' A blank SAT key is replaced by the fixed literal before being sent.
        If cIdSAT.ToString.Trim = "" Then cIdSAT = "01010101"

        'MONEDA Y TIPO DE CAMBIO
        If cmbMoneda.SelectedIndex >= 0 Then Moneda = cmbMoneda.SelectedValue
        ' Moneda stays Nothing with no currency selected, and TipoDeCambio keeps its default of 1
        ' when tbTipoCambio is not numeric.
        If IsNumeric(tbTipoCambio.Text) Then TipoDeCambio = CType(tbTipoCambio.Text, Decimal)

        ' ImporteMN takes the same cell 2 value already read into cImporte, and cCantXPres is read
        ' again from cell 6.
        ImporteMN = dgvProductos.Rows(Renglon).Cells(2).Value
        cCantXPres = dgvProductos.Rows(Renglon).Cells(6).Value

        ' pBaseDeDatos and pServidor choose the target, and pNombreDeUsuario and Now travel with
        ' the row data. The call returns an OleDbDataReader, which this method closes below.
        dr = oMantCompras.ActualizarRegistroCompraDetalle(pBaseDeDatos, pServidor, pIdCompraE, NumRenglon, IdProductoC, cDescripcion, cUdMDetalle, cIdSAT, Proveedor, False, cInventariado, CantXPres, cCantXPres, ClaveUnidad, cIdCompradetalle, cIdRemision, cIdCompraR, cIvaAcreditable, cDivisa, cTipoCambio2, IdProdProv, Lote, Caducidad, cIva, IPS, cAplicaRetencion, cIdContenedor, ClaveTipoUnidad, cNumInterno, cModeloP, Moneda, Convert.ToInt32(TipoDeCambio), Convert.ToInt32(ImporteMN), Convert.ToInt32(cCantidad), PrecioEnMN, Descuento, extra01, extra02, extra03, pNombreDeUsuario, Now, NumFactura, cCodigoPostal)

        ' Only the first returned row is read. A Resultado other than "NOK" leaves the method's
        ' result True; on "NOK" the product description from cell 3 is named in the message.
        If dr.HasRows Then
            dr.Read()
            If dr("Resultado") = "NOK" Then
                MsgBox("Ocurrio un error al registrar producto: " & dgvProductos.Rows(Renglon).Cells(3).Value & ". Notifiquelo a su administrador de sistemas.", MsgBoxStyle.Critical, "ERROR AL REGISRAR PRODUCTO")
                Resultado = False
            End If
        End If
        ' The reader is closed on both the success and the NOK path before the result is returned.
        dr.Close()
        Return Resultado

    End Function


#End Region

End Class
