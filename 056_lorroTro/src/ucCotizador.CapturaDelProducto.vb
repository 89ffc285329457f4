Imports System.Windows.Forms

Partial Public Class ucCotizador
    Inherits System.Windows.Forms.UserControl

    Private Sub ProcesaLaCapturaDelProducto(ByVal Producto As String)
        ' The dataset is cleared first so that a failed or partial lookup cannot leave the
        ' previous product's tables in place for the checks below.
        dsInformacion = Nothing
        Dim IdComprae As Integer = 0
        Dim IdCompraD As Integer = 0
        Dim KitArmado As Integer = 0
        Dim RequiereSP As Integer = 0
        Dim ProductoSobrePedido As Integer = 0
        'Precios
        Dim PBaseConIVA As Decimal = 0
        Dim PMostrador As Decimal = 0
        Dim PLista1 As Decimal = 0
        Dim PLista2 As Decimal = 0
        Dim PLista3 As Decimal = 0
        Dim PLista4 As Decimal = 0
        Dim PEspecial1 As Decimal = 0
        Dim PEspecial2 As Decimal = 0
        Dim PEspecial3 As Decimal = 0
        Dim PEspecial4 As Decimal = 0
        Dim PDescuento1 As Decimal = 0
        Dim PDescuento2 As Decimal = 0
        Dim PDescuento3 As Decimal = 0
        Dim PDescuento4 As Decimal = 0
        Dim PPreferente As Decimal = 0
        Dim PMayoreoAbierto As Decimal = 0

        'Totales de las impuestos
        Dim impr As Decimal = 0
        Dim ArregloDeImpuestosRetenidos(,) As Object = Nothing
        Dim ArregloDeImpuestosTrasladados(,) As Object = Nothing

        'Otras variables
        Dim pvp As Decimal = 0
        Dim IdComE As Integer = 0
        Dim IdComD As Integer = 0

        'Revisa si el producto admite fracciones o cantidades a integrar.
        Me.Cursor = Cursors.WaitCursor

        ' Capture controls, buttons and the grid are switched off while the lookup and any dialogs
        ' run. Within this method, only the sub-product cancel paths and the refusal of a product
        ' with no ClaveProdServ switch the buttons and grid back on.
        HabilitaControlesDeCotizacion(False)
        HabilitaBotonesYGrid(False)

        ' This constant is passed as the nConsiderarExtrasParaPrecios argument when the price
        ' structure is built further down.
        Const nConsiderarExtrasParaPrecios As Integer = 1

        ' A non-numeric customer box gives customer 0, so the lookup still runs. For example, "45"
        ' sends 45 and an empty box sends 0.
        Dim IdCliente As Integer
        If IsNumeric(tbCliente.Text) Then
            IdCliente = CInt(tbCliente.Text)
        Else
            IdCliente = 0
        End If
        ' The first lookup is by the captured code, using the quotation currency, the selected
        ' exchange rate, the warehouse, the customer and the operation date.
        dsInformacion = BuscarElProductoEspecificado(pBaseDeDatos, pServidor, Producto, CStr(pMonedaCotizacion), pTdCSel, pAlmacen, IdCliente, pFechaDeOperacion)

        Dim TablaSeleccionada As String = Nothing

        ' If the returned set has no "Producto" table, TablaSeleccionada stays Nothing and no
        ' quote line is created; only the column resize and the cursor reset at the end run.
        If dsInformacion.Tables.Contains("Producto") Then
            ' An empty "Producto" table means the code matched nothing, so the search dialog opens
            ' with the typed text already searched.
            If dsInformacion.Tables("Producto").Rows.Count = 0 Then
                TablaSeleccionada = Nothing
                Dim frmBuscarXP As New frmBuscarPorProducto
                With frmBuscarXP
                    .UcBuscarXP1.Servidor = pServidor
                    .UcBuscarXP1.BaseDeDatos = pBaseDeDatos
                    .UcBuscarXP1.Almacen = pAlmacen
                    .UcBuscarXP1.CadenaDeBusqueda = tbCaptura.Text.Trim
                    .UcBuscarXP1.NombreDeUsuario = pNombreDeUsuario

                    .UcBuscarXP1.BuscarRegistros(tbCaptura.Text.Trim)
                    .StartPosition = FormStartPosition.CenterScreen
                    .ShowDialog(Me)
                End With
                ' The dialog's result is read inside Try. Any exception here only selects the
                ' capture text so the user can retype, and TablaSeleccionada keeps whatever value
                ' it had reached.
                Try
                    If Not IsNothing(frmBuscarXP.UcBuscarXP1.Producto) Then
                        ' A blank selection clears the capture box and leaves TablaSeleccionada as
                        ' Nothing, so nothing is added.
                        If frmBuscarXP.UcBuscarXP1.Producto.Trim.Length = 0 Then
                            tbCaptura.Text = ""
                        Else
                            tbCaptura.Text = Trim(frmBuscarXP.UcBuscarXP1.Producto.Trim)
                            IdComE = frmBuscarXP.UcBuscarXP1.IdCompraE
                            IdComD = frmBuscarXP.UcBuscarXP1.IdCompraD
                            ' Producto is replaced by the chosen code so that the grid later
                            ' receives the selected product, not the text that failed to match.
                            Producto = tbCaptura.Text.Trim

                            ' When the dialog returned both purchase ids, the second lookup uses
                            ' that specific purchase entry and detail. Otherwise it repeats the
                            ' lookup by code.
                            If IdComE > 0 And IdComD > 0 Then
                                dsInformacion = BuscarElProductoEspecificado(pBaseDeDatos, pServidor, IdComE, IdComD, CStr(pMonedaCotizacion), pTdCSel, pAlmacen, IdCliente, pFechaDeOperacion)
                            Else
                                dsInformacion = BuscarElProductoEspecificado(pBaseDeDatos, pServidor, Producto, CStr(pMonedaCotizacion), pTdCSel, pAlmacen, IdCliente, pFechaDeOperacion)
                            End If
                            ' Only a non-empty result marks "Producto" as the table to use. The
                            ' purchase ids and kit flags are then read from the first row of the
                            ' first table.
                            If dsInformacion.Tables("Producto").Rows.Count > 0 Then
                                TablaSeleccionada = "Producto"
                                With dsInformacion.Tables(0).Rows(0)
                                    IdComE = .Item("IdCompraE")
                                    IdComD = .Item("IdCompraD")
                                    KitArmado = .Item("Kit Armado")
                                    RequiereSP = .Item("RequiereSubProducto")
                                    ProductoSobrePedido = .Item("CantidadSubProductos")
                                End With
                            Else
                                TablaSeleccionada = Nothing
                            End If
                        End If
                    Else
                        tbCaptura.Text = ""
                    End If
                Catch ex As Exception
                    Call oProcGenerales.SeleccionaElTexto(tbCaptura)
                End Try
                frmBuscarXP.Dispose()
            Else
                ' A direct match skips the dialog entirely and uses the "Producto" table as
                ' returned.
                TablaSeleccionada = "Producto"
            End If
        End If
        ' A Nothing comparison in VB also treats an empty string as Nothing, so only a real table
        ' name passes this test.
        If Not TablaSeleccionada = Nothing Then
            ' A product without a tax-authority product key is rejected before any grid row is
            ' touched. The method exits here with the buttons, the grid and the cursor restored and
            ' focus back on the capture box.
            If dsInformacion.Tables(TablaSeleccionada).Rows(0).Item("ClaveProdServ").ToString.Trim = "" Then
                MsgBox("El producto aun no cuenta con una [Clave de Producto o Servicio] del catalogo [SATClaveProdServ]. Verifique la información en el catálogo de productos del sistema AVI7 e intentelo de nuevo.", MsgBoxStyle.Critical, "CLAVE DE PRODUCTO O SERVICIO NO ASIGNADO DESDE EL CATALOGO DEL SAT.")
                tbCaptura.Focus()
                HabilitaBotonesYGrid(True)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            ' tbProcesoDeCaptura holds a numeric capture state and must hold a number, or CDbl
            ' throws. In this method 0 means a new line, 5 means the row in PMRenglon is being
            ' modified, 1 means the description is awaited, 2 the quantity and 3 the price.
            If CDbl(tbProcesoDeCaptura.Text) = 0 Then
                ' A new row is added only when the grid is empty or when its last row already has
                ' both column 1 and column 17 filled. Otherwise the unfinished last row is reused.
                If dgvCaja.Rows.Count = 0 Then
                    dgvCaja.Rows.Add()
                ElseIf dgvCaja.Item(1, dgvCaja.Rows.Count - 1).Value > "" And dgvCaja.Item(17, dgvCaja.Rows.Count - 1).Value > "" Then
                    dgvCaja.Rows.Add()
                End If
                MostrarElUltimoRegistroCapturado()
                ' In new-line mode the working row is always the last row of the grid.
                cNumeroDeRenglon = dgvCaja.Rows.Count - 1
                'Asignar numero de partida
                If dgvCaja.Rows.Count = 1 Then
                    cNumeroDeRegistro = dgvCaja.Rows.Count - 1
                ElseIf IsNumeric(dgvCaja.Item(0, dgvCaja.Rows.Count - 2).Value) Then
                    If dgvCaja.Item(0, dgvCaja.Rows.Count - 2).Value = (dgvCaja.Rows.Count - 2) Then
                        cNumeroDeRegistro = dgvCaja.Rows.Count - 1
                    Else
                        cNumeroDeRegistro = dgvCaja.Item(0, dgvCaja.Rows.Count - 2).Value + 1
                    End If
                Else
                    ' A non-numeric number on the previous row falls back to the row count minus
                    ' one.
                    cNumeroDeRegistro = dgvCaja.Rows.Count - 1
                End If
                dgvCaja.Item(0, dgvCaja.Rows.Count - 1).Value = cNumeroDeRegistro
            ElseIf CDbl(tbProcesoDeCaptura.Text) = 5 Then
                ' In modify mode the existing row's item number and position are reused, so no row
                ' is added.
                cNumeroDeRegistro = dgvCaja.Item(0, PMRenglon).Value
                cNumeroDeRenglon = PMRenglon
            End If
            ' The trimmed capture text is stored as UltimoProducto even when Producto was replaced
            ' from the search dialog.
            UltimoProducto = Trim(tbCaptura.Text)
            'Guarda los valores obtenidos en un arreglo y los manda a la matriz
            ReDim ArrPrecios(25, 0) 'Si en un futuro se agrega una columna, se debe de cambiar el tamaño de la matriz al número de columnas que se utilizan del Dataset
            'menos uno, pues la numeracion comienza en cero.

            'Define las propiedades del producto en proceso de captura
            cMoneda = pMonedaCotizacion
            cTipoCambio = pTdCSel
            ' These four flags from the product row decide below whether the quantity, amount and
            ' description are asked for or fixed.
            cPermiteFracciones = dsInformacion.Tables(TablaSeleccionada).Rows(0).Item("Permite fracciones")
            cPermiteCambiarCantidad = dsInformacion.Tables(TablaSeleccionada).Rows(0).Item("Permitir cambiar cantidad de producto")
            cPermiteCambiarImporte = dsInformacion.Tables(TablaSeleccionada).Rows(0).Item("Permitir cambiar importe del producto")
            cPermiteCambiarDescripcion = dsInformacion.Tables(TablaSeleccionada).Rows(0).Item("Permitir cambiar descripcion del producto")

            ' The product's identifying and catalog columns are written to the working row before
            ' the mode-specific steps, so a later cancel has a populated row to clear.
            Call MueveElCampoProductoAlGrid(Producto, cNumeroDeRenglon, Me.dgvCaja, Me.cProducto)
            Call MueveClaveProdServAlGrid(dsInformacion.Tables(TablaSeleccionada).Rows(0).Item("ClaveProdServ").ToString.Trim, cNumeroDeRenglon, Me.dgvCaja, Me.cClaveProdServ)
            Call MueveClaveUnidadAlGrid(dsInformacion.Tables(TablaSeleccionada).Rows(0).Item("ClaveUnidad").ToString.Trim, cNumeroDeRenglon, Me.dgvCaja, Me.cClaveUnidad)
            ' Boolean columns are turned into 1 or 0 with IIf before being moved to the grid.
            Call MuevePermitirFraccionesAlGrid(IIf(dsInformacion.Tables(TablaSeleccionada).Rows(0).Item("Permite fracciones"), 1, 0), cNumeroDeRenglon, Me.dgvCaja, Me.cPermitirFracciones)
            Call MueveIdCompraESeleccionadoAlGrid(dsInformacion.Tables(TablaSeleccionada).Rows(0).Item("IdCompraE").ToString.Trim, cNumeroDeRenglon, Me.dgvCaja, Me.cIdCompraE)
            Call MueveIdCompraDSeleccionadoAlGrid(dsInformacion.Tables(TablaSeleccionada).Rows(0).Item("IdCompraD").ToString.Trim, cNumeroDeRenglon, Me.dgvCaja, Me.cIdCompraD)
            Call MueveKitArmadoAlGrid(IIf(dsInformacion.Tables(TablaSeleccionada).Rows(0).Item("Kit armado"), 1, 0), cNumeroDeRenglon, Me.dgvCaja, Me.cKitArmado)
            Call MueveRequiereSPAlGrid(IIf(dsInformacion.Tables(TablaSeleccionada).Rows(0).Item("RequiereSubProducto"), 1, 0), cNumeroDeRenglon, Me.dgvCaja, Me.cRequiereSP)
            Call MueveCantidadSPAlGrid(dsInformacion.Tables(TablaSeleccionada).Rows(0).Item("CantidadSubProductos"), cNumeroDeRenglon, Me.dgvCaja, Me.cCantidadSP)
            Call MueveProductoSobrePedidoAlGrid(IIf(dsInformacion.Tables(TablaSeleccionada).Rows(0).Item("ProductoSobrePedido"), 1, 0), cNumeroDeRenglon, Me.dgvCaja, Me.cProductoSobrePedido)

            ' Mode 0 always takes the catalog description. The other mode may let the user edit
            ' the description before the quantity step.
            If ModoDeOperacion = 0 Then
                'Define las propiedades del producto en proceso de captura
                Call MueveLaDescripcionAlGrid(dsInformacion.Tables(TablaSeleccionada).Rows(0).Item("Descripcion").ToString.Trim, cNumeroDeRenglon, Me.dgvCaja, Me.cDescripcion)
                If cPermiteCambiarCantidad Then
                    Dim IncluirProducto As Boolean = True
                    ' The kit tests read the fields cKitArmado and cRequiereSP, not the local
                    ' KitArmado and RequiereSP read after the search dialog.
                    If cKitArmado = 1 Then
                        If cRequiereSP = 1 Then
                            ' Kits that need sub-products open a modal capture form that receives
                            ' the whole lookup dataset and the scale's serial settings.
                            Dim frmSP As New frmCapturarSubProducto
                            With frmSP
                                .UcCapturarSubProducto1.BaseDeDatos = pBaseDeDatos
                                .UcCapturarSubProducto1.Servidor = pServidor
                                .UcCapturarSubProducto1.SubProductos = dsInformacion
                                .UcCapturarSubProducto1.UsarBascula = pUsarBascula
                                .UcCapturarSubProducto1.Puerto = pPuerto
                                .UcCapturarSubProducto1.BaudRate = pBaudRate
                                .UcCapturarSubProducto1.Datos = pDatos
                                .UcCapturarSubProducto1.Paridad = pParidad
                                .UcCapturarSubProducto1.Handshake = pHandshake
                                .StartPosition = FormStartPosition.CenterScreen
                                .ShowDialog()
                                ' A Nothing SProductos after the dialog closes counts as a cancel.
                                ' The capture fields are cleared, column 1 of the working row is
                                ' blanked, that row is removed and the buttons and grid
                                ' are enabled again.
                                If IsNothing(.UcCapturarSubProducto1.SProductos) Then
                                    IncluirProducto = False
                                    tbCaptura.Text = ""
                                    Call LimpiarCamposDeCapturaPorProducto(cIdDetalle, cProducto, cClaveProdServ, cDescripcion, cCantidad, cUnidad, cClaveUnidad, cNumeroDeSerie, cPrecioPorUnidad, _
                                          cPrecioPorUnidadMN, cPorcentajeDescuento, cDescuento, cDescuentoMN, _
                                          cPrecioFinal, cPrecioFinalMN, cImpRetenidos, cImpRetenidosMN, cImpTrasladados, cImpTrasladadosMN, _
                                          cPrecioGlobal, cPrecioGlobalMN, cImpRetGlobal, cImpRetGlobalMN, cImpTraGlobal, cImpTraGlobalMN, _
                                          cDetImpRet, cDetImpTra, cValorSignificativo, cListaDePrecios, cValorEnPuntos, cIdCompraE, cIdCompraD, cMoneda, cTipoCambio, _
                                          cPermitirFracciones, cPermiteFracciones, cPermiteCambiarCantidad, cPermiteCambiarImporte, cPermiteCambiarDescripcion, cKitArmado, cRequiereSP, _
                                          cCantidadSP, cProductoSobrePedido, ArrSubPro)
                                    ''Eliminar el renglón de captura vacía, en caso de ser necesario.
                                    If dgvCaja.Rows.Count > 0 Then
                                        dgvCaja.Item(1, cNumeroDeRenglon).Value = ""
                                        dgvCaja.Rows.RemoveAt(cNumeroDeRenglon)
                                    End If
                                    HabilitaBotonesYGrid(True)
                                Else
                                    ' The captured sub-products are kept in ArrSubPro, which is
                                    ' later passed to MuevePreciosYTotales with the line's prices.
                                    ArrSubPro = .UcCapturarSubProducto1.SProductos
                                End If
                            End With
                            frmSP.Dispose()
                            frmSP = Nothing
                        End If
                    End If
                    If IncluirProducto Then
                        ' State 2 makes the next entry in the capture box count as the quantity.
                        tbProcesoDeCaptura.Text = CStr(2)
                        'Renglón Modificado
                        If pUsarBascula Then
                            ' With a scale configured, the quantity comes from the scale instead
                            ' of the highlighted text box.
                            Call HabilitarBascula()
                        Else
                            tbCaptura.BackColor = Color.Yellow
                            tbCaptura.Refresh()
                            tbCaptura.ReadOnly = False
                            ' The yellow, pre-selected "1.000" lets a single keystroke replace the
                            ' default quantity.
                            tbCaptura.Text = "1.000"
                            tbCaptura.Visible = True
                            tbCaptura.Enabled = True
                            cboPrecio.Visible = False
                            cboPrecio.Enabled = False
                            Call oProcGenerales.SeleccionaElTexto(tbCaptura)
                            tbCaptura.Focus()
                            tbCaptura.Refresh()
                        End If
                    End If
                Else
                    ' When the quantity cannot be changed, the line is fixed at 1 and priced at
                    ' once, without a quantity step.
                    Dim F As Decimal = 1
                    Call MueveCantidadAlGrid(F, cNumeroDeRenglon, Me.dgvCaja, Me.cCantidad)
                    Dim liscsel As String = Nothing
                    ' A non-zero numeric price-list box selects "LDPXPL"; zero, blank or text
                    ' selects "LDP". For example, "2" gives "LDPXPL" and "0" gives "LDP".
                    If IsNumeric(tbListaDePrecios.Text) Then
                        If CDbl(tbListaDePrecios.Text) <> 0 Then
                            liscsel = "LDPXPL"
                        Else
                            liscsel = "LDP"
                        End If
                    Else
                        liscsel = "LDP"
                    End If

                    If Not TablaSeleccionada = Nothing Then
                        ' The price structure is built from the lookup dataset, the currencies,
                        ' the exchange rate, the chosen list key and the quantity. The same price,
                        ' tax and pvp variables are then passed to MuevePreciosYTotales with the
                        ' sub-products.
                        ArrPrecios = ArmaEstructuraParaMostrarPrecioDeVenta(dsInformacion, pMonedaNacional, pMonedaCotizacion, pTdCSel, cProducto, cDescripcion, liscsel, cCantidad, nConsiderarExtrasParaPrecios, _
                                                                            IdComprae, IdCompraD, PBaseConIVA, PMostrador, PLista1, PLista2, PLista3, PLista4, PEspecial1, PEspecial2, PEspecial3, PEspecial4, _
                                                                            PDescuento1, PDescuento2, PDescuento3, PDescuento4, PPreferente, PMayoreoAbierto, impr, ArregloDeImpuestosRetenidos, ArregloDeImpuestosTrasladados, pvp)
                        Call MuevePreciosYTotales(PBaseConIVA, PMostrador, PLista1, PLista2, PLista3, PLista4, PEspecial1, PEspecial2, PEspecial3, PEspecial4, PDescuento1, PDescuento2, PDescuento3, PDescuento4, PPreferente, PMayoreoAbierto, impr, ArregloDeImpuestosRetenidos, ArregloDeImpuestosTrasladados, ArrSubPro, IdComprae, IdCompraD, pvp)
                        ' With label printing on, a label is printed from the product,
                        ' description, quantity and counter price.
                        If pEtiquetaXP Then
                            ImprimirEtiqueta(cProducto, cDescripcion, cCantidad, PMostrador)
                        End If
                    Else
                        ' This branch asks for a manual price. State 3 makes the next entry count
                        ' as the price, with 1.00 as the formatted default.
                        MsgBox("No se ha encontrado informacion del precio. Indique el precio del producto.", MsgBoxStyle.Exclamation, "PRECIO DEL PRODUCTO")
                        tbProcesoDeCaptura.Text = CStr(3)
                        tbCaptura.Text = Format(1, "###,###,###,##0.00")
                        tbCaptura.Visible = True
                        tbCaptura.Enabled = True
                        cboPrecio.Visible = False
                        cboPrecio.Enabled = False
                        Call oProcGenerales.SeleccionaElTexto(tbCaptura)
                        tbCaptura.Select()
                        tbCaptura.Focus()
                    End If
                    ' After a line is priced directly, Cancel is enabled and the capture box is
                    ' emptied for the next code.
                    btnCancelar.Enabled = True
                    tbCaptura.Text = ""
                End If
            Else
                ' With an editable description the flow stops here in state 1. The description is
                ' loaded into the capture box, and the quantity and price are left to later steps.
                If cPermiteCambiarDescripcion Then
                    tbProcesoDeCaptura.Text = CStr(1)
                    ' A pending modification supplies its own description once. PMActivo,
                    ' PMRenglon and PMDescripcion are then reset, so the next product falls back
                    ' to the catalog text.
                    If PMActivo Then
                        tbCaptura.Text = PMDescripcion.Trim
                        PMActivo = False
                        PMRenglon = 0
                        PMDescripcion = ""
                    Else
                        tbCaptura.Text = dsInformacion.Tables(TablaSeleccionada).Rows(0).Item("Descripcion").ToString.Trim
                    End If
                    Call oProcGenerales.SeleccionaElTexto(tbCaptura)
                    tbCaptura.Select()
                    tbCaptura.Focus()
                Else
                    'Define las propiedades del producto en proceso de captura
                    Call MueveLaDescripcionAlGrid(dsInformacion.Tables(TablaSeleccionada).Rows(0).Item("Descripcion").ToString.Trim, cNumeroDeRenglon, dgvCaja, cDescripcion)
                    Dim IncluirProducto As Boolean = True
                    If cKitArmado = 1 Then
                        If cRequiereSP = 1 Then
                            Dim frmSP As New frmCapturarSubProducto
                            With frmSP
                                .UcCapturarSubProducto1.BaseDeDatos = pBaseDeDatos
                                .UcCapturarSubProducto1.Servidor = pServidor
                                .UcCapturarSubProducto1.SubProductos = dsInformacion
                                .UcCapturarSubProducto1.UsarBascula = pUsarBascula
                                .UcCapturarSubProducto1.Puerto = pPuerto
                                .UcCapturarSubProducto1.BaudRate = pBaudRate
                                .UcCapturarSubProducto1.Datos = pDatos
                                .UcCapturarSubProducto1.Paridad = pParidad
                                .UcCapturarSubProducto1.Handshake = pHandshake
                                .StartPosition = FormStartPosition.CenterScreen
                                .ShowDialog()
                                If IsNothing(.UcCapturarSubProducto1.SProductos) Then
                                    IncluirProducto = False
                                    tbCaptura.Text = ""
                                    Call LimpiarCamposDeCapturaPorProducto(cIdDetalle, cProducto, cClaveProdServ, cDescripcion, cCantidad, cUnidad, cClaveUnidad, cNumeroDeSerie, cPrecioPorUnidad, _
                                          cPrecioPorUnidadMN, cPorcentajeDescuento, cDescuento, cDescuentoMN, _
                                          cPrecioFinal, cPrecioFinalMN, cImpRetenidos, cImpRetenidosMN, cImpTrasladados, cImpTrasladadosMN, _
                                          cPrecioGlobal, cPrecioGlobalMN, cImpRetGlobal, cImpRetGlobalMN, cImpTraGlobal, cImpTraGlobalMN, _
                                          cDetImpRet, cDetImpTra, cValorSignificativo, cListaDePrecios, cValorEnPuntos, cIdCompraE, cIdCompraD, cMoneda, cTipoCambio, _
                                          cPermitirFracciones, cPermiteFracciones, cPermiteCambiarCantidad, cPermiteCambiarImporte, cPermiteCambiarDescripcion, cKitArmado, cRequiereSP, _
                                          cCantidadSP, cProductoSobrePedido, ArrSubPro)
                                    ''Eliminar el renglón de captura vacía, en caso de ser necesario.
                                    If dgvCaja.Rows.Count > 0 Then
                                        dgvCaja.Item(1, cNumeroDeRenglon).Value = ""
                                        dgvCaja.Rows.RemoveAt(cNumeroDeRenglon)
                                    End If
                                    HabilitaBotonesYGrid(True)
                                Else
                                    ArrSubPro = .UcCapturarSubProducto1.SProductos
                                End If
                            End With
                            frmSP.Dispose()
                            frmSP = Nothing
                        End If
                    End If
                    ' Here the quantity check comes after the kit dialog, so a cancelled kit skips
                    ' the quantity prompt even when the quantity can be changed.
                    If cPermiteCambiarCantidad Then
                        If IncluirProducto Then
                            tbProcesoDeCaptura.Text = CStr(2)
                            'Renglón Modificado
                            If pUsarBascula Then
                                Call HabilitarBascula()
                            Else
                                ' The capture box is again highlighted and pre-selected so that
                                ' typing replaces the default quantity.
                                tbCaptura.BackColor = Color.Yellow
                                tbCaptura.Refresh()
                                tbCaptura.ReadOnly = False
                                If ModoDeOperacion = 0 Then
                                    tbCaptura.Text = "1.000"
                                Else
                                    tbCaptura.Text = "0.000"
                                End If
                                tbCaptura.Visible = True
                                tbCaptura.Enabled = True
                                cboPrecio.Visible = False
                                cboPrecio.Enabled = False
                                Call oProcGenerales.SeleccionaElTexto(tbCaptura)
                                tbCaptura.Focus()
                                tbCaptura.Refresh()
                            End If
                        End If
                    ElseIf IncluirProducto Then
                        ' A fixed quantity is processed immediately as 1, which passes the line on
                        ' to the quantity step without user input.
                        Call ProcesaLaCapturaDeLaCantidad(1)
                    End If
                End If
            End If
        End If
        ' Columns are resized on every path that reaches here, including when no product was
        ' found, so the grid reflects whatever was written above.
        dgvCaja.AutoResizeColumns()
        Me.Cursor = Cursors.Default
    End Sub


End Class
