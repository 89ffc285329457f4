Imports clsProcGenerales
Imports clsNumDeSerie
Imports System.IO.Ports
Imports clsContextosGenerales

Partial Public Class ucCapturarProducto
    Inherits UserControl

    Private pEtiquetaXP As Boolean = False
    Private pTecladoEnPantalla As Boolean = False

    Private EnviarMensajeRF As Integer = 0          ' 1: Se requiere enviar el mensaje de producto registrado sobre pedido. Se reinicia cuando se captura o selecciona un producto entre otras cosas.

    '' INFORMACION COMPLEMENTARIA ENVIADA DESDE EL PADRE
    Private dsInformacion As New DataSet

    '' PARA PRECIO MÚLTIPLE
    Private PMActivo As Boolean = False
    Private PMDescripcion As String = ""
    Private PMRenglon As Integer = 0

    '' PARA OFERTAS 3X2
    Private ListaOriginal As New List(Of Integer)
    Private ListaUtilizada As New List(Of Integer)

    '' PARA EL PROCESO DE CAPTURA DEL DOCUMENTO
    Private pProcesarManual As Boolean = True                       '' Para controlar que no se ejecute el TextChanged del DataGridView al inicializar el control.

    '' PARA EL PROCESO DE CAPTURA DEL DETALLE
    Private cNumeroDeRenglon As Integer = 0
    ''' <summary>
    ''' cNumeroDeRenglon above is the grid row index that every grid and array call in
    ''' MuevePreciosYTotales receives, so it must point at the current item's row before that method
    ''' runs; cNumeroDeRegistro is passed with the item to RegistrarProducto.
    ''' </summary>
    Private cNumeroDeRegistro As Integer = 0
    Private dtCaja As New DataTable
    Private dtCliente As New DataTable
    ''' <summary>
    ''' MueveIdDetalleAlGrid is called after RegistrarProducto with cIdDetalle as both source and
    ''' target, so whatever the registration step leaves in it is what the grid row receives.
    ''' </summary>
    Private cIdDetalle As Integer = 0

    ''' <summary>
    ''' Identity of the item being captured; every one of these goes to RegistrarProducto, and they
    ''' are reset together by LimpiarCamposDeCapturaPorProducto once the item is stored.
    ''' </summary>
    Private cProducto As String = ""
    Private cClaveProdServ As String = ""
    Private cDescripcion As String = ""
    Private cCantidad As Decimal = 0.0
    Private cUnidad As String = ""
    Private cClaveUnidad As String = ""

    ''' <summary>
    ''' Per-item amounts, with the MN suffix for national currency; they are the targets of the grid
    ''' calls and are what RegistrarProducto stores, so they must hold this item's values until
    ''' registration is done.
    ''' </summary>
    Private cPrecioPorUnidad As Decimal = 0
    Private cPrecioPorUnidadMN As Decimal = 0
    Private cPorcentajeDescuento As Decimal = 0
    Private cDescuento As Decimal = 0
    Private cDescuentoMN As Decimal = 0
    Private cPrecioFinal As Decimal = 0
    Private cPrecioFinalMN As Decimal = 0
    Private cImpRetenidos As Decimal = 0
    Private cImpRetenidosMN As Decimal = 0
    Private cImpTrasladados As Decimal = 0
    Private cImpTrasladadosMN As Decimal = 0
    ''' <summary>
    ''' The Global amounts travel beside the per-unit ones; of all of them only the final prices and
    ''' the global amounts reach AcumulaImportesEnTotales, and they come from the method parameters,
    ''' not from these fields.
    ''' </summary>
    Private cPrecioGlobal As Decimal = 0
    Private cPrecioGlobalMN As Decimal = 0
    Private cImpRetGlobal As Decimal = 0
    Private cImpRetGlobalMN As Decimal = 0
    Private cImpTraGlobal As Decimal = 0
    Private cImpTraGlobalMN As Decimal = 0

    ''' <summary>
    ''' Tax detail arrays that MuevePreciosYTotales passes, with cNumeroDeRenglon, to the
    ''' MueveDetalle calls and later to the clearing call.
    ''' </summary>
    Private cDetImpRet(500, 5, -1) As Object
    Private cDetImpRetMN(500, 5, -1) As Object
    Private cDetImpTra(500, 5, -1) As Object
    Private cDetImpTraMN(500, 5, -1) As Object
    Private cNumeroDeSerie As String = ""

    '' VALORES EXTRAS DE LA GRILLA
    Private cValorSignificativo As Integer = 0
    ''' <summary>
    ''' cValorSignificativo is the grid target for the flag that decides whether the item counts in
    ''' the totals; with cListaDePrecios and cValorEnPuntos it is stored with the item by
    ''' RegistrarProducto.
    ''' </summary>
    Private cListaDePrecios As Integer = 0
    Private cValorEnPuntos As Decimal = 0.0

    '' *** COMPRAS
    ''' <summary>
    ''' Purchase link, currency and exchange rate of the item, passed with it to RegistrarProducto
    ''' and cleared afterwards with the other per-item fields.
    ''' </summary>
    Private cPermitirFracciones As Decimal = 0.0
    Private cMoneda As String = ""
    Private cTipoCambio As Decimal = 0.0

    Private cPorcentajeDeDescuento As Decimal = 0.0
    Private cPermiteFracciones As Boolean = False
    Private cPermiteCambiarCantidad As Boolean = False
    Private cPermiteCambiarImporte As Boolean = False
    Private cPermiteCambiarDescripcion As Boolean = False
    Private cProductoSobrePedido As Boolean = False
    Private cKitArmado As Integer = 0
    Private cRequiereSP As Integer = 0
    Private cCantidadSP As Integer = 0

    ''' <summary>
    ''' Programa is the first argument of RegistrarProducto and nothing here changes it, so every
    ''' item is registered with "O".
    ''' </summary>
    Private Programa As String = "O"
    Private ModoDeOperacion As Integer = 1
    Private ElementoCombo As Integer = 0
    Private MostrarCodigoDeProducto As Boolean = False
    Private RFCCliente As Object = ""
    Private ClaveRegimenFiscal As Object = 0
    Private RegimenFiscal As String = ""


    '' PROPIEDADES DEL CONTROL USER
    ''' <summary>
    ''' Backing values for the control's properties: sale header id, warehouse, cash register,
    ''' server and database names, currency and user, all of which RegistrarProducto or
    ''' RegrabarGeneralesVenta receive.
    ''' </summary>
    Private pIdVentaE As Integer = 0
    Private pIdVentaD As Integer = 0
    Private pAlmacen As Integer = 0
    Private pCaja As Integer = 0
    Private pOperacion As Integer = 0
    Private pServidor As String = ""
    Private pBaseDeDatos As String = ""
    Private pMonedaNacional As String = ""
    ''' <summary>
    ''' Until the host sets them, the sale is in "MXN" at rate 1.0; both values go to the totals
    ''' accumulation and to the registration of each item.
    ''' </summary>
    Private pMonedaVenta As Object = "MXN"
    Private pTipoCambio As Decimal = 1.0
    Private pCliente As Integer = 0
    Private pListaDePrecios As Integer = 0
    Private pPrecio As Decimal = 0
    Private pPrecioMN As Decimal = 0
    Private pImporteVenta As Decimal = 0
    Private pImporteVentaMN As Decimal = 0
    Private pUsuario As String = ""
    Private pUsarBascula As Boolean = False
    Private pVendorId As Integer = 0
    Private pProductId As Integer = 0
    Private pBaudRate As Integer = 0
    Private pStopBits As Integer = 0

    Private WithEvents serialPort As New SerialPort
    Private WithEvents timer As New Timer


    Public Sub New()

        InitializeComponent()

        ' The Integer 0 is implicitly converted to the text "0", which is the starting capture
        ' step that TextChangedEntbProcesoDeCaptura turns into a caption and a grid state.
        tbProcesoDeCaptura.Text = 0

    End Sub

    ''' <summary>
    ''' Finishes one item: fills the grid row and the per-item fields, copies the tax details, adds
    ''' the item to the totals only when ValorSignificativo is 1, registers it in the database, puts
    ''' the detail id in the grid, then returns the inputs to product entry and clears the per-item
    ''' fields. The order matters because registration is handed the c fields for most amounts, so
    ''' they must still hold this item's values, and clearing has to come last.
    ''' </summary>
    Private Sub MuevePreciosYTotales(ByVal PrecioPorUnidad As Decimal,
                                     ByVal PrecioPorUnidadMN As Decimal,
                                     ByVal Descuento As Decimal,
                                     ByVal ImporteDescontado As Decimal,
                                     ByVal ImporteDescontadoMN As Decimal,
                                     ByVal PrecioFinal As Decimal,
                                     ByVal PrecioFinalMN As Decimal,
                                     ByVal ImpRetPU As Decimal,
                                     ByVal ImpRetPUMN As Decimal,
                                     ByVal ImpTraPU As Decimal,
                                     ByVal ImpTraPUMN As Decimal,
                                     ByVal PrecioGlobal As Decimal,
                                     ByVal PrecioGlobalMN As Decimal,
                                     ByVal ImpRetGlobal As Decimal,
                                     ByVal ImpRetGlobalMN As Decimal,
                                     ByVal ImpTraGlobal As Decimal,
                                     ByVal ImpTraGlobalMN As Decimal,
                                     ByVal DetImpRet(,) As Object,
                                     ByVal DetImpTra(,) As Object,
                                     ByVal ArrSubPro(,) As Object,
                                     ByVal ValorSignificativo As Integer,
                                     ByVal ListaDePrecios As Integer,
                                     ByVal ValorEnPuntos As Decimal)

        ' Scratch TextBoxes created only to be passed to RegistrarProducto; they are never placed
        ' on the form, and only tbNumOperacion and tbNumCliente get text here.
        Dim tbOperacion As New TextBox
        Dim tbNumOperacion As New TextBox
        Dim tbNumCliente As New TextBox
        Dim tbClienteNombre As New TextBox
        Dim tbVendedorNombre As New TextBox

        Dim res As Integer

        tbNumOperacion.Text = pOperacion
        ' A client of zero or less becomes an empty client number rather than "0": pCliente = 0
        ' gives "", while pCliente = 25 gives "25".
        tbNumCliente.Text = IIf(pCliente > 0, pCliente, "")

        '' Mueve el precio por unidad al grid.
        mdlProcesosGlobales.MuevePrecioPorUnidadAlGrid(PrecioPorUnidad, cNumeroDeRenglon, dgvCaja, cPrecioPorUnidad)

        '' Mueve el precio por unidad en Moneda Nacional al grid.
        mdlProcesosGlobales.MuevePrecioPorUnidadMNAlGrid(PrecioPorUnidadMN, cNumeroDeRenglon, dgvCaja, cPrecioPorUnidadMN)

        '' Mueve el porcentaje de descuento al grid.
        mdlProcesosGlobales.MueveDescuentoAlGrid(Descuento, cNumeroDeRenglon, dgvCaja, cPorcentajeDescuento)

        '' Mueve el importe de descuento al grid.
        mdlProcesosGlobales.MueveImporteDescontadoAlGrid(ImporteDescontado, cNumeroDeRenglon, dgvCaja, cDescuento)

        '' Mueve el importe de descuento en Moneda Nacional al grid.
        mdlProcesosGlobales.MueveImporteDescontadoMNAlGrid(ImporteDescontadoMN, cNumeroDeRenglon, dgvCaja, cDescuentoMN)

        '' Mueve el precio final al grid.
        mdlProcesosGlobales.MuevePrecioFinalAlGrid(PrecioFinal, cNumeroDeRenglon, dgvCaja, cPrecioFinal)

        '' Mueve el precio final en Moneda Nacional al grid.
        mdlProcesosGlobales.MuevePrecioFinalMNAlGrid(PrecioFinalMN, cNumeroDeRenglon, dgvCaja, cPrecioFinalMN)

        '' Mueve el importe de retenciones por unidad al grid.
        mdlProcesosGlobales.MueveImpRetAlGrid(ImpRetPU, cNumeroDeRenglon, dgvCaja, cImpRetenidos)

        '' Mueve el importe de retenciones por unidad en Moneda Nacional al grid.
        mdlProcesosGlobales.MueveImpRetMNAlGrid(ImpRetPUMN, cNumeroDeRenglon, dgvCaja, cImpRetenidosMN)

        '' Mueve el importe de traslados por unidad al grid.
        mdlProcesosGlobales.MueveImpTraAlGrid(ImpTraPU, cNumeroDeRenglon, dgvCaja, cImpTrasladados)

        '' Mueve el importe de traslados por unidad en Moneda Nacional al grid.
        mdlProcesosGlobales.MueveImpTraMNAlGrid(ImpTraPUMN, cNumeroDeRenglon, dgvCaja, cImpTrasladadosMN)

        '' Mueve el precio global al grid.
        mdlProcesosGlobales.MuevePrecioGlobalAlGrid(PrecioGlobal, cNumeroDeRenglon, dgvCaja, cPrecioGlobal)

        '' Mueve el precio global en Moneda Nacional al grid.
        mdlProcesosGlobales.MuevePrecioGlobalMNAlGrid(PrecioGlobalMN, cNumeroDeRenglon, dgvCaja, cPrecioGlobalMN)

        '' Mueve el importe de retenciones global al grid.
        mdlProcesosGlobales.MueveImpRetGlobalAlGrid(ImpRetGlobal, cNumeroDeRenglon, dgvCaja, cImpRetGlobal)

        '' Mueve el importe de retenciones global en Moneda Nacional al grid.
        mdlProcesosGlobales.MueveImpRetGlobalMNAlGrid(ImpRetGlobalMN, cNumeroDeRenglon, dgvCaja, cImpRetGlobalMN)

        '' Mueve el importe de traslados global al grid.
        mdlProcesosGlobales.MueveImpTraGlobalAlGrid(ImpTraGlobal, cNumeroDeRenglon, dgvCaja, cImpTraGlobal)

        '' Mueve el importe de traslados global en Moneda Nacional al grid.
        mdlProcesosGlobales.MueveImpTraGlobalMNAlGrid(ImpTraGlobalMN, cNumeroDeRenglon, dgvCaja, cImpTraGlobalMN)

        '' Mueve detalle de impuestos
        mdlProcesosGlobales.MueveDetalleImpuestosRetenidosAlArray(DetImpRet, cNumeroDeRenglon, cDetImpRet)
        ' The tax details are copied into the arrays here, yet RegistrarProducto below receives
        ' the DetImpRet and DetImpTra parameters directly.
        mdlProcesosGlobales.MueveDetalleImpuestosTrasladadosAlArray(DetImpTra, cNumeroDeRenglon, cDetImpTra)

        '' Mueve el valor en puntos seleccionado al grid
        mdlProcesosGlobales.MueveValorEnPuntosSeleccionadoAlGrid(ValorEnPuntos, cNumeroDeRenglon, dgvCaja, cValorEnPuntos)

        '' Mueve el valor significativo para el descuento al grid.
        mdlProcesosGlobales.MueveValorSiginificativoAlGrid(ValorSignificativo, cNumeroDeRenglon, dgvCaja, cValorSignificativo)

        '' Mueve la lista de precios seleccionada al grid
        mdlProcesosGlobales.MueveListaSeleccionadaAlGrid(ListaDePrecios, cNumeroDeRenglon, dgvCaja, cListaDePrecios)

        '' Acumula los precios en los Totales de la parte inferior de la EXE.
        If ValorSignificativo = 1 Then
            ' Only items with ValorSignificativo = 1 reach the totals panel; an item with 0 still
            ' gets all its amounts in the grid and is still registered, but this method leaves the
            ' total boxes as they were.
            mdlProcesosGlobales.AcumulaImportesEnTotales(pMonedaVenta, pTipoCambio, PrecioFinal, PrecioFinalMN, PrecioGlobal, PrecioGlobalMN, ImpRetGlobal, ImpRetGlobalMN, ImpTraGlobal, ImpTraGlobalMN,
                                                         tbPrecioO, tbTotalO, tbPrecioP, tbTotalP, tbPrecioD, tbTotalD, lblNDC)

        End If

        ' res is set to 0 before every registration because the same variable is handed to
        ' RegistrarProducto for each item.
        res = 0
        ' Keeps the day of pFechaDeOperacion and replaces its time with the current clock time, so
        ' each registered item carries the moment it was captured; the joined text is converted
        ' back into the Date field.
        pFechaDeOperacion = Format(pFechaDeOperacion, "yyyy-MM-dd") & " " & Format(Now, "HH:mm:ss")

        '' REGISTRA EL PRODUCTO EN LA BASE DE DATOS PARA TENERLO COMO CONFIRMADO.
        mdlProcesosGlobales.RegistrarProducto(Programa, pBaseDeDatos, pServidor, pMonedaVenta, pTipoCambio, pFechaDeOperacion, pAlmacen, res, pCaja, pUsuario, cNumeroDeRegistro,
            tbOperacion, tbNumOperacion, pIdVentaE, tbNumCliente, tbClienteNombre, tbVendedorNombre,
            cProducto, cClaveProdServ, cDescripcion, cCantidad, cClaveUnidad, cPrecioPorUnidad, cPrecioPorUnidadMN, cPorcentajeDescuento, cDescuento, cDescuentoMN, cPrecioFinal, cPrecioFinalMN, cMoneda, cTipoCambio,
            cImpRetenidos, cImpRetenidosMN, cImpTrasladados, cImpTrasladadosMN, cListaDePrecios, cValorSignificativo, cNumeroDeSerie, cValorEnPuntos,
            cIdCompraE, cIdCompraD,
            cIdDetalle, cKitArmado, cRequiereSP, cCantidadSP, cProductoSobrePedido, ArrSubPro, DetImpRet, DetImpTra)

        '' Mueve el Id del detalle al grid
        mdlProcesosGlobales.MueveIdDetalleAlGrid(cIdDetalle, cNumeroDeRenglon, dgvCaja, cIdDetalle)

        ' Returns the screen to product entry: the capture step goes back to "0", the price combo
        ' is emptied, disabled and hidden, and the code box is cleared, enabled and shown for the
        ' next item.
        tbProcesoDeCaptura.Text = 0
        cboPrecio.Items.Clear()
        cboPrecio.Enabled = False
        cboPrecio.Visible = False
        tbCaptura.Text = ""
        tbCaptura.Enabled = True
        tbCaptura.Visible = True

        ' Columns are resized only after the new row values are in, so the widths fit the latest
        ' amounts.
        dgvCaja.AutoResizeColumns()

        '' LIMPIA LAS VARIABLES DE CAPTURA DEL PRODUCTO.
        mdlProcesosGlobales.LimpiarCamposDeCapturaPorProducto(cIdDetalle,
                                                              cProducto, cClaveProdServ, cDescripcion, cCantidad, cUnidad, cClaveUnidad, cNumeroDeSerie,
                                                              cPrecioPorUnidad, cPrecioPorUnidadMN,
                                                              cPorcentajeDescuento, cDescuento, cDescuentoMN, cPrecioFinal, cPrecioFinalMN,
                                                              cImpRetenidos, cImpRetenidosMN, cImpTrasladados, cImpTrasladadosMN,
                                                              cPrecioGlobal, cPrecioGlobalMN, cImpRetGlobal, cImpRetGlobalMN, cImpTraGlobal, cImpTraGlobalMN,
                                                              cDetImpRet, cDetImpTra, cValorSignificativo, cListaDePrecios, cValorEnPuntos, cIdCompraE, cIdCompraD, cMoneda, cTipoCambio,
                                                              cPermitirFracciones, cPermiteFracciones, cPermiteCambiarCantidad, cPermiteCambiarImporte, cPermiteCambiarDescripcion,
                                                              cKitArmado, cRequiereSP, cCantidadSP, cProductoSobrePedido, ArrSubPro)

        '' COLOCA EL CURSOR DE CAPTURA EN EL TEXTBOX DE CAPTURA DE PRODUCTOS PARA INICIAR EL SIGUIENTE PRODUCTO.
        tbCaptura.Select()
        tbCaptura.Focus()

    End Sub

    ''' <summary>
    ''' Rewrites the sale header for pIdVentaE through RegrabarGeneralesVenta and shows a critical
    ''' message when the returned row reports a failure.
    ''' </summary>
    Private Sub RegistrarVenta()

        Dim rwInformacionActualizada As OleDb.OleDbDataReader = Nothing

        Dim pCliente As Object = Me.pCliente
        Dim pVendedor As Object = Nothing
        Dim pDescuento As Decimal = 0
        Dim pCancelada As Object = Nothing

        ' A zero client or seller is turned into Nothing before the header call; since Nothing
        ' compared with 0 counts as equal in Visual Basic, an unset value also ends up as Nothing.
        If pCliente = 0 Then pCliente = Nothing
        If pVendedor = 0 Then pVendedor = Nothing

        '' ACTUALIZA EL ENCABEZADO DE LA VENTA
        rwInformacionActualizada = mdlDefinicionesGlobales.oMantOpCaja.RegrabarGeneralesVenta(pBaseDeDatos, pServidor, pIdVentaE, pCliente, pVendedor,
                                                                                              pDescuento, False, 0, 0, pCancelada)

        ' Only the first returned row is checked; a result with no rows is treated as success and
        ' falls through to Close.
        If rwInformacionActualizada.HasRows Then
            rwInformacionActualizada.Read()
            ' A "NOK" result shows the text of the "Codigo de error" column, trimmed, and leaves
            ' the method at once.
            If rwInformacionActualizada("Resultado") = "NOK" Then
                MsgBox("Error al actualizar generales de venta. Error [" & rwInformacionActualizada("Codigo de error").ToString.Trim & "]. Notifique al administrador del sistema.",
                       MsgBoxStyle.Critical, "ERROR AL ACTUALIZAR")
                Exit Sub
            End If

        End If

        rwInformacionActualizada.Close()

    End Sub

    ''' <summary>
    ''' Turns the current capture step into a caption and a grid state:
    ''' TextoCambiadoEntbProcesoDeCaptura maps the step text to a legend and an enable flag, which
    ''' are applied to the label and grid passed in; the parameters hide the fields of the same
    ''' names, so the caller decides which controls change.
    ''' </summary>
    Public Sub TextChangedEntbProcesoDeCaptura(ByRef tbProcesoDeCaptura As TextBox, ByRef lblCaptura As Label, ByRef dgvCaja As DataGridView)

        Dim pLeyenda As String = ""
        Dim pHabilitarCaja As Boolean = False

        '' CUANDO SE USA EL CLIC DESDE EL GRID, LA FORMA EJECUTA MANUALMENTE EL TEXTCHANGED, POR LO QUE EJECUTARÍA ESTE PROCESO DOBLE VEZ
        mdlProcesosGlobales.TextoCambiadoEntbProcesoDeCaptura(tbProcesoDeCaptura.Text, pLeyenda, pHabilitarCaja)

        lblCaptura.Text = pLeyenda
        dgvCaja.Enabled = pHabilitarCaja

    End Sub

    ''' <summary>
    ''' Delegate type with no parameters and no return value, so any handler matching it receives
    ''' nothing and gives nothing back.
    ''' </summary>
    Public Delegate Sub CerrarElControlEventHandler()

End Class
