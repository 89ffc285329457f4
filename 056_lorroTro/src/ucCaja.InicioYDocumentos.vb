Imports System.Data.OleDb

Partial Public Class ucCaja
    Inherits System.Windows.Forms.UserControl

    'Se crea a nivel de form, para que haya uno por cada tab en la ventana de caja.

    'Impresora de tickets (1ra. opcion)

    'Impresora de tickets (2da. opcion para etiquetas)

    ''' <summary>
    ''' Returns the panel to a blank sale: no sale id, default client, empty grid and zero totals.
    ''' It reads the generic client from the database, so pBaseDeDatos, pServidor, pClienteGenerico
    ''' and pFechaDeOperacion must be set before it runs.
    ''' </summary>
    Public Sub ControlesEnInicioDeOperacion()
        ' A sale id of 0 marks that no sale has been registered in this tab yet.
        pIdVentaE = 0
        'La cotizacion
        tbCotizacionRegistrada.Text = 0
        tbCotizacionRegistrada.Enabled = True
        btnCotizacion.Enabled = True
        tbCotizacionFecha.Text = ""
        'El vendedor
        tbVendedor.Enabled = True
        btnVendedor.Enabled = True
        tbPorcentajeComision.Text = 0
        'Los puntos
        tbPuntosAcumulados.Text = 0
        tbPuntosPorVenta.Text = 0

        'El cliente
        RFCCliente = ""
        'Llenar los controles de cliente por default 
        tbCliente.Text = pClienteGenerico
        'Revisar si el cliente existe
        If pClienteGenerico > 0 Then
            Dim UsoCFDI As String = ""
            Dim NombreCliente As String = ""
            ' Several controls' Text properties are in the argument list. Where the matching
            ' parameters are ByRef, Visual Basic copies the returned values back into those
            ' controls after the call, which is how the client name, price list and points boxes
            ' get filled.
            Dim ExisteCliente As Boolean = BuscarInformacionDelCliente(pBaseDeDatos, pServidor, tbCliente.Text, pFechaDeOperacion, RFCCliente, pManejaSistemaDePuntos, LimiteDeCredito, Disponible, lblAlarmaR.Text, PersonaFoM, usoCFDIxCliente, pVersionDeDemostracion, Addenda, ClaveRegimenFiscal, RegimenFiscal, tbClienteNombre.Text, tbListaDePrecios.Text, UsoCFDI, NombreCliente, tbPuntosAcumulados.Text, tbPuntosPorVenta.Text)
            ' When the client is found, the full name also goes into a tooltip, since the text box
            ' may cut it off. Otherwise the tooltip is blanked and the client fields are cleared.
            If ExisteCliente = True Then
                AsignaToolTipAControl(tbClienteNombre, NombreCliente, ttCaja, 8000)
            Else
                AsignaToolTipAControl(tbClienteNombre, "", ttCaja, 5000)
                LimpiarInformacionDelCliente(tbCliente.Text, tbClienteNombre.Text)
            End If
        Else
            ' A generic client of 0 or less skips the lookup, leaving the name and commission
            ' cleared.
            tbClienteNombre.Text = ""
            tbPorcentajeComision.Text = 0
        End If
        btnCliente.Enabled = True
        HabilitarCheckBox(True)
        ' Reads key "manual" from section "OPVIS" of the "AVI7" registry settings and falls back
        ' to 1 when the key is absent. Assigned to CheckState, the value 1 means Checked, so a
        ' first run starts with manual processing on.
        chbProcesarManual.CheckState = GetSetting("AVI7", "OPVIS", "manual", 1)

        'Grid Caja
        'Limpiar el grid
        dgvCaja.Rows.Clear()
        'Habilitar el captura y Ocultar el combo de Precios
        tbCaptura.Enabled = True
        tbCaptura.Visible = True
        cboPrecio.Visible = False
        cboPrecio.Enabled = False
        cboPrecio.Text = ""
        tbOperacion.Text = ""
        tbObservaciones.Text = ""
        'Los puntos
        tbTotalEnPuntos.Text = "0.00"
        'Totales en moneda extranjeras
        tbPorcentajeDescuento.Text = ""
        tbDescuento.Text = "0.00"
        tbSubTotal.Text = "0.00"
        tbImpuestos.Text = "0.00"
        tbTotal.Text = "0.00"
        'Totales en Moneda Nacional
        tbDescuentoMN.Text = "0.00"
        tbSubTotalMN.Text = "0.00"
        tbImpuestosMN.Text = "0.00"
        tbTotalMN.Text = "0.00"
        'Limpiar las listas de capturas
        ListaOriginal.Clear()
        ListaUtilizada.Clear()
        'Limpiar Arreglos
        ArrGridCaja = Nothing
        'Registros
        tbRegistros.Text = 0
        tbArticulos.Text = 0
        'Limpieza de campos
        LimpiarCamposDeCapturaPorProducto(cIdDetalle, cProducto, cClaveProdServ, cDescripcion,
                                              cCantidad, cUnidad, cClaveUnidad, cNumeroDeSerie, cPrecioPorUnidad, cPrecioPorUnidadMN,
                                              cPorcentajeDescuento, cDescuento, cDescuentoMN, cPrecioFinal, cPrecioFinalMN,
                                              cImpRetenidos, cImpRetenidosMN, cImpTrasladados, cImpTrasladadosMN,
                                              cPrecioGlobal, cPrecioGlobalMN, cImpRetGlobal, cImpRetGlobalMN,
                                              cImpTraGlobal, cImpTraGlobalMN,
                                              cDetImpRet, cDetImpTra, cValorSignificativo, cListaDePrecios, cValorEnPuntos,
                                              cIdCompraE, cIdCompraD, cMoneda, cTipoCambio, cPermitirFracciones,
                                              cPermiteFracciones, cPermiteCambiarCantidad,
                                              cPermiteCambiarImporte, cPermiteCambiarDescripcion, cKitArmado, cRequiereSP, cCantidadSP, cProductoSobrePedido, ArrSubPro)
    End Sub

    ''' <summary>
    ''' Builds and stamps a payment-complement CFDI (type "P") for a sale and one of its payments.
    ''' On success it sends the result to the server; on a hard error it prints a plain ticket
    ''' instead.
    ''' </summary>
    Private Sub GenerarComplementoDePago(ByVal IdVentaE As Integer, ByVal IdAbonoE As Integer)
        Dim TextoError As String = ""
        Dim MensajeError As String = ""

        'Generar el Comprobante de Pago
        Dim IdComprobanteE As Integer = 0
        Dim TipoComprobante As String = "P"
        Dim InfoCFDI As Boolean = False
        Dim Tiempo As Integer = 0

        'Variables de retorno
        Dim CadenaOriginalSAT As String = Nothing
        Dim SelloDigital As String = Nothing
        Dim SerieCertificadoSAT As String = Nothing
        Dim Nombrexml As String = Nothing
        Dim SerieCertificado As String = Nothing
        Dim FolioFiscal As String = Nothing
        Dim FechaTimbrado As String = Nothing
        Dim RFCProvCertif As String = Nothing

        oFactura40PPD = New clsFactura.clsFactura40PPD()

        oFactura40PPD.GenerarCFDI40PPD(pServidor, pBaseDeDatos, IdVentaE, IdAbonoE, TipoComprobante, pVersionDeDemostracion, CadenaOriginalSAT, SelloDigital, Nombrexml, SerieCertificado, IdComprobanteE, Tiempo, InfoCFDI, TextoError, MensajeError)

        ' Any non-blank text compares greater than "". The value "WARNING" only shows the message,
        ' while any other code shows the error and prints a ticket.
        If TextoError.Trim > "" Then
            If TextoError = "WARNING" Then
                MsgBox("Mensaje de advertencia: [" & MensajeError & "]", MsgBoxStyle.OkOnly, "ADVERTENCIA")
            Else
                MsgBox("Codigo de error: [" & TextoError.Trim & "]. Mensaje de error: [" & MensajeError & "]", MsgBoxStyle.OkOnly, "ERROR AL GENERAR FACTURA ELECTRONICA")
                'Imprimir un ticket en caja para mostrar que se hizo una venta, pero que no se pudo timbrar FE.
                GenerarTicket(Application.StartupPath, tbIdVentaE.Text)
            End If
        End If

        ' Unlike GenerarFactura, this sends the data to the server only when no code at all came
        ' back, so a warning does not send.
        If TextoError.Trim = "" Then
            RFCProvCertif = ""
            SerieCertificadoSAT = ""

            ' The provider RFC and SAT certificate serial are blanked just before sending.
            EnviarFacturasAlServidor(pBaseDeDatos, pServidor, IdComprobanteE, 0, CadenaOriginalSAT, SelloDigital, Nombrexml, SerieCertificado, FolioFiscal, FechaTimbrado, RFCProvCertif, SerieCertificadoSAT)
        End If

    End Sub

    Private Sub GenerarTicket(ByVal Ruta As String, ByVal IdVentaE As Integer)
        Dim TextoError As String = ""
        Dim MensajeError As String = ""

        ' Sends the sale to the ticket printer with both printers and their flags, plus the store
        ' prefix.
        oImpTicket = New clsImprimirTicket.clsImprimirTicket()
        oImpTicket.ImprimirTicket(pServidor, pBaseDeDatos, IdVentaE, False, pImpresoraT1, pITT48, pITT58, pITT80, pImpresoraT2, pIMT48, pIMT58, pIMT80, 1, pPrefijo)

        If TextoError.Trim > "" Then
            If TextoError = "WARNING" Then
                MsgBox("Mensaje de advertencia: [" & MensajeError & "]", MsgBoxStyle.OkOnly, "ADVERTENCIA")
            Else
                MsgBox("Codigo de error: [" & TextoError.Trim & "]. Mensaje de error: [" & MensajeError & "]", MsgBoxStyle.OkOnly, "ERROR AL GENERAR FACTURA ELECTRONICA")
            End If
        End If
    End Sub

    Private Sub GenerarNota(ByVal Ruta As String, ByVal IdVentaE As Integer)
        ' Prints a note for the sale using the store prefix.
        oImpNota = New clsImprimirNota.clsImprimirNota()
        oImpNota.ImprimirNota(pServidor, pBaseDeDatos, IdVentaE, pPrefijo)
    End Sub

    ''' <summary>
    ''' Stamps the sale held in pIdVentaE, not the IdVentaE argument. Under version "4.0" it issues
    ''' an income invoice (type "I"), may capture an addenda, and sends the result to the server.
    ''' Any other version issues a transfer receipt.
    ''' </summary>
    Private Sub GenerarFactura(ByVal IdVentaE As Integer, ByVal IdAbonoE As Integer)
        Dim IdComprobanteE As Integer = 0
        Dim TipoDeComprobante As String = "I"
        Dim InfoCFDI As Boolean = False
        Dim Codigo As String = ""
        Dim Mensaje As String = ""
        Dim Serie As String = ""
        Dim Folio As String = ""

        'Variables de retorno
        Dim CadenaOriginalSAT As String = Nothing
        Dim SelloDigital As String = Nothing
        Dim nombreXML As String = Nothing
        Dim SerieCertificado As String = Nothing
        Dim FolioFiscal As String = Nothing
        Dim FechaTimbrado As String = Nothing
        Dim RfcProvCertif As String = Nothing
        Dim SerieCertificadoSAT As String = Nothing

        Select Case pVersionFactura
            Case "4.0"
                ' Both flags are False because this is a new stamping, not a cancellation or a
                ' reprint.
                Dim EsCancelacion As Boolean = False
                Dim EsReimpresion As Boolean = False
                oFactura40 = New clsFactura.clsFactura40()
                oFactura40.GenerarCFDI40(pServidor, pBaseDeDatos, pIdVentaE, TipoDeComprobante, pVersionDeDemostracion, Addenda,
                                         IdComprobanteE, CadenaOriginalSAT, SelloDigital, nombreXML, SerieCertificado, FolioFiscal, FechaTimbrado, RfcProvCertif, SerieCertificadoSAT,
                                         EsCancelacion, EsReimpresion, InfoCFDI, Codigo, Mensaje, Serie, Folio)

                ' On an error other than "WARNING", a ticket for pIdVentaE is printed so the sale
                ' still leaves proof at the register.
                If Codigo.Trim > "" Then
                    If Codigo = "WARNING" Then
                        MsgBox("Mensaje de advertencia: [" & Mensaje & "]", MsgBoxStyle.OkOnly, "ADVERTENCIA")
                    Else
                        MsgBox("Codigo de error: [" & Codigo.Trim & "]. Mensaje de error: [" & Mensaje & "]", MsgBoxStyle.OkOnly, "ERROR AL GENERAR FACTURA ELECTRONICA")
                        'Imprimir un ticket en caja para mostrar que se hizo una venta, pero que no se pudo timbrar FE.
                        GenerarTicket(Application.StartupPath, pIdVentaE)
                    End If
                End If

                ' An addenda is captured only when the client requires one and the invoice
                ' succeeded or returned only a warning, because the capture needs the stamped XML
                ' name, series and folio.
                If Addenda > "" Then
                    If Codigo.Trim = "" Or Codigo.Trim = "WARNING" Then
                        MsgBox("El cliente requiere el llenado de una Addenda para su facturacion. Se mostrará la ventana correspondiente.", MsgBoxStyle.Information, "ADDENDA REQUERIDA")
                        Select Case Addenda
                            Case "1"
                                'Ventana de la Addenda Femsa
                            Case "2"
                                'Crear el arreglo de los articulos vendidos para enviarlo a la ventana de Addenda de Renmeno
                                Dim ArticulosVendidos(dgvCaja.Columns.Count - 1, dgvCaja.Rows.Count - 1) As Object
                                For fila As Integer = 0 To dgvCaja.Rows.Count - 1 Step 1
                                    For columna As Integer = 0 To dgvCaja.Columns.Count - 1 Step 1
                                        ArticulosVendidos(columna, fila) = dgvCaja.Item(columna, fila).Value
                                    Next
                                Next

                                ' The addenda object gets the XML name, series and folio returned
                                ' by GenerarCFDI40, plus the grid copy, the current-line tax
                                ' details and the on-screen subtotal and total.
                                ' CapturarInformacion then runs the capture.
                                oAddendaRenmeno = New MiveRa.clsAddendaRenmeno
                                With oAddendaRenmeno
                                    .NombreXML = nombreXML
                                    .Almacen = pAlmacen
                                    .Servidor = pServidor
                                    .BaseDeDatos = pBaseDeDatos
                                    .Serie = Serie
                                    .Folio = Folio
                                    .TipoDeDocumento = "FACTURA"
                                    .Detalle = ArticulosVendidos
                                    .DetImpRet = cDetImpRet
                                    .DetImpTra = cDetImpTra
                                    .SubTotal = tbSubTotal.Text
                                    .Total = tbTotal.Text
                                    .CapturarInformacion()
                                    If .CodigoDeFin = "CANCELADO" Then

                                    End If
                                End With
                        End Select
                    End If
                End If

                'Enviar los datos del comprobante al servidor corporativo
                If Codigo.Trim = "" Or Codigo.Trim = "WARNING" Then
                    EnviarFacturasAlServidor(pBaseDeDatos, pServidor, IdComprobanteE, 0, CadenaOriginalSAT, SelloDigital, nombreXML, SerieCertificado, FolioFiscal, FechaTimbrado, RfcProvCertif, SerieCertificadoSAT)
                End If

            Case Else

                ' The transfer receipt (type "T") is built for pIdVentaE.
                oTraslado40 = New clsFactura.clsTraslado40()
                oTraslado40.GenerarCFDI4_0(pServidor, pBaseDeDatos, pIdVentaE, 0, "T", pVersionDeDemostracion, CadenaOriginalSAT, SelloDigital, nombreXML, SerieCertificado, IdComprobanteE, InfoCFDI, Codigo, Mensaje)

                If Codigo.Trim > "" Then
                    If Codigo = "WARNING" Then
                        MsgBox("Mensaje de advertencia: [" & Mensaje & "]", MsgBoxStyle.OkOnly, "ADVERTENCIA")
                    Else
                        MsgBox("Codigo de error: [" & Codigo.Trim & "]. Mensaje de error: [" & Mensaje & "]", MsgBoxStyle.OkOnly, "ERROR AL GENERAR FACTURA ELECTRONICA")
                        'Imprimir un ticket en caja para mostrar que se hizo una venta, pero que no se pudo timbrar FE.
                        GenerarTicket(Application.StartupPath, tbOperacion.Text)
                    End If
                End If

                'Enviar los datos del comprobante al servidor corporativo
                If Codigo.Trim = "" Then
                    RfcProvCertif = ""
                    SerieCertificadoSAT = ""
                    EnviarFacturasAlServidor(pBaseDeDatos, pServidor, IdComprobanteE, 0, CadenaOriginalSAT, SelloDigital, nombreXML, SerieCertificado, FolioFiscal, FechaTimbrado, RfcProvCertif, SerieCertificadoSAT)
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Only the manual-processing checkbox is affected.
    ''' </summary>
    Private Sub HabilitarCheckBox(ByVal Habilitar As Boolean)
        chbProcesarManual.Enabled = Habilitar
    End Sub

    Private Sub HabilitaControlesDeCotizacion(ByVal Habilitar As Boolean)
        tbCotizacionRegistrada.Enabled = Habilitar
        btnCotizacion.Enabled = Habilitar
    End Sub

    ''' <summary>
    ''' The grid and both action buttons are switched together, so a sale cannot be edited while
    ''' they are locked.
    ''' </summary>
    Private Sub HabilitaBotonesYGrid(ByVal Habilitar As Boolean)
        'Grid Caja
        dgvCaja.Enabled = Habilitar
        'Botones
        btnRegistrar.Enabled = Habilitar
        btnCancelar.Enabled = Habilitar
    End Sub

    ''' <summary>
    ''' When disabled, the national-currency label is grayed out along with its four total boxes.
    ''' </summary>
    Private Sub HabilitarTotalesMN(ByVal Habilitar As Boolean)
        If Habilitar = True Then
            lblMN.ForeColor = SystemColors.WindowText
        Else
            lblMN.ForeColor = Color.LightGray
        End If
        tbDescuentoMN.Enabled = Habilitar
        tbSubTotalMN.Enabled = Habilitar
        tbImpuestosMN.Enabled = Habilitar
        tbTotalMN.Enabled = Habilitar
    End Sub

    ''' <summary>
    ''' Prints a label with the product, description, quantity and unit price on the second printer,
    ''' stamped with the warehouse name and operation date.
    ''' </summary>
    Private Sub ImprimirEtiqueta(ByVal Producto As String, ByVal Descripcion As String, ByVal Cantidad As Decimal, ByVal PrecioUnitario As Decimal)
        Dim oImpEtiq As New clsImpresionEtiquetas
        oImpEtiq.ImprimirEtiqueta50x25(pImpresoraT2, pAlmacenNombre, Producto, Descripcion, Cantidad, PrecioUnitario, pFechaDeOperacion)
    End Sub

    Private Sub pbBELTAVEL_Click(sender As Object, e As EventArgs) Handles pbBELTAVEL.Click, pbG3S.Click
        ' Starting a Process with a web address makes the .NET Framework hand it to the shell,
        ' which opens the default browser on the help page.
        Dim miproceso = New Process()
        miproceso.StartInfo.FileName = "http://www.proveedor-ayuda.example/Ayuda/Caja/Caja.php"
        miproceso.Start()
    End Sub

    ''' <summary>
    ''' One-time setup for the tab. It builds the grid columns first, because MostrarTotalesME later
    ''' addresses columns by index. It then reads the register options and loads currencies and
    ''' exchange rates for the operation date.
    ''' </summary>
    Public Sub LecturasYAsignacionesIniciales()
        CrearDefinicionGridVentas(dgvCaja)
        tbFechaOperacion.Text = Format(pFechaDeOperacion, "yyyy-MM-dd")

        'Mostrar el codigo de producto o el código de barras en el dgvCaja
        INFDemostracion = False

        Dim FilaCaja As OleDbDataReader = Nothing
        FilaCaja = oMantCajas.ConsultaDatosCaja(pBaseDeDatos, pServidor, pAlmacen, pCaja)

        ' If the register record is missing, only a message is shown and MostrarCodigoDeProducto
        ' keeps its previous value.
        If FilaCaja.HasRows Then
            FilaCaja.Read()
            MostrarCodigoDeProducto = FilaCaja.Item("MostrarCodigoDeProducto")
        Else
            MsgBox("Ocurrio un error al consultar el registro de caja. Notifique al encargado del sistema.", MsgBoxStyle.Critical, "ERROR AL CONSULTAR DATOS CAJA")
        End If
        FilaCaja.Close()

        ' The sale starts in national currency, with the currency box, pMonedaVenta and the
        ' checkbox all set to pMON.
        LLenarComboDeMonedas(cmbMoneda)
        tbMonedaNacional.Text = pMON
        pMonedaVenta = pMON
        chbMonedaNacional.Checked = True
        LLenarComboMonedasYTDC(pBaseDeDatos, pServidor, pFechaDeOperacion, cmbTiposDeCambio)
        ' Setting SelectedIndex to 0 throws ArgumentOutOfRangeException when the exchange-rate
        ' combo is empty, so the loader must add at least one entry.
        cmbTiposDeCambio.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Switches the panel between foreign-currency and national-currency views. Columns come in
    ''' pairs: taxes 6/7, prices 9/10, discounts 11/12, amounts 17/18. With Mostrar True, columns 6,
    ''' 9, 11 and 17 show and 7, 10, 12 and 18 hide; False reverses this. These indexes depend on
    ''' the column order from CrearDefinicionGridVentas.
    ''' </summary>
    Private Sub MostrarTotalesME(ByVal Mostrar As Boolean)
        'Etiqueta principal
        lblME.Visible = Mostrar

        'Se modifican los totales en moneda extranjera
        tbDescuento.Visible = Mostrar
        tbSubTotal.Visible = Mostrar
        tbImpuestos.Visible = Mostrar
        tbTotal.Visible = Mostrar

        'Cambiar la visibilidad de las columnas en ME y MN
        dgvCaja.Columns(6).Visible = Mostrar 'Columnas de Impuestos
        dgvCaja.Columns(9).Visible = Mostrar 'Columnas de Precios
        dgvCaja.Columns(11).Visible = Mostrar 'Columnas de Descuentos
        dgvCaja.Columns(17).Visible = Mostrar 'Columanas de Importes

        dgvCaja.Columns(7).Visible = Not (Mostrar) 'Columnas de Impuestos
        dgvCaja.Columns(10).Visible = Not (Mostrar) 'Columnas de Precios
        dgvCaja.Columns(12).Visible = Not (Mostrar) 'Columnas de Descuentos
        dgvCaja.Columns(18).Visible = Not (Mostrar) 'Columanas de Importes
    End Sub

End Class
