Imports System.Data.OleDb
Imports clsConcatenaError
Imports clsAVI7N
Imports clsArchivosXML

Partial Public Class ucIngresarCompra
    Inherits UserControl

#Region "Métodos"

    ''' <summary>
    ''' Acts on pProcesoDeOperacion: 0 loads the recorded purchase onto the screen, and 6 finishes
    ''' the purchase by opening the payment form when no payment exists, reconciling the purchase
    ''' order with sales, and raising CerrarElControl. Any other value does nothing.
    ''' </summary>
    Private Sub btnAceptarClick()
        '------------------------------------------------------------------------------------------
        Dim oRegistro As OleDbDataReader = Nothing
        Dim TotalAGrabar As Decimal, FechaEsperada As Date
        Dim DescuentoSImpRetenidoAGrabar As Decimal, FechaDePago As Date, strDocumentoG As String
        Dim TotalAGrabarSImpRetenido As Decimal, PrimerDia As Date
        '------------------------------------------------------------------------------------------
        If pProcesoDeOperacion = 0 Then
            ' The load only runs for a positive purchase id, so a zero or negative pIdCompraE
            ' leaves the screen as it is, with no message.
            If pIdCompraE > 0 Then
                Dim dsDatos As New DataSet()

                ' DoEvents lets the wait cursor repaint before the database call blocks the UI
                ' thread. The same pairing repeats after each screen-filling step below.
                Me.Cursor = Cursors.WaitCursor
                Application.DoEvents()

                ' Number of product pages, rounded up from TotalDeProductos, which
                ' InicializarControl sets, so that method must run first. For example, 120
                ' products give 120 / 50 = 2.4 and then 3 pages. With 0 products the result is 0
                ' and the page loop is skipped. The page call passes PageSize, so PageSize must
                ' also be 50 for the pages to cover every product exactly once.
                Dim decTotalDeProductos As Decimal = Math.Ceiling(TotalDeProductos / 50)
                '----------------------------------------------------------------------------------
                dsDatos = oMantCompras.DSConsultaCompraImpuestosCXPyCalendario(pBaseDeDatos, pServidor, pIdCompraE)
                ' The cursor is reset here so that the "not found" exit and the zero-rows
                ' fall-through both leave a normal cursor.
                Me.Cursor = Cursors.Default
                Application.DoEvents()
                ' Without a CompraE table the user gets the "not found" message. A CompraE table
                ' with zero rows falls through silently and shows nothing.
                If dsDatos.Tables.Contains("CompraE") Then
                    If dsDatos.Tables("CompraE").Rows.Count > 0 Then
                        Me.Cursor = Cursors.WaitCursor
                        Application.DoEvents()
                        ' Cargando stays True while every grid and text box is filled from dsDatos
                        ' and the product pages. It is set back to False only after the payments
                        ' are shown.
                        Cargando = True
                        '------------------------------------------------------------------------
                        MoverCompraALaPantalla(dsDatos)
                        Application.DoEvents()
                        ' Each loop pass replaces dsProductos with one page, and the screen method
                        ' receives pages 1 through n in order. Clearing first leaves no earlier
                        ' product data behind if the loop does not run.
                        dsProductos.Clear()
                        For i As Integer = 1 To decTotalDeProductos
                            dsProductos = oMantCompras.PaginarProductosXCompra(pServidor, pBaseDeDatos, pIdCompraE, PageSize, i, PageCount)
                            MoverInformacionDeProductosAPantalla(dsProductos)
                        Next
                        Application.DoEvents()
                        ' Taxes, payables and payments all come from the single dsDatos fetched
                        ' above. Only products are paged.
                        MoverInformacionDeImpuestosAPantalla(dsDatos)
                        Application.DoEvents()
                        MoverInformacionCXPAPantalla(dsDatos)
                        Application.DoEvents()
                        '    -----------------------------------------
                        ' SUBRUTINA QUE MUESTRA EN PANTALLA LOS PAGOS
                        ' SI LOS HUBIERE
                        '    -----------------------------------------
                        MoverInformacionDePagosAPantalla(dsDatos)
                        Application.DoEvents()
                        '------------------------------------------------------------------------
                        Cargando = False
                        Me.Cursor = Cursors.Default
                        Application.DoEvents()
                        ' Leaving here skips the "not found" branch once the purchase has been
                        ' shown.
                        Exit Sub
                    End If
                Else
                    ' This message is reached only when the dataset lacks the CompraE table
                    ' altogether.
                    MsgBox("El registro no existe.",
                            MsgBoxStyle.Exclamation,
                            "REGISTRO NO ENCONTRADO")
                    Exit Sub
                End If
            End If
        ElseIf pProcesoDeOperacion = 6 Then
            ' In this mode the purchase is being closed. If ConsultaPagoCompra reports an existing
            ' payment, the payment form is skipped and the code goes straight to reconciliation
            ' and closing.
            Dim clsMC As New clsALVIVIO.clsMantCompras()
            Dim oRegistro2 As OleDbDataReader = Nothing
            'Se revisa si existe un registro de pago para esta compra
            If clsMC.ConsultaPagoCompra(pBaseDeDatos, pServidor, pIdCompraE) Then
            Else
                ' The payment form is opened with an empty plan: no payment method, currency or
                ' advance, an exchange rate of 0, zero installments and no calendar. It is fixed
                ' to ProcesoDeOperacion 2.
                Dim oTipoDePagoD As Object = Nothing,
                    oFDPD As Object = Nothing
                ' The totals are read back from the text boxes that CalcularTotalCompra filled
                ' with formatted amounts.
                Dim decImporteCompra As Decimal = 0, decImporteCompraMN As Decimal = 0,
                    decImporteCompraE As Decimal = 0, decImporteCompraMNE As Decimal = 0

                Dim ociudadE As Object = Nothing,
                    strMoneda As String = "", dTipoCambio As Decimal = 0, decAnticipoMN As Decimal = 0,
                    intNumeroAbonos As Integer = 0, intPeriodoDeTiempo As Integer = 0,
                    dtPFPago As Date = Nothing
                Dim oCalendarioPagos As Object(,) = Nothing

                ' Text that is not numeric leaves the amount at 0 rather than stopping the flow.
                If IsNumeric(Me.tbTotalCompra.Text) Then
                    decImporteCompraE = Convert.ToDecimal(Me.tbTotalCompra.Text)
                End If
                If IsNumeric(Me.tbTotalCompraMN.Text) Then
                    decImporteCompraMN = Convert.ToDecimal(Me.tbTotalCompraMN.Text)
                End If

                '        ------------------------------------------------------------
                '        ' MÉTODO DE PAGO AL CONTADO
                '        ------------------------------------------------------------
                Dim xFP As New frmFormaDePago() With {
                    .BaseDeDatos = pBaseDeDatos,
                    .Servidor = pServidor,
                    .IdCompraE = pIdCompraE,
                    .DGyCP = pDGyCP,
                    .ProcesoDeOperacion = 2,
                    .ImporteCompra = Convert.ToDecimal(tbTotalCompra.Text),
                    .ImporteCompraMN = decImporteCompraMN,
                    .ViaXML = ViaXML,
                    .MDP = oTipoDePagoD,
                    .FDP = oFDPD,
                    .Moneda = strMoneda,
                    .TipoCambio = dTipoCambio,
                    .Anticipo = decAnticipoMN,
                    .FDPAnticipo = ociudadE,
                    .Abonos = intNumeroAbonos,
                    .PeriodoDeTiempo = intPeriodoDeTiempo,
                    .APartirDe = dtPFPago,
                    .CalendarioDePagos = oCalendarioPagos,
                    .NombreDeUsuario = pNombreDeUsuario
                }
                '        ----------------------------------------------------------
                xFP.InicializarControl()
                ' The form is centred and shown modally, so the code below waits until the user
                ' closes it.
                xFP.WindowState = FormWindowState.Normal
                xFP.StartPosition = FormStartPosition.CenterScreen
                xFP.ShowDialog()
                If xFP.tbSalir.Text = "A" Then
                End If
                ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
                ' explicitly here.
                xFP.Dispose()
                '----------------------------------------------------------------------------------
            End If


            '------------------------------------------------------------------------------
            ' SE PRESENTA NOTIFICACIÓN DE CONCILIACIÓN DE OC Y VENTA (PSP)
            '------------------------------------------------------------------------------
            Dim intOrdenDeCompra As Integer = 0
            ' An empty or non-numeric order number stays 0, which skips the reconciliation
            ' entirely.
            If IsNumeric(tbOrdenDeCompra.Text) Then
                intOrdenDeCompra = Convert.ToInt32(tbOrdenDeCompra.Text)
            End If
            '------------------------------------------------------------------------------
            If intOrdenDeCompra > 0 Then
                ' Reconciliation runs only when the sale has SP products linked to this purchase,
                ' that is, when the count is above zero.
                If clsMC.ExistenProductosSPEnLaVenta(pBaseDeDatos, pServidor, pIdCompraE) > 0 Then
                    oRegistro = Nothing
                    oRegistro2 = Nothing
                    ' Only the first row of the reader is examined. A Resultado of "NOK" shows a
                    ' critical message, and any other value passes silently. Either way, the
                    ' control then raises CerrarElControl.
                    oRegistro2 = clsMC.ConciliarOrdenDeCompraYVentaPSP(pBaseDeDatos, pServidor, pIdCompraE)

                    If oRegistro2.HasRows Then
                        oRegistro2.Read()
                        If oRegistro2.Item("Resultado") = "NOK" Then
                            MsgBox("Ocurrio un error al Conciliar compra y venta PSP. Notifique a su administrador de sistemas.",
                                    MsgBoxStyle.Critical,
                                    "ERROR AL CONCILIAR OC Y V")
                        End If
                    End If
                    oRegistro2.Close()
                End If
            End If
            '------------------------------------------------------------------------------
            RaiseEvent CerrarElControl()
        End If
    End Sub
    '---
    Private Sub btnBuscarCoincidenciasClick()
        '------------------------------------------------------------------------------------------
        Dim intCoincidencias As Integer = 0
        ' Counts how many product codes in the grid (column 3) already exist in the catalogue. A
        ' progress window advances once per row while this runs.
        Dim xProgressBarCoinciFacturas As New frmProgressBar
        '------------------------------------------------------------------------------------------
        With xProgressBarCoinciFacturas
            .ValorMinimo = 0
            ' The maximum is the last row index, so Valor = i reaches it on the final pass. An
            ' empty grid gives -1 and the loop below does not run.
            .ValorMaximo = dgvProductos.Rows.Count - 1
            .Valor = 0
            .StartPosition = FormStartPosition.CenterScreen
            .TopMost = True
            .Show()
        End With

        For i As Integer = 0 To dgvProductos.Rows.Count - 1
            Dim oProd As OleDbDataReader = Nothing
            '--------------------------------------------------------------------------------------


            If dgvProductos.Rows(i).Cells(3).Value.ToString.Trim > "" Then


                ' Rows whose trimmed code is empty are skipped. Otherwise the trimmed code is
                ' looked up, and the row counts when the first record's RegistroExistente is above
                ' zero.
                oProd = oMantProductos.VerificaExistenciaDelProducto(pBaseDeDatos, pServidor,
                                                                     dgvProductos.Rows(i).Cells(3).Value.ToString.Trim)
                If oProd.HasRows = True Then
                    oProd.Read()

                    If oProd.Item("RegistroExistente") > 0 Then
                        intCoincidencias += 1
                    End If
                End If
                oProd.Close()
            End If
            With xProgressBarCoinciFacturas
                .Valor = i
                ' DoEvents after each row lets the progress window repaint during the loop.
                Application.DoEvents()
            End With
        Next

        ' The progress window is hidden and disposed before the result message, so it does not
        ' stay on top of the message box.
        xProgressBarCoinciFacturas.Hide()
        xProgressBarCoinciFacturas.Dispose()


        ' Columns are resized to fit the current cell contents.
        dgvProductos.AutoResizeColumns()

        '        ------------------------------------------------------------------------------------------
        MsgBox("Se encontraron [" & intCoincidencias.ToString & "] coincidencias en la base de datos.",
                MsgBoxStyle.Information,
                "PRODUCTOS COINCIDENTES")
        '        ------------------------------------------------------------------------------------------
    End Sub
    ''' <summary>
    ''' Finds the product row whose column 0 equals IdCompraD and takes column 16 as the foreign
    ''' base and gp_TotalMN as the national base. If no row matches, both bases stay 0 and the tax
    ''' is 0.
    ''' </summary>
    Private Sub CalcularImpuestos(ByVal IdCompraD As Integer, ByVal Factor As String,
                             ByVal Porcentaje As Decimal,
                             ByRef Importe As Decimal, ByRef ImporteMN As Decimal)
        '------------------------------------------------------------------------------------------
        Dim Se As Integer
        Dim Base As Decimal = 0, BaseMN As Decimal = 0
        '----------------------------------------------------------------------------------
        For Each Row As DataGridViewRow In dgvProductos.Rows
            Se = Convert.ToInt32(Row.Cells(0).Value)
            If Se = IdCompraD Then
                Base = Convert.ToDecimal(Row.Cells(16).Value)
                BaseMN = Convert.ToDecimal(Row.Cells(gp_TotalMN).Value)
                Exit For
            End If
        Next
        '----------------------------------------------------------------------------------
        If rbtnImpuestosIncluidos.Checked = True Then
            ' Included-tax mode extracts the tax already inside the price. For example, a base of
            ' 116 at 16% gives 116 - 116 / 1.16 = 16.
            Importe = Base - (Base / (1 + (Porcentaje / 100)))
            ImporteMN = BaseMN - (BaseMN / (1 + (Porcentaje / 100)))
        ElseIf rbtnPrecioMasImpuestos.Checked = True Then
            ' Price-plus-tax mode adds tax on top, so a base of 100 at 16% gives 16. If neither
            ' option is checked, Importe and ImporteMN keep the caller's values.
            Importe = Base * (Porcentaje / 100)
            ImporteMN = BaseMN * (Porcentaje / 100)
        End If
        '----------------------------------------------------------------------------------
        For Each Row2 As DataGridViewRow In dgvImpTra.Rows
            Se = Convert.ToInt32(Row2.Cells(0).Value)
            If Se = IdCompraD Then
                ' Only the national-currency amount is written, into column 5 of the first
                ' dgvImpTra row for this product.
                Row2.Cells(5).Value = ImporteMN
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes the national-currency balance to tbSaldoMN as decTT minus the paid total from
    ''' tbTotalPagadoMN. The foreign-currency balance box is not touched.
    ''' </summary>
    Private Sub CalcularSaldo()
        '------------------------------------------------------------------------------------------
        Dim decTT As Decimal = 0.0, decS As Decimal = 0

        Dim dSaldoE As Decimal = 0
        Dim dSaldoMNE As Decimal = 0
        '------------------------------------------------------------------------------------------
        If IsNumeric(Me.tbTotalCompraMN.Text) Then
            decTT = CDec(Me.tbTotalCompraMN.Text)
        End If
        If IsNumeric(Me.tbTotalPagadoMN.Text) Then
            dSaldoMNE = CDec(Me.tbTotalPagadoMN.Text)
        End If
        dSaldoMNE = decTT - dSaldoMNE
        '    -----------------------------------------------------------------------------------
        Me.tbSaldoMN.Text = Format(dSaldoMNE, "###,###,###,##0.00")
        '------------------------------------------------------------------------------------------
    End Sub

    ''' <summary>
    ''' Rebuilds the foreign and national purchase totals from the total text boxes. A non-numeric
    ''' field counts as 0, and a missing exchange rate makes every national amount 0.
    ''' </summary>
    Private Sub CalcularTotalCompra()
        '------------------------------------------------------------------------------------------
        Dim dTipoDeCambio As Decimal = 0
        Dim dSubTotal As Decimal = 0
        Dim dDescuento As Decimal = 0
        Dim dImpRet As Decimal = 0
        Dim dImpTrb As Decimal = 0
        Dim dFlete As Decimal = 0
        Dim dGrandTotalE As Decimal = 0
        Dim dImpRetMN As Decimal = 0
        Dim dImpTrbMN As Decimal = 0
        Dim dFleteMN As Decimal = 0
        Dim dGrandTotalMNE As Decimal = 0
        '------------------------------------------------------------------------------------------
        If IsNumeric(tbTipoCambio.Text) Then Decimal.TryParse(tbTipoCambio.Text, dTipoDeCambio)
        If IsNumeric(tbSubTotal.Text) Then dSubTotal = CDec(tbSubTotal.Text)
        If IsNumeric(tbDescuento.Text) Then dDescuento = CDec(tbDescuento.Text)
        If IsNumeric(tbTotalImpRet.Text) Then dImpRet = CDec(tbTotalImpRet.Text)
        If IsNumeric(tbTotalImpTra.Text) Then dImpTrb = CDec(tbTotalImpTra.Text)
        If IsNumeric(tbFlete.Text) Then dFlete = CDec(tbFlete.Text)
        '------------------------------------------------------------------------------------------
        '        ############################################################################
        '        En la moneda extranjera
        '        ############################################################################
        Dim dSubTotalMNE As Decimal = dSubTotal * dTipoDeCambio
        Dim dDescuentoMNE As Decimal = dDescuento * dTipoDeCambio
        Dim dImpRetMNE As Decimal = dImpRet * dTipoDeCambio
        dImpTrbMN = dImpTrb * dTipoDeCambio
        dFleteMN = dFlete * dTipoDeCambio

        ' The foreign total is subtotal plus transferred taxes plus freight minus retained taxes.
        ' For example, 1000 + 160 + 50 - 40 = 1170.
        dGrandTotalE = dSubTotal + dImpTrb + dFlete - dImpRet

        '------------------------------------------------------------------------------------------
        '        En la moneda nacional.
        '        ----------------------
        dGrandTotalMNE = dSubTotalMNE + dImpTrbMN + dFleteMN - dImpRetMNE
        '------------------------------------------------------------------------------------------
        Me.tbTotalCompra.Text = Format(dGrandTotalE, "###,###,###,##0.00")
        Me.tbTotalCompraMN.Text = Format(dGrandTotalMNE, "###,###,###,##0.00")
        '------------------------------------------------------------------------------------------
    End Sub
    ''' <summary>
    ''' Derives the discount percentage from the amount. For example, a subtotal of 200 with a
    ''' discount of 30 gives 15. A subtotal of zero or below leaves 0, which avoids dividing by
    ''' zero. DSC is not changed.
    ''' </summary>
    Private Sub CalculaPorcentajeDescuento(ByVal ST As Decimal, ByRef PD As Decimal,
                                       ByRef DSC As Decimal)
        PD = 0

        If ST > 0 Then
            PD = DSC * 100 / ST
        End If
    End Sub
    ''' <summary>
    ''' The inverse of CalculaPorcentajeDescuento: a subtotal of 200 at 15% gives a discount of 30.
    ''' This needs no guard, because a zero subtotal simply yields 0.
    ''' </summary>
    Private Sub CalculaValorDescuento(ByVal ST As Decimal, ByRef PD As Decimal,
                                      ByRef DSC As Decimal)
        '-----------------------------------------------------------------------
        DSC = ST * (PD / 100)
        '-----------------------------------------------------------------------
    End Sub
    ''' <summary>
    ''' Looks up the supplier's name only for a positive numeric supplier number, passing RFC,
    ''' RegimenFiscal and PersonaFoM along. Otherwise tbNombreProveedor keeps its current text.
    ''' </summary>
    Private Sub CampoNumericoProveedor()
        '------------------------------------------------------------------------------------------
        Dim Prv As Integer = 0
        If IsNumeric(tbProveedor.Text) Then
            Prv = Convert.ToInt32(tbProveedor.Text)
        End If
        '------------------------------------------------------------------------------------------
        If Prv > 0 Then
            tbNombreProveedor.Text = BuscarNombreDelProveedor(pBaseDeDatos, pServidor,
                                                              Prv, RFC, RegimenFiscal, PersonaFoM)
        End If
        '------------------------------------------------------------------------------------------
    End Sub
    Private Sub CeldasDeProductosSoloLectura(ByVal Habilitar As Boolean)
    End Sub
    ''' <summary>
    ''' Column 0 of both tax grids holds the check flag that MostrarImpuestosDelProducto sets.
    ''' Passing True locks that flag against editing.
    ''' </summary>
    Private Sub CeldasInteresesSoloLectura(ByVal Habilitar As Boolean)
        dgvImpuestosR.Columns(0).ReadOnly = Habilitar
        dgvImpuestosT.Columns(0).ReadOnly = Habilitar
    End Sub
    ''' <summary>
    ''' Moves to the first general-data record when one exists and closes the reader on both paths.
    ''' </summary>
    Private Sub ConsultaDatosGenerales()
        Dim oRegistro As OleDbDataReader = Nothing
        '        ###########################################################################################
        oRegistro = oMantGenerales.ConsultaDatosGenerales(pBaseDeDatos, pServidor)
        '        -----------------------------------------------------------------------------------------
        If oRegistro.HasRows Then
            oRegistro.Read()
        End If
        oRegistro.Close()
    End Sub
    ''' <summary>
    ''' The warehouse's Nombre field is trimmed and converted with CInt, so it must hold integer
    ''' text. For example, " 12 " becomes 12. When there is no row, AlmacenPoliticas keeps its
    ''' previous value.
    ''' </summary>
    Private Sub ConsultaDatosAlmacen()
        Dim oRegistro As OleDbDataReader = Nothing
        '        -----------------------------------------------------------------------------------------
        oRegistro = oMantAlmacenes.ConsultaDatosAlmacen(pBaseDeDatos, pServidor,
                                                        pAlmacenCompra)
        If oRegistro.HasRows Then
            oRegistro.Read()
            AlmacenPoliticas = CInt(oRegistro("Nombre").ToString.Trim)
        End If
        oRegistro.Close()
    End Sub
    ''' <summary>
    ''' Add/modify layout: discount and freight are locked, the tax check column is editable, and
    ''' Aceptar is disabled.
    ''' </summary>
    Private Sub ControlesAgregaModifica()
        '------------------------------------------------------------------------------------------
        HabilitarControlesTotalesDDP(False)
        '------------------------------------------------------------------------------------------
        CeldasDeProductosSoloLectura(False)
        '------------------------------------------------------------------------------------------
        CeldasInteresesSoloLectura(False)
        '------------------------------------------------------------------------------------------
        btnAceptar.Enabled = False
    End Sub
    ''' <summary>
    ''' The delete layout locks the discount, freight and tax check columns and enables Aceptar. It
    ''' is identical to the query layout below.
    ''' </summary>
    Private Sub ControlesBorrarCompra()
        HabilitarControlesTotalesDDP(False)
        '------------------------------------------------------------------------------------------
        CeldasDeProductosSoloLectura(True)
        '------------------------------------------------------------------------------------------
        CeldasInteresesSoloLectura(True)
        '------------------------------------------------------------------------------------------
        btnAceptar.Enabled = True
    End Sub
    ''' <summary>
    ''' The query layout locks the same controls as delete mode and leaves Aceptar enabled, so the
    ''' accept action can run.
    ''' </summary>
    Private Sub ControlesConsultaCompra()
        HabilitarControlesTotalesDDP(False)
        '------------------------------------------------------------------------------------------
        CeldasDeProductosSoloLectura(True)
        '------------------------------------------------------------------------------------------
        CeldasInteresesSoloLectura(True)
        '------------------------------------------------------------------------------------------
        btnAceptar.Enabled = True
    End Sub
    ''' <summary>
    ''' Checks each product line against the database. Each line whose first result row reports
    ''' "NOK" opens the product capture form modally, one line at a time in grid order.
    ''' </summary>
    Private Sub ComplementarInformacion()
        '------------------------------------------------------------------------------------------
        For Each Row As DataGridViewRow In dgvProductos.Rows
            '------------------------------------------------------------------------------------------
            Dim rgCICC As OleDbDataReader = Nothing
            Dim intIdCompraD As Integer = 0
            '------------------------------------------------------------------------------------------
            intIdCompraD = CInt(Row.Cells(0).Value)
            rgCICC = oMantCompras.ValidarInformacionProducto(pBaseDeDatos, pServidor,
                                                             pIdCompraE, intIdCompraD)
            If rgCICC.HasRows Then
                rgCICC.Read()
                If rgCICC.Item("Resultado") = "NOK" Then
                    ComplementaCompraDetalle(CInt(Row.Cells(0).Value),
                                             CStr(Row.Cells(3).Value))
                End If
            End If
            rgCICC.Close()
            '------------------------------------------------------------------------------------------
        Next
        '------------------------------------------------------------------------------------------
    End Sub
    '---
    Private Sub ComplementaCompraDetalle(ByVal IdCompraD As Integer, ByVal Producto As String)
        '------------------------------------------------------------------------------------------
        Dim dTipoDeCambio As Decimal = 0, strMON As String = Nothing,
            strMoneda As String = Nothing
        '------------------------------------------------------------------------------------------
        If IsNumeric(tbTipoCambio.Text) Then
            ' A non-numeric exchange rate stays 0, and a blank currency code or name stays Nothing
            ' rather than an empty string when passed to the product form.
            dTipoDeCambio = CDec(tbTipoCambio.Text)
        End If
        If tbMON.Text.Trim.Length > 0 Then
            strMON = tbMON.Text.Trim
        End If
        If tbMoneda.Text.Trim.Length > 0 Then
            strMoneda = tbMoneda.Text.Trim
        End If
        '------------------------------------------------------------------------------------------
        Dim xCP As New frmCapturarProducto()
        '------------------------------------------------------------------------------------------
        Me.Cursor = Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()
        '------------------------------------------------------------------------------------------
        xCP.UcProducto1.ProcesoDeOperacion = 3
        xCP.UcProducto1.SRV = pServidor
        xCP.UcProducto1.BDD = pBaseDeDatos
        xCP.UcProducto1.AlmacenCompra = pAlmacenCompra
        xCP.UcProducto1.IdCompraE = pIdCompraE
        xCP.UcProducto1.TipoDeCambio = dTipoDeCambio
        xCP.UcProducto1.Moneda = strMON

        xCP.UcProducto1.TipoMoneda = strMoneda

        xCP.UcProducto1.DGyCP = pDGyCP
        xCP.UcProducto1.FormaDeIngreso = "I"
        xCP.UcProducto1.NombreDeUsuario = pNombreDeUsuario.Trim
        ' The line the editor loads in InicializarControl.
        xCP.UcProducto1.IdCompraD = IdCompraD
        xCP.UcProducto1.Producto = Producto.Trim
        xCP.UcProducto1.InicializarControl()
        '    ------------------------------------------------------------------------------------------

        '        ------------------------------------------------------------------------------------------
        xCP.StartPosition = FormStartPosition.CenterScreen

        xCP.WindowState = FormWindowState.Normal
        ' The normal cursor is restored before the modal dialog opens, so the user does not see a
        ' wait cursor while editing.
        Me.Cursor = Cursors.Default
        System.Windows.Forms.Application.DoEvents()
        '        -----------------------------------------------------------------------------------------

        '------------------------------------------------------------------------------------------
        xCP.ShowDialog(Me)
        '------------------------------------------------------------------------------------------
        If xCP.UcProducto1.Salir = "A" Then
            ' When the form returns Salir "A", the selection is cleared and moved to the last grid
            ' row.
            dgvProductos.ClearSelection()
            dgvProductos.CurrentRow.Selected = False
            dgvProductos.Rows(dgvProductos.Rows.Count - 1).Selected = True
        End If
        xCP.Dispose()
    End Sub
    Private Sub LimpiarControlesCompra()
        ' Text boxes for the header, order, currency and dates are emptied.
        tbIdCompraE.Text = Nothing
        tbAlmacenNombre.Text = Nothing
        tbFecha.Text = Nothing
        tbDocumento.Text = Nothing
        tbDOC.Text = Nothing
        tbSFactura.Text = Nothing
        tbNFactura.Text = Nothing
        tbOrdenDeCompra.Text = Nothing
        tbMoneda.Text = Nothing
        tbMON.Text = Nothing
        tbTipoCambio.Text = Nothing
        tbFechaPedido.Text = Nothing
        tbTotalPedido.Text = Nothing
        tbFechaSurtido.Text = Nothing
        tbTotalSurtido.Text = Nothing
        ' The grid is unbound before Rows.Clear, because DataGridView throws when Rows.Clear is
        ' called on a data-bound grid.
        dgvProductos.DataSource = Nothing
        dgvProductos.Rows.Clear()
        '------------------------------------------------------------------------------------------
        tbTotImpRet.Text = "0"
        tbTotImpTra.Text = "0"
        '------------------------------------------------------------------------------------------
        tbPiezasSurtidas.Text = "0.000"
        tbPiezasDProveedor.Text = "0.000"
        tbPiezasVendidas.Text = "0.000"
        tbPiezasDCliente.Text = "0.000"
        tbPiezasAInventario.Text = "0.000"
        tbPiezasRInventario.Text = "0.000"
        tbPiezasExistencia.Text = "0.000"
        tbPiezasApartado.Text = "0.000"
        tbSubTotal.Text = "0.00"
        tbDescuento.Text = "0.00"
        tbTotalImpRet.Text = "0.00"
        tbTotalImpTra.Text = "0.00"
        tbFlete.Text = "0.00"
        tbTotalCompra.Text = "0.00"
        tbAnticipo.Text = "0.00"
        tbACredito.Text = "0.00"
        tbTotalPagado.Text = "0.00"
        tbSaldo.Text = "0.00"
        tbTotalCompraMN.Text = "0.00"
        tbAnticipoMN.Text = "0.00"
        tbACreditoMN.Text = "0.00"
        tbTotalPagadoMN.Text = "0.00"
        tbSaldoMN.Text = "0.00"
        '------------------------------------------------------------------------------------------
    End Sub

    ''' <summary>
    ''' Reloads both tax catalogue grids from pDGyCP, which drops any check flags and amounts set on
    ''' them. This is the same call InicializarControl makes.
    ''' </summary>
    Private Sub LimpiarGridsDeIntereses()
        '------------------------------------------------------------------------------------------
        'INICIALIZAR GRIDS DE INTERESES
        '        ------------------------------------------------------------------------------------------
        LlenarGridsDeImpuestos(pDGyCP, dgvImpuestosR, dgvImpuestosT)
        '------------------------------------------------------------------------------------------
    End Sub
    '---
    Private Sub HabilitarControlesTotalesDDP(ByVal Habilitar As Boolean)

        ' Discount and freight always change together: both become editable and reachable by Tab,
        ' or both become read-only and are skipped by Tab.
        If Habilitar = True Then
            tbDescuento.ReadOnly = False
            tbDescuento.TabStop = True

            tbFlete.ReadOnly = False
            tbFlete.TabStop = True
        Else
            tbDescuento.ReadOnly = True
            tbDescuento.TabStop = False

            tbFlete.ReadOnly = True
            tbFlete.TabStop = False
        End If

    End Sub

    ''' <summary>
    ''' Must run after pIdCompraE, pAlmacenNombre and the connection values are set and before the
    ''' load in btnAceptarClick, because it stores TotalDeProductos, which that method uses to count
    ''' product pages. It also fills the tax grids and hides the foreign-currency totals.
    ''' </summary>
    Public Sub InicializarControl()
        Cargando = True
        tbAlmacenNombre.Text = pAlmacenNombre.Trim()
        TotalDeProductos = ObtenerCantidadDeProductosDeLaCompra(pBaseDeDatos, pServidor, pIdCompraE)
        '        ------------------------------------------------------------------------------------------
        'INICIALIZAR GRIDS DE INTERESES
        LlenarGridsDeImpuestos(pDGyCP, dgvImpuestosR, dgvImpuestosT)
        '        ------------------------------------------------------------------------------------------
        MostrarTotalesME(False)
        Cargando = False
    End Sub
    ''' <summary>
    ''' Marks on the tax catalogue grids the taxes recorded for one product line. A catalogue row
    ''' matches when its columns 3, 7 and 6 equal the product tax row's columns 6, 3 and 4. On a
    ''' match, column 0 is checked and the amount in column 5 is copied into gp_Precio, and the
    ''' catalogue's column 2 is written back into the product tax row's column 7.
    ''' </summary>
    Private Sub MostrarImpuestosDelProducto(ByVal IdCompraD As Integer)
        If dgvImpRet.Rows.Count > 0 Then
            For Each PV As DataGridViewRow In dgvImpRet.Rows
                If PV.Cells(0).Value = IdCompraD Then
                    For Each IE As DataGridViewRow In dgvImpuestosR.Rows
                        ' VB's And does not short-circuit, so all three comparisons are evaluated
                        ' on every row, and they compare Object cell values with late binding.
                        If IE.Cells(3).Value = PV.Cells(6).Value And
                            IE.Cells(7).Value = PV.Cells(3).Value And
                            IE.Cells(6).Value = PV.Cells(4).Value Then
                            IE.Cells(0).Value = True
                            IE.Cells(gp_Precio).Value = PV.Cells(5).Value
                            PV.Cells(7).Value = IE.Cells(2).Value
                        End If
                    Next
                End If
            Next
        Else
            ' If no retained taxes are recorded for any line, the retained catalogue grid is
            ' emptied instead of marked. The transferred side below does the same for its own
            ' grid.
            dgvImpuestosR.Rows.Clear()
        End If
        '------------------------------------------------------------------------------------------
        If dgvImpTra.Rows.Count > 0 Then
            For Each PV As DataGridViewRow In dgvImpTra.Rows
                If PV.Cells(0).Value = IdCompraD Then
                    For Each IE As DataGridViewRow In dgvImpuestosT.Rows
                        If IE.Cells(3).Value = PV.Cells(6).Value And
                            IE.Cells(7).Value = PV.Cells(3).Value And
                            IE.Cells(6).Value = PV.Cells(4).Value Then
                            IE.Cells(0).Value = True
                            IE.Cells(gp_Precio).Value = PV.Cells(5).Value
                            PV.Cells(7).Value = IE.Cells(2).Value
                        End If
                    Next
                End If
            Next
        Else
            dgvImpuestosT.Rows.Clear()
        End If
    End Sub
    ''' <summary>
    ''' Only the foreign-currency boxes change visibility. The national-currency boxes, such as
    ''' tbTotalCompraMN and tbSaldoMN, stay as they are. InicializarControl calls this with False.
    ''' </summary>
    Private Sub MostrarTotalesME(ByVal Mostrar As Boolean)
        '------------------------------------------------------------------------------------------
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
        '------------------------------------------------------------------------------------------
    End Sub
#End Region
End Class
