Imports System.Data.OleDb
Imports System.Drawing.Printing

Partial Public Class ucCotizador
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Loads the stored tax lines of a quotation into cDetImpRet and cDetImpTra, matching each line
    ''' to the grid row that holds its IdDetalle in column 0. Rows of type "R" go to the withheld
    ''' array and rows of type "T" go to the transferred array. Any other type is ignored.
    ''' </summary>
    Private Sub MoverDatosImpuestosPorProducto(DR As DataSet)
        Dim indice As Integer = -1
        Dim Localizo As Boolean

        ' Both arrays are reset first, so a reload replaces earlier tax detail instead of adding
        ' to it.
        cDetImpRet = Nothing
        cDetImpTra = Nothing
        For Each linea As DataRow In DR.Tables("CotizacionI").Rows
            indice = -1
            Localizo = False
            Try
                ' Only column 0, where MueveIdDetalleAlGrid puts each line's IdDetalle, is compared,
                ' so a quantity or price whose text equals IdDetalle does not decide the row.
                For Each rngVenta As DataGridViewRow In dgvCaja.Rows
                    For Each celda As DataGridViewCell In rngVenta.Cells
                        ' The cell value is compared as text. A cell whose Value is Nothing is
                        ' passed over.
                        If celda.ColumnIndex = 0 AndAlso celda.Value IsNot Nothing AndAlso celda.Value.ToString = linea("IdDetalle").ToString Then
                            indice = rngVenta.Index
                            Localizo = True
                        End If
                        If Localizo Then Exit For
                    Next
                    If Localizo Then Exit For
                Next
            Catch ex As Exception
                ' When the search fails partway, the tax line is treated as unmatched and is
                ' skipped rather than stopping the load.
                indice = -1
            End Try
            If indice >= 0 Then
                If linea("Tipo de impuesto") = "R" Then
                    If IsNothing(cDetImpRet) Then
                        ' The first dimension is fixed at 0..500, so the matched grid row index
                        ' must not exceed 500. The second dimension holds the fields 0..5.
                        ReDim cDetImpRet(500, 5, 0)
                    Else
                        ' ReDim Preserve may only grow the last dimension, so each new tax line of
                        ' this type adds one slot to every row. The slot index is the count of
                        ' lines of this type loaded so far. For example, the first "R" line lands
                        ' in slot 0 and the second "R" line lands in slot 1, even when it belongs
                        ' to another row.
                        ReDim Preserve cDetImpRet(500, 5, UBound(cDetImpRet, 3) + 1)
                    End If
                    ' Field 3 is never filled by this loader; only fields 0, 1, 2, 4 and 5 receive
                    ' values.
                    cDetImpRet(indice, 0, UBound(cDetImpRet, 3)) = linea("Impuesto")
                    cDetImpRet(indice, 1, UBound(cDetImpRet, 3)) = linea("Tasa")
                    cDetImpRet(indice, 2, UBound(cDetImpRet, 3)) = linea("Importe")
                    cDetImpRet(indice, 4, UBound(cDetImpRet, 3)) = linea("ClaveImpuesto")
                    cDetImpRet(indice, 5, UBound(cDetImpRet, 3)) = linea("Porcentaje")
                ElseIf linea("Tipo de impuesto") = "T" Then
                    If IsNothing(cDetImpTra) Then
                        ReDim cDetImpTra(500, 5, 0)
                    Else
                        ReDim Preserve cDetImpTra(500, 5, UBound(cDetImpTra, 3) + 1)
                    End If
                    cDetImpTra(indice, 0, UBound(cDetImpTra, 3)) = linea("Impuesto")
                    cDetImpTra(indice, 1, UBound(cDetImpTra, 3)) = linea("Tasa")
                    cDetImpTra(indice, 2, UBound(cDetImpTra, 3)) = linea("Importe")
                    cDetImpTra(indice, 4, UBound(cDetImpTra, 3)) = linea("ClaveImpuesto")
                    cDetImpTra(indice, 5, UBound(cDetImpTra, 3)) = linea("Porcentaje")
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Sets up the screen for a new quotation. The grid is defined first, the operation date is
    ''' shown, and the local currency becomes both the displayed and the quotation currency before
    ''' the exchange-rate combo is filled.
    ''' </summary>
    Public Sub LecturasYAsignacionesIniciales()
        Call CrearDefinicionGridVentas(dgvCaja)
        tbFechaOperacion.Text = Format(pFechaDeOperacion, "yyyy-MM-dd")

        Call LLenarComboDeMonedas(cmbMoneda)
        tbMonedaNacional.Text = pMON

        pMonedaCotizacion = pMON
        chbMonedaNacional.Checked = True

        Call LLenarComboMonedasYTDC(pBaseDeDatos, pServidor, pFechaDeOperacion, cmbTiposDeCambio)
        ' Selecting index 0 needs the exchange-rate combo to have at least one entry after it is
        ' filled, otherwise this assignment throws.
        cmbTiposDeCambio.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Switches the totals and grid columns between the two currency views. Columns 6, 9, 11 and 17
    ''' are shown exactly when columns 7, 10, 12 and 18 are hidden.
    ''' </summary>
    Private Sub MostrarTotalesME(Mostrar As Boolean)
        lblME.Visible = Mostrar

        tbDescuento.Visible = Mostrar
        tbSubTotal.Visible = Mostrar
        tbImpuestos.Visible = Mostrar
        tbTotal.Visible = Mostrar
        dgvCaja.Columns(6).Visible = Mostrar
        dgvCaja.Columns(9).Visible = Mostrar
        dgvCaja.Columns(11).Visible = Mostrar
        dgvCaja.Columns(17).Visible = Mostrar

        ' "Mostrar = False" is a comparison, so each of these columns receives the opposite of
        ' Mostrar.
        dgvCaja.Columns(7).Visible = Mostrar = False
        dgvCaja.Columns(10).Visible = Mostrar = False
        dgvCaja.Columns(12).Visible = Mostrar = False
        dgvCaja.Columns(18).Visible = Mostrar = False
    End Sub

    ''' <summary>
    ''' Completes capture of the product in row cNumeroDeRenglon. It writes every price and tax
    ''' value in both currencies into the grid and the tax arrays, then adds the amounts to the
    ''' running totals. It then saves the item, stores the returned detail id in the row and clears
    ''' the capture fields for the next product.
    ''' </summary>
    Private Sub MuevePreciosYTotales(PrecioPorUnidad As Decimal, PrecioPorUnidadMN As Decimal, Descuento As Decimal, ImporteDescontado As Decimal, ImporteDescontadoMN As Decimal,
                                   PrecioFinal As Decimal, PrecioFinalMN As Decimal, ImpRetPU As Decimal, ImpRetPUMN As Decimal, ImpTraPU As Decimal, ImpTraPUMN As Decimal,
                                   PrecioGlobal As Decimal, PrecioGlobalMN As Decimal, ImpRetGlobal As Decimal, ImpRetGlobalMN As Decimal, ImpTraGlobal As Decimal, ImpTraGlobalMN As Decimal,
                                   DetImpRet As Object(,), DetImpTra As Object(,), ArrSubPro As Object(,), ValorSignificativo As Integer, ListaDePrecios As Integer, ValorEnPuntos As Decimal)
        Dim pv As TextBox
        Dim pr As Integer

        Call MuevePrecioPorUnidadAlGrid(PrecioPorUnidad, cNumeroDeRenglon, dgvCaja, cPrecioPorUnidad)
        Call MuevePrecioPorUnidadMNAlGrid(PrecioPorUnidadMN, cNumeroDeRenglon, dgvCaja, cPrecioPorUnidadMN)
        Call MueveDescuentoAlGrid(Descuento, cNumeroDeRenglon, dgvCaja, cPorcentajeDescuento)
        Call MueveImporteDescontadoAlGrid(ImporteDescontado, cNumeroDeRenglon, dgvCaja, cDescuento)
        Call MueveImporteDescontadoMNAlGrid(ImporteDescontadoMN, cNumeroDeRenglon, dgvCaja, cDescuentoMN)
        Call MuevePrecioFinalAlGrid(PrecioFinal, cNumeroDeRenglon, dgvCaja, cPrecioFinal)
        Call MuevePrecioFinalMNAlGrid(PrecioFinalMN, cNumeroDeRenglon, dgvCaja, cPrecioFinalMN)
        Call MueveImpRetAlGrid(ImpRetPU, cNumeroDeRenglon, dgvCaja, cImpRetenidos)
        Call MueveImpRetMNAlGrid(ImpRetPUMN, cNumeroDeRenglon, dgvCaja, cImpRetenidosMN)
        Call MueveImpTraAlGrid(ImpTraPU, cNumeroDeRenglon, dgvCaja, cImpTrasladados)
        Call MueveImpTraMNAlGrid(ImpTraPUMN, cNumeroDeRenglon, dgvCaja, cImpTrasladadosMN)
        Call MuevePrecioGlobalAlGrid(PrecioGlobal, cNumeroDeRenglon, dgvCaja, cPrecioGlobal)
        Call MuevePrecioGlobalMNAlGrid(PrecioGlobalMN, cNumeroDeRenglon, dgvCaja, cPrecioGlobalMN)
        Call MueveImpRetGlobalAlGrid(ImpRetGlobal, cNumeroDeRenglon, dgvCaja, cImpRetGlobal)
        Call MueveImpRetGlobalMNAlGrid(ImpRetGlobalMN, cNumeroDeRenglon, dgvCaja, cImpRetGlobalMN)
        Call MueveImpTraGlobalAlGrid(ImpTraGlobal, cNumeroDeRenglon, dgvCaja, cImpTraGlobal)
        Call MueveImpTraGlobalMNAlGrid(ImpTraGlobalMN, cNumeroDeRenglon, dgvCaja, cImpTraGlobalMN)
        Call MueveDetalleImpuestosRetenidosAlArray(DetImpRet, cNumeroDeRenglon, cDetImpRet)
        Call MueveDetalleImpuestosTrasladadosAlArray(DetImpTra, cNumeroDeRenglon, cDetImpTra)

        Call MueveValorEnPuntosSeleccionadoAlGrid(ValorEnPuntos, cNumeroDeRenglon, dgvCaja, cValorEnPuntos)
        Call MueveValorSiginificativoAlGrid(ValorSignificativo, cNumeroDeRenglon, dgvCaja, cValorSignificativo)
        Call MueveListaSeleccionadaAlGrid(ListaDePrecios, cNumeroDeRenglon, dgvCaja, cListaDePrecios)
        ' Only items with ValorSignificativo equal to 1 add to the on-screen totals; every other
        ' item is still written to the grid and registered.
        If ValorSignificativo = 1 Then
            Call AcumulaImportesEnTotales(pMonedaCotizacion, pTdCSel, PrecioPorUnidad, PrecioPorUnidadMN, Descuento, ImporteDescontado, ImporteDescontadoMN, PrecioFinal, PrecioFinalMN, PrecioGlobal, PrecioGlobalMN, ImpRetGlobal, ImpRetGlobalMN, ImpTraGlobal, ImpTraGlobalMN, ValorEnPuntos, tbSubTotal, tbDescuento, tbImpuestos, tbTotal, tbPuntosPorVenta, tbSubTotalMN, tbDescuentoMN, tbImpuestosMN, tbTotalMN, tbPuntosPorVentaMN)
        End If
        ' pv and pr are passed to RegistrarProducto holding zero.
        pv = New TextBox
        pv.Text = 0
        pr = 0
        ' Keeps the date part of pFechaDeOperacion and replaces its time with the current clock
        ' time. Each registered item is therefore stamped with the moment it was saved.
        pFechaDeOperacion = Format(pFechaDeOperacion, "yyyy-MM-dd") & " " & Format(Now, "HH:mm:ss")
        Call RegistrarProducto(Programa, pBaseDeDatos, pServidor, pMonedaCotizacion, pTdCSel, pFechaDeOperacion, pAlmacen, pCotizador, pr, pNombreDeUsuario, cNumeroDeRegistro, tbCotizacion, pv, pIdCotizacionE,
                               tbCliente, tbVendedor, tbPorcentajeComision, cProducto, cClaveProdServ, cDescripcion, cCantidad, cClaveUnidad, cPrecioPorUnidad, cPrecioPorUnidadMN,
                               cPorcentajeDescuento, cDescuento, cDescuentoMN, cPrecioFinal, cPrecioFinalMN, cMoneda, cTipoCambio, cImpRetenidos, cImpRetenidosMN, cImpTrasladados,
                               cImpTrasladadosMN, cListaDePrecios, cValorSignificativo, cNumeroDeSerie, cValorEnPuntos, cIdCompraE, cIdCompraD, cIdDetalle, cKitArmado, cRequiereSP,
                               cCantidadSP, cProductoSobrePedido, ArrSubPro, DetImpRet, DetImpTra)
        ' Copies whatever pIdCotizacionE holds after registration into the visible quotation id
        ' box.
        tbIdCotizacion.Text = pIdCotizacionE
        Call MueveIdDetalleAlGrid(cIdDetalle, cNumeroDeRenglon, dgvCaja, cIdDetalle)
        ' Capture stage 0 is the state in which tbCaptura waits for the next product, which is why
        ' the price combo is hidden and the text box is enabled again below.
        tbProcesoDeCaptura.Text = 0
        cboPrecio.Items.Clear()
        cboPrecio.Enabled = False
        cboPrecio.Visible = False

        tbCaptura.Text = ""
        tbCaptura.Enabled = True
        tbCaptura.Visible = True
        dgvCaja.AutoResizeColumns()

        ' Must run after RegistrarProducto and MueveIdDetalleAlGrid, because both of them read the
        ' c* capture fields that this call clears.
        Call LimpiarCamposDeCapturaPorProducto(cIdDetalle, cProducto, cClaveProdServ, cDescripcion, cCantidad, cUnidad, cClaveUnidad, cNumeroDeSerie, cPrecioPorUnidad, cPrecioPorUnidadMN, cPorcentajeDescuento, cDescuento,
                                               cDescuentoMN, cPrecioFinal, cPrecioFinalMN, cImpRetenidos, cImpRetenidosMN, cImpTrasladados, cImpTrasladadosMN, cPrecioGlobal,
                                               cPrecioGlobalMN, cImpRetGlobal, cImpRetGlobalMN, cImpTraGlobal, cImpTraGlobalMN, cDetImpRet, cDetImpTra, cValorSignificativo,
                                               cListaDePrecios, cValorEnPuntos, cIdCompraE, cIdCompraD, cMoneda, cTipoCambio, cPermitirFracciones, cPermiteFracciones, cPermiteCambiarCantidad,
                                               cPermiteCambiarImporte, cPermiteCambiarDescripcion, cKitArmado, cRequiereSP, cCantidadSP, cProductoSobrePedido, ArrSubPro)
        tbCaptura.Select()
        tbCaptura.Focus()
    End Sub

    ''' <summary>
    ''' Writes the quoted-currency figures and tax detail of the current row into the grid without
    ''' the national-currency columns. Unlike MuevePreciosYTotales, it does not touch the totals,
    ''' save the item or reset the capture state.
    ''' </summary>
    Private Sub MuevePreciosAlGrid(PrecioPorUnidad As Decimal, Descuento As Decimal, ImporteDescontado As Decimal,
                                   PrecioFinal As Decimal, ImpRetPU As Decimal, ImpTraPU As Decimal,
                                   PrecioGlobal As Decimal, ImpRetGlobal As Decimal, ImpTraGlobal As Decimal,
                                   DetImpRet As Object(,), DetImpTra As Object(,), ValorSignificativo As Integer, ListaDePrecios As Integer, ValorEnPuntos As Decimal)
        Call MuevePrecioPorUnidadAlGrid(PrecioPorUnidad, cNumeroDeRenglon, dgvCaja, cPrecioPorUnidad)
        Call MueveDescuentoAlGrid(Descuento, cNumeroDeRenglon, dgvCaja, cPorcentajeDescuento)
        Call MueveImporteDescontadoAlGrid(ImporteDescontado, cNumeroDeRenglon, dgvCaja, cDescuento)
        Call MuevePrecioFinalAlGrid(PrecioFinal, cNumeroDeRenglon, dgvCaja, cPrecioFinal)
        Call MueveImpRetAlGrid(ImpRetPU, cNumeroDeRenglon, dgvCaja, cImpRetenidos)
        Call MueveImpTraAlGrid(ImpTraPU, cNumeroDeRenglon, dgvCaja, cImpTrasladados)
        Call MuevePrecioGlobalAlGrid(PrecioGlobal, cNumeroDeRenglon, dgvCaja, cPrecioGlobal)
        Call MueveImpRetGlobalAlGrid(ImpRetGlobal, cNumeroDeRenglon, dgvCaja, cImpRetGlobal)
        Call MueveImpTraGlobalAlGrid(ImpTraGlobal, cNumeroDeRenglon, dgvCaja, cImpTraGlobal)
        Call MueveDetalleImpuestosRetenidosAlArray(DetImpRet, cNumeroDeRenglon, cDetImpRet)
        Call MueveDetalleImpuestosTrasladadosAlArray(DetImpTra, cNumeroDeRenglon, cDetImpTra)
        Call MueveValorEnPuntosSeleccionadoAlGrid(ValorEnPuntos, cNumeroDeRenglon, dgvCaja, cValorEnPuntos)
        Call MueveValorSiginificativoAlGrid(ValorSignificativo, cNumeroDeRenglon, dgvCaja, cValorSignificativo)
        Call MueveListaSeleccionadaAlGrid(ListaDePrecios, cNumeroDeRenglon, dgvCaja, cListaDePrecios)
    End Sub

    ''' <summary>
    ''' Reopens a saved row for editing. Its amounts are first subtracted from the running totals,
    ''' then its stored quotation record and tax lines are deleted, so the row can be captured again
    ''' as a new item. The row description and index are kept in the PM fields.
    ''' </summary>
    Private Sub ModificarValoresDeProductoRegistrado()
        PMActivo = True
        PMDescripcion = dgvCaja.Item(3, cNumeroDeRenglon).Value
        PMRenglon = cNumeroDeRenglon
        Call ObtenerLosValoresGuardadosYRestarlos(
                                              cNumeroDeRenglon, dgvCaja, tbArticulos,
                                              tbSubTotal, tbSubTotalMN, tbDescuento, tbDescuentoMN,
                                              tbImpuestos, tbImpuestosMN, tbTotal, tbTotalMN, tbTotalEnPuntos, ArrSubPro)
        ' The quotation record is deleted by the value in column 0, and the tax lines by the value
        ' in column 1 together with the row index.
        Call BorrarRegistroDeCotizaciones(dgvCaja(0, cNumeroDeRenglon).Value)
        Call BorrarRegistroDeGridDeImpuestos(dgvCaja(1, cNumeroDeRenglon).Value, cNumeroDeRenglon)
        ' Mode 0 is switched to manual through the check box before editing continues, and the
        ' user is told about the switch.
        If ModoDeOperacion = 0 Then
            MsgBox("El modo de operacion se cambiará a manual para hacer la modificacion.", vbInformation, "CAMBIO DE MODO DE OPERACION")
            chbProcesarManual.CheckState = CheckState.Checked
        End If
        dgvCaja.Rows.Item(cNumeroDeRenglon).DefaultCellStyle.BackColor = Color.Green
        dgvCaja.Rows.Item(cNumeroDeRenglon).DefaultCellStyle.ForeColor = Color.Yellow
        ' Capture stage 5 marks an edit in progress. The text box is preloaded with the row's
        ' column-1 value and selected, so typing replaces it.
        tbProcesoDeCaptura.Text = 5
        tbCaptura.Text = dgvCaja(1, cNumeroDeRenglon).Value
        cboPrecio.Items.Clear()
        cboPrecio.Enabled = False
        cboPrecio.Visible = False
        tbCaptura.Enabled = True
        tbCaptura.Visible = True
        Call oProcGenerales.SeleccionaElTexto(tbCaptura)
        tbCaptura.Focus()

    End Sub

    ''' <summary>
    ''' Scrolls so that the last grid row is the first one shown. This needs at least one row,
    ''' because an empty grid gives index -1.
    ''' </summary>
    Private Sub MostrarElUltimoRegistroCapturado()
        dgvCaja.FirstDisplayedScrollingRowIndex = dgvCaja.Rows.Count - 1
    End Sub
    ''' <summary>
    ''' Clears the picture box and then loads the product photo stored for the given purchase header
    ''' and detail ids. When no row is found or the photo field is null, the picture box stays
    ''' empty.
    ''' </summary>
    Private Sub MuestraLaFotografiaDelProducto(IdCompraE As Integer, IdCompraD As Integer, Producto As String)
        Dim OleDbDR As OleDbDataReader

        pbFotografiaProducto.Image = Nothing
        OleDbDR = oMantProductos.ObtenerFotografia(pBaseDeDatos, pServidor, IdCompraE, IdCompraD)
        If OleDbDR.HasRows Then
            OleDbDR.Read()
            If Not IsDBNull(OleDbDR.Item("Fotografia")) Then
                pbFotografiaProducto.Image = IIf(IsDBNull(OleDbDR.Item("Fotografia")), Nothing, oProcGenerales.Bytes2Image(OleDbDR.Item("Fotografia")))
            Else
                pbFotografiaProducto.Image = Nothing
            End If
        End If
        OleDbDR.Close()

    End Sub
    ''' <summary>
    ''' Starts the help page address as a process. Under .NET Framework this goes through the shell,
    ''' which opens it in the default browser.
    ''' </summary>
    Private Sub pbBELTAVEL2_Click(sender As System.Object, e As System.EventArgs) Handles pbG3S2.Click
        Dim proceso = New System.Diagnostics.Process

        proceso.StartInfo.FileName = "http://www.ayuda-ventas.example/Ayuda/Caja/Cotizacion.php"
        proceso.Start()
    End Sub
End Class
