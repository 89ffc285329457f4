Imports clsAVI7N
Imports clsProcGenerales
Imports clsBuscarXP
Imports clsBuscarP
Imports clsCapturarSubProducto
Imports clsNumDeSerie
Imports clsContextosGenerales
Imports clsCrearNDCPS
Imports clsVideoTutorial
Imports clsImprimirNotaDeCredito

Partial Public Class ucCapturarProducto
    Inherits UserControl

    ''' <summary>
    ''' Takes a typed or scanned product through one sale line. It looks the product up and opens a
    ''' search dialog when nothing matches. It rejects products that have no SAT product/service
    ''' key, then picks or adds a row in dgvCaja and copies the product's data into it. Mode and
    ''' product flags choose what comes next: the description can be edited, kits that need
    ''' sub-products open a capture dialog, and the quantity is typed, read from the scale or fixed
    ''' at one. The stage number in tbProcesoDeCaptura records which step is pending. Scale lines
    ''' arrive on the serial port's worker thread and are marshalled to the UI thread before they
    ''' are formatted.
    ''' </summary>
    Private Sub ProcesaLaCapturaDelProducto(ByVal Producto As String)

        ' The field is cleared first so that, if the lookup fails, no data left from the previous
        ' product can reach the grid or the description step.
        dsInformacion = Nothing
        Dim nListaDePrecios As Integer = 0
        Dim IVADesglosado As Integer = 0
        Dim IEPSDesglosado As Integer = 0

        Dim cPrecioBase As Decimal = 0.0#
        Dim cPrecioDeLista As Decimal = 0.0#
        Dim cPrecioPromocional As Decimal = 0.0#
        Dim cImporte As Decimal = 0.0#
        Dim cDescuentoDelProducto As Decimal = 0.0#
        Dim cSubTotal As Decimal = 0.0#
        Dim cImpTrasladoIVA As Decimal = 0.0#
        Dim cImpTrasladoIEPS As Decimal = 0.0#
        Dim cImpTrasladosISH As Decimal = 0.0#
        Dim cImpTotalConImpuestos As Decimal = 0.0#
        Dim cImpTrasladoIVAMN As Decimal = 0.0#
        Dim cImpTrasladoIEPSMN As Decimal = 0.0#
        Dim cImpTrasladosISHMN As Decimal = 0.0#
        Dim cImpRetencionIVA As Decimal = 0.0#
        Dim cImpRetencionIVAMN As Decimal = 0.0#
        Dim cImpRetencionISR As Decimal = 0.0#
        Dim cImpRetencionISRMN As Decimal = 0.0#
        Dim ArrDetImpRet As Object(,) = Nothing
        Dim ArrDetImpTras As Object(,) = Nothing
        Dim nPrecioConDescuento As Decimal = 0#
        Dim nIdCompraE As Integer = 0
        Dim nIdCompraD As Integer = 0
        ' The wait cursor stays on through the lookups and dialogs below, and every exit path puts
        ' back the default cursor, including the early return for a missing SAT key.
        Me.Cursor = Cursors.WaitCursor

        ' The first lookup is by the typed code with price list 0. If the returned DataSet has no
        ' "Producto" table, neither branch below runs and the method only resizes the grid columns
        ' and restores the cursor.
        dsInformacion = BuscarElProductoEspecificado(pBaseDeDatos, pServidor, Producto, pMonedaVenta, pTipoCambio, pAlmacen, nListaDePrecios, pFechaDeOperacion)

        'Si se encontro la información hay que definir íntegramente.
        Dim cRealizaBusquedadAdicional As String = Nothing
        If dsInformacion.Tables.Contains("Producto") Then
            ' No exact match, so the typed text becomes the search string for a modal search
            ' dialog. The user's choice there decides whether the line goes on.
            If dsInformacion.Tables("Producto").Rows.Count = 0 Then
                'Indicar que se realiza la búsqueda adicional
                cRealizaBusquedadAdicional = Nothing
                'Aqui se van a realizar las operaciones necesarias
                'para encontrar todos los registros que correspondan a la cadena de búsqueda.
                Dim fBuscarPorProducto As New frmBuscarPorProducto
                With fBuscarPorProducto
                    .UcBuscarXP1.Servidor = pServidor
                    .UcBuscarXP1.BaseDeDatos = pBaseDeDatos
                    .UcBuscarXP1.Almacen = pAlmacen
                    .UcBuscarXP1.CadenaDeBusqueda = tbCaptura.Text.Trim
                    .UcBuscarXP1.NombreDeUsuario = pUsuario
                    .UcBuscarXP1.BuscarRegistros(tbCaptura.Text.Trim)
                End With
                fBuscarPorProducto.StartPosition = FormStartPosition.CenterScreen
                fBuscarPorProducto.ShowDialog(Me)

                Try
                    ' A null or blank selection means the user closed the search without choosing,
                    ' so the capture box is emptied and cRealizaBusquedadAdicional stays Nothing,
                    ' which skips the rest of the method.
                    If Not IsNothing(fBuscarPorProducto.UcBuscarXP1.Producto) Then
                        If fBuscarPorProducto.UcBuscarXP1.Producto.Trim.Length = 0 Then
                            tbCaptura.Text = ""
                        Else
                            tbCaptura.Text = Trim(fBuscarPorProducto.UcBuscarXP1.Producto.Trim)
                            tbCaptura.Refresh()

                            nIdCompraE = fBuscarPorProducto.UcBuscarXP1.IdCompraE
                            nIdCompraD = fBuscarPorProducto.UcBuscarXP1.IdCompraD

                            Producto = tbCaptura.Text.Trim

                            ' When the search returns a specific purchase header and detail, the
                            ' lookup uses that overload, so the row is tied to that purchase lot.
                            ' Otherwise it searches again by the chosen code.
                            If nIdCompraE > 0 And nIdCompraD > 0 Then
                                dsInformacion = BuscarElProductoEspecificado(pBaseDeDatos, pServidor, nIdCompraE, nIdCompraD, pMonedaVenta, pTipoCambio, pAlmacen, nListaDePrecios, pFechaDeOperacion)
                            Else
                                dsInformacion = BuscarElProductoEspecificado(pBaseDeDatos, pServidor, Producto, pMonedaVenta, pTipoCambio, pAlmacen, nListaDePrecios, pFechaDeOperacion)
                            End If

                            If dsInformacion.Tables("Producto").Rows.Count > 0 Then
                                cRealizaBusquedadAdicional = "Producto"
                                'Obtener los datos necesarios para armar la estructura en el sangrado.
                                With dsInformacion.Tables(0).Rows(0)
                                    nIdCompraE = .Item("IdCompraE")
                                    nIdCompraD = .Item("IdCompraD")
                                    Dim Kit As Integer = .Item("Kit Armado")
                                    Dim REquiereSubProducto As Integer = .Item("RequiereSubProducto")
                                    Dim nCantidadSubProductos As Integer = .Item("CantidadSubProductos")
                                End With
                            Else

                                cRealizaBusquedadAdicional = Nothing
                            End If
                        End If
                    Else
                        tbCaptura.Text = ""
                    End If
                Catch ex As Exception
                    ' On any error while the selection is read, the capture text is selected so
                    ' the user can type over it. The dialog is still disposed below.
                    oProcGenerales.SeleccionaElTexto(tbCaptura)
                End Try

                'Remover los objetos que se utilizaron para presentar la información.
                fBuscarPorProducto.Dispose()
            Else
                'Se cuenta con la información.
                cRealizaBusquedadAdicional = "Producto"
            End If
        End If

        ' In VB a String compared with Nothing is treated as an empty string, so this test passes
        ' only when a product table name was set above, either from the direct match or from the
        ' search.
        If cRealizaBusquedadAdicional <> Nothing Then
            With dsInformacion.Tables(cRealizaBusquedadAdicional)
                ' A product with a blank ClaveProdServ can't be sold. The method warns, returns
                ' focus to the capture box and leaves the grid untouched.
                If .Rows(0)("ClaveProdServ").ToString.Trim = "" Then
                    MsgBox("El producto aun no cuenta con una [Clave de Producto o Servicio] del catalogo [SATClaveProdServ]. Verifique la información en el catálogo de productos del sistema AVI7 e intentelo de nuevo.", MsgBoxStyle.Critical, "CLAVE DE PRODUCTO O SERVICIO NO ASIGNADO DESDE EL CATALOGO DEL SAT.")
                    tbCaptura.Focus()
                    Me.Cursor = Cursors.Default
                    Exit Sub
                Else
                    ' Stage 0 starts a new line. Stage 5 reuses the grid row PMRenglon that is
                    ' being modified, together with the number it already shows.
                    If CDbl(tbProcesoDeCaptura.Text) = 0 Then
                        If dgvCaja.Rows.Count = 0 Then
                            dgvCaja.Rows.Add()
                        Else
                            ' A new row is added only when the last row already has data in
                            ' columns 1 and 17. Otherwise that incomplete last row is reused for
                            ' this product.
                            If dgvCaja.Item(1, dgvCaja.Rows.Count - 1).Value > "" And dgvCaja.Item(17, dgvCaja.Rows.Count - 1).Value > "" Then
                                dgvCaja.Rows.Add()
                            End If
                        End If
                        MostrarElUltimoRegistroCapturado()
                        cNumeroDeRenglon = dgvCaja.Rows.Count - 1
                        If dgvCaja.Rows.Count = 1 Then
                            cNumeroDeRenglon = dgvCaja.Rows.Count - 1
                        Else
                            ' The line number follows on from the one before. With 3 rows, where
                            ' row 1 shows 1 (equal to 3 - 2), the new row gets 2. If row 1 showed
                            ' 7, the new row would get 8. A non-numeric value falls back to Count
                            ' - 1.
                            If IsNumeric(dgvCaja.Item(0, dgvCaja.Rows.Count - 2).Value) Then
                                If dgvCaja.Item(0, dgvCaja.Rows.Count - 2).Value = (dgvCaja.Rows.Count - 2) Then
                                    cNumeroDeRegistro = dgvCaja.Rows.Count - 1
                                Else
                                    cNumeroDeRegistro = (dgvCaja.Item(0, dgvCaja.Rows.Count - 2).Value + 1)
                                End If
                            Else
                                cNumeroDeRegistro = dgvCaja.Rows.Count - 1
                            End If
                        End If

                        dgvCaja.Item(0, dgvCaja.Rows.Count - 1).Value = cNumeroDeRegistro

                    ElseIf CDbl(tbProcesoDeCaptura.Text) = 5 Then
                        cNumeroDeRegistro = dgvCaja.Item(0, PMRenglon).Value
                        cNumeroDeRenglon = PMRenglon
                    End If

                    UltimoProducto = Trim(tbCaptura.Text)
                    ' A fresh 26-by-1 price array is made for each product, so prices from the
                    ' previous line are never carried over.
                    ArrPrecios = New Object(25, 0) {}

                    cMoneda = pMonedaVenta
                    cTipoCambio = pTipoCambio
                    ' Fractions and price editing come from the product record. Changing the
                    ' quantity and the description are turned on here for every product, and the
                    ' branches below test those flags.
                    cPermiteFracciones = .Rows(0)("Permite fracciones")
                    cPermiteCambiarCantidad = True
                    cPermiteCambiarImporte = .Rows(0)("Permitir cambiar importe del producto")
                    cPermiteCambiarDescripcion = True

                    ' Each Mueve call writes one product attribute into row cNumeroDeRenglon.
                    ' Boolean columns are turned into 1 or 0 with IIf, so a nonzero
                    ' CantidadSubProductos is stored as 1.
                    MueveElCampoProductoAlGrid(Producto, cNumeroDeRenglon, dgvCaja, cProducto)
                    MueveClaveProdServAlGrid(.Rows(0)("ClaveProdServ").ToString.Trim, cNumeroDeRenglon, dgvCaja, cClaveProdServ)
                    MueveClaveUnidadAlGrid(.Rows(0)("ClaveUnidad").ToString.Trim, cNumeroDeRenglon, dgvCaja, cClaveUnidad)
                    MuevePermitirFraccionesAlGrid(IIf(.Rows(0)("Permite fracciones"), 1, 0), cNumeroDeRenglon, dgvCaja, cPermitirFracciones)
                    MueveIdCompraESeleccionadoAlGrid(.Rows(0)("IdCompraE").ToString.Trim, cNumeroDeRenglon, dgvCaja, cIdCompraE)
                    MueveIdCompraDSeleccionadoAlGrid(.Rows(0)("IdCompraD").ToString.Trim, cNumeroDeRenglon, dgvCaja, cIdCompraD)
                    MueveKitArmadoAlGrid(IIf(.Rows(0)("Kit armado"), 1, 0), cNumeroDeRenglon, dgvCaja, cKitArmado)
                    MueveRequiereSPAlGrid(IIf(.Rows(0)("RequiereSubProducto"), 1, 0), cNumeroDeRenglon, dgvCaja, cRequiereSP)
                    MueveCantidadSPAlGrid(IIf(.Rows(0)("CantidadSubProductos"), 1, 0), cNumeroDeRenglon, dgvCaja, cCantidadSP)
                    MueveProductoSobrePedidoAlGrid(IIf(.Rows(0)("ProductoSobrePedido"), 1, 0), cNumeroDeRenglon, dgvCaja, cProductoSobrePedido)
                    ' In this mode the description is not offered for editing. It goes straight to
                    ' the grid, and the quantity defaults to 1.000 instead of 0.000.
                    If ModoDeOperacion = EnumModoDeOperacion.moAltaDeUsuariosDeSuper Then
                        'Colocar la Descripcion del producto en el grid.
                        MueveLaDescripcionAlGrid(.Rows(0)("Descripcion").ToString.Trim, cNumeroDeRenglon, dgvCaja, cDescripcion)
                        'Se continua con a captura de la cantidad. 
                        If cPermiteCambiarCantidad = True Then
                            '20221229-----
                            Dim lLimpiarCapturas As Boolean = True
                            ' A kit that needs sub-products opens the sub-product dialog. It gets
                            ' the whole product DataSet and the scale's serial settings, so it can
                            ' weigh the components itself.
                            If cKitArmado = 1 AndAlso cRequiereSP = 1 Then
                                Dim FCapturarSubProducto As New frmCapturarSubProducto
                                With FCapturarSubProducto
                                    .UcCapturarSubProducto1.BaseDeDatos = pBaseDeDatos
                                    .UcCapturarSubProducto1.Servidor = pServidor
                                    .UcCapturarSubProducto1.SubProductos = dsInformacion
                                    .UcCapturarSubProducto1.UsarBascula = pUsarBascula
                                    .UcCapturarSubProducto1.Puerto = pPuerto
                                    .UcCapturarSubProducto1.BaudRate = pBaudRate
                                    .UcCapturarSubProducto1.Datos = pDatos
                                    .UcCapturarSubProducto1.Paridad = pParidad
                                    .UcCapturarSubProducto1.Handshake = pHandshake
                                End With

                                FCapturarSubProducto.StartPosition = FormStartPosition.CenterScreen
                                FCapturarSubProducto.ShowDialog()

                                ' A null SProductos means the sub-product capture was abandoned.
                                ' The line is undone: the capture fields are cleared, the last
                                ' grid row is removed, the buttons and grid are re-enabled, and
                                ' lLimpiarCapturas stays False so no quantity is asked for.
                                If IsNothing(FCapturarSubProducto.UcCapturarSubProducto1.SProductos) Then
                                    '20221229-----
                                    lLimpiarCapturas = False

                                    tbCaptura.Text = ""
                                    LimpiarCamposDeCapturaPorProducto(cIdDetalle, cProducto, cClaveProdServ, cDescripcion, cCantidad, cUnidad, cClaveUnidad, cNumeroDeSerie, cPrecioPorUnidad, cPrecioPorUnidadMN, cPorcentajeDescuento, _
                                                                      cDescuento, cDescuentoMN, cPrecioFinal, cPrecioFinalMN, _
                                                                      cImpRetenidos, cImpRetenidosMN, _
                                                                      cImpTrasladados, cImpTrasladadosMN, _
                                                                      cPrecioGlobal, cPrecioGlobalMN, _
                                                                      cImpRetGlobal, cImpRetGlobalMN, _
                                                                      cImpTraGlobal, cImpTraGlobalMN, _
                                                                      cDetImpRet, cDetImpTra, _
                                                                      cValorSignificativo, cListaDePrecios, cValorEnPuntos, _
                                                                      cIdCompraE, cIdCompraD, cMoneda, _
                                                                      cTipoCambio, cPermitirFracciones, cPermiteFracciones, cPermiteCambiarCantidad, cPermiteCambiarImporte, cPermiteCambiarDescripcion, _
                                                                      cKitArmado, cRequiereSP, cCantidadSP, cProductoSobrePedido, ArrSubPro)
                                    'Se elimine la línea capturada del grid...
                                    If dgvCaja.Rows.Count > 0 Then
                                        ' In stage 0 cNumeroDeRenglon is the last row, so the row
                                        ' whose product cell is emptied is the same row that is
                                        ' then removed.
                                        dgvCaja.Item(1, cNumeroDeRenglon).Value = ""
                                        dgvCaja.Rows.RemoveAt(cNumeroDeRenglon)
                                    End If
                                    HabilitaBotonesYGrid(True)
                                Else
                                    ' The sub-products that were captured are kept in ArrSubPro.
                                    ' MuevePreciosYTotales later receives that array, so the
                                    ' components go with the line's totals.
                                    ArrSubPro = FCapturarSubProducto.UcCapturarSubProducto1.SProductos
                                End If
                                FCapturarSubProducto.Dispose()
                                FCapturarSubProducto = Nothing
                            End If
                            '20221229-----
                            If lLimpiarCapturas = True Then
                                ' Stage 2 marks that the quantity is pending. With a scale,
                                ' HabilitarBascula takes over and readings come in through
                                ' serialPort_DataReceived. Without one, the box is prepared for
                                ' typing.
                                tbProcesoDeCaptura.Text = CStr(2)

                                If pUsarBascula = True Then
                                    HabilitarBascula()
                                Else
                                    tbCaptura.ReadOnly = False
                                    If ModoDeOperacion = EnumModoDeOperacion.moAltaDeUsuariosDeSuper Then
                                        tbCaptura.Text = "1.000"
                                    Else
                                        tbCaptura.Text = "0.000"
                                    End If
                                    tbCaptura.Visible = True
                                    tbCaptura.Enabled = True
                                    cboPrecio.Visible = False
                                    cboPrecio.Enabled = False
                                    oProcGenerales.SeleccionaElTexto(tbCaptura)
                                    tbCaptura.Focus()
                                    tbCaptura.Refresh()
                                End If
                            End If
                        Else
                            'No se permite cambiar la cantidad, entonces no se requiere capturarla,
                            'se asume que se va a registrar una sola pieza.
                            MueveCantidadAlGrid(1, cNumeroDeRenglon, dgvCaja, cCantidad)
                            Dim cUnidad As String = Nothing
                            If cRealizaBusquedadAdicional <> Nothing Then
                                ' With a fixed quantity of one, prices and taxes are worked out at
                                ' once. ArmaEstructuraParaMostrarPrecioDeVenta fills the price,
                                ' discount, transferred and withheld tax amounts and their
                                ' national-currency versions through the ByRef locals, and
                                ' MuevePreciosYTotales writes them to the line.
                                ArrPrecios = ArmaEstructuraParaMostrarPrecioDeVenta(dsInformacion, pMonedaNacional, pMonedaVenta, pTipoCambio, cProducto, cDescripcion, cUnidad, cCantidad, 1, IVADesglosado, IEPSDesglosado, cPrecioBase, cPrecioDeLista, cPrecioPromocional, cImporte, cDescuentoDelProducto, cSubTotal, cImpTrasladoIVA, cImpTrasladoIEPS, cImpTrasladosISH, cImpTotalConImpuestos, cImpTrasladoIVAMN, cImpTrasladoIEPSMN, cImpTrasladosISHMN, cImpRetencionIVA, cImpRetencionIVAMN, cImpRetencionISR, cImpRetencionISRMN, ArrDetImpRet, ArrDetImpTras, nPrecioConDescuento)
                                MuevePreciosYTotales(cPrecioBase, cPrecioDeLista, cPrecioPromocional, cImporte, cDescuentoDelProducto, cSubTotal, cImpTrasladoIVA, cImpTrasladoIEPS, cImpTrasladosISH, cImpTotalConImpuestos, cImpTrasladoIVAMN, cImpTrasladoIEPSMN, cImpTrasladosISHMN, cImpRetencionIVA, cImpRetencionIVAMN, cImpRetencionISR, cImpRetencionISRMN, ArrDetImpRet, ArrDetImpTras, ArrSubPro, IVADesglosado, IEPSDesglosado, nPrecioConDescuento)
                            Else
                                MsgBox("No se ha encontrado informacion del precio. Indique el precio del producto.", MsgBoxStyle.Exclamation, "PRECIO DEL PRODUCTO")
                                ' Stage 3 asks the user for the price by hand. The capture box is
                                ' shown and enabled, and the price list combo is hidden.
                                tbProcesoDeCaptura.Text = CStr(3)
                                tbCaptura.Text = Format(1, "###,###,###,##0.00")
                                tbCaptura.Visible = True
                                tbCaptura.Enabled = True
                                cboPrecio.Visible = False
                                cboPrecio.Enabled = False
                                oProcGenerales.SeleccionaElTexto(tbCaptura)
                                tbCaptura.Select()
                                tbCaptura.Focus()
                            End If
                            tbCaptura.Text = ""
                        End If
                    ElseIf cPermiteCambiarDescripcion = True Then
                        ' Stage 1 waits for the edited description, which
                        ' ProcesaLaCapturaDeLaDescripcion then writes to the grid before moving on
                        ' to the quantity.
                        tbProcesoDeCaptura.Text = CStr(1)
                        'Determina si la descripción es capturada o viene desde el detalle.
                        If PMActivo = True Then
                            'Optener la descripción del grid
                            tbCaptura.Text = PMDescripcion.Trim
                            ' The modify-line state is reset after its description is used once,
                            ' so the next product reads its description from the lookup data
                            ' instead.
                            PMActivo = False
                            PMRenglon = 0
                            PMDescripcion = ""
                        Else
                            'Tomar la descripción desde dsInformación
                            tbCaptura.Text = dsInformacion.Tables(cRealizaBusquedadAdicional).Rows(0)("Descripcion").ToString.Trim
                        End If
                        oProcGenerales.SeleccionaElTexto(tbCaptura)
                        tbCaptura.Select()
                        tbCaptura.Focus()
                    Else
                        'Colocar la Descripcion del producto en el grid.
                        MueveLaDescripcionAlGrid(dsInformacion.Tables(cRealizaBusquedadAdicional).Rows(0)("Descripcion").ToString.Trim, cNumeroDeRenglon, dgvCaja, cDescripcion)
                        ' Description editing is off, so the stored description is final. The kit
                        ' and sub-product handling below then runs just as in the super-user
                        ' branch.
                        Dim lLimpiarCapturas As Boolean = True

                        If cKitArmado = 1 AndAlso cRequiereSP = 1 Then
                            Dim FCapturarSubProducto As New frmCapturarSubProducto
                            With FCapturarSubProducto
                                .UcCapturarSubProducto1.BaseDeDatos = pBaseDeDatos
                                .UcCapturarSubProducto1.Servidor = pServidor
                                .UcCapturarSubProducto1.SubProductos = dsInformacion
                                .UcCapturarSubProducto1.UsarBascula = pUsarBascula
                                .UcCapturarSubProducto1.Puerto = pPuerto
                                .UcCapturarSubProducto1.BaudRate = pBaudRate
                                .UcCapturarSubProducto1.Datos = pDatos
                                .UcCapturarSubProducto1.Paridad = pParidad
                                .UcCapturarSubProducto1.Handshake = pHandshake
                            End With

                            FCapturarSubProducto.StartPosition = FormStartPosition.CenterScreen
                            FCapturarSubProducto.ShowDialog()

                            If IsNothing(FCapturarSubProducto.UcCapturarSubProducto1.SProductos) Then
                                lLimpiarCapturas = False
                                tbCaptura.Text = ""
                                LimpiarCamposDeCapturaPorProducto(cIdDetalle, cProducto, cClaveProdServ, cDescripcion, cCantidad, cUnidad, cClaveUnidad, cNumeroDeSerie, cPrecioPorUnidad, cPrecioPorUnidadMN, cPorcentajeDescuento, _
                                                                  cDescuento, cDescuentoMN, cPrecioFinal, cPrecioFinalMN, _
                                                                  cImpRetenidos, cImpRetenidosMN, _
                                                                  cImpTrasladados, cImpTrasladadosMN, _
                                                                  cPrecioGlobal, cPrecioGlobalMN, _
                                                                  cImpRetGlobal, cImpRetGlobalMN, _
                                                                  cImpTraGlobal, cImpTraGlobalMN, _
                                                                  cDetImpRet, cDetImpTra, _
                                                                  cValorSignificativo, cListaDePrecios, cValorEnPuntos, _
                                                                  cIdCompraE, cIdCompraD, cMoneda, _
                                                                  cTipoCambio, cPermitirFracciones, cPermiteFracciones, cPermiteCambiarCantidad, cPermiteCambiarImporte, cPermiteCambiarDescripcion, _
                                                                  cKitArmado, cRequiereSP, cCantidadSP, cProductoSobrePedido, ArrSubPro)
                                'Se elimine la ultima línea del grid...
                                If dgvCaja.Rows.Count > 0 Then
                                    dgvCaja.Item(1, cNumeroDeRenglon).Value = ""
                                    dgvCaja.Rows.RemoveAt(dgvCaja.Rows.Count - 1)
                                End If
                                HabilitaBotonesYGrid(True)
                            Else
                                ArrSubPro = FCapturarSubProducto.UcCapturarSubProducto1.SProductos
                            End If
                            FCapturarSubProducto.Dispose()
                            FCapturarSubProducto = Nothing
                        End If

                        'Se continua con a captura de la cantidad. 
                        If cPermiteCambiarCantidad = True Then
                            ' The quantity prompt appears only when no sub-product capture was
                            ' abandoned. An abandoned kit has already had its row removed.
                            If lLimpiarCapturas = True Then
                                tbProcesoDeCaptura.Text = CStr(2)

                                If pUsarBascula = True Then
                                    HabilitarBascula()
                                Else
                                    tbCaptura.ReadOnly = False
                                    If ModoDeOperacion = EnumModoDeOperacion.moAltaDeUsuariosDeSuper Then
                                        tbCaptura.Text = "1.000"
                                    Else
                                        tbCaptura.Text = "0.000"
                                    End If
                                    tbCaptura.Visible = True
                                    tbCaptura.Enabled = True
                                    cboPrecio.Visible = False
                                    cboPrecio.Enabled = False
                                    oProcGenerales.SeleccionaElTexto(tbCaptura)
                                    tbCaptura.Focus()
                                    tbCaptura.Refresh()
                                End If
                            End If
                        Else
                            ' The quantity can't be changed, so the line is completed with a
                            ' quantity of one and the user is not prompted.
                            ProcesaLaCapturaDeLaCantidad(1)
                        End If
                    End If
                End If
            End With
        End If
        ' Columns are resized on every exit that reaches here, so the new product, description and
        ' amounts fit in the grid.
        dgvCaja.AutoResizeColumns()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Applies the user's description to the current line and moves the capture on to the quantity
    ''' with a default of 1.000. A blank description does nothing, and the stage stays at 1 until
    ''' text is entered.
    ''' </summary>
    Private Sub ProcesaLaCapturaDeLaDescripcion(ByVal Descripcion As String)
        'En esta opción se permite capturar la descripción del producto
        If Len(Descripcion.ToString.Trim) > 0 Then
            'Si se pueden seleccionar los números de serie y es requerido
            If dsInformacion.Tables.Contains("Series") Then
                'Aquí se determina si el producto maneja series y si la captura de series es automática o manual
                'Si es automática y la cantidad de piezas es mayor de 1 pide las series.
                'Si es automatica y la cantidad de piezas es 1 significa que no se va a pedir cantidad, entonces
                'Hay que seleccionar la única serie del producto.
                If dsInformacion.Tables("Series").Rows.Count > 0 Then
                    ' When the lookup returned any serial numbers, the serial selection window
                    ' opens for the last grid row before the description is stored.
                    MuestraVentanaDeSeleccionDeNumeroDeSerie(dgvCaja.Rows.Count - 1)
                End If
            End If
            MueveLaDescripcionAlGrid(Descripcion, cNumeroDeRenglon, dgvCaja, cDescripcion)
            ' Stage 2 hands the next capture to quantity handling. The price combo is hidden so
            ' only the capture box takes input.
            tbProcesoDeCaptura.Text = CStr(2)
            tbCaptura.Text = "1.000"
            tbCaptura.Visible = True
            tbCaptura.Enabled = True
            cboPrecio.Visible = False
            cboPrecio.Enabled = False

            oProcGenerales.SeleccionaElTexto(tbCaptura)
            tbCaptura.Select()
            tbCaptura.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Handles each line the scale sends. ReadLine blocks until a newline or the port's read
    ''' timeout, and a timeout raises an exception that the Catch below reports.
    ''' </summary>
    Private Sub serialPort_DataReceived(sender As Object, e As System.IO.Ports.SerialDataReceivedEventArgs) Handles serialPort.DataReceived

        Try
            ' A new SerialLineState is made for each reading. It holds its own copy of the raw
            ' text and the target control, so the formatting step uses this reading and not a
            ' later one.
            Dim lector As New SerialLineState
            lector.CaptureControl = Me
            lector.RawWeightText = serialPort.ReadLine

            If Not IsNothing(lector.RawWeightText) Then
                ' DataReceived is raised on a secondary thread, so the formatting is run on the
                ' control's UI thread with Invoke. Invoke waits until it finishes before the
                ' handler returns.
                Me.Invoke(New VoidAction(AddressOf lector.FormatWeightText))

            End If

        Catch ex As Exception
            ' Every failure, and not only a timeout, is shown with this message and the exception
            ' text. The reading is dropped and the next line from the scale is handled as usual.
            MsgBox("Error: Serial Port read timed out. " + ex.Message)
        End Try

    End Sub

End Class
