Imports MiveRa.clsFuncionesDeFecha
Imports valvoTra.clsVenExpCok
Imports clsAVI7N.Properties.Settings
Imports clsImprimirNotaDeCredito
Imports clsFactura
Imports clsImprimirNota
Imports clsProcGenerales
Imports clsImprimirComprobantePago
Imports clsCapturaDePago
Imports clsEspere
Imports clsImprimirTicket
Imports clsDesgloseDelIVA
Imports clsLevantaPDFXML

Imports System.Data.OleDb
Imports melbeTor
Imports aviRptPedidos
Imports clsBuscar
Imports clsNumDeSerie
Partial Public Class ucCotizador
    Inherits System.Windows.Forms.UserControl

    'Variables de la ventana

    'Variables para la captura del renglon en el grid

    ''' <summary>
    ''' Three-dimensional per-line detail of retained and transferred taxes; here they are only
    ''' handed to LimpiarCamposDeCapturaPorProducto along with the other capture values.
    ''' </summary>
    Private cDetImpRet As Object(,,)
    Private cDetImpTra As Object(,,)

    'Para el control del limite de credito


#Region "Datos para la consulta y movimiento de nuevo al servidor"

#Region "Datos para tickets"
#End Region

#End Region
    ''' <summary>
    ''' Puts the screen into its idle state for a new quote. It clears the quote keys, optionally
    ''' loads the default customer, empties the grid and zeroes every total. It leaves only lookup,
    ''' new-quote and cancel actions enabled and resets all capture variables. Line capture stays
    ''' disabled until ControlesEnOperacion runs.
    ''' </summary>
    Public Sub ControlesEnInicioDeOperacion()
        'El renglon de llaves
        pIdCotizacionE = 0
        Me.tbCotizacionRegistrada.Text = ""
        Me.tbCotizacionRegistrada.Enabled = True
        Me.btnCotizacion.Enabled = True
        Me.tbCotizacionFecha.Text = ""
        Me.tbVendedor.Enabled = True
        Me.btnVendedor.Enabled = True
        Me.RFCCliente = ""

        'Fiscales
        If pClienteGenerico > 0 Then
            Me.tbCliente.Text = pClienteGenerico
        Else
            Me.tbCliente.Text = ""
        End If

        If pClienteGenerico > 0 Then
            Dim ContactoCte As String = ""
            Dim CorreoElectronicoCte As String = ""
            Dim GeneraCFDIxCliente As Boolean = False


            ' On a successful lookup, the customer's e-mail becomes an 8000 ms tooltip on the name
            ' box. On failure, the tooltip is blanked for 5000 ms and the customer boxes are
            ' cleared through LimpiarInformacionDelCliente.
            If mdlFuncionesGlobales.BuscarInformacionDelCliente(pBaseDeDatos, pServidor, tbCliente.Text, pFechaDeOperacion, Me.RFCCliente, pManejaSistemaDePuntos, Me.LimiteDeCredito,
                                                                Me.Disponible, Me.lblAlarmaR.Text, Me.PersonaFoM, Me.usoCFDIxCliente,
                                                                GeneraCFDIxCliente, Me.Addenda, ClaveRegimenFiscal, RegimenFiscal, Me.tbClienteNombre.Text,
                                                                Me.tbListaDePrecios.Text, ContactoCte, CorreoElectronicoCte, Me.tbPuntosAcumulados.Text, Me.tbPuntosPorVenta.Text) Then
                mdlProcesosGlobales.AsignaToolTipAControl(Me.tbClienteNombre, CorreoElectronicoCte, Me.ttCotizacion, 8000)
            Else
                mdlProcesosGlobales.AsignaToolTipAControl(Me.tbClienteNombre, "", Me.ttCotizacion, 5000)
                Call mdlProcesosGlobales.LimpiarInformacionDelCliente(tbCliente.Text, tbClienteNombre.Text)
            End If
        Else
            Me.tbClienteNombre.Text = ""
            Me.tbListaDePrecios.Text = ""
        End If
        Me.btnCliente.Enabled = True

        ' The manual-processing checkbox is locked, but its state is still restored from the
        ' AVI7/OPVIS/manual setting. With no stored value, GetSetting returns the default "1",
        ' which CInt turns into 1, that is CheckState.Checked.
        Me.HabilitarCheckBox(False)
        Me.chbProcesarManual.CheckState = CInt(GetSetting("AVI7", "OPVIS", "manual", 1))

        ' The grid is emptied and the capture box disabled; ControlesEnOperacion re-enables
        ' capture when a quote is started.
        Me.dgvCaja.Rows.Clear()
        Me.tbCaptura.Enabled = False
        Me.tbCaptura.Visible = True
        Me.cboPrecio.Visible = False
        Me.cboPrecio.Enabled = False
        Me.cboPrecio.Text = ""

        Me.tbCotizacion.Text = ""

        Me.tbObservaciones.Text = ""

        ' Points, discount percentage and all totals in both currencies restart at zero for the
        ' new quote.
        Me.tbPuntosAcumulados.Text = 0
        Me.tbPuntosPorVenta.Text = 0
        Me.tbTotalEnPuntos.Text = "0.00"
        Me.tbPorcentajeDescuento.Text = ""
        Me.tbDescuento.Text = "0.00"
        Me.tbSubTotal.Text = "0.00"
        Me.tbImpuestos.Text = "0.00"
        Me.tbTotal.Text = "0.00"

        Me.tbDescuentoMN.Text = "0.00"
        Me.tbSubTotalMN.Text = "0.00"
        Me.tbImpuestosMN.Text = "0.00"
        Me.tbTotalMN.Text = "0.00"

        Me.tbRegistros.Text = 0
        Me.tbArticulos.Text = 0

        'Listas de Origen y de bajas
        Me.ListaOriginal.Clear()
        Me.ListaUtilizada.Clear()
        Me.ArrGridCaja = Nothing

        Me.btnNuevaCotizacion.Enabled = True

        ' Register and print stay off while there is no quote on screen; cancel stays available.
        Me.btnRegistrar.Enabled = False
        Me.btnImprimir.Enabled = False
        Me.btnCancelar.Enabled = True

        'Atributos de los controles de captura
        Call LimpiarCamposDeCapturaPorProducto(cIdDetalle, cProducto, cClaveProdServ, cDescripcion, cCantidad, cUnidad, cClaveUnidad, cNumeroDeSerie, cPrecioPorUnidad, cPrecioPorUnidadMN, cPorcentajeDescuento, _
                                               cDescuento, cDescuentoMN, cPrecioFinal, cPrecioFinalMN,
                                               cImpRetenidos, cImpRetenidosMN, cImpTrasladados, cImpTrasladadosMN, cPrecioGlobal, cPrecioGlobalMN, cImpRetGlobal, _
                                               cImpRetGlobalMN, cImpTraGlobal, cImpTraGlobalMN, cDetImpRet, cDetImpTra, _
                                               cValorSignificativo, cListaDePrecios, cValorEnPuntos, cIdCompraE, cIdCompraD, cMoneda, cTipoCambio, _
                                               cPermitirFracciones, cPermiteFracciones, _
                                               cPermiteCambiarCantidad, cPermiteCambiarImporte, cPermiteCambiarDescripcion, cKitArmado, cRequiereSP, cCantidadSP, cProductoSobrePedido, ArrSubPro)


    End Sub
    ''' <summary>
    ''' Switches the screen to capture mode. It locks the quote lookup, enables customer, seller and
    ''' the manual checkbox, clears the grid and puts the cursor in tbCaptura for the first product.
    ''' </summary>
    Private Sub ControlesEnOperacion()
        Me.tbCotizacionRegistrada.Enabled = False
        Me.btnCotizacion.Enabled = False

        'lo de la ventana
        Me.tbVendedor.Enabled = True
        Me.btnVendedor.Enabled = True

        Me.tbCliente.Enabled = True
        Me.btnCliente.Enabled = True


        ' Here the checkbox becomes editable, and its state is reloaded from the same stored
        ' setting used at start, defaulting to Checked.
        Me.HabilitarCheckBox(True)
        Me.chbProcesarManual.CheckState = CInt(GetSetting("AVI7", "OPVIS", "manual", 1))

        ' Clearing the grid here means any lines loaded before are dropped when capture mode
        ' begins.
        Me.dgvCaja.Rows.Clear()
        Me.tbCaptura.Enabled = True
        Me.tbCaptura.Visible = True
        Me.tbCaptura.Enabled = True
        Me.cboPrecio.Visible = False
        Me.cboPrecio.Enabled = False
        ' Select and Focus leave the keyboard cursor in the capture box, so the user can type or
        ' scan a product right away.
        Me.tbCaptura.Select()
        Me.tbCaptura.Focus()

    End Sub
    ''' <summary>
    ''' Prints the stored quote IdCotizacionE as a full-page report through a new clsRptCotizaciones
    ''' each call, using the connection data and pPrefijo. The False and 1 arguments are fixed by
    ''' this class.
    ''' </summary>
    Private Sub GenerarCotizacionH(Ruta As String, IdCotizacionE As Integer)
        Dim MsgError As String = ""
        Dim mensaje As String = ""

        oImpCotizacion = New clsRptCotizaciones

        oImpCotizacion.ImprimirCotizacionH(pServidor, pBaseDeDatos, IdCotizacionE, False, 1, pPrefijo)

        ' A WARNING code only shows an advisory message; any other non-empty code is shown as an
        ' error, and the method ends.
        If MsgError.Trim > "" Then
            If MsgError = "WARNING" Then
                MsgBox("Mensaje de advertencia: [" & mensaje & "]", MsgBoxStyle.OkOnly, "ADVERTENCIA")
            Else
                MsgBox("Codigo de error: [" & MsgError.Trim & "]. Mensaje de error: [" & mensaje & "]", MsgBoxStyle.OkOnly, "ERROR AL GENERAR FACTURA ELECTRONICA")
            End If
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Ticket counterpart of GenerarCotizacionH: it prints the same quote through
    ''' ImprimirCotizacionT and passes both ticket printers with their width flags.
    ''' </summary>
    Private Sub GenerarCotizacionT(Ruta As String, IdCotizacionE As Integer)
        Dim MsgError As String = ""
        Dim mensaje As String = ""

        oImpCotizacion = New clsRptCotizaciones

        oImpCotizacion.ImprimirCotizacionT(pServidor, pBaseDeDatos, IdCotizacionE, False, pImpresoraT1, pITT48, pITT58, pITT80, pImpresoraT2, pIMT48, pIMT58, pIMT80, 1, pPrefijo)
        If MsgError.Trim > "" Then
            If MsgError = "WARNING" Then
                MsgBox("Mensaje de advertencia: [" & mensaje & "]", MsgBoxStyle.OkOnly, "ADVERTENCIA")
            Else
                MsgBox("Codigo de error: [" & MsgError.Trim & "]. Mensaje de error: [" & mensaje & "]", MsgBoxStyle.OkOnly, "ERROR AL GENERAR FACTURA ELECTRONICA")
            End If
            Exit Sub
        End If
    End Sub
    Private Sub HabilitarCheckBox(ByVal Habilitar As Boolean)
        Me.chbProcesarManual.Enabled = Habilitar
    End Sub
    ''' <summary>
    ''' Locks or unlocks the stored-quote lookup, the box and its button together.
    ''' </summary>
    Private Sub HabilitaControlesDeCotizacion(ByVal Habilitar As Boolean)

        Me.tbCotizacionRegistrada.Enabled = Habilitar
        Me.btnCotizacion.Enabled = Habilitar

    End Sub
    ''' <summary>
    ''' Toggles the grid and the print, register and cancel buttons as one unit.
    ''' </summary>
    Private Sub HabilitaBotonesYGrid(ByVal Habilitar As Boolean)
        Me.dgvCaja.Enabled = Habilitar

        Me.btnImprimir.Enabled = Habilitar
        Me.btnRegistrar.Enabled = Habilitar
        Me.btnCancelar.Enabled = Habilitar

    End Sub
    ''' <summary>
    ''' Prints a 50x25 product label on pImpresoraT2. The label carries the warehouse name and the
    ''' operation date along with the product, description, quantity and unit price given.
    ''' </summary>
    Private Sub ImprimirEtiqueta(Producto As String, Descripcion As String, Cantidad As Decimal, PrecioUnitario As Decimal)
        Dim ImprimoEtiqueta As New clsImpresionEtiquetas
        ImprimoEtiqueta.ImprimirEtiqueta50x25(pImpresoraT2, pAlmacenNombre, Producto, Descripcion, Cantidad, PrecioUnitario, pFechaDeOperacion)
    End Sub
    ''' <summary>
    ''' Copies the header of a stored quote from the reader's current row into the form, so the
    ''' caller must already have advanced the reader to a row. It sets pIdCotizacionE, the date, the
    ''' customer, the seller with commission, and the order box.
    ''' </summary>
    Private Sub MoverDatosCotizacionAlFormulario(rsData As OleDbDataReader)

        Dim FechaDeCotizacion As Date = Nothing,
            IdCotizacionE As Integer = 0,
            HoraDeCotizacion As Date = Nothing

        Dim Almacen As Integer

        Dim Cliente, ClienteNombre, Vendedor, VendedorNombre, ODC

        Dim PorcentajeComision As Decimal = 0


        ' Date, warehouse, id and time are read with implicit conversion, so a null in any of
        ' these columns fails here.
        FechaDeCotizacion = rsData("Fecha de cotizacion")
        Almacen = rsData("Almacen")
        IdCotizacionE = rsData("Cotizacion")
        HoraDeCotizacion = rsData("Hora de cotizacion")
        ODC = rsData("OrdenDeCompra").ToString.Trim

        ' Customer number and name are taken only when the column is neither null nor Nothing and
        ' is numeric. Otherwise Cliente stays unset, the check below does not pass, and the
        ' customer boxes keep their current text.
        If Not (IsDBNull(rsData("Cliente")) Or IsNothing(rsData("Cliente"))) AndAlso IsNumeric(rsData("Cliente")) Then
            Cliente = rsData("Cliente")
            ClienteNombre = rsData("Nombre").ToString.Trim
        End If

        ' Same guard for the seller: its name and commission percentage are read only when the
        ' seller number is present and numeric.
        If Not (IsDBNull(rsData("Vendedor")) Or IsNothing(rsData("Vendedor"))) AndAlso IsNumeric(rsData("Vendedor")) Then
            Vendedor = rsData("Vendedor")
            VendedorNombre = rsData("Nombre del vendedor").ToString.Trim
            PorcentajeComision = rsData("Porcentaje de comision")
        End If


        Dim Cotizacion As Decimal,
            cCotizacion As Decimal,
            IdVentaE As Integer,
            Abierta As Boolean,
            Observaciones As String

        Cotizacion = rsData("ImporteCotizacion")
        cCotizacion = rsData("ImporteCotizacionMN")
        IdVentaE = rsData("IdVentaE")

        Abierta = rsData("Operacion cancelada")
        Observaciones = rsData("Observaciones").ToString.Trim


        pIdCotizacionE = IdCotizacionE

        ' The date is converted to text with the current culture's format; the time read above is
        ' not shown.
        Me.tbCotizacionFecha.Text = FechaDeCotizacion

        If Cliente > 0 Then
            Me.tbCliente.Text = Cliente
            Me.tbClienteNombre.Text = ClienteNombre
        End If
        If Vendedor > 0 Then
            Me.tbVendedor.Text = Vendedor
            Me.tbVendedorNombre.Text = VendedorNombre
            Me.tbPorcentajeComision.Text = PorcentajeComision
        End If

        Me.tbODC.Text = ODC


    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the rows of the CotizacionD table, one grid row per stored line. Each
    ''' row gets ids, codes, formatted amounts in both currencies and fixed values. Each line's
    ''' amounts are added to the total boxes, the column 36 visibility is applied, and the quantity
    ''' total is written to tbArticulos.
    ''' </summary>
    Private Sub MoverDatosCotizacionDetalleAlFormulario(DR As DataSet)

        Dim Articulos As Decimal = 0

        For Each row As DataRow In DR.Tables("CotizacionD").Rows
            dgvCaja.Rows.Add()

            ' Takes Count - 1 as the index of the row just added, then fills that row column by
            ' column.
            cNumeroDeRenglon = dgvCaja.Rows.Count - 1

            dgvCaja(0, cNumeroDeRenglon).Value = row("IdCotizacionD")                      'Identificador del detalle.
            dgvCaja(1, cNumeroDeRenglon).Value = row("Producto").ToString.Trim             'Codigo del producto
            dgvCaja(2, cNumeroDeRenglon).Value = row("ClaveProdServ").ToString.Trim        'clave sat del producto
            dgvCaja(3, cNumeroDeRenglon).Value = row("Descripcion").ToString.Trim          'Descripcion del producto
            ' Cells receive formatted text, not numbers: a quantity of 1234.5 becomes "1,234.500"
            ' and a price of 1234.5 becomes "1,234.50". Code that reads these cells gets strings
            ' with thousands separators.
            dgvCaja(4, cNumeroDeRenglon).Value = Format(row("Cantidad"), "##,###,##0.000")             'Cantidad
            dgvCaja(5, cNumeroDeRenglon).Value = row("ClaveUnidad").ToString.Trim          'Clave de unidad
            dgvCaja(6, cNumeroDeRenglon).Value = Format(row("PrecioUnitario"), "##,###,##0.00")   'PrecioUnitario
            dgvCaja(7, cNumeroDeRenglon).Value = Format(row("PrecioUnitarioMN"), "##,###,##0.00")   'PrecioUnitarioMN
            dgvCaja(8, cNumeroDeRenglon).Value = Format(row("PorcentajeDescuento"), "##,###,##0.00")   'PorcentajeDescuento
            dgvCaja(9, cNumeroDeRenglon).Value = Format(row("ImporteDescuento"), "##,###,##0.00")   'ImporteDescuento
            dgvCaja(10, cNumeroDeRenglon).Value = Format(row("ImporteDescuentoMN"), "##,###,##0.00")   'ImporteDescuentoMN
            dgvCaja(11, cNumeroDeRenglon).Value = Format(row("Preciofinal"), "##,###,##0.00")   'PrecioFinal
            dgvCaja(12, cNumeroDeRenglon).Value = Format(row("PreciofinalMN"), "##,###,##0.00")   'PrecioFinalMN
            dgvCaja(13, cNumeroDeRenglon).Value = Format(row("ImpuestosRetenidos"), "##,###,##0.00")  'ImpuestosRetenidos
            dgvCaja(14, cNumeroDeRenglon).Value = Format(row("ImpuestosRetenidosMN"), "##,###,##0.00")  'ImpuestosRetenidosMN
            dgvCaja(15, cNumeroDeRenglon).Value = Format(row("ImpuestosTrasladados"), "##,###,##0.00") 'ImpuestosTrasladados
            dgvCaja(16, cNumeroDeRenglon).Value = Format(row("ImpuestosTrasladadosMN"), "##,###,##0.00") 'ImpuestosTrasladadosMN
            dgvCaja(17, cNumeroDeRenglon).Value = Format(row("ImporteCotizacion"), "##,###,##0.00")  'ImporteCotizacion
            dgvCaja(18, cNumeroDeRenglon).Value = Format(row("ImporteCotizacionMN"), "##,###,##0.00")  'ImporteCotizacionMN
            dgvCaja(19, cNumeroDeRenglon).Value = Format(row("TotalImpuestosRetenidos"), "##,###,##0.00") 'TotalImpuestosRetenidos
            dgvCaja(20, cNumeroDeRenglon).Value = Format(row("TotalImpuestosRetenidosMN"), "##,###,##0.00") 'TotalImpuestosRetenidosMN
            dgvCaja(21, cNumeroDeRenglon).Value = Format(row("TotalImpuestosTrasladados"), "##,###,##0.00") 'TotalImpuestosTrasladados
            dgvCaja(22, cNumeroDeRenglon).Value = Format(row("TotalImpuestosTrasladadosMN"), "##,###,##0.00") 'TotalImpuestosTrasladadosMN
            dgvCaja(23, cNumeroDeRenglon).Value = row("Numero de serie").ToString.Trim     'Numero de serie
            ' Columns 24, 26 and 29 get fixed values (1, 0, 0), and columns 34 to 36 get empty
            ' text. Columns 30 to 33 are not set here, so they keep whatever a new grid row holds.
            dgvCaja(24, cNumeroDeRenglon).Value = 1
            dgvCaja(25, cNumeroDeRenglon).Value = row("Lista de precios")     'Lista de precios
            dgvCaja(26, cNumeroDeRenglon).Value = 0
            dgvCaja(27, cNumeroDeRenglon).Value = row("IdCompraE")     'IdCompraE
            dgvCaja(28, cNumeroDeRenglon).Value = row("IdCompraD")     'IdCompraD
            dgvCaja(29, cNumeroDeRenglon).Value = 0
            dgvCaja(34, cNumeroDeRenglon).Value = ""
            dgvCaja(35, cNumeroDeRenglon).Value = ""
            dgvCaja(36, cNumeroDeRenglon).Value = ""

            'Acumula unidades
            Articulos += row("Cantidad")
            'Acumula importes y descuentos
         Call mdlProcesosGlobales.AcumulaImportesEnTotales(pMonedaCotizacion, pTdCSel, row("PrecioUnitario"), row("PrecioUnitarioMN"), row("PorcentajeDescuento"), row("ImporteDescuento"), row("ImporteDescuentoMN"), _
                          row("PrecioFinal"), row("PrecioFinalMN"), row("ImporteCotizacion"), row("ImporteCotizacionMN"), _
                          row("TotalImpuestosRetenidos"), row("TotalImpuestosRetenidosMN"), row("TotalImpuestosTrasladados"), row("TotalImpuestosTrasladadosMN"), 0, Me.tbSubTotal, Me.tbDescuento, Me.tbImpuestos, Me.tbTotal, Me.tbPuntosPorVenta, Me.tbSubTotalMN, Me.tbDescuentoMN, Me.tbImpuestosMN, Me.tbTotalMN, Me.tbPuntosPorVentaMN)
        Next

        ' Column 36 visibility is decided once, after all rows are added, from pEtiquetaXP.
        If pEtiquetaXP Then
            dgvCaja.Columns(36).Visible = True
        Else
            dgvCaja.Columns(36).Visible = False
        End If

        ' Column widths are fitted once, after every row is filled, so they match the widest
        ' loaded value.
        dgvCaja.AutoResizeColumns()

        Call MostrarElUltimoRegistroCapturado()

        ' With quantities of 2.5 and 1, Articulos is 3.5 and the box shows "3.500"; with no detail
        ' rows it shows "0.000".
        Me.tbArticulos.Text = Format(Articulos, "###,###,###,##0.000")

    End Sub
End Class
