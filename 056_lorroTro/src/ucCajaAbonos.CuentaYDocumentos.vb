Imports System.Data.OleDb

Partial Public Class ucCajaAbonos
    Inherits UserControl

    ''' <summary>
    ''' Selects every overdue installment in the grid and works out the amount to pay from the
    ''' summary boxes. Those boxes were filled by MueveInformacionAPantalla, so the client's data
    ''' must be loaded before this runs. It also enables btnRegistrar, which then uses tbTotalAPagar
    ''' and tbTotalAPagarMN.
    ''' </summary>
    Private Sub btnPagoTotalVencidoClick()

        Dim TotalVigente As Decimal = 0.0
        Dim TotalVigenteMN As Decimal = 0.0
        Dim TotalMontoInteres As Decimal = 0.0
        Dim TotalMontoInteresMN As Decimal = 0.0
        Dim TotalMontoInteresMoratorio As Decimal = 0.0
        Dim TotalMontoInteresMoratorioMN As Decimal = 0.0
        Dim TotalMontoGastosCobranza As Decimal = 0.0
        Dim TotalMontoGastosCobranzaMN As Decimal = 0.0
        Dim TotalBonificacionI As Decimal = 0.0
        Dim TotalBonificacionIMN As Decimal = 0.0
        Dim TotalBonificacionGC As Decimal = 0.0
        Dim TotalBonificacionGCMN As Decimal = 0.0

        Dim TotalAPagar As Decimal = 0.0
        Dim TotalAPagarMN As Decimal = 0.0

        Dim oRenglon As DataGridViewRow
        'Marcar todos los renglones con pagos vencidos
        For Each oRenglon In dgvAbonos.Rows
            ' Column 7 holds the raw DiasVencidos value that MueveInformacionAPantalla writes.
            ' Rows with zero or negative days are not yet due, so they are left unselected and
            ' keep their colour.
            If oRenglon.Cells(7).Value > 0 Then
                oRenglon.DefaultCellStyle.BackColor = Color.Yellow
                ' The "S" in ga_Seleccionado marks the row as part of the payment. The yellow
                ' replaces the OrangeRed given on load, but that original colour is still kept in
                ' the row's ga_ColorOriginal cell.
                oRenglon.Cells(ga_Seleccionado).Value = "S"
            End If
        Next

        'Calcular el pago y actualizar la pantalla
        If IsNumeric(tbSaldoVencido.Text) Then
            ' Each box is read only when IsNumeric accepts its text; otherwise its part stays 0.
            ' The boxes hold grouped text such as "1,234.50", which IsNumeric and CDec parse under
            ' the current culture.
            TotalVigente = CDec(tbSaldoVencido.Text)
        End If
        If IsNumeric(tbSaldoVencidoMN.Text) Then
            TotalVigenteMN = CDec(tbSaldoVencidoMN.Text)
        End If
        If IsNumeric(tbInteres.Text) Then
            TotalMontoInteres = CDec(tbInteres.Text)
        End If
        If IsNumeric(tbInteresMN.Text) Then
            TotalMontoInteresMN = CDec(tbInteresMN.Text)
        End If
        If IsNumeric(tbInteresMoratorio.Text) Then
            TotalMontoInteresMoratorio = CDec(tbInteresMoratorio.Text)
        End If
        If IsNumeric(tbInteresMoratorioMN.Text) Then
            TotalMontoInteresMoratorioMN = CDec(tbInteresMoratorioMN.Text)
        End If
        If IsNumeric(tbGastosCobranza.Text) Then
            TotalMontoGastosCobranza = CDec(tbGastosCobranza.Text)
        End If
        If IsNumeric(tbGastosCobranzaMN.Text) Then
            TotalMontoGastosCobranzaMN = CDec(tbGastosCobranzaMN.Text)
        End If
        If IsNumeric(tbBonificacionI.Text) Then
            TotalBonificacionI = CDec(tbBonificacionI.Text)
        End If
        If IsNumeric(tbBonificacionIMN.Text) Then
            TotalBonificacionIMN = CDec(tbBonificacionIMN.Text)
        End If
        If IsNumeric(tbBonificacionGC.Text) Then
            TotalBonificacionGC = CDec(tbBonificacionGC.Text)
        End If
        If IsNumeric(tbBonificacionGCMN.Text) Then
            TotalBonificacionGCMN = CDec(tbBonificacionGCMN.Text)
        End If
        ' Discounts are subtracted from the sum of charges. For example, 1,000.00 overdue + 50.00
        ' interest + 20.00 late interest + 30.00 fees - (10.00 + 5.00) gives 1,085.00. The
        ' sale-currency and MN totals are computed separately, and no exchange rate is applied.
        TotalAPagar = TotalVigente + TotalMontoInteres + TotalMontoInteresMoratorio + TotalMontoGastosCobranza - (TotalBonificacionI + TotalBonificacionGC)
        TotalAPagarMN = TotalVigenteMN + TotalMontoInteresMN + TotalMontoInteresMoratorioMN + TotalMontoGastosCobranzaMN - (TotalBonificacionIMN + TotalBonificacionGCMN)
        ' This pattern shows at least two and at most four decimals: 1085 appears as "1,085.00"
        ' and 12.3456 as "12.3456". The result is written back as text, and btnRegistrarClick
        ' reads it again with CDec.
        tbTotalAPagar.Text = Format(TotalAPagar, "###,###,###,##0.00##")
        tbTotalAPagarMN.Text = Format(TotalAPagarMN, "###,###,###,##0.00##")

        'Botones
        btnRegistrar.Enabled = True

    End Sub
    ''' <summary>
    ''' Handles registration of a payment. ValidarAbonosSeleccionados decides whether the selection
    ''' is usable. The amount to charge comes from tbTotalAPagar and tbTotalAPagarMN, which
    ''' btnPagoTotalVencidoClick fills, and the charge goes ahead when either one is positive. A
    ''' zero result from CapturarElPago means nothing was collected. Whatever the outcome, the
    ''' method ends by reloading the client from the database and clearing the capture.
    ''' </summary>
    Private Sub btnRegistrarClick(ByVal pAbonosAPagar As DataTable, ByVal MonVen As String)
        'Colocar la aplicacion de Pagos y Actualizar la pantalla
        '1. Validar renglones de pagos seleccionados
        Dim ClienteActual As Integer = 0
        Dim TotalACobrar As Decimal = 0.0
        Dim TotalACobrarMN As Decimal = 0.0
        If ValidarAbonosSeleccionados() Then
            If IsNumeric(tbCliente.Text) Then
                ClienteActual = CInt(tbCliente.Text)
            Else
                ' A non-numeric client box leaves 0, and that 0 is what gets passed to
                ' BuscarInformacionCliente below.
                ClienteActual = 0
            End If
            If IsNumeric(tbTotalAPagar.Text) Then 'Pago total vencido
                TotalACobrar = CDec(tbTotalAPagar.Text)
            End If
            If IsNumeric(tbTotalAPagarMN.Text) Then
                TotalACobrarMN = CDec(tbTotalAPagarMN.Text)
            End If
            ' If both boxes read 0.00, no payment is captured. Even so, the client is still
            ' reloaded and the screen cleared.
            If TotalACobrar > 0 Or TotalACobrarMN > 0 Then
                'Realizar el pago de los abonos vencidos
                '1. Capturar datos del pago
                If CapturarElPago(pAbonosAPagar, MonVen) = 0 Then
                    Call btnCancelaPagoClick()
                Else
                    'Seleccionar si se imprime o no
                    Call SeleccionarImpresion(pAbonosAPagar)
                    ' Lets pending window messages be handled, for example repainting after the
                    ' print dialogs, before ControlesPagoRealizado empties the grids.
                    Application.DoEvents()
                    Call ControlesPagoRealizado()
                End If
            End If
            ' Runs whether or not a payment was recorded, so the grid and totals show the account
            ' as it now stands in the database.
            Call BuscarInformacionCliente(ClienteActual)
            'Limpiar Pantalla y Preparar captura
            Call btnCancelaPagoClick()
            ' The cursor is only reset on the valid-selection path.
            Me.Cursor = Cursors.Default
        Else
            ' The message states the selection rule: overdue installments must be taken in order
            ' with none skipped, unless a skipped one belongs to another sale.
            MsgBox("La seleccion de registros es incorrecta. Debe seleccionar los abonos vencidos en secuencia y no saltarse ninguno a menos que pertenezca a otra venta.", MsgBoxStyle.Exclamation, "SELECCION INCORRECTA")
            Call btnCancelaPagoClick()
        End If

    End Sub
    ''' <summary>
    ''' Clears both grids and then fetches the client's account as of pFechaDeOperacion. The header
    ''' comes from the "BaseCXC" table and the installments from the "AbonosCXC" table. The Cliente
    ''' parameter has no declared type, so it arrives as Object.
    ''' </summary>
    Private Sub BuscarInformacionCliente(ByVal Cliente)
        Dim dsData As DataSet = New DataSet

        'Inicializar grid de abonos
        dgvAbonos.DataSource = Nothing
        dgvAbonos.Rows.Clear()
        'Inicializar grid de comentarios
        dgvComentarios.DataSource = Nothing
        dgvComentarios.Rows.Clear()
        ' pColumna and pRenglon are reset together with the grids, just as in
        ' ControlesEnInicioDeOperacion and ControlesPagoRealizado.
        pColumna = 0
        pRenglon = 0

        '1. Buscar informacion del cliente
        dsData = oMantCXC.DSConsultaInformacionBaseXClienteCXC(pBaseDeDatos,
                                                               pServidor,
                                                               Cliente,
                                                               pFechaDeOperacion,
                                                               0)

        '2. Poner informacion del cliente

        If dsData.Tables.Contains("BaseCXC") Then
            ' Only the first BaseCXC row is used for the header fields.
            If dsData.Tables("BaseCXC").Rows.Count > 0 Then
                Dim drDataCliente As DataRow = dsData.Tables("BaseCXC").Rows(0)
                tbClienteNombre.Text = drDataCliente.Item("Nombre").ToString.Trim
                ' Joins street, exterior and interior numbers, municipality, state and country.
                ' Empty parts leave extra spaces: "Hidalgo", "10", "", "Centro", "Norte", "Pais"
                ' becomes "HIDALGO 10  CENTRO, NORTE; PAIS" after the ToUpper below.
                tbDomicilio.Text = drDataCliente.Item("Calle").ToString.Trim & " " &
                                   drDataCliente.Item("NoExterior").ToString.Trim & " " &
                                   drDataCliente.Item("NoInterior").ToString.Trim & " " &
                                   drDataCliente.Item("NombreMunicipio").ToString.Trim & ", " &
                                   drDataCliente.Item("NombreEstado").ToString.Trim & "; " &
                                   drDataCliente.Item("NombrePais").ToString.Trim
                tbDomicilio.Text = tbDomicilio.Text.ToUpper()
                tbLimiteCredito.Text = Format(drDataCliente.Item("LimiteDeCredito"), "###,###,###,##0.00")
                tbDisponible.Text = Format(drDataCliente.Item("Disponible"), "###,###,###,##0.00")
                tbFechaUltimaCompra.Text = drDataCliente.Item("FechaUltimaCompra")
                ' A client with no recorded payment has a null date here, which is shown as blank
                ' instead of being formatted as dd-MM-yyyy.
                If IsDBNull(drDataCliente.Item("FechaUltimoPago")) Then
                    tbFechaUltimoPago.Text = ""
                Else
                    tbFechaUltimoPago.Text = Format(drDataCliente.Item("FechaUltimoPago"), "dd-MM-yyyy")
                End If
            End If
        End If

        '3. Buscar informacion de abonos vigentes
        If dsData.Tables.Contains("AbonosCXC") Then
            ' Two different messages: a missing AbonosCXC table means the client was not found,
            ' while an empty table means the account is up to date. In both cases the grids stay
            ' empty.
            If dsData.Tables("AbonosCXC").Rows.Count > 0 Then
                Call MueveInformacionAPantalla(dsData)
            Else
                MsgBox("El cliente no cuenta con adeudos vigentes.", MsgBoxStyle.Information, "CUENTA AL CORRIENTE")
            End If
        Else
            MsgBox("No se ha encontrado informacion del cliente especificado.", MsgBoxStyle.Exclamation, "CREDITOS VIGENTES")
        End If


    End Sub
    ''' <summary>
    ''' Puts the screen into its starting state by clearing the client header, both grids and the MN
    ''' summary boxes. The sale-currency summary boxes keep whatever text they had.
    ''' </summary>
    Private Sub ControlesEnInicioDeOperacion()


        tbCliente.Text = ""
        tbClienteNombre.Text = ""
        tbDomicilio.Text = ""
        tbLimiteCredito.Text = "0.00"
        tbDisponible.Text = "0.00"
        tbFechaUltimaCompra.Text = ""
        tbFechaUltimoPago.Text = ""

        dgvAbonos.DataSource = Nothing
        dgvAbonos.Rows.Clear()
        'Inicializar grid de comentarios
        dgvComentarios.DataSource = Nothing
        dgvComentarios.Rows.Clear()

        pRenglon = 0
        pColumna = 0
        tbSaldoPorVencerMN.Text = "0.00"
        tbSaldoVencidoMN.Text = "0.00"
        tbInteresMN.Text = "0.00"
        tbGastosCobranzaMN.Text = "0.00"
        tbBonificacionIMN.Text = "0.00"
        tbTotalAdeudoMN.Text = "0.00"
        tbTotalAPagarMN.Text = "0.00"

    End Sub
    ''' <summary>
    ''' Performs the same grid and MN reset as ControlesEnInicioDeOperacion but keeps the client
    ''' header. btnRegistrarClick reloads the same client immediately afterwards.
    ''' </summary>
    Private Sub ControlesPagoRealizado()

        dgvAbonos.DataSource = Nothing
        dgvAbonos.Rows.Clear()
        'Inicializar grid de comentarios
        dgvComentarios.DataSource = Nothing
        dgvComentarios.Rows.Clear()

        pRenglon = 0
        pColumna = 0
        tbSaldoPorVencerMN.Text = "0.00"
        tbSaldoVencidoMN.Text = "0.00"
        tbInteresMN.Text = "0.00"
        tbGastosCobranzaMN.Text = "0.00"
        tbBonificacionIMN.Text = "0.00"
        tbTotalAdeudoMN.Text = "0.00"
        tbTotalAPagarMN.Text = "0.00"

    End Sub

    ''' <summary>
    ''' Prints the ticket for one sale using the configured printers (pImpresoraT1 and pImpresoraT2)
    ''' and their paper-width settings.
    ''' </summary>
    Private Sub GenerarTicket(ByVal IdVentaE As Integer)
        Dim CodigoMsg As String = ""
        Dim TextoMsg As String = ""
        ' A new printer object is created on every call and kept in the shared oImpTicket field.
        oImpTicket = New clsImprimirTicket.clsImprimirTicket
        Call oImpTicket.ImprimirTicket(pServidor, pBaseDeDatos, IdVentaE,
                                     False, pImpresoraT1, pITT48, pITT58, pITT80, pImpresoraT2, pIMT48, pIMT58, pIMT80, 1, pPrefijo)
        If CodigoMsg.Trim > "" Then
            If CodigoMsg = "WARNING" Then
                Call MsgBox("Mensaje de advertencia: [" & TextoMsg & "]", MsgBoxStyle.OkOnly, "ADVERTENCIA")
            Else
                Call MsgBox("Codigo de error: [" & CodigoMsg.Trim & "]. Mensaje de error: [" & TextoMsg & "]", MsgBoxStyle.OkOnly, "ERROR AL GENERAR FACTURA ELECTRONICA")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Prints one ticket for each row in pAAP. If the same IdVentaE appears in several rows, its
    ''' ticket is printed once per row.
    ''' </summary>
    Private Sub GenerarTickets(ByVal pAAP As DataTable)
        Dim drData As DataRow
        For Each drData In pAAP.Rows
            Call GenerarTicket(drData.Item("IdVentaE"))
        Next
    End Sub
    ''' <summary>
    ''' Prints a note for each row's sale, creating a new oImpNota object every time.
    ''' </summary>
    Private Sub GenerarNota(ByVal pAAP As DataTable)
        Dim drData As DataRow
        For Each drData In pAAP.Rows
            oImpNota = New clsImprimirNota.clsImprimirNota
            Call oImpNota.ImprimirNota(pServidor, pBaseDeDatos, drData.Item("IdVentaE"), pPrefijo)
        Next
    End Sub
    ''' <summary>
    ''' Generates one electronic invoice for each paid installment row, identified by IdVentaE and
    ''' IdAbonoE. The outcome decides what happens next. A blank code or WARNING sends the generated
    ''' documents to the server, after first showing a message in the WARNING case. Any other code
    ''' shows the error, prints a ticket for that sale instead, and sends nothing to the server.
    ''' </summary>
    Private Sub GenerarFactura(ByVal pAAP As DataTable)
        Dim CodigoMsg As String = ""
        Dim TextoMsg As String = ""
        Dim SerieFE As Integer = 0
        Dim FolioFE As Integer = 0
        Dim GeneraCBB As String = "P"
        Dim Timbrar As Boolean = False
        Dim cFacturaNC As String = Nothing
        Dim cFacturaXML As String = Nothing
        Dim cFacturaCBB As String = Nothing
        Dim cFacturaPDF As String = Nothing
        ' The credit-note variables are never set in this method, so they are passed to
        ' EnviarFacturasAlServidor as Nothing.
        Dim cNotaCreditoNC As String = Nothing
        Dim cNotaCreditoXML As String = Nothing
        Dim cNotaCreditoCBB As String = Nothing
        Dim cNotaCreditoPDF As String = Nothing

        Dim IdVentaE As Integer = 0
        Dim IdAbonoE As Integer = 0

        'Generar Facturas 
        Dim drData As DataRow
        For Each drData In pAAP.Rows
            IdVentaE = drData.Item("IdVentaE")
            IdAbonoE = drData.Item("IdAbonoE")
            'Facturar y actualizar la base de datos del servidor
            oFactura40PPD = New clsFactura.clsFactura40PPD
            Call oFactura40PPD.GenerarCFDI40PPD(pServidor, pBaseDeDatos, IdVentaE, IdAbonoE,
                                                GeneraCBB,
                                                pVersionDeDemostracion,
                                                cFacturaNC, cFacturaXML, cFacturaCBB, cFacturaPDF,
                                                SerieFE, FolioFE,
                                                Timbrar,
                                                CodigoMsg, TextoMsg)
            ' The string comparison Trim > "" is true for any non-blank code.
            If CodigoMsg.Trim > "" Then
                If CodigoMsg = "WARNING" Then
                    Call MsgBox("Mensaje de advertencia: [" & TextoMsg & "]", MsgBoxStyle.OkOnly, "ADVERTENCIA")
                Else
                    Call MsgBox("Codigo de error: [" & CodigoMsg.Trim & "]. Mensaje de error: [" & TextoMsg & "]", MsgBoxStyle.OkOnly, "ERROR AL GENERAR FACTURA ELECTRONICA")
                    'Imprimir ticket automáticamente
                    Call GenerarTicket(drData.Item("IdVentaE"))
                End If
            End If

            ' A warning does not stop the upload; only a real error code does.
            If CodigoMsg.Trim = "" Or CodigoMsg.Trim = "WARNING" Then
                Call EnviarFacturasAlServidor(pBaseDeDatos,
                                              pServidor,
                                              SerieFE, FolioFE,
                                              cFacturaNC, cFacturaXML, cFacturaCBB, cFacturaPDF,
                                              cNotaCreditoNC, cNotaCreditoXML, cNotaCreditoCBB, cNotaCreditoPDF)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Public setup that reads the cash-register record for pAlmacen and pCaja and fills the
    ''' currency combos. It starts in national currency: the checkbox is ticked and the
    ''' foreign-currency columns and totals are hidden.
    ''' </summary>
    Public Sub LecturasYAsignacionesIniciales()
        Dim drDatosCaja As OleDb.OleDbDataReader = Nothing

        drDatosCaja = oMantCajas.ConsultaDatosCaja(pBaseDeDatos, pServidor, pAlmacen, pCaja)
        ' When no record exists, a critical message is shown but the setup carries on.
        If drDatosCaja.HasRows Then
            drDatosCaja.Read()
        Else
            MsgBox("Ocurrio un error al consultar el registro de caja. Notifique al encargado del sistema.", MsgBoxStyle.Critical, "ERROR AL CONSULTAR DATOS CAJA")
        End If
        drDatosCaja.Close()

        Call LLenarComboDeMonedas(cmbMoneda)

        tbMonedaNacional.Text = pMonedaNacional
        chbMonedaNacional.Checked = True
        Call MostrarColumnasME(False)
        Call MostrarTotalesME(False)
        Call LLenarComboMonedasYTDC(pBaseDeDatos, pServidor, pFechaDeOperacion, cmbTiposDeCambio)
        ' Selects the first exchange rate. If LLenarComboMonedasYTDC adds no entries, setting
        ' SelectedIndex to 0 throws ArgumentOutOfRangeException.
        cmbTiposDeCambio.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Copies each AbonosCXC installment into a grid row and fills the summary boxes. Cells are
    ''' mostly written as formatted text at fixed column indexes (0 to 9 and 16) or the ga_
    ''' constants. Overdue rows are coloured OrangeRed, and their amounts are summed separately from
    ''' those not yet due.
    ''' </summary>
    Private Sub MueveInformacionAPantalla(ByVal dsData As DataSet)
        Dim drDataAbono As DataRow
        Dim RenglonNumero As Integer
        Dim TotalVigente As Decimal = 0.0
        Dim TotalVigenteMN As Decimal = 0.0
        Dim TotalVencido As Decimal = 0.0
        Dim TotalVencidoMN As Decimal = 0.0
        Dim TotalMontoInteres As Decimal = 0.0
        Dim TotalMontoInteresMN As Decimal = 0.0
        Dim TotalMontoInteresMoratorio As Decimal = 0.0
        Dim TotalMontoInteresMoratorioMN As Decimal = 0.0
        Dim TotalMontoGastosCobranza As Decimal = 0.0
        Dim TotalMontoGastosCobranzaMN As Decimal = 0.0
        Dim TotalBonificacionI As Decimal = 0.0
        Dim TotalBonificacionIMN As Decimal = 0.0
        Dim TotalBonificacionGC As Decimal = 0.0
        Dim TotalBonificacionGCMN As Decimal = 0.0
        Dim TotalMonto As Decimal = 0.0
        Dim TotalMontoMN As Decimal = 0.0

        'Inicializar Grid de abonos
        dgvAbonos.DataSource = Nothing
        dgvAbonos.Rows.Clear()
        dgvAbonos.Refresh()
        'Llenar AbonosCXC y agruparlos por factura x fecha vencimiento (fecha de cobro) 
        If dsData.Tables.Contains("BaseCXC") Then
            ' The guard tests BaseCXC, not AbonosCXC. The caller only comes here when AbonosCXC
            ' has rows. If BaseCXC is empty, the grid stays empty and every total is written as
            ' 0.00.
            If dsData.Tables("BaseCXC").Rows.Count > 0 Then
                RenglonNumero = 0
                For Each drDataAbono In dsData.Tables("AbonosCXC").Rows
                    dgvAbonos.Rows.Add()
                    ' After Rows.Add the new row is the last one, so its index is Count - 1.
                    RenglonNumero = dgvAbonos.Rows.Count - 1
                    dgvAbonos.Item(0, RenglonNumero).Value = drDataAbono.Item("IdVentaE") 'IdVentaE
                    dgvAbonos.Item(1, RenglonNumero).Value = drDataAbono.Item("IdAbonoE").ToString.Trim 'IdAbonoE
                    dgvAbonos.Item(2, RenglonNumero).Value = drDataAbono.Item("FechaDeCobro").ToString.Trim 'FechaDeCobro
                    ' Amount cells hold formatted strings rather than numbers. Column 7 alone
                    ' keeps the raw DiasVencidos value, which btnPagoTotalVencidoClick compares
                    ' with 0.
                    dgvAbonos.Item(3, RenglonNumero).Value = Format(drDataAbono.Item("TotalACobrar"), "###,###,###,##0.00##") 'TotalACobrar
                    dgvAbonos.Item(4, RenglonNumero).Value = Format(drDataAbono.Item("TotalACobrarMN"), "###,###,###,##0.00##") 'TotalACobrarMN
                    dgvAbonos.Item(5, RenglonNumero).Value = drDataAbono.Item("MonedaVenta").ToString.Trim 'MonedaVenta
                    dgvAbonos.Item(6, RenglonNumero).Value = Format(drDataAbono.Item("TipoCambio"), "###,###,###,##0.00##") 'TipoCambio
                    dgvAbonos.Item(7, RenglonNumero).Value = drDataAbono.Item("DiasVencidos")  'DiasVencidos
                    If drDataAbono.Item("DiasVencidos") > 0 Then
                        dgvAbonos.Rows(RenglonNumero).DefaultCellStyle.BackColor = Color.OrangeRed
                        ' Storing the colour in the row's ga_ColorOriginal cell keeps the overdue
                        ' colour available after btnPagoTotalVencidoClick paints the row yellow.
                        dgvAbonos.Item(ga_ColorOriginal, RenglonNumero).Value = Color.OrangeRed
                    End If
                    dgvAbonos.Item(8, RenglonNumero).Value = Format(drDataAbono.Item("Abono"), "###,###,###,##0.00##") 'Abono
                    dgvAbonos.Item(9, RenglonNumero).Value = Format(drDataAbono.Item("AbonoMN"), "###,###,###,##0.00##") 'AbonoMN

                    dgvAbonos.Item(ga_Interes, RenglonNumero).Value = Format(drDataAbono.Item("Interes"), "###,###,###,##0.00##") 'Interes
                    dgvAbonos.Item(ga_InteresMN, RenglonNumero).Value = Format(drDataAbono.Item("InteresMN"), "###,###,###,##0.00##") 'InteresMN
                    dgvAbonos.Item(ga_InteresMoratorio, RenglonNumero).Value = Format(drDataAbono.Item("InteresMoratorio"), "###,###,###,##0.00##") 'InteresMoratorio
                    dgvAbonos.Item(ga_InteresMoratorioMN, RenglonNumero).Value = Format(drDataAbono.Item("InteresMoratorioMN"), "###,###,###,##0.00##") 'InteresMoratorioMN
                    dgvAbonos.Item(ga_GastosCobranza, RenglonNumero).Value = Format(drDataAbono.Item("GastosCobranza"), "###,###,###,##0.00##") 'GastosCobranza
                    dgvAbonos.Item(ga_GastosCobranzaMN, RenglonNumero).Value = Format(drDataAbono.Item("GastosCobranzaMN"), "###,###,###,##0.00##") 'GastosCobranzaMN
                    ' BonificacionI is written by literal index 16, while the neighbouring columns
                    ' use ga_ constants.
                    dgvAbonos.Item(16, RenglonNumero).Value = Format(drDataAbono.Item("BonificacionI"), "###,###,###,##0.00##") 'BonificacionI
                    dgvAbonos.Item(ga_BonificacionIMN, RenglonNumero).Value = Format(drDataAbono.Item("BonificacionIMN"), "###,###,###,##0.00##") 'BonificacionIMN
                    dgvAbonos.Item(ga_BonificacionIM, RenglonNumero).Value = Format(drDataAbono.Item("BonificacionIM"), "###,###,###,##0.00##") 'BonificacionIM
                    dgvAbonos.Item(ga_BonificacionIMMN, RenglonNumero).Value = Format(drDataAbono.Item("BonificacionIMMN"), "###,###,###,##0.00##") 'BonificacionIMMN

                    dgvAbonos.Item(ga_BonificacionGC, RenglonNumero).Value = Format(drDataAbono.Item("BonificacionGC"), "###,###,###,##0.00##") 'BonificacionGC
                    dgvAbonos.Item(ga_BonificacionGCMN, RenglonNumero).Value = Format(drDataAbono.Item("BonificacionGCMN"), "###,###,###,##0.00##") 'BonificacionGCMN

                    dgvAbonos.Item(ga_Saldo, RenglonNumero).Value = Format(drDataAbono.Item("Saldo"), "###,###,###,##0.00##") 'Saldo
                    ' DataRow lookup by column name falls back to a case-insensitive match, so
                    ' "SaldomN" finds the SaldoMN column.
                    dgvAbonos.Item(ga_SaldoMN, RenglonNumero).Value = Format(drDataAbono.Item("SaldomN"), "###,###,###,##0.00##") 'SaldoMN    
                    ' Both cells start blank; btnPagoTotalVencidoClick writes "S" into
                    ' ga_Seleccionado for overdue rows.
                    dgvAbonos.Item(ga_Seleccionado, RenglonNumero).Value = "" 'Seleccionado
                    dgvAbonos.Item(ga_Diferencia, RenglonNumero).Value = "" 'Diferencia
                    ' Only overdue rows add interest, late interest and fees. Rows at zero days,
                    ' due today, count as not yet due. For example, an installment 15 days overdue
                    ' with Abono 500, Interes 25 and GastosCobranza 10, plus one due in 5 days
                    ' with Abono 500, give 500.00 overdue, 25.00 interest, 10.00 fees and 500.00
                    ' not yet due.
                    If drDataAbono.Item("DiasVencidos") > 0 Then
                        'Vencidos
                        TotalVigente += drDataAbono.Item("Abono")
                        TotalVigenteMN += drDataAbono.Item("AbonoMN")
                        TotalMontoInteres += drDataAbono.Item("Interes")
                        TotalMontoInteresMN += drDataAbono.Item("InteresMN")
                        TotalMontoInteresMoratorio += drDataAbono.Item("InteresMoratorio")
                        TotalMontoInteresMoratorioMN += drDataAbono.Item("InteresMoratorioMN")
                        TotalMontoGastosCobranza += drDataAbono.Item("GastosCobranza")
                        TotalMontoGastosCobranzaMN += drDataAbono.Item("GastosCobranzaMN")
                        TotalBonificacionI += drDataAbono.Item("BonificacionI")
                        TotalBonificacionIMN += drDataAbono.Item("BonificacionIMN")
                        TotalBonificacionGC += drDataAbono.Item("BonificacionGC")
                        TotalBonificacionGCMN += drDataAbono.Item("BonificacionGCMN")
                        TotalMonto = drDataAbono.Item("Saldo") + drDataAbono.Item("Interes") + drDataAbono.Item("GastosCobranza")
                        TotalMontoMN = drDataAbono.Item("SaldoMN") + drDataAbono.Item("InteresMN") + drDataAbono.Item("GastosCobranzaMN")
                    ElseIf drDataAbono.Item("DiasVencidos") <= 0 Then
                        'Por vencer
                        TotalVencido += drDataAbono.Item("Abono")
                        TotalVencidoMN += drDataAbono.Item("AbonoMN")
                        TotalMonto = drDataAbono.Item("Saldo")
                        TotalMontoMN = drDataAbono.Item("SaldoMN")
                    End If
                Next
            End If
        End If
        ' TotalVigente holds the overdue Abono sum and goes to tbSaldoVencido. TotalVencido holds
        ' the not-yet-due sum and goes to tbSaldoPorVencer. btnPagoTotalVencidoClick later reads
        ' these boxes back.
        tbSaldoVencido.Text = Format(TotalVigente, "###,###,###,##0.00##")
        tbSaldoVencidoMN.Text = Format(TotalVigenteMN, "###,###,###,##0.00##")
        tbSaldoPorVencer.Text = Format(TotalVencido, "###,###,###,##0.00##")
        tbSaldoPorVencerMN.Text = Format(TotalVencidoMN, "###,###,###,##0.00##")
        tbInteres.Text = Format(TotalMontoInteres, "###,###,###,##0.00##")
        tbInteresMN.Text = Format(TotalMontoInteresMN, "###,###,###,##0.00##")
        tbInteresMoratorio.Text = Format(TotalMontoInteresMoratorio, "###,###,###,##0.00##")
        tbInteresMoratorioMN.Text = Format(TotalMontoInteresMoratorioMN, "###,###,###,##0.00##")
        tbGastosCobranza.Text = Format(TotalMontoGastosCobranza, "###,###,###,##0.00##")
        tbGastosCobranzaMN.Text = Format(TotalMontoGastosCobranzaMN, "###,###,###,##0.00##")
        tbBonificacionI.Text = Format(TotalBonificacionI, "###,###,###,##0.00##")
        tbBonificacionIMN.Text = Format(TotalBonificacionIMN, "###,###,###,##0.00##")
        tbBonificacionGC.Text = Format(TotalBonificacionGC, "###,###,###,##0.00##")
        tbBonificacionGCMN.Text = Format(TotalBonificacionGCMN, "###,###,###,##0.00##")
        ' The total owed uses the same formula as btnPagoTotalVencidoClick and leaves out the
        ' not-yet-due balance. In the example above it comes to 500 + 25 + 10 = 535.00.
        tbTotalAdeudo.Text = Format(TotalVigente + TotalMontoInteres + TotalMontoInteresMoratorio + TotalMontoGastosCobranza - (TotalBonificacionI + TotalBonificacionGC), "###,###,###,##0.00##")
        tbTotalAdeudoMN.Text = Format(TotalVigenteMN + TotalMontoInteresMN + TotalMontoInteresMoratorioMN + TotalMontoGastosCobranzaMN - (TotalBonificacionIMN + TotalBonificacionGCMN), "###,###,###,##0.00##")

    End Sub

End Class
