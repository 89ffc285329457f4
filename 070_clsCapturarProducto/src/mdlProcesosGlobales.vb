Imports clsContextosGenerales.mdlDefinicionesGlobales
Imports clsProcGenerales.modGlobales
''' <summary>
''' Builds and drives the capture grid for sales and quotes. CrearDefinicionGridVentas fixes 36
''' columns by index, and every Mueve* helper writes a value to one of those column indexes and to a
''' caller-held variable, so the grid row and the caller's capture state stay in step.
''' ArmaEstructuraParaMostrarPrecioDeVenta calls TrabajarPrecios to turn price-list rows of a
''' DataSet into a 2-D option array. KeyPressEnCboPrecio later reads the chosen option column of
''' that same array, copies it into the row through the Mueve* helpers and updates the running
''' difference totals with AcumulaImportesEnTotales. RegistrarProducto obtains header and detail
''' numbers from the database, creating the header first when no header id exists yet.
''' </summary>
Module mdlProcesosGlobales

    ''' <summary>
    ''' Adds the 37 columns in a fixed order, and the Case value becomes each column's index. The
    ''' rest of the module reaches cells only by these numbers: index 6 is the unit price, 17 the
    ''' line total, 24 the flag and 25 the list. Moving or inserting a case therefore breaks every
    ''' Mueve* helper. Calling this on a grid that already has columns appends a second set, and the
    ''' numeric indexes keep pointing at the first set.
    ''' </summary>
    Public Sub CrearDefinicionGridVentas(ByRef dgvCaja As DataGridView)
        ' One pass per column index from 0 to 36, and the Select Case picks the column type and
        ' settings for that index.
        For GC As Integer = 0 To 36
            Dim aux As DataGridViewColumn
            Select Case GC
                Case 0
                    aux = New DataGridViewTextBoxColumn
                    With aux
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        .HeaderText = "IdDetalle"
                        .Name = "dgvIdDetalle"
                        .ReadOnly = True
                        ' Hidden columns still take the values written by the Mueve* helpers, so
                        ' they carry identifiers and amounts for the row without showing them.
                        .Visible = False
                    End With
                    dgvCaja.Columns.Add(aux)
                Case 1
                    aux = New DataGridViewTextBoxColumn
                    With aux
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                        .HeaderText = "Producto"
                        .Name = "dgvProducto"
                        .ReadOnly = True
                        .Visible = True
                    End With
                    dgvCaja.Columns.Add(aux)
                Case 2
                    aux = New DataGridViewTextBoxColumn
                    With aux
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                        .HeaderText = "ClaveProdServ"
                        .Name = "dgvClaveProdServ"
                        .ReadOnly = True
                        .Visible = False
                    End With
                    dgvCaja.Columns.Add(aux)
                Case 3
                    aux = New DataGridViewTextBoxColumn
                    With aux
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                        .HeaderText = "Descripción"
                        .Name = "dgvDescripcion"
                        .ReadOnly = True
                        .Visible = True
                    End With
                    dgvCaja.Columns.Add(aux)
                Case 4
                    aux = New DataGridViewTextBoxColumn
                    With aux
                        ' The Mueve* helpers store text already formatted with Format, and a cell
                        ' style format string only applies to non-string values, so for those
                        ' cells the "n3" and "n2" formats below have no effect.
                        .DefaultCellStyle.Format = "n3"
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        .ReadOnly = True
                        .HeaderText = "Cantidad"
                        .Name = "dgvCantidad"
                        .Visible = True
                    End With
                    dgvCaja.Columns.Add(aux)
                Case 5
                    aux = New DataGridViewTextBoxColumn
                    With aux
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                        .HeaderText = "Clave unidad"
                        .Name = "dgvClaveUnidad"
                        .ReadOnly = True
                        .Visible = True
                    End With
                    dgvCaja.Columns.Add(aux)
                Case 6
                    aux = New DataGridViewTextBoxColumn
                    With aux
                        .DefaultCellStyle.Format = "n2"
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        .ReadOnly = True
                        .HeaderText = "Precio unitario"
                        .Name = "dgvPrecioUnitario"
                        .Visible = True
                    End With
                    dgvCaja.Columns.Add(aux)
                Case 7
                    aux = New DataGridViewTextBoxColumn
                    With aux
                        .DefaultCellStyle.Format = "n2"
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        .ReadOnly = True
                        .HeaderText = "Precio unitario MN"
                        .Name = "dgvPrecioUnitarioMN"
                        .Visible = True
                    End With
                    dgvCaja.Columns.Add(aux)
                Case 8
                    ' Button column, so the text written by MueveDescuentoAlGrid (for example
                    ' "16.00%") is the caption shown on the cell's button.
                    aux = New DataGridViewButtonColumn
                    With aux
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        .HeaderText = "%Descuento"
                        .Name = "dgvDescuento"
                        .ReadOnly = True
                    End With
                    dgvCaja.Columns.Add(aux)
                Case 9
                    aux = New DataGridViewTextBoxColumn
                    With aux
                        .DefaultCellStyle.Format = "n2"
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        .ReadOnly = True
                        .HeaderText = "Importe Descuento"
                        .Name = "dgvImporteDescontado"
                        .Visible = True
                    End With
                    dgvCaja.Columns.Add(aux)
                Case 10
                    aux = New DataGridViewTextBoxColumn
                    With aux
                        .DefaultCellStyle.Format = "n2"
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        .ReadOnly = True
                        .HeaderText = "Importe Descuento MN"
                        .Name = "dgvImporteDescontadoMN"
                        .Visible = True
                    End With
                    dgvCaja.Columns.Add(aux)
                Case 11
                    aux = New DataGridViewTextBoxColumn
                    With aux
                        .DefaultCellStyle.Format = "n2"
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        .ReadOnly = True
                        .HeaderText = "Precio final"
                        .Name = "dgvPrecioFinal"
                        .Visible = True
                    End With
                    dgvCaja.Columns.Add(aux)
                Case 12
                    aux = New DataGridViewTextBoxColumn
                    With aux
                        .DefaultCellStyle.Format = "n2"
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        .ReadOnly = True
                        .HeaderText = "Precio final MN"
                        .Name = "dgvPrecioFinalMN"
                        .Visible = True
                    End With
                    dgvCaja.Columns.Add(aux)
                Case 13
                    aux = New DataGridViewTextBoxColumn
                    With aux
                        .DefaultCellStyle.Format = "n2"
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        .ReadOnly = True
                        ' Columns 13 to 16 hold the per-unit retained and transferred taxes, in
                        ' the selected currency and then in national currency.
                        .HeaderText = "Imp.Ret."
                        .Name = "dgvImpRet"
                        .Visible = False
                    End With
                    dgvCaja.Columns.Add(aux)
                Case 14
                    aux = New DataGridViewTextBoxColumn
                    With aux
                        .DefaultCellStyle.Format = "n2"
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        .ReadOnly = True
                        .HeaderText = "Imp.Ret.MN"
                        .Name = "dgvImpRetMN"
                        .Visible = False
                    End With
                    dgvCaja.Columns.Add(aux)
                Case 15
                    aux = New DataGridViewTextBoxColumn
                    With aux
                        .DefaultCellStyle.Format = "n2"
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        .ReadOnly = True
                        .HeaderText = "Imp.Tra."
                        .Name = "dgvImpTra"
                        .Visible = False
                    End With
                    dgvCaja.Columns.Add(aux)
                Case 16
                    aux = New DataGridViewTextBoxColumn
                    With aux
                        .DefaultCellStyle.Format = "n2"
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        .ReadOnly = True
                        .HeaderText = "Imp.Tra.MN"
                        .Name = "dgvImpTraMN"
                        .Visible = False
                    End With
                    dgvCaja.Columns.Add(aux)
                Case 17
                    aux = New DataGridViewTextBoxColumn
                    With aux
                        .DefaultCellStyle.Format = "n2"
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        .ReadOnly = True
                        ' Columns 17 and 18 hold the line total (final unit price times quantity).
                        ' Column 17 is also the cell that KeyPressEnCboPrecio clears when Escape
                        ' is pressed in manual mode.
                        .HeaderText = "Total a pagar"
                        .Name = "dgvTotalAPagar"
                        .Visible = True
                    End With
                    dgvCaja.Columns.Add(aux)
                Case 18
                    aux = New DataGridViewTextBoxColumn
                    With aux
                        .DefaultCellStyle.Format = "n2"
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        .ReadOnly = True
                        .HeaderText = "Total a pagar MN"
                        .Name = "dgvTotalAPagarMN"
                        .Visible = True
                    End With
                    dgvCaja.Columns.Add(aux)
                Case 19
                    aux = New DataGridViewTextBoxColumn
                    With aux
                        .DefaultCellStyle.Format = "n2"
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        .ReadOnly = True
                        ' Columns 19 to 22 hold the line-level tax totals and stay hidden. The
                        ' per-tax breakdown is kept outside the grid, in the arrays filled by
                        ' MueveDetalleImpuestos*AlArray.
                        .HeaderText = "Tot.Imp.Ret."
                        .Name = "dgvTotImpRet"
                        .Visible = False
                    End With
                    dgvCaja.Columns.Add(aux)
                Case 20
                    aux = New DataGridViewTextBoxColumn
                    With aux
                        .DefaultCellStyle.Format = "n2"
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        .ReadOnly = True
                        .HeaderText = "Tot.Imp.Ret.MN"
                        .Name = "dgvTotImpRetMN"
                        .Visible = False
                    End With
                    dgvCaja.Columns.Add(aux)
                Case 21
                    aux = New DataGridViewTextBoxColumn
                    With aux
                        .DefaultCellStyle.Format = "n2"
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        .ReadOnly = True
                        .HeaderText = "Tot.Imp.Tra."
                        .Name = "dgvTotImpTra"
                        .Visible = False
                    End With
                    dgvCaja.Columns.Add(aux)
                Case 22
                    aux = New DataGridViewTextBoxColumn
                    With aux
                        .DefaultCellStyle.Format = "n2"
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        .ReadOnly = True
                        .HeaderText = "Tot.Imp.Tra.MN"
                        .Name = "dgvTotImpTraMN"
                        .Visible = False
                    End With
                    dgvCaja.Columns.Add(aux)
                Case 23
                    aux = New DataGridViewTextBoxColumn
                    With aux
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                        .HeaderText = "Serie"
                        .Name = "dgvSerie"
                        .ReadOnly = True
                        .Visible = False
                    End With
                    dgvCaja.Columns.Add(aux)
                Case 24
                    aux = New DataGridViewTextBoxColumn
                    With aux
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        ' Column 24 takes row 0 of the price option array and column 25 takes row
                        ' 1. KeyPressEnCboPrecio writes both through
                        ' MueveValorSiginificativoAlGrid and MueveListaSeleccionadaAlGrid.
                        .HeaderText = "ValorSignificativo"
                        .Name = "dgvValorSignificativo"
                        .ReadOnly = True
                        .Visible = False
                    End With
                    dgvCaja.Columns.Add(aux)
                Case 25
                    aux = New DataGridViewTextBoxColumn
                    With aux
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        .HeaderText = "ListaSeleccionada"
                        .Name = "dgvListaSeleccionada"
                        .ReadOnly = True
                        .Visible = False
                    End With
                    dgvCaja.Columns.Add(aux)
                Case 26
                    aux = New DataGridViewTextBoxColumn
                    With aux
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        .HeaderText = "ValorEnPuntos"
                        .Name = "dgvValorEnPuntos"
                        .ReadOnly = True
                        .Visible = False
                    End With
                    dgvCaja.Columns.Add(aux)
                Case 27
                    aux = New DataGridViewTextBoxColumn
                    With aux
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        .HeaderText = "IdCompraE"
                        .Name = "dgvIdCompraE"
                        .ReadOnly = True
                        .Visible = False
                    End With
                    dgvCaja.Columns.Add(aux)
                Case 28
                    aux = New DataGridViewTextBoxColumn
                    With aux
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        .HeaderText = "IdCompraD"
                        .Name = "dgvIdCompraD"
                        .ReadOnly = True
                        .Visible = False
                    End With
                    dgvCaja.Columns.Add(aux)
                Case 29
                    ' Columns 29 to 33 are check box columns, filled by the
                    ' MuevePermitirFracciones, MueveKitArmado, MueveRequiereSP, MueveCantidadSP
                    ' and MueveProductoSobrePedido helpers.
                    aux = New DataGridViewCheckBoxColumn
                    With aux
                        .HeaderText = "PermitirFracciones"
                        .Name = "dgvPermitirFracciones"
                        .ReadOnly = True
                        .Visible = False
                    End With
                    dgvCaja.Columns.Add(aux)
                Case 30
                    aux = New DataGridViewCheckBoxColumn
                    With aux
                        .HeaderText = "KitArmado"
                        .Name = "dgvKitArmado"
                        .ReadOnly = True
                        .Visible = False
                    End With
                    dgvCaja.Columns.Add(aux)
                Case 31
                    aux = New DataGridViewCheckBoxColumn
                    With aux
                        .HeaderText = "RequiereSP"
                        .Name = "dgvRequiereSP"
                        .ReadOnly = True
                        .Visible = False
                    End With
                    dgvCaja.Columns.Add(aux)
                Case 32
                    aux = New DataGridViewCheckBoxColumn
                    With aux
                        .HeaderText = "CantidadSP"
                        .Name = "dgvCantidadSP"
                        .ReadOnly = True
                        .Visible = False
                    End With
                    dgvCaja.Columns.Add(aux)
                Case 33
                    aux = New DataGridViewCheckBoxColumn
                    With aux
                        .HeaderText = "PSP"
                        .Name = "dgvPSP"
                        .ReadOnly = True
                        .Visible = False
                    End With
                    dgvCaja.Columns.Add(aux)
                Case 34
                    aux = New DataGridViewButtonColumn
                    With aux
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        .HeaderText = "Borrar"
                        .Name = "dgvBorrar"
                        ' The delete and reprint button columns are the only ones added with
                        ' ReadOnly False.
                        .ReadOnly = False
                    End With
                    dgvCaja.Columns.Add(aux)
                Case 35
                    aux = New DataGridViewButtonColumn
                    With aux
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        .HeaderText = "Reimprimir"
                        .Name = "dgvReimprimir"
                        .ReadOnly = False
                    End With
                    dgvCaja.Columns.Add(aux)
                Case 36
                    ' The labels to print per line, which the till and the quoter show when
                    ' labels are printed per product (chbEtiquetaPorProducto).
                    aux = New DataGridViewTextBoxColumn
                    With aux
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        .HeaderText = "Etiquetas"
                        .Name = "dgvEtiquetas"
                        .Visible = False
                    End With
                    dgvCaja.Columns.Add(aux)
            End Select
        Next GC
    End Sub

    ''' <summary>
    ''' Maps the numeric capture stage held in a text box to the prompt shown to the user. Habilitar
    ''' comes back True only for stage 0. Stages 1, 2, 3 and 5 each set their own prompt. Stage 4
    ''' and any other number leave TextoDeRespuesta as the caller passed it. CDbl raises
    ''' InvalidCastException on empty or non-numeric text, so the stage box must always hold a
    ''' number.
    ''' </summary>
    Public Sub TextoCambiadoEntbProcesoDeCaptura(ByVal ProcesoDeCaptura As String, ByRef TextoDeRespuesta As String, ByRef Habilitar As Boolean)
        ' Stage 0 (product code entry) is the only stage that sets Habilitar to True. Every other
        ' stage sets it to False before the prompt is chosen.
        If CDbl(ProcesoDeCaptura) = 0 Then
            TextoDeRespuesta = "INSERTE EL CODIGO DEL PRODUCTO"
            Habilitar = True
        Else
            Habilitar = False
            ' No branch exists for stage 4, so that stage keeps whatever prompt text the caller
            ' already had.
            If CDbl(ProcesoDeCaptura) = 1 Then
                TextoDeRespuesta = "INSERTE LA DESCRIPCION DEL PRODUCTO"
            ElseIf CDbl(ProcesoDeCaptura) = 2 Then
                TextoDeRespuesta = "INSERTE LA CANTIDAD DE PRODUCTO"
            ElseIf CDbl(ProcesoDeCaptura) = 3 Then
                TextoDeRespuesta = "INSERTE O SELECCIONE EL PRECIO POR UNIDAD"
            ElseIf CDbl(ProcesoDeCaptura) = 5 Then
                TextoDeRespuesta = "INSERTE O MODIFIQUE EL CODIGO DEL PRODUCTO"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles Escape and Enter while the price combo is open. Escape backs out of the price step.
    ''' Enter accepts the highlighted option, asks for authorization when the option text carries
    ''' the marker, and copies that option from ArrPrecios into row cNumeroDeRenglon. All capture
    ''' state lives in the caller and comes in ByRef, and this method returns it cleared.
    ''' ElementoCombo must be a column index of the array built by
    ''' ArmaEstructuraParaMostrarPrecioDeVenta, and the combo text must keep the layout that method
    ''' builds.
    ''' </summary>
    Public Sub KeyPressEnCboPrecio(ByVal e As KeyPressEventArgs, ByVal Programa As String, ByVal pBaseDeDatos As String, ByVal pServidor As String,
                              ByVal MonSel As Object, ByVal TdCSel As Decimal,
                              ByVal pEtiquetaXP As Boolean, ByVal pAlmacenNombre As Object,
                          ByVal pFechaVenta As Date, ByRef pIdEncabezado As Integer, ByVal pFechaDeOperacion As Date,
                          ByVal pAlmacen As Integer, ByVal pCaja As Integer, ByVal pNombreDeUsuario As String, ByRef cIdDetalle As Integer, ByRef cProducto As String, ByRef cClaveProdServ As String,
                          ByRef cDescripcion As String, ByRef cCantidad As Decimal, ByRef cUnidad As String, ByRef cClaveUnidad As String,
                          ByRef cNumeroDeSerie As String, ByRef cPrecioPorUnidad As Decimal, ByRef cPrecioPorUnidadMN As Decimal,
                          ByRef cPorcentajeDescuento As Decimal, ByRef cDescuento As Decimal, ByRef cDescuentoMN As Decimal,
                          ByRef cPrecioFinal As Decimal, ByRef cPrecioFinalMN As Decimal, ByRef cImpRetenidos As Decimal, ByRef cImpRetenidosMN As Decimal,
                          ByRef cImpTrasladados As Decimal, ByRef cImpTrasladadosMN As Decimal, ByRef cPrecioGlobal As Decimal,
                          ByRef cPrecioGlobalMN As Decimal, ByRef cImpRetGlobal As Decimal, ByRef cImpRetGlobalMN As Decimal,
                          ByRef cImpTraGlobal As Decimal, ByRef cImpTraGlobalMN As Decimal, ByRef cDetImpRet(,,) As Object, ByRef cDetImpTra(,,) As Object,
                          ByRef cValorSignificativo As Integer, ByRef cListaDePrecios As Integer, ByRef cValorEnPuntos As Decimal,
                          ByRef cIdCompraE As Object, ByRef cIdCompraD As Object, ByRef cMoneda As String,
                          ByRef cTipoCambio As Decimal, ByRef cPorcentajeDeDescuento As Decimal, ByRef cPermitirFracciones As Boolean,
                          ByRef cPermiteFracciones As Boolean, ByRef cPermiteCambiarCantidad As Boolean, ByRef cPermiteCambiarImporte As Boolean,
                          ByRef cPermiteCambiarDescripcion As Boolean, ByRef cKitArmado As Integer, ByVal cRequiereSP As Integer, ByVal cCantidadSP As Integer,
                              ByVal cProductoSobrePedido As Boolean, ByVal ArrSubPro(,) As Object,
                              ByVal chkProcesarManual As CheckBox,
                              ByRef dgvCaja As DataGridView, ByVal cNumeroDeRenglon As Integer, ByVal cNumeroDeRegistro As Integer, ByVal ElementoCombo As Integer, ByRef ArrPrecios(,) As Object,
                              ByRef tbProcesoDeCaptura As TextBox, ByRef tbCaptura As TextBox, ByRef cboPrecio As ComboBox,
                              ByRef tbPrecioO As TextBox, ByRef tbTotalO As TextBox,
                              ByRef tbPrecioP As TextBox, ByRef tbTotalP As TextBox,
                              ByRef tbPrecioD As TextBox, ByRef tbTotalD As TextBox,
                              ByRef lblNDC As Label)
        Dim c As Short
        Dim P1 As Integer
        Dim P2 As Integer
        Dim P3 As Integer
        Dim L2 As Integer
        Dim L5 As Integer
        Dim ImporteADescontar As Decimal
        ' The authorization dialog is created on every key press, even when the chosen option
        ' needs no authorization.
        Dim frmAutorizaCambioDePrecio As New frmAutorizaCambioDePrecio

        ImporteADescontar = 0
        P1 = 0
        P2 = 0
        P3 = 0
        L2 = 0
        L5 = 0
        ' Upper-casing makes letters compare the same whatever case was typed. 27 is the ASCII
        ' code of Escape and 13 that of Enter, and any other key falls through with no effect.
        c = Asc(UCase(e.KeyChar))
        If c = 27 Then
            ' In manual mode the row is kept. Only the unit price (column 6) and line total
            ' (column 17) are cleared, and capture goes back to stage 1 with the description
            ' reloaded for editing.
            If chkProcesarManual.CheckState = CheckState.Checked Then
                dgvCaja(6, cNumeroDeRenglon).Value = ""
                dgvCaja(17, cNumeroDeRenglon).Value = ""
                ' The integer is converted to the text "1", which
                ' TextoCambiadoEntbProcesoDeCaptura later reads as a number.
                tbProcesoDeCaptura.Text = 1
                tbCaptura.Text = cDescripcion
            Else
                ' Outside manual mode the row being priced is assumed to be the last grid row, and
                ' it is removed. On an empty grid Count - 1 is -1 and RemoveAt throws
                ' ArgumentOutOfRangeException.
                dgvCaja.Rows.RemoveAt(dgvCaja.Rows.Count - 1)
                ' Resets the caller's per-product variables so the next product starts from zero.
                ' Capture then returns to stage 0 with an empty entry box.
                LimpiarCamposDeCapturaPorProducto(cIdDetalle, cProducto, cClaveProdServ, cDescripcion, cCantidad, cUnidad, cClaveUnidad, cNumeroDeSerie, cPrecioPorUnidad,
                                                       cPrecioPorUnidadMN, cPorcentajeDescuento, cDescuento, cDescuentoMN, cPrecioFinal, cPrecioFinalMN,
                                                       cImpRetenidos, cImpRetenidosMN, cImpTrasladados, cImpTrasladadosMN, cPrecioGlobal, cPrecioGlobalMN, cImpRetGlobal, cImpRetGlobalMN, cImpTraGlobal, cImpTraGlobalMN, cDetImpRet, cDetImpTra,
                                                       cValorSignificativo, cListaDePrecios, cValorEnPuntos, cIdCompraE, cIdCompraD, cMoneda,
                                                       cTipoCambio, cPermitirFracciones, cPermiteFracciones, cPermiteCambiarCantidad, cPermiteCambiarImporte, cPermiteCambiarDescripcion, cKitArmado, cRequiereSP, cCantidadSP, cProductoSobrePedido, ArrSubPro)
                tbProcesoDeCaptura.Text = 0
                tbCaptura.Text = ""
            End If

            ' Hides the combo and gives the entry box back. SelectAll makes the next keystroke
            ' replace the old text instead of appending to it.
            cboPrecio.Visible = False
            cboPrecio.Enabled = False
            tbCaptura.Visible = True
            tbCaptura.Enabled = True
            tbCaptura.SelectAll()
        ElseIf c = 13 Then
            ' Pressing Enter on a blank combo does nothing, and the combo stays open.
            If Len(cboPrecio.Text.Trim) > 0 Then
                ' The marker text is appended by ArmaEstructuraParaMostrarPrecioDeVenta when the
                ' list row has "Requiere autorizacion" set. P2 is reused just below as the
                ' closing-bracket position.
                P2 = InStr(1, cboPrecio.Text, "REQUIERE AUTORIZACION")
                If P2 > 0 Then
                    frmAutorizaCambioDePrecio.BaseDeDatos = pBaseDeDatos
                    frmAutorizaCambioDePrecio.Servidor = pServidor
                    frmAutorizaCambioDePrecio.IdVentaE = pIdEncabezado
                    frmAutorizaCambioDePrecio.StartPosition = FormStartPosition.CenterScreen
                    ' The modal dialog blocks until it closes, and Resultado is read afterwards.
                    frmAutorizaCambioDePrecio.ShowDialog()
                    ' A missing or denied result leaves the method before anything is written, so
                    ' the combo stays open and another option can be chosen.
                    If IsNothing(frmAutorizaCambioDePrecio.Resultado) Or frmAutorizaCambioDePrecio.Resultado = "Denegado" Then
                        frmAutorizaCambioDePrecio.Dispose()
                        Exit Sub
                    End If
                    frmAutorizaCambioDePrecio.Dispose()
                    frmAutorizaCambioDePrecio = Nothing
                End If
                ' Extracts the amounts from the option text. For "Precio por unidad: [1,250.00]
                ' A pagar: $2,500.00", '[' is at 20 and ']' at 29, so Mid(text, 21, 8) gives
                ' "1,250.00". The amount after '$' gives 2500.00. In foreign-currency lines the
                ' national part in parentheses uses colons with no bracket or '$', so the first
                ' '[' and '$' are the selected-currency figures. Text lacking '[', ']' or '$'
                ' makes InStr, Mid or CDec throw.
                P1 = InStr(1, cboPrecio.Text, "[")
                L2 = InStr(1, cboPrecio.Text, "[")
                P2 = InStr(P1, cboPrecio.Text, "]")
                L5 = InStr(P1, cboPrecio.Text, "]")
                P3 = InStr(1, cboPrecio.Text, "$")
                Dim L As Integer = InStr(1, cboPrecio.Text, "$")
                Dim S3 As Decimal = CDec(Trim(Mid(cboPrecio.Text, P1 + 1, P2 - P1 - 1)))
                Dim S4 As Decimal = CDec(Trim(Mid(cboPrecio.Text, L2 + 1, L5 - L2 - 1)))
                ' CDec parses with the current culture, so the grouping and decimal signs produced
                ' by Format when the text was built must parse back the same way. At most 15
                ' characters after '$' are read.
                Dim S5 As Decimal = CDec(Trim(Split(Trim(Mid(cboPrecio.Text, P3 + 1, 15)), " ")(0)))
                Dim S6 As Decimal = CDec(Trim(Split(Trim(Mid(cboPrecio.Text, L + 1, 15)), " ")(0)))

                ' Only a total strictly above 0 and no higher than 9,999,999.99 is accepted.
                ' Outside that range Enter does nothing and the combo stays open.
                If S5 > 0 And S5 <= 9999999.99 Then
                    ' Rows 3 to 22 of the chosen option column follow the layout built by
                    ' ArmaEstructuraParaMostrarPrecioDeVenta. Each helper writes one grid cell and
                    ' the matching caller variable. Option rows left empty (Nothing) reach the
                    ' Decimal parameters as 0.
                    MuevePrecioPorUnidadAlGrid(ArrPrecios(3, ElementoCombo), cNumeroDeRenglon, dgvCaja, cPrecioPorUnidad)
                    MuevePrecioPorUnidadMNAlGrid(ArrPrecios(4, ElementoCombo), cNumeroDeRenglon, dgvCaja, cPrecioPorUnidadMN)
                    MueveDescuentoAlGrid(ArrPrecios(5, ElementoCombo), cNumeroDeRenglon, dgvCaja, cPorcentajeDescuento)
                    MueveImporteDescontadoAlGrid(ArrPrecios(6, ElementoCombo), cNumeroDeRenglon, dgvCaja, cDescuento)
                    MueveImporteDescontadoMNAlGrid(ArrPrecios(7, ElementoCombo), cNumeroDeRenglon, dgvCaja, cDescuentoMN)
                    MuevePrecioFinalAlGrid(ArrPrecios(8, ElementoCombo), cNumeroDeRenglon, dgvCaja, cPrecioFinal)
                    MuevePrecioFinalMNAlGrid(ArrPrecios(9, ElementoCombo), cNumeroDeRenglon, dgvCaja, cPrecioFinalMN)

                    MueveImpRetAlGrid(ArrPrecios(10, ElementoCombo), cNumeroDeRenglon, dgvCaja, cImpRetenidos)
                    MueveImpRetMNAlGrid(ArrPrecios(11, ElementoCombo), cNumeroDeRenglon, dgvCaja, cImpRetenidosMN)
                    MueveImpTraAlGrid(ArrPrecios(12, ElementoCombo), cNumeroDeRenglon, dgvCaja, cImpTrasladados)
                    MueveImpTraMNAlGrid(ArrPrecios(13, ElementoCombo), cNumeroDeRenglon, dgvCaja, cImpTrasladadosMN)
                    MuevePrecioGlobalAlGrid(ArrPrecios(14, ElementoCombo), cNumeroDeRenglon, dgvCaja, cPrecioGlobal)
                    MuevePrecioGlobalMNAlGrid(ArrPrecios(15, ElementoCombo), cNumeroDeRenglon, dgvCaja, cPrecioGlobalMN)
                    MueveImpRetGlobalAlGrid(ArrPrecios(16, ElementoCombo), cNumeroDeRenglon, dgvCaja, cImpRetGlobal)
                    MueveImpRetGlobalMNAlGrid(ArrPrecios(17, ElementoCombo), cNumeroDeRenglon, dgvCaja, cImpRetGlobalMN)
                    MueveImpTraGlobalAlGrid(ArrPrecios(18, ElementoCombo), cNumeroDeRenglon, dgvCaja, cImpTraGlobal)
                    MueveImpTraGlobalMNAlGrid(ArrPrecios(19, ElementoCombo), cNumeroDeRenglon, dgvCaja, cImpTraGlobalMN)
                    ' The tax breakdowns go into the caller's three-dimensional arrays, indexed by
                    ' grid row, and not into the grid.
                    MueveDetalleImpuestosRetenidosAlArray(ArrPrecios(20, ElementoCombo), cNumeroDeRenglon, cDetImpRet)
                    MueveDetalleImpuestosTrasladadosAlArray(ArrPrecios(21, ElementoCombo), cNumeroDeRenglon, cDetImpTra)
                    MueveValorEnPuntosSeleccionadoAlGrid(ArrPrecios(22, ElementoCombo), cNumeroDeRenglon, dgvCaja, cValorEnPuntos)

                    MueveValorSiginificativoAlGrid(ArrPrecios(0, ElementoCombo), cNumeroDeRenglon, dgvCaja, cValorSignificativo)
                    MueveListaSeleccionadaAlGrid(ArrPrecios(1, ElementoCombo), cNumeroDeRenglon, dgvCaja, cListaDePrecios)
                    ' Totals are updated only when row 0 of the option equals 1. An empty entry
                    ' converts to 0 and is skipped.
                    If ArrPrecios(0, ElementoCombo) = 1 Then
                        ' Passes the option's final unit price and line-total amounts.
                        ' AcumulaImportesEnTotales compares the national-currency line total
                        ' against the original amount shown in tbPrecioO.
                        AcumulaImportesEnTotales(MonSel, TdCSel, ArrPrecios(8, ElementoCombo), ArrPrecios(9, ElementoCombo),
                                                    ArrPrecios(14, ElementoCombo), ArrPrecios(15, ElementoCombo), ArrPrecios(16, ElementoCombo), ArrPrecios(17, ElementoCombo),
                                                    ArrPrecios(18, ElementoCombo), ArrPrecios(19, ElementoCombo),
                                                    tbPrecioO, tbTotalO, tbPrecioP, tbTotalP, tbPrecioD, tbTotalD, lblNDC)
                    End If
                    ' Back to stage 0. Clearing the items means the next product fills the combo
                    ' again from its own price options.
                    tbProcesoDeCaptura.Text = 0
                    cboPrecio.Items.Clear()
                    cboPrecio.Enabled = False
                    cboPrecio.Visible = False
                    tbCaptura.Text = ""
                    tbCaptura.Enabled = True
                    tbCaptura.Visible = True
                    ' The caller's variables are cleared only after the grid row has received its
                    ' values, so the row keeps the accepted price while the next product starts
                    ' empty.
                    LimpiarCamposDeCapturaPorProducto(cIdDetalle, cProducto, cClaveProdServ, cDescripcion, cCantidad, cUnidad, cClaveUnidad, cNumeroDeSerie, cPrecioPorUnidad,
                                           cPrecioPorUnidadMN, cPorcentajeDescuento, cDescuento, cDescuentoMN, cPrecioFinal, cPrecioFinalMN,
                                           cImpRetenidos, cImpRetenidosMN, cImpTrasladados, cImpTrasladadosMN, cPrecioGlobal, cPrecioGlobalMN, cImpRetGlobal, cImpRetGlobalMN, cImpTraGlobal, cImpTraGlobalMN, cDetImpRet, cDetImpTra,
                                           cValorSignificativo, cListaDePrecios, cValorEnPuntos, cIdCompraE, cIdCompraD, cMoneda,
                                           cTipoCambio, cPermitirFracciones, cPermiteFracciones, cPermiteCambiarCantidad, cPermiteCambiarImporte, cPermiteCambiarDescripcion, cKitArmado, cRequiereSP, cCantidadSP, cProductoSobrePedido, ArrSubPro)
                    tbCaptura.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resets every per-product capture variable the caller keeps between stages. Numbers go to 0,
    ''' strings to "", flags to False, and object ids and the sub-product array to Nothing. Both the
    ''' Escape path and the successful price selection in KeyPressEnCboPrecio call it.
    ''' </summary>
    Public Sub LimpiarCamposDeCapturaPorProducto(ByRef cIdDetalle As Integer, ByRef cProducto As String, ByRef cClaveProdServ As String,
                                       ByRef cDescripcion As String, ByRef cCantidad As Decimal, ByRef cUnidad As String, ByRef cClaveUnidad As String,
                                       ByRef cNumeroDeSerie As String, ByRef cPrecioPorUnidad As Decimal, ByRef cPrecioPorUnidadMN As Decimal,
                                       ByRef cPorcentajeDescuento As Decimal, ByRef cDescuento As Decimal, ByRef cDescuentoMN As Decimal,
                                       ByRef cPrecioFinal As Decimal, ByRef cPrecioFinalMN As Decimal, ByRef cImpRetenidos As Decimal, ByRef cImpRetenidosMN As Decimal,
                                       ByRef cImpTrasladados As Decimal, ByRef cImpTrasladadosMN As Decimal, ByRef cPrecioGlobal As Decimal,
                                       ByRef cPrecioGlobalMN As Decimal, ByRef cImpRetGlobal As Decimal, ByRef cImpRetGlobalMN As Decimal,
                                       ByRef cImpTraGlobal As Decimal, ByRef cImpTraGlobalMN As Decimal, ByRef cDetImpRet(,,) As Object, ByRef cDetImpTra(,,) As Object, ByRef cValorSignificativo As Integer, ByRef cListaDePrecios As Integer, ByRef cValorEnPuntos As Decimal,
                                       ByRef cIdCompraE As Object, ByRef cIdCompraD As Object, ByRef cMoneda As String, ByRef cTipoCambio As Decimal, ByRef cPermitirFracciones As Boolean,
                                       ByRef cPermiteFracciones As Boolean, ByRef cPermiteCambiarCantidad As Boolean, ByRef cPermiteCambiarImporte As Boolean,
                                       ByRef cPermiteCambiarDescripcion As Boolean, ByRef cKitArmado As Integer, ByRef cRequiereSP As Integer, ByRef cCantidadSP As Integer,
                                       ByRef cProductoSobrePedido As Boolean, ByRef ArrSubPro(,) As Object)
        cIdDetalle = 0
        cProducto = ""
        cClaveProdServ = ""
        cDescripcion = ""
        cCantidad = 0
        cUnidad = ""
        cClaveUnidad = ""
        cNumeroDeSerie = ""
        cPrecioPorUnidad = 0
        cPrecioPorUnidadMN = 0
        cPorcentajeDescuento = 0
        cDescuento = 0
        cDescuentoMN = 0
        cPrecioFinal = 0
        cPrecioFinalMN = 0
        cImpRetenidos = 0
        cImpRetenidosMN = 0
        cImpTrasladados = 0
        cImpTrasladadosMN = 0
        cPrecioGlobal = 0
        cPrecioGlobalMN = 0
        cImpRetGlobal = 0
        cImpRetGlobalMN = 0
        cImpTraGlobal = 0
        cImpTraGlobalMN = 0
        cValorSignificativo = 0
        cListaDePrecios = 0
        cValorEnPuntos = 0
        cIdCompraE = Nothing
        cIdCompraD = Nothing
        cMoneda = ""
        ' The exchange rate resets to 1 rather than 0, so an amount multiplied or divided by an
        ' unset rate stays the same.
        cTipoCambio = 1
        cPermitirFracciones = False
        cPermiteFracciones = False
        cPermiteCambiarCantidad = False
        cPermiteCambiarImporte = False
        cPermiteCambiarDescripcion = False
        cKitArmado = 0
        cRequiereSP = 0
        cCantidadSP = 0
        cProductoSobrePedido = False
        ArrSubPro = Nothing
    End Sub

    ''' <summary>
    ''' Every Mueve*AlGrid helper follows this pattern: the value goes to a fixed column of row
    ''' cNumeroDeRenglon and to the caller's ByRef variable, which keeps the two in step. The row
    ''' must already exist, or the cell indexer throws ArgumentOutOfRangeException.
    ''' </summary>
    Public Sub MueveIdDetalleAlGrid(ByVal IdDetalle As Integer, ByVal cNumeroDeRenglon As Integer, ByRef dgvCaja As DataGridView, ByRef cIdDetalle As Integer)
        dgvCaja(0, cNumeroDeRenglon).Value = IdDetalle
        cIdDetalle = IdDetalle
    End Sub

    Public Sub MueveElCampoProductoAlGrid(ByVal Producto As String, ByVal cNumeroDeRenglon As Integer, ByRef dgvCaja As DataGridView, ByRef cProducto As String)
        dgvCaja(1, cNumeroDeRenglon).Value = Producto
        cProducto = Producto
    End Sub

    Public Sub MueveClaveProdServAlGrid(ByVal ClaveProdServ As String, ByVal cNumeroDeRenglon As Integer, ByRef dgvCaja As DataGridView, ByRef cClaveProdServ As String)
        dgvCaja(2, cNumeroDeRenglon).Value = ClaveProdServ
        cClaveProdServ = ClaveProdServ
    End Sub

    Public Sub MueveLaDescripcionAlGrid(ByVal Texto As String, ByVal cNumeroDeRenglon As Integer, ByRef dgvCaja As DataGridView, ByRef cDescripcion As String)
        ' Trimmed once for the cell and once for the variable, so both hold the same text without
        ' surrounding spaces.
        dgvCaja(3, cNumeroDeRenglon).Value = Texto.Trim
        cDescripcion = Texto.Trim
    End Sub

    Public Sub MueveCantidadAlGrid(ByVal Cantidad As Decimal, ByVal cNumeroDeRenglon As Integer, ByRef dgvCaja As DataGridView, ByRef cCantidad As Decimal)
        ' The cell gets display text and the variable keeps the exact Decimal. 1234.5 shows as
        ' "1,234.500" under a culture that groups with commas and uses a point for decimals.
        dgvCaja(4, cNumeroDeRenglon).Value = Format(Cantidad, "###,###,###,##0.000")
        cCantidad = Cantidad
    End Sub

    Public Sub MueveClaveUnidadAlGrid(ByVal ClaveUnidad As String, ByVal cNumeroDeRenglon As Integer, ByRef dgvCaja As DataGridView, ByRef cClaveUnidad As String)
        dgvCaja(5, cNumeroDeRenglon).Value = ClaveUnidad
        cClaveUnidad = ClaveUnidad
    End Sub

    Public Sub MuevePrecioPorUnidadAlGrid(ByVal PrecioPorUnidad As Decimal, ByVal cNumeroDeRenglon As Integer, ByRef dgvCaja As DataGridView, ByRef cPrecioPorUnidad As Decimal)
        ' The "0.00####" pattern shows at least 2 and at most 6 decimals: 12.5 becomes "12.50",
        ' 1.234567 stays as it is, and 1.2345678 rounds to "1.234568".
        dgvCaja(6, cNumeroDeRenglon).Value = Format(PrecioPorUnidad, "###,###,###,##0.00####")
        cPrecioPorUnidad = PrecioPorUnidad
    End Sub

    Public Sub MuevePrecioPorUnidadMNAlGrid(ByVal PrecioPorUnidadMN As Decimal, ByVal cNumeroDeRenglon As Integer, ByRef dgvCaja As DataGridView, ByRef cPrecioPorUnidadMN As Decimal)
        dgvCaja(7, cNumeroDeRenglon).Value = Format(PrecioPorUnidadMN, "###,###,###,##0.00####")
        cPrecioPorUnidadMN = PrecioPorUnidadMN
    End Sub

    Public Sub MueveDescuentoAlGrid(ByVal Descuento As Decimal, ByVal cNumeroDeRenglon As Integer, ByRef dgvCaja As DataGridView, ByRef cPorcentajeDescuento As Decimal)
        ' The percentage gets a "%" suffix (16 shows as "16.00%"), and this text becomes the
        ' caption of the discount button cell.
        dgvCaja(8, cNumeroDeRenglon).Value = Format(Descuento, "###,###,###,##0.00####") + "%"
        cPorcentajeDescuento = Descuento
    End Sub

    Public Sub MueveImporteDescontadoAlGrid(ByVal ImporteDescontado As Decimal, ByVal cNumeroDeRenglon As Integer, ByRef dgvCaja As DataGridView, ByRef cDescuento As Decimal)
        dgvCaja(9, cNumeroDeRenglon).Value = Format(ImporteDescontado, "###,###,###,##0.00####")
        cDescuento = ImporteDescontado
    End Sub

    Public Sub MueveImporteDescontadoMNAlGrid(ByVal ImporteDescontadoMN As Decimal, ByVal cNumeroDeRenglon As Integer, ByRef dgvCaja As DataGridView, ByRef cDescuentoMN As Decimal)
        dgvCaja(10, cNumeroDeRenglon).Value = Format(ImporteDescontadoMN, "###,###,###,##0.00####")
        cDescuentoMN = ImporteDescontadoMN
    End Sub

    Public Sub MuevePrecioFinalAlGrid(ByVal PrecioFinal As Decimal, ByVal cNumeroDeRenglon As Integer, ByRef dgvCaja As DataGridView, ByRef cPrecioFinal As Decimal)
        dgvCaja(11, cNumeroDeRenglon).Value = Format(PrecioFinal, "###,###,###,##0.00####")
        cPrecioFinal = PrecioFinal
    End Sub

    Public Sub MuevePrecioFinalMNAlGrid(ByVal PrecioFinalMN As Decimal, ByVal cNumeroDeRenglon As Integer, ByRef dgvCaja As DataGridView, ByRef cPrecioFinalMN As Decimal)
        dgvCaja(12, cNumeroDeRenglon).Value = Format(PrecioFinalMN, "###,###,###,##0.00####")
        cPrecioFinalMN = PrecioFinalMN
    End Sub

    Public Sub MueveImpRetAlGrid(ByVal ImpRet As Decimal, ByVal cNumeroDeRenglon As Integer, ByRef dgvCaja As DataGridView, ByRef cImpRet As Decimal)
        dgvCaja(13, cNumeroDeRenglon).Value = Format(ImpRet, "###,###,###,##0.00####")
        cImpRet = ImpRet
    End Sub

    Public Sub MueveImpRetMNAlGrid(ByVal ImpRetMN As Decimal, ByVal cNumeroDeRenglon As Integer, ByRef dgvCaja As DataGridView, ByRef cImpRetMN As Decimal)
        dgvCaja(14, cNumeroDeRenglon).Value = Format(ImpRetMN, "###,###,###,##0.00####")
        cImpRetMN = ImpRetMN
    End Sub

    Public Sub MueveImpTraAlGrid(ByVal ImpTra As Decimal, ByVal cNumeroDeRenglon As Integer, ByRef dgvCaja As DataGridView, ByRef cImpTra As Decimal)
        dgvCaja(15, cNumeroDeRenglon).Value = Format(ImpTra, "###,###,###,##0.00####")
        cImpTra = ImpTra
    End Sub

    Public Sub MueveImpTraMNAlGrid(ByVal ImpTraMN As Decimal, ByVal cNumeroDeRenglon As Integer, ByRef dgvCaja As DataGridView, ByRef cImpTraMN As Decimal)
        dgvCaja(16, cNumeroDeRenglon).Value = Format(ImpTraMN, "###,###,###,##0.00####")
        cImpTraMN = ImpTraMN
    End Sub

    Public Sub MuevePrecioGlobalAlGrid(ByVal PrecioGlobal As Decimal, ByVal cNumeroDeRenglon As Integer, ByRef dgvCaja As DataGridView, ByRef cPrecioGlobal As Decimal)
        dgvCaja(17, cNumeroDeRenglon).Value = Format(PrecioGlobal, "###,###,###,##0.00####")
        cPrecioGlobal = PrecioGlobal
    End Sub

    Public Sub MuevePrecioGlobalMNAlGrid(ByVal PrecioGlobalMN As Decimal, ByVal cNumeroDeRenglon As Integer, ByRef dgvCaja As DataGridView, ByRef cPrecioGlobalMN As Decimal)
        dgvCaja(18, cNumeroDeRenglon).Value = Format(PrecioGlobalMN, "###,###,###,##0.00####")
        cPrecioGlobalMN = PrecioGlobalMN
    End Sub

    Public Sub MueveImpRetGlobalAlGrid(ByVal ImpRetGlobal As Decimal, ByVal cNumeroDeRenglon As Integer, ByRef dgvCaja As DataGridView, ByRef cImpRetGlobal As Decimal)
        dgvCaja(19, cNumeroDeRenglon).Value = Format(ImpRetGlobal, "###,###,###,##0.00####")
        cImpRetGlobal = ImpRetGlobal
    End Sub

    Public Sub MueveImpRetGlobalMNAlGrid(ByVal ImpRetGlobalMN As Decimal, ByVal cNumeroDeRenglon As Integer, ByRef dgvCaja As DataGridView, ByRef cImpRetGlobalMN As Decimal)
        dgvCaja(20, cNumeroDeRenglon).Value = Format(ImpRetGlobalMN, "###,###,###,##0.00####")
        cImpRetGlobalMN = ImpRetGlobalMN
    End Sub

    Public Sub MueveImpTraGlobalAlGrid(ByVal ImpTraGlobal As Decimal, ByVal cNumeroDeRenglon As Integer, ByRef dgvCaja As DataGridView, ByRef cImpTraGlobal As Decimal)
        dgvCaja(21, cNumeroDeRenglon).Value = Format(ImpTraGlobal, "###,###,###,##0.00####")
        cImpTraGlobal = ImpTraGlobal
    End Sub

    Public Sub MueveImpTraGlobalMNAlGrid(ByVal ImpTraGlobalMN As Decimal, ByVal cNumeroDeRenglon As Integer, ByRef dgvCaja As DataGridView, ByRef cImpTraGlobalMN As Decimal)
        dgvCaja(22, cNumeroDeRenglon).Value = Format(ImpTraGlobalMN, "###,###,###,##0.00####")
        cImpTraGlobalMN = ImpTraGlobalMN
    End Sub

    Public Sub MueveNumeroDeSerieAlGrid(ByVal NumeroDeSerie As String, ByVal cNumeroDeRenglon As Integer, ByRef dgvCaja As DataGridView, ByRef cNumeroDeSerie As String)
        dgvCaja(23, cNumeroDeRenglon).Value = NumeroDeSerie
        cNumeroDeSerie = NumeroDeSerie
    End Sub

    ''' <summary>
    ''' The parameters are Decimal while the callers pass Integer variables. Under Visual Basic's
    ''' copy-in/copy-out for ByRef, the stored value is converted back to Integer when the call
    ''' returns.
    ''' </summary>
    Public Sub MueveValorSiginificativoAlGrid(ByVal ValorSignificativo As Decimal, ByVal cNumeroDeRenglon As Integer, ByRef dgvCaja As DataGridView, ByRef cValorSignificativo As Decimal)
        dgvCaja(24, cNumeroDeRenglon).Value = ValorSignificativo
        cValorSignificativo = ValorSignificativo
    End Sub

    Public Sub MueveListaSeleccionadaAlGrid(ByVal Lista As Integer, ByVal cNumeroDeRenglon As Integer, ByRef dgvCaja As DataGridView, ByRef cListaDePrecios As Decimal)
        dgvCaja(25, cNumeroDeRenglon).Value = Lista
        cListaDePrecios = Lista
    End Sub

    Public Sub MueveValorEnPuntosSeleccionadoAlGrid(ByVal ValorEnPuntos As Decimal, ByVal cNumeroDeRenglon As Integer, ByRef dgvCaja As DataGridView, ByRef cValorEnPuntos As Decimal)
        ' The points value is stored unformatted, unlike the money columns.
        dgvCaja(26, cNumeroDeRenglon).Value = ValorEnPuntos
        cValorEnPuntos = ValorEnPuntos
    End Sub

    Public Sub MueveIdCompraESeleccionadoAlGrid(ByVal IdCompraE As Object, ByVal cNumeroDeRenglon As Integer, ByRef dgvCaja As DataGridView, ByRef cIdCompraE As Object)
        ' Object ids pass through as they are, so Nothing set by LimpiarCamposDeCapturaPorProducto
        ' reaches the cell as an empty value.
        dgvCaja(27, cNumeroDeRenglon).Value = IdCompraE
        cIdCompraE = IdCompraE
    End Sub

    Public Sub MueveIdCompraDSeleccionadoAlGrid(ByVal IdCompraD As Object, ByVal cNumeroDeRenglon As Integer, ByRef dgvCaja As DataGridView, ByRef cIdCompraD As Object)
        dgvCaja(28, cNumeroDeRenglon).Value = IdCompraD
        cIdCompraD = IdCompraD
    End Sub

    Public Sub MuevePermitirFraccionesAlGrid(ByVal PermitirFracciones As Integer, ByVal cNumeroDeRenglon As Integer, ByRef dgvCaja As DataGridView, ByRef cPermitirFracciones As Integer)
        dgvCaja(29, cNumeroDeRenglon).Value = PermitirFracciones
        cPermitirFracciones = PermitirFracciones
    End Sub

    Public Sub MueveKitArmadoAlGrid(ByVal KitArmado As Integer, ByVal cNumeroDeRenglon As Integer, ByRef dgvCaja As DataGridView, ByRef cKitArmado As Integer)
        dgvCaja(30, cNumeroDeRenglon).Value = KitArmado
        cKitArmado = KitArmado
    End Sub

    Public Sub MueveRequiereSPAlGrid(ByVal RequiereSP As Integer, ByVal cNumeroDeRenglon As Integer, ByRef dgvCaja As DataGridView, ByRef cRequiereSP As Integer)
        dgvCaja(31, cNumeroDeRenglon).Value = RequiereSP
        cRequiereSP = RequiereSP
    End Sub

    Public Sub MueveCantidadSPAlGrid(ByVal CantidadSP As Integer, ByVal cNumeroDeRenglon As Integer, ByRef dgvCaja As DataGridView, ByRef cCantidadSP As Integer)
        dgvCaja(32, cNumeroDeRenglon).Value = CantidadSP
        cCantidadSP = CantidadSP
    End Sub

    Public Sub MueveProductoSobrePedidoAlGrid(ByVal ProductoSobrePedido As Boolean, ByVal cNumeroDeRenglon As Integer, ByRef dgvCaja As DataGridView, ByRef cProductoSobrePedido As Boolean)
        dgvCaja(33, cNumeroDeRenglon).Value = ProductoSobrePedido
        cProductoSobrePedido = ProductoSobrePedido
    End Sub

    ''' <summary>
    ''' Copies a tax breakdown (6 fields by n taxes) into the caller's array laid out as grid row
    ''' 0–500, field 0–5, slot. Each call that carries data adds one slot per tax and writes into
    ''' those newest slots for the given grid row, so other rows hold Nothing in them. ReDim Preserve may
    ''' only change the last dimension, which is why the first two stay fixed at 500 and 5. A grid
    ''' row above 500 throws IndexOutOfRangeException.
    ''' </summary>
    Public Sub MueveDetalleImpuestosRetenidosAlArray(ByVal DetImpRet(,) As Object, ByVal cNumeroDeRenglon As Integer, ByRef cDetImpRet(,,) As Object)
        If Not IsNothing(DetImpRet) Then
            ' A missing breakdown, or one whose first cell is Nothing, leaves the caller's array
            ' untouched and adds no slot.
            If Not IsNothing(DetImpRet(0, 0)) Then
                If IsNothing(cDetImpRet) Then
                    ReDim cDetImpRet(500, 5, UBound(DetImpRet, 2))
                Else
                    ReDim Preserve cDetImpRet(500, 5, UBound(cDetImpRet, 3) + UBound(DetImpRet, 2) + 1)
                End If
                Dim Base As Integer = UBound(cDetImpRet, 3) - UBound(DetImpRet, 2)
                For I As Integer = 0 To UBound(DetImpRet, 2) Step 1
                    cDetImpRet(cNumeroDeRenglon, 0, Base + I) = DetImpRet(0, I)
                    cDetImpRet(cNumeroDeRenglon, 1, Base + I) = DetImpRet(1, I)
                    cDetImpRet(cNumeroDeRenglon, 2, Base + I) = DetImpRet(2, I)
                    cDetImpRet(cNumeroDeRenglon, 3, Base + I) = DetImpRet(3, I)
                    cDetImpRet(cNumeroDeRenglon, 4, Base + I) = DetImpRet(4, I)
                    cDetImpRet(cNumeroDeRenglon, 5, Base + I) = DetImpRet(5, I)
                Next I
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same layout and growth rules as the retained-tax version. TrabajarPrecios sets cell (0,0) to
    ''' "" when the DataSet has no tax rows, and that is not Nothing, so that empty entry is still
    ''' copied. It leaves (0,0) as Nothing when tax rows exist but none match the list, and then
    ''' nothing is copied.
    ''' </summary>
    Public Sub MueveDetalleImpuestosTrasladadosAlArray(ByVal DetImpTra(,) As Object, ByVal cNumeroDeRenglon As Integer, ByRef cDetImpTra(,,) As Object)
        If Not IsNothing(DetImpTra) Then
            If Not IsNothing(DetImpTra(0, 0)) Then
                If IsNothing(cDetImpTra) Then
                    ReDim cDetImpTra(500, 5, UBound(DetImpTra, 2))
                Else
                    ReDim Preserve cDetImpTra(500, 5, UBound(cDetImpTra, 3) + UBound(DetImpTra, 2) + 1)
                End If
                Dim Base As Integer = UBound(cDetImpTra, 3) - UBound(DetImpTra, 2)
                For I As Integer = 0 To UBound(DetImpTra, 2) Step 1
                    cDetImpTra(cNumeroDeRenglon, 0, Base + I) = DetImpTra(0, I)
                    cDetImpTra(cNumeroDeRenglon, 1, Base + I) = DetImpTra(1, I)
                    cDetImpTra(cNumeroDeRenglon, 2, Base + I) = DetImpTra(2, I)
                    cDetImpTra(cNumeroDeRenglon, 3, Base + I) = DetImpTra(3, I)
                    cDetImpTra(cNumeroDeRenglon, 4, Base + I) = DetImpTra(4, I)
                    cDetImpTra(cNumeroDeRenglon, 5, Base + I) = DetImpTra(5, I)
                Next I
            End If
        End If
    End Sub

    ''' <summary>
    ''' Compares a newly chosen line against the original figures shown in tbPrecioO and tbTotalO.
    ''' The new amounts go to the P boxes and the difference to the D boxes. The label says which
    ''' way the money moves: original 1,000.00 and new 850.00 leave 150.00 and "GENERAR NOTA DE
    ''' CRÉDITO" with tag "GNDC". A new 1,200.00 leaves -200.00, shown as 200.00 with "COBRAR
    ''' DIFERENCIA" and tag "CD". Only the national-currency amounts take part.
    ''' </summary>
    Public Sub AcumulaImportesEnTotales(ByVal Moneda As Object, ByVal TipoCambio As Decimal, ByVal PrecioFinal As Decimal, ByVal PrecioFinalMN As Decimal, ByVal PrecioGlobal As Decimal, ByVal PrecioGlobalMN As Decimal,
                                                ByVal ImpRetGlobal As Decimal, ByVal ImpRetGlobalMN As Decimal, ByVal ImpTraGlobal As Decimal, ByVal ImpTraGlobalMN As Decimal,
                                                ByRef tbPrecioO As TextBox, ByRef tbTotalO As TextBox, ByRef tbPrecioP As TextBox, ByRef tbTotalP As TextBox, ByRef tbPrecioD As TextBox, ByRef tbTotalD As TextBox,
                                                ByRef lblNDC As Label)
        Dim cImporteO As Decimal
        Dim cTotalO As Decimal
        Dim cImporteD As Decimal
        Dim cTotalD As Decimal

        cImporteO = 0
        cTotalO = 0
        cImporteD = 0
        cTotalD = 0

        ' An empty or non-numeric original counts as 0. Decimal.Parse uses the current culture, so
        ' grouped text such as "1,000.00" parses only where the comma is the group separator.
        If IsNumeric(tbPrecioO.Text) Then
            cImporteO = Decimal.Parse(tbPrecioO.Text)
        End If
        If IsNumeric(tbTotalO.Text) Then
            cTotalO = Decimal.Parse(tbTotalO.Text)
        End If

        ' The sign of the unit difference decides the label. The total difference is computed the
        ' same way from the line totals.
        cImporteD = cImporteO - PrecioFinalMN
        cTotalD = cTotalO - PrecioGlobalMN

        ' The "0.00##" pattern shows between 2 and 4 decimals in the boxes.
        tbPrecioP.Text = Format(PrecioFinalMN, "###,###,###,##0.00##")
        tbTotalP.Text = Format(PrecioGlobalMN, "###,###,###,##0.00##")

        ' The label is hidden first, so it shows only when one of the branches below sets it.
        lblNDC.Text = ""
        lblNDC.Visible = False

        If cImporteD > 0 Then
            lblNDC.ForeColor = Color.DarkRed
            lblNDC.Text = "GENERAR NOTA DE CRÉDITO"
            lblNDC.Tag = "GNDC"

            lblNDC.Visible = True
        ElseIf cImporteD < 0 Then
            lblNDC.ForeColor = Color.Blue
            lblNDC.Text = "COBRAR DIFERENCIA"
            lblNDC.Tag = "CD"

            lblNDC.Visible = True
        ElseIf cImporteD = 0 Then
            lblNDC.Text = ""
            lblNDC.Tag = ""
            lblNDC.Visible = False
        End If

        ' Both differences flip sign together, based on the unit difference alone, so the boxes
        ' show positive amounts while the label and its Tag carry the direction.
        If cImporteD < 0 Then
            cImporteD = cImporteD * (-1)
            cTotalD = cTotalD * (-1)
        End If

        tbPrecioD.Text = Format(cImporteD, "###,###,###,##0.00##")
        tbTotalD.Text = Format(cTotalD, "###,###,###,##0.00##")

    End Sub

    ''' <summary>
    ''' Makes sure the current quote ("C") or sale ("O") has a header and the product has a detail
    ''' id. The header is created only while pIdEncabezado is 0. The called function then returns
    ''' the new id through pIdEncabezado, and the detail request needs that id, so the header must
    ''' come first. The numbers end up in tbCotizacion and tbOperacion. Any other program code
    ''' leaves both ids as they were.
    ''' </summary>
    Public Sub RegistrarProducto(ByVal Programa As String, ByVal pBaseDeDatos As String, ByVal pServidor As String, ByVal pMoneda As Object, ByVal pTipoCambio As Decimal, ByVal pFechaDeOperacion As Date, ByVal pAlmacen As Integer, ByVal pCotizador As Integer, ByVal pCaja As Integer, ByVal pNombreDeUsuario As String,
                                ByVal Secuencia As Integer, ByRef tbCotizacion As TextBox, ByRef tbOperacion As TextBox, ByRef pIdEncabezado As Integer,
                                ByVal tbCliente As TextBox, ByVal tbVendedor As TextBox, ByVal tbPorcentajeDeComision As TextBox,
                                ByVal cProducto As String, ByVal cClaveProdServ As String, ByVal cDescripcion As String,
                                ByVal cCantidad As Decimal, ByVal cClaveUnidad As String, ByVal cPrecioPorUnidad As Decimal,
                                ByVal cPrecioPorUnidadMN As Decimal, ByVal cPorcentajeDescuento As Decimal, ByVal cDescuento As Decimal, ByVal cDescuentoMN As Decimal,
                                ByVal cPrecioFinal As Decimal, ByVal cPrecioFinalMN As Decimal, ByVal cMoneda As String, ByVal cTipoCambio As Decimal,
                                ByVal cImpRetenidos As Decimal, ByVal cImpRetenidosMN As Decimal, ByVal cImpTrasladados As Decimal, ByVal cImpTrasladadosMN As Decimal,
                                ByVal cListaDePrecios As Integer, ByVal cValorSignificativo As Integer, ByVal cNumeroDeSerie As String, ByVal cValorEnPuntos As Decimal,
                                ByVal cIdCompraE As Object, ByVal cIdCompraD As Object, ByRef IdDetalle As Integer, ByVal cKitArmado As Integer, ByVal cRequiereSP As Integer, ByVal cCantidadSP As Integer,
                                ByVal cProductoSobrePedido As Boolean, ByVal ArrSubPro(,) As Object, Optional ByVal ImpRet(,) As Object = Nothing, Optional ByVal ImpTra(,) As Object = Nothing)
        Dim Caja As Integer
        Dim Cotizador As Integer
        Dim ExisteEnServidor As Boolean


        Caja = 0
        Cotizador = 0

        ' Reads the numbers already shown, so a header created on an earlier call keeps its number
        ' when no new one is requested.
        If IsNumeric(tbOperacion.Text) Then
            Caja = tbOperacion.Text
        End If
        If IsNumeric(tbCotizacion.Text) Then
            Cotizador = tbCotizacion.Text
        End If

        If Programa = "C" Then
            ' Only the first product of a quote creates the header. Later calls find a non-zero id
            ' and reuse it.
            If pIdEncabezado = 0 Then
                Cotizador = ObtenerConsecutivoDeOperacionDeCotizacion(pBaseDeDatos, pServidor, pFechaDeOperacion, pAlmacen, pCotizador, pMoneda, pTipoCambio, pNombreDeUsuario, pIdEncabezado)
            End If
        ElseIf Programa = "O" Then
            If pIdEncabezado = 0 Then
                Caja = ObtenerConsecutivoDeOperacionDeCaja(pBaseDeDatos, pServidor, pFechaDeOperacion, pAlmacen, pCaja, pMoneda, pTipoCambio, pNombreDeUsuario, pIdEncabezado)
            End If
        End If

        ' A detail id is requested only once per line. A caller that keeps IdDetalle between calls
        ' gets no new number for the same line.
        If IdDetalle = 0 Then
            If Programa = "C" Then
                IdDetalle = ObtenerConsecutivoDetalleDeCotizacion(pBaseDeDatos, pServidor, pIdEncabezado, cProducto)
            ElseIf Programa = "O" Then
                IdDetalle = ObtenerConsecutivoDetalleDeVenta(pBaseDeDatos, pServidor, pIdEncabezado, cProducto)
            End If
        End If

        ' Writes both numbers back as text. A failed header request returns 0, so the box shows 0
        ' and pIdEncabezado stays 0, and the next call tries again.
        tbCotizacion.Text = Cotizador
        tbOperacion.Text = Caja

        ' The line's values are written in the background by clsRegistrarProductoSP, as 089's
        ' module of the same name hands on its order lines.
        Dim oRegistrarProducto As New clsRegistrarProductoSP
        With oRegistrarProducto
            .BaseDeDatos = pBaseDeDatos
            .Servidor = pServidor
            .IdEncabezado = pIdEncabezado
            .IdDetalle = IdDetalle
            .Cliente = IIf(IsNumeric(tbCliente.Text), tbCliente.Text, 0)
            .Vendedor = IIf(IsNumeric(tbVendedor.Text), tbVendedor.Text, 0)
            .PorcentajeDeComision = IIf(IsNumeric(tbPorcentajeDeComision.Text), tbPorcentajeDeComision.Text, 0)
            .Descripcion = cDescripcion
            .Cantidad = cCantidad
            .Moneda = cMoneda
            .TipoCambio = cTipoCambio
            .PrecioPorUnidad = cPrecioPorUnidad
            .PrecioPorUnidadMN = cPrecioPorUnidadMN
            .PorcentajeDeDescuento = cPorcentajeDescuento
            .PrecioFinal = cPrecioFinal
            .PrecioFinalMN = cPrecioFinalMN
            .ListaDePrecios = cListaDePrecios
            .NumeroDeSerie = cNumeroDeSerie
            .IdCompraE = cIdCompraE
            .IdCompraD = cIdCompraD
            .ImpRet = ImpRet
            .ImpTra = ImpTra
            .KitArmado = cKitArmado
            .RequiereSP = cRequiereSP
            .ProductoSP = cProductoSobrePedido
            .ArrSubPro = ArrSubPro
            If Programa = "C" Then
                .ProcesarCotizacion = True
            ElseIf Programa = "O" Then
                .ProcesarVenta = True
            End If
        End With
    End Sub

    ''' <summary>
    ''' Saves a new quote header through oMantCotizaciones.GrabarCotizacion and reads its answer
    ''' from the first row of the returned reader. Only a "Resultado" of "OK" with a numeric
    ''' "Cotizacion" gives the quote number and sets IdEncabezado from "IdCotizacionE". In every
    ''' other case both come back 0, because IdEncabezado is cleared before the call.
    ''' </summary>
    Public Function ObtenerConsecutivoDeOperacionDeCotizacion(ByVal pBaseDeDatos As String, ByVal pServidor As String, ByVal pFechaDeVenta As Date, ByVal pAlmacen As Integer, ByVal pCotizador As Integer, ByVal pMoneda As Object, ByVal pTipoCambio As Decimal, ByVal pNombreDeUsuario As String, ByRef IdEncabezado As Integer) As Long
        Dim Cotizacion As Long
        Dim drConsecutivoCotizacion As OleDb.OleDbDataReader = Nothing

        Cotizacion = 0
        IdEncabezado = 0
        drConsecutivoCotizacion = oMantCotizaciones.GrabarCotizacion(pBaseDeDatos, pServidor, pFechaDeVenta, pAlmacen, pCotizador, pMoneda, pTipoCambio, pNombreDeUsuario)
        If drConsecutivoCotizacion.HasRows Then
            drConsecutivoCotizacion.Read()
            ' Only the first row of the reader is read, and any further rows are ignored.
            If drConsecutivoCotizacion.Item("Resultado") = "OK" Then
                If IsNumeric(drConsecutivoCotizacion.Item("Cotizacion")) Then
                    Cotizacion = drConsecutivoCotizacion.Item("Cotizacion")
                    IdEncabezado = drConsecutivoCotizacion.Item("IdCotizacionE")
                End If
            End If
        End If
        ' Closing the reader releases it before the function returns.
        drConsecutivoCotizacion.Close()

        Return Cotizacion
    End Function

    ''' <summary>
    ''' Asks oMantCotizaciones for the detail id of pProducto within quote pIdCotizacion. An "OK"
    ''' first row gives "IdDetalle", and anything else gives 0. The Long is narrowed to Integer on
    ''' return.
    ''' </summary>
    Public Function ObtenerConsecutivoDetalleDeCotizacion(ByVal pBaseDeDatos As String, ByVal pServidor As String, ByVal pIdCotizacion As Integer, ByVal pProducto As String) As Integer
        Dim Consecutivo As Long
        Dim drConsecutivoVenta As OleDb.OleDbDataReader = Nothing

        Consecutivo = 0
        drConsecutivoVenta = oMantCotizaciones.ConsecutivoCotizacionDetalle(pBaseDeDatos, pServidor, pIdCotizacion, pProducto)
        If drConsecutivoVenta.HasRows Then
            drConsecutivoVenta.Read()
            If drConsecutivoVenta.Item("Resultado") = "OK" Then
                Consecutivo = drConsecutivoVenta.Item("IdDetalle")
            End If
        End If
        drConsecutivoVenta.Close()

        Return Consecutivo
    End Function

    ''' <summary>
    ''' Sale-side counterpart of the quote header request. An "OK" first row gives "Operacion" and
    ''' "IdVentaE", and otherwise both are 0. Unlike the quote version, there is no numeric check
    ''' before the number is assigned.
    ''' </summary>
    Public Function ObtenerConsecutivoDeOperacionDeCaja(ByVal pBaseDeDatos As String, ByVal pServidor As String, ByVal pFechaDeVenta As Date, ByVal pAlmacen As Integer, ByVal pCaja As Integer, ByVal pMoneda As Object, ByVal pTipoCambio As Decimal, ByVal pNombreDeUsuario As String, ByRef IdVentaE As Integer) As Long
        Dim Operacion As Long
        Dim drConsecutivoVenta As OleDb.OleDbDataReader = Nothing

        Operacion = 0
        IdVentaE = 0
        drConsecutivoVenta = oMantOpCaja.GrabarVenta(pBaseDeDatos, pServidor, pFechaDeVenta, pAlmacen, pCaja, pMoneda, pTipoCambio, pNombreDeUsuario)
        If drConsecutivoVenta.HasRows Then
            drConsecutivoVenta.Read()
            If drConsecutivoVenta.Item("Resultado") = "OK" Then
                Operacion = drConsecutivoVenta.Item("Operacion")
                IdVentaE = drConsecutivoVenta.Item("IdVentaE")
            End If
        End If
        drConsecutivoVenta.Close()

        Return Operacion
    End Function

    ''' <summary>
    ''' Detail id of pProducto within sale pIdEncabezado, taken from "IdVentaD" when the first row
    ''' reports "OK", and 0 otherwise.
    ''' </summary>
    Public Function ObtenerConsecutivoDetalleDeVenta(ByVal pBaseDeDatos As String, ByVal pServidor As String, ByVal pIdEncabezado As Integer, ByVal pProducto As String) As Integer
        Dim Consecutivo As Long
        Dim drConsecutivoVenta As OleDb.OleDbDataReader = Nothing

        Consecutivo = 0
        drConsecutivoVenta = oMantOpCaja.ConsecutivoVentaDetalle(pBaseDeDatos, pServidor, pIdEncabezado, pProducto)
        If drConsecutivoVenta.HasRows Then
            drConsecutivoVenta.Read()
            If drConsecutivoVenta.Item("Resultado") = "OK" Then
                Consecutivo = drConsecutivoVenta.Item("IdVentaD")
            End If
        End If
        drConsecutivoVenta.Close()

        Return Consecutivo
    End Function

    ''' <summary>
    ''' Turns price-list rows of table Tabla into an option array Aux(25, n), one column per option.
    ''' Mode 0 builds one described option per list row, mode 1 one option from the first row, and
    ''' mode 2 one option from the row whose index is in ListaDePrecios. Any other mode, or mode 0
    ''' with no rows, returns Nothing. The ByRef amount parameters are working storage, so after the
    ''' call they hold the figures of the last row processed.
    ''' </summary>
    Public Function ArmaEstructuraParaMostrarPrecioDeVenta(ByVal dsInformacion As DataSet, ByVal MonNal As Object, ByVal MonSel As Object, ByVal TdCSel As Decimal,
                                                                    ByVal Producto As String, ByVal Descripcion As String, ByVal Tabla As String, ByVal Cantidad As Decimal, ByVal TipoDeProceso As Integer, ByRef ValorSignificativo As Integer,
                                                                    ByRef ListaDePrecios As Integer, ByRef PrecioPorUnidad As Decimal, ByRef PrecioPorUnidadMN As Decimal, ByRef Descuento As Decimal, ByRef ImporteDescontado As Decimal,
                                                                    ByRef ImporteDescontadoMN As Decimal, ByRef PrecioFinal As Decimal, ByRef PrecioFinalMN As Decimal, ByRef ImpRetPU As Decimal, ByRef ImpRetPUMN As Decimal, ByRef ImpTraPU As Decimal,
                                                                    ByRef ImpTraPUMN As Decimal, ByRef PrecioGlobal As Decimal, ByRef PrecioGlobalMN As Decimal, ByRef ImpRetGlobal As Decimal, ByRef ImpRetGlobalMN As Decimal, ByRef ImpTraGlobal As Decimal,
                                                                    ByRef ImpTraGlobalMN As Decimal, ByRef DetImpRet(,) As Object, ByRef DetImpTra(,) As Object, ByRef ValorEnPuntos As Decimal) As Array
        ' Option rows: 0 flag, 1 list, 2 display text, 3/4 unit price, 5 discount percent, 6/7
        ' discount amount, 8/9 final unit price, 10/11 and 12/13 unit retained and transferred
        ' tax, 14/15 line total, 16/17 and 18/19 total retained and transferred tax, 20/21 tax
        ' breakdowns, 22 points. In each pair the first is the selected currency and the second is
        ' national currency.
        Dim Aux(,) As Object = Nothing

        ' Always 1 here, so every filled option carries 1 in row 0 and KeyPressEnCboPrecio adds it
        ' to the totals.
        ValorSignificativo = 1

        If TipoDeProceso = 0 Then
            For Each DR As DataRow In dsInformacion.Tables(Tabla).Rows
                Dim Cant1 As Decimal = 0
                Dim Cant2 As Decimal = 0
                ' The list number read here is also passed to TrabajarPrecios as the row index
                ' into the same table, so a row's "Lista" must equal its position for each option
                ' to be priced from its own row.
                Dim Lista As Integer = DR.Item("Lista")
                Dim ReqAut As Boolean = DR.Item("Requiere autorizacion")

                ' The Descripcion parameter is reused as the text buffer and cleared for each row,
                ' so text from one list never carries into the next.
                Descripcion = ""

                If IsNumeric(DR.Item("Cantidad inicial de producto para precio")) Then
                    Cant1 = DR.Item("Cantidad inicial de producto para precio")
                End If
                If IsNumeric(DR.Item("Cantidad final de producto para precio")) Then
                    Cant2 = DR.Item("Cantidad final de producto para precio")
                End If

                ' A quantity range counts only when both bounds are positive. With bounds 10 and
                ' 49, a quantity of 12 selects that list and 50 does not. When several ranges
                ' match, the last matching row wins.
                If Cant1 > 0 And Cant2 > 0 Then
                    If Cantidad >= Cant1 And Cantidad <= Cant2 Then
                        ListaDePrecios = Lista
                    End If
                End If
                ' Overwrites every ByRef amount with this row's figures before the option is built
                ' from them.
                TrabajarPrecios(dsInformacion, MonNal, MonSel, TdCSel, Tabla, Lista, Cantidad, PrecioPorUnidad, PrecioPorUnidadMN, Descuento, ImporteDescontado, ImporteDescontadoMN, PrecioFinal, PrecioFinalMN, ImpRetPU, ImpRetPUMN, ImpTraPU, _
                                ImpTraPUMN, PrecioGlobal, PrecioGlobalMN, ImpRetGlobal, ImpRetGlobalMN, ImpTraGlobal, ImpTraGlobalMN, DetImpRet, DetImpTra, ValorEnPuntos)

                ' The first row always gets slot 0. Later rows add a slot only when they have a
                ' line total. If the first row has no price, slot 0 stays empty and the next
                ' priced row goes into slot 1.
                If IsNothing(Aux) Then
                    ReDim Aux(25, 0)
                Else
                    If PrecioGlobal > 0 Then
                        ReDim Preserve Aux(25, UBound(Aux, 2) + 1)
                    End If
                End If

                ' An option is written only when both the unit price and the line total are
                ' positive. The zero-priced rows in between add no slot.
                If PrecioPorUnidad > 0 Then
                    If PrecioGlobal > 0 Then
                        ValorEnPuntos = ValorEnPuntos * Cantidad

                        ' Quantities above 0 and up to 0.999 get a fractional-price prefix: 0.5
                        ' gets it, while 1 and 0 do not.
                        Descripcion = IIf(Cantidad > 0 And Cantidad <= 0.999, "PRECIO POR FRACCION-> ", "")

                        ' Same currency: "Precio por unidad: [1,250.00]     A pagar: $2,500.00",
                        ' plus " *** REQUIERE AUTORIZACION ***" when the row needs approval.
                        ' KeyPressEnCboPrecio parses the bracket and '$' parts of this text and
                        ' looks for that marker.
                        If MonNal = MonSel Then
                            Descripcion = Descripcion + "Precio por unidad: [" + Format(PrecioPorUnidadMN, "###,###,###,##0.00") + "]" + Space(5)
                            Descripcion = Descripcion + "A pagar: $" + Format(PrecioGlobalMN, "###,###,###,##0.00")
                            If ReqAut Then
                                Descripcion = Descripcion + " *** REQUIERE AUTORIZACION ***"
                            End If
                        Else
                            ' Other currency: the national code with the national unit price and
                            ' total, separated by colons inside parentheses, comes first. The
                            ' selected-currency figures follow in the same bracket and '$' layout,
                            ' so the parsing still finds the selected-currency amounts.
                            Descripcion = Descripcion + "(" + MonNal.trim + ":" + Format(PrecioPorUnidadMN, "###,###,###,##0.00") + ":" + Format(PrecioGlobalMN, "###,###,###,##0.00") + ")" + "      Precio por unidad: [" + Format(PrecioPorUnidad, "###,###,###,##0.00") + "]" + Space(5)
                            Descripcion = Descripcion + "A pagar: $" + Format(PrecioGlobal, "###,###,###,##0.00")
                            If ReqAut Then
                                Descripcion = Descripcion + " *** REQUIERE AUTORIZACION ***"
                            End If
                        End If

                        Aux(2, UBound(Aux, 2)) = Descripcion
                        Aux(3, UBound(Aux, 2)) = PrecioPorUnidad
                        Aux(4, UBound(Aux, 2)) = PrecioPorUnidadMN
                        Aux(5, UBound(Aux, 2)) = Descuento
                        Aux(6, UBound(Aux, 2)) = ImporteDescontado
                        Aux(7, UBound(Aux, 2)) = ImporteDescontadoMN
                        Aux(8, UBound(Aux, 2)) = PrecioFinal
                        Aux(9, UBound(Aux, 2)) = PrecioFinalMN
                        Aux(10, UBound(Aux, 2)) = ImpRetPU
                        Aux(11, UBound(Aux, 2)) = ImpRetPUMN
                        Aux(12, UBound(Aux, 2)) = ImpTraPU
                        Aux(13, UBound(Aux, 2)) = ImpTraPUMN
                        Aux(14, UBound(Aux, 2)) = PrecioGlobal
                        Aux(15, UBound(Aux, 2)) = PrecioGlobalMN
                        Aux(16, UBound(Aux, 2)) = ImpRetGlobal
                        Aux(17, UBound(Aux, 2)) = ImpRetGlobalMN
                        Aux(18, UBound(Aux, 2)) = ImpTraGlobal
                        Aux(19, UBound(Aux, 2)) = ImpTraGlobalMN
                        Aux(20, UBound(Aux, 2)) = DetImpRet
                        Aux(21, UBound(Aux, 2)) = DetImpTra
                        Aux(22, UBound(Aux, 2)) = ValorEnPuntos

                        Aux(0, UBound(Aux, 2)) = ValorSignificativo
                        Aux(1, UBound(Aux, 2)) = Lista
                    End If
                End If
            Next DR

        ElseIf TipoDeProceso = 1 Then
            ' Mode 1 prices only the first table row, using its list number as the row index.
            Dim Lista As Integer = dsInformacion.Tables(Tabla).Rows(0).Item("Lista")

            TrabajarPrecios(dsInformacion, MonNal, MonSel, TdCSel, Tabla, Lista, Cantidad, PrecioPorUnidad, PrecioPorUnidadMN, Descuento, ImporteDescontado, ImporteDescontadoMN, PrecioFinal, PrecioFinalMN, ImpRetPU, ImpRetPUMN, ImpTraPU, _
                                ImpTraPUMN, PrecioGlobal, PrecioGlobalMN, ImpRetGlobal, ImpRetGlobalMN, ImpTraGlobal, ImpTraGlobalMN, DetImpRet, DetImpTra, ValorEnPuntos)

            ' Aux was just declared as Nothing, so this mode always fills slot 0 only.
            If IsNothing(Aux) Then
                ReDim Aux(25, 0)
            Else
                ReDim Preserve Aux(25, UBound(Aux, 2) + 1)
            End If

            ' Only the unit price is checked here. The display text is the Descripcion passed in,
            ' not a built one.
            If PrecioPorUnidad > 0 Then
                ValorEnPuntos = ValorEnPuntos * Cantidad

                Aux(2, UBound(Aux, 2)) = Descripcion
                Aux(3, UBound(Aux, 2)) = PrecioPorUnidad
                Aux(4, UBound(Aux, 2)) = PrecioPorUnidadMN
                Aux(5, UBound(Aux, 2)) = Descuento
                Aux(6, UBound(Aux, 2)) = ImporteDescontado
                Aux(7, UBound(Aux, 2)) = ImporteDescontadoMN
                Aux(8, UBound(Aux, 2)) = PrecioFinal
                Aux(9, UBound(Aux, 2)) = PrecioFinalMN
                Aux(10, UBound(Aux, 2)) = ImpRetPU
                Aux(11, UBound(Aux, 2)) = ImpRetPUMN
                Aux(12, UBound(Aux, 2)) = ImpTraPU
                Aux(13, UBound(Aux, 2)) = ImpTraPUMN
                Aux(14, UBound(Aux, 2)) = PrecioGlobal
                Aux(15, UBound(Aux, 2)) = PrecioGlobalMN
                Aux(16, UBound(Aux, 2)) = ImpRetGlobal
                Aux(17, UBound(Aux, 2)) = ImpRetGlobalMN
                Aux(18, UBound(Aux, 2)) = ImpTraGlobal
                Aux(19, UBound(Aux, 2)) = ImpTraGlobalMN
                Aux(20, UBound(Aux, 2)) = DetImpRet
                Aux(21, UBound(Aux, 2)) = DetImpTra
                Aux(22, UBound(Aux, 2)) = ValorEnPuntos

                Aux(0, UBound(Aux, 2)) = ValorSignificativo
                Aux(1, UBound(Aux, 2)) = Lista
            End If

        ElseIf TipoDeProceso = 2 Then
            ' Mode 2 uses the caller's ListaDePrecios as the row index, for example the list
            ' chosen by quantity range in an earlier mode 0 call.
            TrabajarPrecios(dsInformacion, MonNal, MonSel, TdCSel, Tabla, ListaDePrecios, Cantidad, PrecioPorUnidad, PrecioPorUnidadMN, Descuento, ImporteDescontado, ImporteDescontadoMN, PrecioFinal, PrecioFinalMN, ImpRetPU, ImpRetPUMN, ImpTraPU, _
                                ImpTraPUMN, PrecioGlobal, PrecioGlobalMN, ImpRetGlobal, ImpRetGlobalMN, ImpTraGlobal, ImpTraGlobalMN, DetImpRet, DetImpTra, ValorEnPuntos)

            If IsNothing(Aux) Then
                ReDim Aux(25, 0)
            Else
                ReDim Preserve Aux(25, UBound(Aux, 2) + 1)
            End If

            If PrecioPorUnidad > 0 Then
                ValorEnPuntos = ValorEnPuntos * Cantidad

                ' Only the selected-currency rows are filled. Rows 4, 7, 9, 11, 13, 15, 17 and 19
                ' stay Nothing and reach KeyPressEnCboPrecio's Decimal parameters as 0.
                Aux(2, UBound(Aux, 2)) = Descripcion
                Aux(3, UBound(Aux, 2)) = PrecioPorUnidad
                Aux(5, UBound(Aux, 2)) = Descuento
                Aux(6, UBound(Aux, 2)) = ImporteDescontado
                Aux(8, UBound(Aux, 2)) = PrecioFinal
                Aux(10, UBound(Aux, 2)) = ImpRetPU
                Aux(12, UBound(Aux, 2)) = ImpTraPU
                Aux(14, UBound(Aux, 2)) = PrecioGlobal
                Aux(16, UBound(Aux, 2)) = ImpRetGlobal
                Aux(18, UBound(Aux, 2)) = ImpTraGlobal
                Aux(20, UBound(Aux, 2)) = DetImpRet
                Aux(21, UBound(Aux, 2)) = DetImpTra
                Aux(22, UBound(Aux, 2)) = ValorEnPuntos

                Aux(0, UBound(Aux, 2)) = ValorSignificativo
                Aux(1, UBound(Aux, 2)) = ListaDePrecios
            End If

        End If

        Return Aux
    End Function

    ''' <summary>
    ''' Prices one row (index Registro) of table Tabla for quantity Cantidad. It reads price,
    ''' national price, final price, national final price and discount percent, works out the
    ''' discount amount, the transferred tax included in the final price and the line totals, and
    ''' returns every figure rounded to 6 decimals. Tax rows come from the "Impuestos" table and are
    ''' matched to the row by "Lista".
    ''' </summary>
    Private Sub TrabajarPrecios(ByVal dsInformacion As DataSet, ByVal MonNal As String, ByVal MonSel As String, ByVal TdCSel As Decimal, ByVal Tabla As String, ByVal Registro As Integer,
                                ByVal Cantidad As Decimal, ByRef PrecioPorUnidad As Decimal, ByRef PrecioPorUnidadMN As Decimal, ByRef Descuento As Decimal,
                                ByRef ImporteDescontado As Decimal, ByRef ImporteDescontadoMN As Decimal, ByRef PrecioFinal As Decimal, ByRef PrecioFinalMN As Decimal,
                                ByRef ImpRetPU As Decimal, ByRef ImpRetPUMN As Decimal, ByRef ImpTraPU As Decimal, ByRef ImpTraPUMN As Decimal,
                                ByRef PrecioGlobal As Decimal, ByRef PrecioGlobalMN As Decimal, ByRef ImpRetGlobal As Decimal, ByRef ImpRetGlobalMN As Decimal,
                                ByRef ImpTraGlobal As Decimal, ByRef ImpTraGlobalMN As Decimal, ByRef DetImpRet(,) As Object, ByRef DetImpTra(,) As Object, ByRef ValorEnPuntos As Decimal)
        Dim CantidadDeProducto As Decimal
        Dim PrecioDeVenta As Decimal
        Dim PrecioDeVentaMN As Decimal
        Dim ImporteADescontar As Decimal
        Dim ImporteADescontarMN As Decimal
        Dim PorcentajeDeDescuento As Decimal
        Dim PrecioUnitario As Decimal
        Dim PrecioUnitarioMN As Decimal
        Dim PrecioFinalU As Decimal
        Dim PrecioFinalM As Decimal

        Dim ImpRetU As Decimal
        Dim ImpRetUMN As Decimal
        Dim ImpTraU As Decimal
        Dim ImpTraUMN As Decimal

        Dim ImpRetGlobal2 As Decimal
        Dim ImpRetGlobal2MN As Decimal
        Dim ImpTraGlobal2 As Decimal
        Dim ImpTraGlobal2MN As Decimal

        Dim GDetImpRet(,) As Object = Nothing
        Dim GDetImpTra(,) As Object = Nothing

        Dim KTipoImpuesto As String = ""
        Dim KDescripcionImp As String = ""
        Dim KtasaOCuotaImp As Decimal = 0
        Dim KClaveImpuesto As String = ""
        Dim KPorcentaje As Integer = 0

        ImporteADescontar = 0
        ImporteADescontarMN = 0

        ImpRetUMN = 0
        ImpTraUMN = 0

        CantidadDeProducto = 0
        PrecioDeVenta = 0
        PrecioDeVentaMN = 0
        PorcentajeDeDescuento = 0
        PrecioUnitario = 0
        PrecioUnitarioMN = 0

        ' Both breakdowns start as a single empty entry (6 fields by 1).
        ReDim GDetImpRet(5, 0)
        ReDim GDetImpTra(5, 0)

        If IsNumeric(Cantidad) Then
            CantidadDeProducto = Cantidad
        End If
        ' Both branches read the same fields. The only difference is the conversion applied below
        ' when the currencies differ.
        If MonSel = MonNal Then
            If IsNumeric(dsInformacion.Tables(Tabla).Rows(Registro).Item("PrecioDeVenta")) Then
                PrecioDeVenta = dsInformacion.Tables(Tabla).Rows(Registro).Item("PrecioDeVenta")
            End If
            If IsNumeric(dsInformacion.Tables(Tabla).Rows(Registro).Item("PrecioDeVentaMN")) Then
                PrecioDeVentaMN = dsInformacion.Tables(Tabla).Rows(Registro).Item("PrecioDeVentaMN")
            End If
            If IsNumeric(dsInformacion.Tables(Tabla).Rows(Registro).Item("PrecioFinal")) Then
                PrecioFinalU = dsInformacion.Tables(Tabla).Rows(Registro).Item("PrecioFinal")
            End If
            If IsNumeric(dsInformacion.Tables(Tabla).Rows(Registro).Item("PrecioFinalMN")) Then
                PrecioFinalM = dsInformacion.Tables(Tabla).Rows(Registro).Item("PrecioFinalMN")
            End If
            If IsNumeric(dsInformacion.Tables(Tabla).Rows(Registro).Item("Descuento")) Then
                PorcentajeDeDescuento = dsInformacion.Tables(Tabla).Rows(Registro).Item("Descuento")
            End If
        Else
            If IsNumeric(dsInformacion.Tables(Tabla).Rows(Registro).Item("PrecioDeVenta")) Then
                PrecioDeVenta = dsInformacion.Tables(Tabla).Rows(Registro).Item("PrecioDeVenta")
            End If
            If IsNumeric(dsInformacion.Tables(Tabla).Rows(Registro).Item("PrecioDeVentaMN")) Then
                PrecioDeVentaMN = dsInformacion.Tables(Tabla).Rows(Registro).Item("PrecioDeVentaMN")
            End If
            If IsNumeric(dsInformacion.Tables(Tabla).Rows(Registro).Item("PrecioFinal")) Then
                PrecioFinalU = dsInformacion.Tables(Tabla).Rows(Registro).Item("PrecioFinal")
            End If
            If IsNumeric(dsInformacion.Tables(Tabla).Rows(Registro).Item("PrecioFinalMN")) Then
                PrecioFinalM = dsInformacion.Tables(Tabla).Rows(Registro).Item("PrecioFinalMN")
            End If
            If IsNumeric(dsInformacion.Tables(Tabla).Rows(Registro).Item("Descuento")) Then
                PorcentajeDeDescuento = dsInformacion.Tables(Tabla).Rows(Registro).Item("Descuento")
            End If
            ' When the row has no separate foreign price (price equals national price), both
            ' amounts are converted by dividing by the rate. National 200 and final 180 at a rate
            ' of 20 become 10 and 9.
            If PrecioDeVenta = PrecioDeVentaMN Then
                PrecioDeVenta = Math.Round(PrecioDeVentaMN / TdCSel, 6)
                PrecioFinalU = Math.Round(PrecioFinalM / TdCSel, 6)
            End If
        End If

        ' The discount amount is the gap between list price and final price times the quantity,
        ' and only when a percentage is set: (200 - 180) × 3 = 60.
        If PorcentajeDeDescuento > 0 Then
            ImporteADescontar = (PrecioDeVenta - PrecioFinalU) * CantidadDeProducto
            ImporteADescontarMN = (PrecioDeVentaMN - PrecioFinalM) * CantidadDeProducto
        End If

        If dsInformacion.Tables("Impuestos").Rows.Count > 0 Then
            Dim Reg As Integer = 0
            Dim RegR As Integer = 0

            ' Only tax rows with the same list as the priced row take part. Blank fields keep the
            ' value from the previous matching tax row.
            For Each DR As DataRow In dsInformacion.Tables("Impuestos").Rows
                If DR.Item("Lista") = dsInformacion.Tables(Tabla).Rows(Registro).Item("Lista") Then
                    If Len(DR.Item("TipoDeImpuesto").ToString.Trim) > 0 Then
                        KTipoImpuesto = DR.Item("TipoDeImpuesto").ToString.Trim
                    End If
                    If Len(DR.Item("Descripcion").ToString.Trim) > 0 Then
                        KDescripcionImp = DR.Item("Descripcion").ToString.Trim
                    End If
                    If IsNumeric(DR.Item("ValorMaximo")) Then
                        KtasaOCuotaImp = DR.Item("ValorMaximo")
                    End If
                    If Len(DR.Item("ClaveImpuesto").ToString.Trim) > 0 Then
                        KClaveImpuesto = DR.Item("ClaveImpuesto").ToString.Trim
                    End If
                    If IsNumeric(DR.Item("Porcentaje")) Then
                        KPorcentaje = DR.Item("Porcentaje")
                    End If
                    If KTipoImpuesto = "R" Then
                        ImpRetU = ImpRetU + DR.Item("Impuesto fijo")
                        ImpRetUMN = ImpRetUMN + DR.Item("Impuesto fijo")
                        ImpRetGlobal2 = Math.Round(ImpRetU * CantidadDeProducto, 6)
                        ImpRetGlobal2MN = Math.Round(ImpRetUMN * CantidadDeProducto, 6)
                        ReDim Preserve GDetImpRet(5, RegR)
                        GDetImpRet(0, RegR) = KDescripcionImp
                        GDetImpRet(1, RegR) = KtasaOCuotaImp
                        GDetImpRet(2, RegR) = Math.Round(CDec(DR.Item("Impuesto fijo")) * CantidadDeProducto, 6)
                        GDetImpRet(3, RegR) = GDetImpRet(2, RegR)
                        GDetImpRet(4, RegR) = KClaveImpuesto
                        GDetImpRet(5, RegR) = KPorcentaje
                        RegR = RegR + 1
                    ElseIf KTipoImpuesto = "T" Then
                        ReDim Preserve GDetImpTra(5, Reg)
                        ' The tax is taken out of a tax-inclusive price: at 16, a final price of
                        ' 116 gives 116 - 116 / 1.16 = 16.
                        Dim ImpTraTasa As Decimal = Math.Round((PrecioFinalU - (PrecioFinalU / (1 + (KtasaOCuotaImp / 100)))), 6)
                        Dim ImpTraTasaMN As Decimal = Math.Round((PrecioFinalM - (PrecioFinalM / (1 + (KtasaOCuotaImp / 100)))), 6)
                        ImpTraU = ImpTraU + ImpTraTasa
                        ImpTraUMN = ImpTraUMN + ImpTraTasaMN

                        ' The line totals are computed only inside a matching transferred-tax row.
                        ' A list with tax rows but none matching keeps a zero total, and mode 0 of
                        ' ArmaEstructuraParaMostrarPrecioDeVenta then offers no option for it.
                        PrecioUnitario = Math.Round(PrecioFinalU * CantidadDeProducto, 6)
                        PrecioUnitarioMN = Math.Round(PrecioFinalM * CantidadDeProducto, 6)

                        'Agregar imp global
                        ImpTraGlobal2 = Math.Round(ImpTraU * CantidadDeProducto, 6)
                        ImpTraGlobal2MN = Math.Round(ImpTraUMN * CantidadDeProducto, 6)

                        ' Breakdown fields: 0 description, 1 rate, 2 and 3 total tax in selected
                        ' and national currency, 4 tax key, 5 percentage.
                        GDetImpTra(0, Reg) = KDescripcionImp
                        GDetImpTra(1, Reg) = KtasaOCuotaImp
                        GDetImpTra(2, Reg) = Math.Round(ImpTraTasa * CantidadDeProducto, 6)
                        GDetImpTra(3, Reg) = Math.Round(ImpTraTasaMN * CantidadDeProducto, 6)
                        GDetImpTra(4, Reg) = KClaveImpuesto
                        GDetImpTra(5, Reg) = KPorcentaje
                        Reg = Reg + 1

                    End If
                End If
            Next DR
        Else
            ' With no tax rows at all, the line total is final price times quantity, and the
            ' breakdown is one entry of empty text and zeros.
            PrecioUnitario = PrecioUnitario + Math.Round(PrecioFinalU * CantidadDeProducto, 6)
            PrecioUnitarioMN = PrecioUnitarioMN + Math.Round(PrecioFinalM * CantidadDeProducto, 6)
            GDetImpTra(0, 0) = ""
            GDetImpTra(1, 0) = 0
            GDetImpTra(2, 0) = 0
            GDetImpTra(3, 0) = 0
            GDetImpTra(4, 0) = ""
            GDetImpTra(5, 0) = 0
        End If

        ' All outputs are rounded to 6 decimals, the same precision used in the intermediate
        ' steps.
        PrecioPorUnidad = Math.Round(PrecioDeVenta, 6)
        PrecioPorUnidadMN = Math.Round(PrecioDeVentaMN, 6)
        Descuento = Math.Round(PorcentajeDeDescuento, 6)
        ImporteDescontado = Math.Round(ImporteADescontar, 6)
        ImporteDescontadoMN = Math.Round(ImporteADescontarMN, 6)
        PrecioFinal = Math.Round(PrecioFinalU, 6)
        PrecioFinalMN = Math.Round(PrecioFinalM, 6)
        ImpRetPU = Math.Round(ImpRetU, 6)
        ImpRetPUMN = Math.Round(ImpRetUMN, 6)
        ImpTraPU = Math.Round(ImpTraU, 6)
        ImpTraPUMN = Math.Round(ImpTraUMN, 6)
        PrecioGlobal = Math.Round(PrecioUnitario, 6)
        PrecioGlobalMN = Math.Round(PrecioUnitarioMN, 6)
        ImpRetGlobal = Math.Round(ImpRetGlobal2, 6)
        ImpRetGlobalMN = Math.Round(ImpRetGlobal2MN, 6)
        ImpTraGlobal = Math.Round(ImpTraGlobal2, 6)
        ImpTraGlobalMN = Math.Round(ImpTraGlobal2MN, 6)
        DetImpRet = GDetImpRet
        DetImpTra = GDetImpTra
        ValorEnPuntos = 0
    End Sub

    ''' <summary>
    ''' Prices a directly entered unit price instead of a list row. The discount comes from the
    ''' percentage, the transferred tax from the first entry of the DetImpTra passed in, and the
    ''' line totals from the final price times Cantidad. DetImpTra is replaced on return by a new
    ''' single-entry breakdown with the computed tax totals. With DetImpTra set to Nothing, taxes
    ''' and line totals stay 0.
    ''' </summary>
    Public Sub TrabajarPrecioDirecto(ByVal MonNal As String, ByVal MonSel As String, ByVal TdCSel As Decimal, ByVal Registro As Integer, ByVal Cantidad As Decimal,
                                ByVal PrecioPorUnidad As Decimal, ByVal PrecioPorUnidadMN As Decimal, ByVal Descuento As Decimal,
                                ByRef ImporteDescontado As Decimal, ByRef ImporteDescontadoMN As Decimal, ByRef PrecioFinal As Decimal, ByRef PrecioFinalMN As Decimal,
                                ByRef ImpRetPU As Decimal, ByRef ImpRetPUMN As Decimal, ByRef ImpTraPU As Decimal, ByRef ImpTraPUMN As Decimal,
                                ByRef PrecioGlobal As Decimal, ByRef PrecioGlobalMN As Decimal, ByRef ImpRetGlobal As Decimal, ByRef ImpRetGlobalMN As Decimal,
                                ByRef ImpTraGlobal As Decimal, ByRef ImpTraGlobalMN As Decimal, ByRef DetImpRet(,) As Object, ByRef DetImpTra(,) As Object)
        Dim CantidadDeProducto As Decimal
        Dim PrecioDeVenta As Decimal
        Dim PrecioDeVentaMN As Decimal
        Dim ImporteADescontar As Decimal
        Dim ImporteADescontarMN As Decimal
        Dim PorcentajeDeDescuento As Decimal
        Dim PrecioUnitario As Decimal
        Dim PrecioUnitarioMN As Decimal
        Dim PrecioFinalU As Decimal
        Dim PrecioFinalM As Decimal

        Dim ImpRetU As Decimal
        Dim ImpRetUMN As Decimal
        Dim ImpTraU As Decimal
        Dim ImpTraUMN As Decimal

        Dim ImpRetGlobal2 As Decimal
        Dim ImpRetGlobal2MN As Decimal
        Dim ImpTraGlobal2 As Decimal
        Dim ImpTraGlobal2MN As Decimal

        Dim GImpRetGlobal As Decimal
        Dim GImpRetGlobalMN As Decimal
        Dim GImpTraGlobal As Decimal
        Dim GImpTraGlobalMN As Decimal

        Dim GDetImpRet(,) As Object = Nothing
        Dim GDetImpTra(,) As Object = Nothing

        Dim KTipoImpuesto As String = ""
        Dim KDescripcionImp As String = ""
        Dim KtasaOCuotaImp As Decimal = 0
        Dim KClaveImpuesto As String = ""
        Dim KPorcentaje As Integer = 0

        ImporteADescontar = 0
        ImporteADescontarMN = 0

        GImpRetGlobal = 0

        PrecioDeVenta = 0
        PrecioDeVentaMN = 0
        PrecioUnitario = 0
        PrecioUnitarioMN = 0

        ReDim GDetImpRet(5, 0)
        ReDim GDetImpTra(5, 0)

        ' 100 with 10 percent gives 10 off and a final price of 90. Without a discount the final
        ' price equals the entered price.
        If Descuento > 0 Then
            ImporteADescontar = PrecioPorUnidad * (Descuento / 100)
            ImporteADescontarMN = PrecioPorUnidadMN * (Descuento / 100)
        End If
        PrecioFinalU = PrecioPorUnidad - ImporteADescontar
        PrecioFinalM = PrecioPorUnidadMN - ImporteADescontarMN

        ' Only entry 0 of the incoming breakdown is used. Any further taxes in it are ignored.
        If Not IsNothing(DetImpTra) Then
            KTipoImpuesto = CStr(DetImpTra(0, 0))
            KtasaOCuotaImp = CDec(DetImpTra(1, 0))

            KClaveImpuesto = CStr(DetImpTra(4, 0))
            KPorcentaje = CInt(DetImpTra(5, 0))
            ' The tax is extracted from the tax-inclusive final price: 90 at 16 gives 90 - 90 /
            ' 1.16 = 12.413793.
            ImpTraU = Math.Round(PrecioFinalU - (PrecioFinalU / (1 + (KtasaOCuotaImp / 100))), 6)
            ImpTraUMN = Math.Round(PrecioFinalM - (PrecioFinalM / (1 + (KtasaOCuotaImp / 100))), 6)

            ' Quantity 2 gives a line total of 180 and a tax total of 24.827586.
            PrecioUnitario = Math.Round(PrecioFinalU * Cantidad, 6)
            PrecioUnitarioMN = Math.Round(PrecioFinalM * Cantidad, 6)

            GImpTraGlobal = Math.Round(ImpTraU * Cantidad, 6)
            GImpTraGlobalMN = Math.Round(ImpTraUMN * Cantidad, 6)

            GDetImpTra(0, 0) = KTipoImpuesto
            GDetImpTra(1, 0) = KtasaOCuotaImp
            GDetImpTra(2, 0) = GImpTraGlobal
            GDetImpTra(3, 0) = GImpTraGlobalMN
            GDetImpTra(4, 0) = KClaveImpuesto
            GDetImpTra(5, 0) = KPorcentaje

        End If

        ImporteDescontado = Math.Round(ImporteADescontar, 6)
        ImporteDescontadoMN = Math.Round(ImporteADescontarMN, 6)
        PrecioFinal = Math.Round(PrecioFinalU, 6)
        PrecioFinalMN = Math.Round(PrecioFinalM, 6)
        ImpRetPU = Math.Round(ImpRetU, 6)
        ImpRetPUMN = Math.Round(ImpRetUMN, 6)
        ImpTraPU = Math.Round(ImpTraU, 6)
        ImpTraPUMN = Math.Round(ImpTraUMN, 6)
        PrecioGlobal = Math.Round(PrecioUnitario, 6)
        PrecioGlobalMN = Math.Round(PrecioUnitarioMN, 6)
        ImpRetGlobal = Math.Round(ImpRetGlobal2, 6)
        ImpRetGlobalMN = Math.Round(ImpRetGlobal2MN, 6)
        ImpTraGlobal = Math.Round(GImpTraGlobal, 6)
        ImpTraGlobalMN = Math.Round(GImpTraGlobalMN, 6)
        DetImpRet = GDetImpRet
        DetImpTra = GDetImpTra

    End Sub

    ''' <summary>
    ''' Looks up product PR in the "Asignados" table and returns the "Lista" of the first matching
    ''' row, or -1 when none match. PR is trimmed, and single quotes are doubled for the filter
    ''' expression, so O'Neil becomes 'O''Neil'. PR is called late-bound, so it must be a string.
    ''' </summary>
    Public Function BuscarElProductoAsignado(ByVal DS As DataSet, ByVal PR As Object) As Integer
        Dim AuxLista As Integer
        Dim DRArray As DataRow() = Nothing

        AuxLista = -1
        DS.Tables("Asignados").Clone()
        DRArray = DS.Tables("Asignados").Select("Producto = '" & Replace(PR.trim, "'", "''") & "'")
        ' Several matches return the first row in the order DataTable.Select gives them.
        If DRArray.Count > 0 Then
            AuxLista = DRArray.ElementAt(0).Item("Lista")
        End If

        Return AuxLista
    End Function

End Module
