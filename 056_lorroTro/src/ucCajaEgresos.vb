Option Explicit On
Imports clsNumDeSerie
Imports System.Windows.Forms
Imports System.IO

Public Class ucCajaEgresos

#Region "Definiciones"
    Public Event tbTotalChange()
    Public Event TamañoMediano()

    ''' <summary>
    ''' Id of the sale header for the payment being captured; 0 means no header yet. It is passed to
    ''' registration, detail deletion, cancellation and payment capture, and
    ''' ControlesEnInicioDeOperacion resets it to 0.
    ''' </summary>
    Private pIdPOSE As Integer = 0
    Private EnviarMensajeRF As Integer = 0
    Private dsInformacion As New DataSet
    Private ProveedorCargado As Boolean = False
    Private VendedorCargado As Boolean = False
    Private objStreamWriter As StreamWriter
    Private objStreamReader As StreamReader
    Private dsSAT As DataSet
    Private TipoDeRelacionCFDI As String = ""
    Private UUIDsRelacionados(,) As Object
    Private usoCFDIxCliente As String = ""
    Private FacturarModoPrueba As Integer = 0
    Private Addenda As String = ""
    ''' <summary>
    ''' Pending row modification. dgvCaja_CellClick sets these three fields when the modify cell is
    ''' clicked. ProcesaLaCapturaDelProducto consumes them: it prefills the saved description and
    ''' then clears all three.
    ''' </summary>
    Private PMActivo As Boolean = False
    Private PMDescripcion As String = ""
    Private PMRenglon As Integer = 0
    Private PriVezBR As Boolean = True
    Private ArrListaOriginal() As Integer = Nothing
    Private ArrListaUtilizada() As Integer = Nothing
    Private ArrGridCaja(,) As Object = Nothing
    ''' <summary>
    ''' Currency code and exchange rate of the current payment. chbMonedaNacional_CheckedChanged
    ''' sets them: either national currency at rate 1, or the chosen foreign currency at its
    ''' looked-up rate. Each captured row copies both into cMoneda and cTipoCambio.
    ''' </summary>
    Private pMonedaPago As Object = "MXN"
    Private pTdCSel As Decimal = 1
    ''' <summary>
    ''' cNumeroDeRenglon is the grid row index being edited. cNumeroDeRegistro is the sequence
    ''' number written to column 0 of that row. The two differ once rows have been deleted or
    ''' renumbered.
    ''' </summary>
    Private cNumeroDeRenglon As Integer = 0
    Private cNumeroDeRegistro As Integer = 0
    Private cIdPOSE As Integer = 0
    Private cIdPOSD As Integer = 0
    ''' <summary>
    ''' Values of the row currently in capture. The ProcesaLaCaptura* steps fill them one field at a
    ''' time. RegistrarProductoOServicio reads them when the price is accepted.
    ''' LimpiarCamposDeCapturaPorProductoPOS clears them afterwards or when the row is cancelled.
    ''' </summary>
    Private cProducto As String = ""
    Private cDescripcion As String = ""
    Private cCantidad As Decimal = 0.0
    Private cPrecioPorUnidad As Decimal = 0.0
    Private cPrecioPorUnidadMN As Decimal = 0.0
    Private cPrecioFinal As Decimal = 0.0
    Private cPrecioFinalMN As Decimal = 0.0
    Private cPrecioGlobal As Decimal = 0.0
    Private cPrecioGlobalMN As Decimal = 0.0
    Private cMoneda As String = ""
    Private cTipoCambio As Decimal = 0.0
    Private pRFCACT As Object = Nothing
    Private pNombreACT As Object = Nothing
    Private pRegimenACT As Object = Nothing
    Private pDomicilioACT As Object = Nothing
    Private pCambio As Decimal = 0.0
    Private pCodigoDeFin As String = ""
    Private Programa As String = "O"
    ''' <summary>
    ''' 0 means automatic: the description comes from the product record and capture jumps straight
    ''' to quantity. Any other value means manual: the cashier types the description. The value
    ''' mirrors chbProcesarManual.CheckState, so Checked gives 1.
    ''' </summary>
    Private ModoDeOperacion As Integer = 0
    Private ArrPrecios(,) As Object
    Private ArrSubPro(,) As Object
    ''' <summary>
    ''' Last code accepted in state 0 or 5. F1 re-runs the product step with it. It is Nothing until
    ''' the first code is entered.
    ''' </summary>
    Private UltimoProducto As Object
    Private ElementoCombo As Integer = 0
    Private ImprimirTicket As Integer = 0
    Private NotaMatriz As Integer = 0
    Private MostrarCodigoDeProducto As Boolean = False
    Private INFDemostracion As Boolean = True
    Private PersonaFoM As String = ""

    ''' <summary>
    ''' Header, store and register of the last registered sale. RegistrarVenta saves them before the
    ''' screen resets pIdPOSE, and the F7 key reprints from uv_IdPOSE.
    ''' </summary>
    Private uv_IdPOSE As Integer = 0
    Private uv_Almacen As Integer = 0
    Private uv_Caja As Integer = 0
    Private uv_MCProducto As Boolean

    Private oCapturarPago As clsCapturaDePago.clsCapturaDePagosPOS
    Private oImpNota As clsImprimirNota.clsImprimirNota
    Private oFactura40PPD As clsFactura.clsFactura40PPD
    Private oImpTicketPOS As clsImprimirTicket.clsImprimirTicketPOS
    Private oImpCompP As clsImprimirComprobantePago.clsImprimirComprobantePago

#End Region

    ''' <summary>
    ''' Puts the capture state at 0, waiting for a product code, once the designer controls exist.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        tbProcesoDeCaptura.Text = 0
    End Sub

#Region "Datos generales"
    ''' <summary>
    ''' Operation date used when products are registered and when exchange rates are listed.
    ''' LecturasYAsignacionesIniciales also shows it as yyyy-MM-dd, so it must be set before that
    ''' call.
    ''' </summary>
    Public WriteOnly Property FechaDeOperacion() As Date
        Set(ByVal Value As Date)
            pFechaDeOperacion = Value
        End Set
    End Property
    Private pFechaDeOperacion As Date = Nothing

    ''' <summary>
    ''' Store number. It is also copied into the hidden tbAlmacen, which btnF7 checks with IsNumeric
    ''' and RegistrarVenta copies into uv_Almacen.
    ''' </summary>
    Public WriteOnly Property Almacen() As Integer
        Set(ByVal Value As Integer)
            pAlmacen = Value
            tbAlmacen.Text = pAlmacen
        End Set
    End Property
    Private pAlmacen As Integer = Nothing
    Public WriteOnly Property AlmacenNombre() As String
        Set(ByVal Value As String)
            pAlmacenNombre = Value
        End Set
    End Property
    Private pAlmacenNombre As String = Nothing

    ''' <summary>
    ''' Register number. It is also copied into the hidden tbCaja, which btnF7 checks with IsNumeric
    ''' and RegistrarVenta copies into uv_Caja.
    ''' </summary>
    Public WriteOnly Property Caja() As Integer
        Set(ByVal Value As Integer)
            pCaja = Value
            tbCaja.Text = pCaja
        End Set
    End Property
    Private pCaja As Integer = Nothing

    ''' <summary>
    ''' Server and database names go to every data and printing helper on this screen. Set them
    ''' before LecturasYAsignacionesIniciales, which already queries with them.
    ''' </summary>
    Public WriteOnly Property Servidor() As String
        Set(ByVal Value As String)
            pServidor = Value
        End Set
    End Property
    Private pServidor As String = ""

    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal Value As String)
            pBaseDeDatos = Value
        End Set
    End Property
    Private pBaseDeDatos As String = ""

    ''' <summary>
    ''' Compared with pMonedaPago whenever rows are added, to choose between foreign-currency and
    ''' national-currency totals. It is also handed to the payment capture.
    ''' </summary>
    Public WriteOnly Property MonedaNacional() As String
        Set(ByVal Value As String)
            pMonedaNacional = Value
        End Set
    End Property
    Private pMonedaNacional As String = ""

    ''' <summary>
    ''' Data set passed unchanged to the print-selection control as DGyPC.
    ''' </summary>
    Public WriteOnly Property DGyCP() As DataSet
        Set(ByVal Value As DataSet)
            pDGyCP = Value
        End Set
    End Property

    Public WriteOnly Property Usuario() As String
        Set(ByVal Value As String)
            pUsuario = Value
        End Set
    End Property
    Private pUsuario As String = ""

    Private pManejaSistemaDePuntos As Boolean = False

    Public WriteOnly Property VersionDeDemostracion() As Boolean
        Set(ByVal Value As Boolean)
            pVersionDeDemostracion = Value
        End Set
    End Property
    Private pVersionDeDemostracion As Boolean = True

    Private pImprimirHojaOTicket As String = "T"

    ''' <summary>
    ''' Prefix handed to ticket printing, note printing and the cash-cut control.
    ''' </summary>
    Public WriteOnly Property Prefijo() As String
        Set(ByVal Value As String)
            pPrefijo = Value
        End Set
    End Property
    Private pPrefijo As String = ""

    Public WriteOnly Property RutaDeReportes() As String
        Set(ByVal Value As String)
            pRutaDeReportes = Value
        End Set
    End Property
    Private pRutaDeReportes As String = ""

    ''' <summary>
    ''' First of two ticket printers. Each printer has three Boolean flags, and all eight values are
    ''' passed unchanged to ticket printing and to the cash-cut control.
    ''' </summary>
    Public WriteOnly Property ImpresoraT1() As String
        Set(ByVal Value As String)
            pImpresoraT1 = Value
        End Set
    End Property
    Private pImpresoraT1 As String = Nothing

    Public WriteOnly Property ITT48() As Boolean
        Set(ByVal Value As Boolean)
            pITT48 = Value
        End Set
    End Property
    Private pITT48 As Boolean = Nothing

    Public WriteOnly Property ITT58() As Boolean
        Set(ByVal Value As Boolean)
            pITT58 = Value
        End Set
    End Property
    Private pITT58 As Boolean = Nothing

    Public WriteOnly Property ITT80() As Boolean
        Set(ByVal Value As Boolean)
            pITT80 = Value
        End Set
    End Property
    Private pITT80 As Boolean = Nothing

    Public WriteOnly Property ImpresoraT2() As String
        Set(ByVal Value As String)
            pImpresoraT2 = Value
        End Set
    End Property
    Private pImpresoraT2 As String = Nothing

    Public WriteOnly Property IMT48() As Boolean
        Set(ByVal Value As Boolean)
            pIMT48 = Value
        End Set
    End Property
    Private pIMT48 As Boolean = Nothing

    Public WriteOnly Property IMT58() As Boolean
        Set(ByVal Value As Boolean)
            pIMT58 = Value
        End Set
    End Property
    Private pIMT58 As Boolean = Nothing

    Public WriteOnly Property IMT80() As Boolean
        Set(ByVal Value As Boolean)
            pIMT80 = Value
        End Set
    End Property
    Private pIMT80 As Boolean = Nothing

    Public WriteOnly Property ImpresoraD() As String
        Set(ByVal Value As String)
            pImpresoraD = Value
        End Set
    End Property
    Private pImpresoraD As String = Nothing

#End Region

    ''' <summary>
    ''' Persists the manual toggle in the application's registry settings so
    ''' ControlesEnInicioDeOperacion can restore it. It copies CheckState into ModoDeOperacion
    ''' (Unchecked 0, Checked 1) and colors the button orange-red while manual is on.
    ''' chkProcesarManual_CheckedChanged handles the same event and also runs.
    ''' </summary>
    Private Sub chbProcesarManual_CheckedChanged(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles chbProcesarManual.CheckedChanged
        SaveSetting("AVI7", "OPVIS", "manual", chbProcesarManual.CheckState)
        ModoDeOperacion = chbProcesarManual.CheckState
        If chbProcesarManual.Checked Then
            chbProcesarManual.BackColor = Color.OrangeRed
        Else
            chbProcesarManual.BackColor = System.Drawing.SystemColors.Control
        End If
        ' Returns focus to the capture box so typing can continue after the toggle is clicked.
        If tbCaptura.Enabled = True Then
            tbCaptura.Select()
            tbCaptura.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Switches between national and foreign currency. Checked hides the combo, clears its
    ''' selection, and sets the payment to the global national code at rate 1. Unchecked shows the
    ''' combo, selects its first entry and loads that currency's latest rate.
    ''' </summary>
    Private Sub chbMonedaNacional_CheckedChanged(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles chbMonedaNacional.CheckedChanged
        If chbMonedaNacional.Checked Then
            cmbMoneda.Enabled = False
            cmbMoneda.Visible = False
            cmbMoneda.SelectedIndex = -1
            tbMonedaNacional.Visible = True
            pMonedaPago = mdlDefinicionesGlobales.pMON
            pTdCSel = 1
        Else
            cmbMoneda.Enabled = True
            cmbMoneda.Visible = True
            If cmbMoneda.Items.Count > 0 Then cmbMoneda.SelectedIndex = 0
            tbMonedaNacional.Visible = False
            '************************************************************************************
            'Proceso para obtener los valores del tipo de cambio
            '************************************************************************************
            If cmbMoneda.Items.Count > 0 Then
                Dim oData As clsALVIVIO.clsMantHistoricoMonedas
                oData = New clsALVIVIO.clsMantHistoricoMonedas
                Dim rdRegistro As OleDb.OleDbDataReader = Nothing
                ' Queried for the selected currency; only the first row of the reader is used.
                rdRegistro = oData.TipoDeCambioPorMoneda(pBaseDeDatos, pServidor, cmbMoneda.SelectedValue)
                If rdRegistro.HasRows Then
                    rdRegistro.Read()
                    Dim pFecha As Object = rdRegistro("Fecha")
                    Dim pHora As Object = rdRegistro("Hora")
                    Dim pTCV As Decimal = CDec(rdRegistro("ValorDeCompra"))
                    Dim pTCC As Decimal = CDec(rdRegistro("ValorDeVenta"))
                    Dim pTCP As Decimal = CDec(rdRegistro("ValorPromedio"))
                    pMonedaPago = rdRegistro("Moneda").ToString.Trim
                    ' Picks the rate flagged in the record: purchase value first, then sale value,
                    ' then average. Example: UsarVC False, UsarVV True and ValorDeVenta 17.25 give
                    ' pTdCSel = 17.25. If no flag is set, or the reader has no rows, pTdCSel keeps
                    ' its previous value.
                    If CBool(rdRegistro("UsarVC")) Then
                        pTdCSel = CDec(rdRegistro("ValorDeCompra"))
                    Else
                        If CBool(rdRegistro("UsarVV")) Then
                            pTdCSel = CDec(rdRegistro("ValorDeVenta"))
                        Else
                            If CBool(rdRegistro("UsarVP")) Then
                                pTdCSel = CDec(rdRegistro("ValorPromedio"))
                            End If
                        End If
                    End If
                End If
                rdRegistro.Close()
                ' Shown whenever the combo has items, even when no rate row was found, so the
                ' cashier confirms the currency and rate before capturing.
                MsgBox("Verifique el tipo de cambio si su venta sera en moneda extranjera." & ControlChars.NewLine & ControlChars.NewLine & "Moneda seleccionada [" & pMonedaPago.trim & "]. TipoDeCambio [" & Format(pTdCSel, "###,###,###,##0.00##") & "]", MsgBoxStyle.Exclamation, "VENTA EN MONEDA EXTRANJERA")
            Else
                ' With no currencies to choose from, the payment stays in national currency at
                ' rate 1.
                pMonedaPago = mdlDefinicionesGlobales.pMON
                pTdCSel = 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles clicks on the modify, delete and discount cells of a row. Header clicks (index -1)
    ''' are ignored. Nothing happens unless the capture state is 0, so a row cannot be changed in
    ''' the middle of another capture.
    ''' </summary>
    Private Sub dgvCaja_CellClick(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCaja.CellClick
        ' Scratch text boxes passed where the totals helpers take boxes for values this screen
        ' does not display. They start as "0" so each helper begins from a numeric value.
        Dim oTFCI As New TextBox
        Dim oTFD As New TextBox
        Dim oTDD As New TextBox
        oTFCI.Text = "0"
        oTFD.Text = "0"
        oTDD.Text = "0"
        If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 Then
            If CDbl(tbProcesoDeCaptura.Text) = 0 Then
                cNumeroDeRenglon = e.RowIndex
                ' Modify: the row's amounts are subtracted from the totals and its stored detail
                ' is deleted. The row is then re-captured from its product code in state 5,
                ' reusing the same grid row and sequence number.
                If dgvCaja.Columns(e.ColumnIndex).Name = "dgvModificar" Then
                    PMActivo = True
                    ' The description in column 3 is kept so ProcesaLaCapturaDelProducto can
                    ' prefill it instead of the catalog description.
                    PMDescripcion = dgvCaja.Item(3, cNumeroDeRenglon).Value
                    PMRenglon = cNumeroDeRenglon
                    ObtenerLosValoresGuardadosYRestarlos(cNumeroDeRenglon, dgvCaja, tbArticulos, tbSubTotal, tbSubTotalMN, tbDescuento, tbDescuentoMN, tbImpuestos, tbImpuestosMN, tbTotal, tbTotalMN, oTFCI, ArrSubPro)
                    ' The value in column 0 is passed as the detail id to delete from the
                    ' database.
                    BorrarRegistroDeProductos(dgvCaja.Item(0, cNumeroDeRenglon).Value)
                    ' Only the manual branch of ProcesaLaCapturaDelProducto restores
                    ' PMDescripcion, so automatic mode is switched off here. Setting CheckState
                    ' fires the CheckedChanged handlers, which update ModoDeOperacion and the
                    ' registry.
                    If ModoDeOperacion = 0 Then
                        MsgBox("El modo de operacion se cambiará a manual para hacer la modificacion.", MsgBoxStyle.Information, "CAMBIO DE MODO DE OPERACION")
                        chbProcesarManual.CheckState = CheckState.Checked
                    End If
                    dgvCaja.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Green
                    dgvCaja.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Yellow
                    ' In state 5, Enter in tbCaptura re-runs the product step. The code from
                    ' column 1 is preloaded and selected so it can be accepted or replaced.
                    tbProcesoDeCaptura.Text = 5
                    tbCaptura.Text = dgvCaja.Item(1, cNumeroDeRenglon).Value
                    tbCaptura.Enabled = True
                    tbCaptura.Visible = True
                    oProcGenerales.SeleccionaElTexto(tbCaptura)
                    tbCaptura.Focus()
                Else
                    ' Delete: the row turns red while the confirmation is shown, with Cancel as
                    ' the default button; Cancel restores its colors. Totals are subtracted and
                    ' the database detail is removed before RemoveAt, because both read the row's
                    ' cells.
                    If dgvCaja.Columns(e.ColumnIndex).Name = "dgvBorrar" Then
                        dgvCaja.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Red
                        dgvCaja.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Yellow
                        If MsgBox("El producto: [" & dgvCaja.Item(1, cNumeroDeRenglon).Value & "] será eliminado de la cuenta. Desea continuar?", MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical Or MsgBoxStyle.DefaultButton2, "BORRAR PRODUCTO DE LA CUENTA") = MsgBoxResult.Cancel Then
                            dgvCaja.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Empty
                            dgvCaja.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Black
                        Else
                            ObtenerLosValoresGuardadosYRestarlos(cNumeroDeRenglon, dgvCaja, tbArticulos, tbSubTotal, tbSubTotalMN, tbDescuento, tbDescuentoMN, tbImpuestos, tbImpuestosMN, tbTotal, tbTotalMN, oTFCI, ArrSubPro)
                            BorrarRegistroDeProductos(dgvCaja.Item(0, cNumeroDeRenglon).Value)
                            dgvCaja.Rows.RemoveAt(cNumeroDeRenglon)
                        End If
                    Else
                        ' Discount: the row is taken out of the totals, frmDescuento edits the
                        ' final unit price, and the row is added back with the new amounts.
                        If dgvCaja.Columns(e.ColumnIndex).Name = "dgvDescuento" Then
                            Dim pCantidad As Decimal = 0
                            Dim pPrecioPorUnidad As Decimal = 0
                            Dim pPrecioPorUnidadMN As Decimal = 0
                            Dim pDescuento As Decimal = 0
                            Dim pImporteDescontado As Decimal = 0
                            Dim pImporteDescontadoMN As Decimal = 0
                            Dim pPrecioFinal As Decimal = 0
                            Dim pPrecioFinalMN As Decimal = 0
                            Dim pImpRetPU As Decimal = 0
                            Dim pImpTraPU As Decimal = 0
                            Dim pPrecioGlobal As Decimal = 0
                            Dim pPrecioGlobalMN As Decimal = 0
                            Dim pImpRetGlobal As Decimal = 0
                            Dim pImpRetGlobalMN As Decimal = 0
                            Dim pImpTraGlobal As Decimal = 0
                            Dim pImpTraGlobalMN As Decimal = 0
                            Dim pValorEnPuntos As Decimal = 0

                            ' Each cell is read only if it is numeric; otherwise the value stays
                            ' 0. Columns: 4 quantity, 6/7 unit price, 8 discount, 9/10 discounted
                            ' amount, 11/12 final price, 17/18 global price, 19/20 ImpRet global,
                            ' 21/22 ImpTra global. The second column of each pair is the MN one.
                            If IsNumeric(dgvCaja.Item(4, cNumeroDeRenglon).Value) Then
                                pCantidad = CDec(dgvCaja.Item(4, cNumeroDeRenglon).Value)
                            End If
                            If IsNumeric(dgvCaja.Item(6, cNumeroDeRenglon).Value) Then
                                pPrecioPorUnidad = CDec(dgvCaja.Item(6, cNumeroDeRenglon).Value)
                            End If
                            If IsNumeric(dgvCaja.Item(7, cNumeroDeRenglon).Value) Then
                                pPrecioPorUnidadMN = CDec(dgvCaja.Item(7, cNumeroDeRenglon).Value)
                            End If
                            If IsNumeric(dgvCaja.Item(8, cNumeroDeRenglon).Value) Then
                                pDescuento = CDec(dgvCaja.Item(8, cNumeroDeRenglon).Value)
                            End If
                            If IsNumeric(dgvCaja.Item(9, cNumeroDeRenglon).Value) Then
                                pImporteDescontado = CDec(dgvCaja.Item(9, cNumeroDeRenglon).Value)
                            End If
                            If IsNumeric(dgvCaja.Item(10, cNumeroDeRenglon).Value) Then
                                pImporteDescontadoMN = CDec(dgvCaja.Item(10, cNumeroDeRenglon).Value)
                            End If
                            If IsNumeric(dgvCaja.Item(11, cNumeroDeRenglon).Value) Then
                                pPrecioFinal = CDec(dgvCaja.Item(11, cNumeroDeRenglon).Value)
                            End If
                            If IsNumeric(dgvCaja.Item(12, cNumeroDeRenglon).Value) Then
                                pPrecioFinalMN = CDec(dgvCaja.Item(12, cNumeroDeRenglon).Value)
                            End If
                            If IsNumeric(dgvCaja.Item(17, cNumeroDeRenglon).Value) Then
                                pPrecioGlobal = CDec(dgvCaja.Item(17, cNumeroDeRenglon).Value)
                            End If
                            If IsNumeric(dgvCaja.Item(18, cNumeroDeRenglon).Value) Then
                                pPrecioGlobalMN = CDec(dgvCaja.Item(18, cNumeroDeRenglon).Value)
                            End If
                            If IsNumeric(dgvCaja.Item(19, cNumeroDeRenglon).Value) Then
                                pImpRetGlobal = CDec(dgvCaja.Item(19, cNumeroDeRenglon).Value)
                            End If
                            If IsNumeric(dgvCaja.Item(20, cNumeroDeRenglon).Value) Then
                                pImpRetGlobalMN = CDec(dgvCaja.Item(20, cNumeroDeRenglon).Value)
                            End If
                            If IsNumeric(dgvCaja.Item(21, cNumeroDeRenglon).Value) Then
                                pImpTraGlobal = CDec(dgvCaja.Item(21, cNumeroDeRenglon).Value)
                            End If
                            If IsNumeric(dgvCaja.Item(22, cNumeroDeRenglon).Value) Then
                                pImpTraGlobalMN = CDec(dgvCaja.Item(22, cNumeroDeRenglon).Value)
                            End If
                            ' Removes this row's current amounts from the running totals before
                            ' the dialog opens, so the row is counted only once after it is added
                            ' back.
                            Call DisminuyeImportesEnTotales(pPrecioPorUnidad, pPrecioPorUnidadMN, pDescuento, pImporteDescontado, pImporteDescontadoMN, pPrecioFinal, pPrecioFinalMN, pPrecioGlobal, pPrecioGlobalMN, pImpRetGlobal, pImpRetGlobalMN, pImpTraGlobal, pImpTraGlobalMN, pValorEnPuntos, tbSubTotal, tbDescuento, tbImpuestos, tbTotal, oTFD, tbSubTotalMN, tbDescuentoMN, tbImpuestosMN, tbTotalMN, oTDD)

                            Dim oForma As New frmDescuento
                            oForma.PrecioVenta = CDec(dgvCaja.Item(6, cNumeroDeRenglon).Value)
                            oForma.PrecioFinal = CDec(dgvCaja.Item(11, cNumeroDeRenglon).Value)
                            oForma.StartPosition = FormStartPosition.CenterParent
                            oForma.ShowDialog(Me)
                            ' tbSalir "A" means the dialog was accepted. The new final price is
                            ' rounded to two decimals through its n2 text, and the global price is
                            ' recomputed: a final price of 80.00 with quantity 3 gives 240.00. The
                            ' MN price columns keep their old values.
                            If oForma.tbSalir.Text = "A" Then
                                pPrecioFinal = oForma.PrecioFinal.ToString("n2")
                                pPrecioGlobal = pPrecioFinal * pCantidad
                                pImpRetGlobal = pImpRetPU * pCantidad
                                pImpTraGlobal = pImpTraPU * pCantidad
                            End If
                            oForma.Dispose()
                            oForma = Nothing
                            ' Written back whether or not the dialog was accepted, so a cancelled
                            ' dialog re-adds the unchanged amounts.
                            dgvCaja.Item(11, cNumeroDeRenglon).Value = pPrecioFinal.ToString("n2")
                            dgvCaja.Item(12, cNumeroDeRenglon).Value = pPrecioFinalMN.ToString("n2")
                            dgvCaja.Item(17, cNumeroDeRenglon).Value = pPrecioGlobal.ToString("n2")
                            dgvCaja.Item(18, cNumeroDeRenglon).Value = pPrecioGlobalMN.ToString("n2")
                            ' Adds the row back into the totals using the current payment currency
                            ' and rate.
                            Call AcumulaImportesEnTotalesPOS(pMonedaPago, pTdCSel, pPrecioPorUnidad, pPrecioPorUnidadMN, pPrecioFinal, pPrecioFinalMN, pPrecioGlobal, pPrecioGlobalMN, tbSubTotal, tbTotal, tbSubTotalMN, tbTotalMN)
                        Else
                            ' A click on any other column only clears cProducto.
                            cProducto = ""
                        End If

                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the cash-cut report modally with this register's connection, store, user, both ticket
    ''' printers and prefix, with MostrarImpresion on. The form is disposed when it closes.
    ''' </summary>
    Private Sub btnCorteDeCaja_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles btnCorteDeCaja.Click
        Dim oForma As New frmCorteDeCaja
        oForma.UcCorteDeCaja1.Servidor = pServidor
        oForma.UcCorteDeCaja1.BaseDeDatos = pBaseDeDatos
        oForma.UcCorteDeCaja1.Almacen = pAlmacen
        oForma.UcCorteDeCaja1.AlmacenNombre = pAlmacenNombre
        oForma.UcCorteDeCaja1.Caja = pCaja
        oForma.UcCorteDeCaja1.NombreDeUsuario = pUsuario
        oForma.UcCorteDeCaja1.MostrarImpresion = True
        oForma.UcCorteDeCaja1.Impresora1 = pImpresoraT1
        oForma.UcCorteDeCaja1.ITT48 = pITT48
        oForma.UcCorteDeCaja1.ITT58 = pITT58
        oForma.UcCorteDeCaja1.ITT80 = pITT80
        oForma.UcCorteDeCaja1.Impresora2 = pImpresoraT2
        oForma.UcCorteDeCaja1.IMT48 = pIMT48
        oForma.UcCorteDeCaja1.IMT58 = pIMT58
        oForma.UcCorteDeCaja1.IMT80 = pIMT80
        oForma.UcCorteDeCaja1.Prefijo = pPrefijo
        oForma.StartPosition = FormStartPosition.CenterScreen
        oForma.ShowDialog()
        oForma.Dispose()

    End Sub

    ''' <summary>
    ''' F1 button: repeats the last product code through ClicEnBtnF1, then returns focus to the
    ''' capture box if it is visible.
    ''' </summary>
    Private Sub btnF1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF1.Click
        Cursor = Cursors.WaitCursor

        ClicEnBtnF1()

        If tbCaptura.Visible = True Then
            tbCaptura.Select()
            tbCaptura.Focus()
        End If
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' F2 button: opens the catalog search; a chosen code starts a new row.
    ''' </summary>
    Private Sub btnF2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF2.Click
        Cursor = Cursors.WaitCursor

        BuscarProducto()

        If tbCaptura.Visible = True Then
            tbCaptura.Select()
            tbCaptura.Focus()
        End If
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' F3: opens the cash drawer through the first printer assigned to this store and register
    ''' whose concept contains TICKET (any case) and whose name is not empty. If no such printer
    ''' exists, nothing is sent.
    ''' </summary>
    Private Sub btnF3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF3.Click
        Dim rdRegistro As OleDb.OleDbDataReader = Nothing
        rdRegistro = mdlDefinicionesGlobales.oMantImpresoras.ListaDeImpresorasAsignadasCaja(pBaseDeDatos, pServidor, pAlmacen, pCaja)
        If rdRegistro.HasRows Then
            Do While rdRegistro.Read
                If InStr(1, UCase(rdRegistro.Item("ConceptoDeImpresora").ToString.Trim), "TICKET") Then
                    If Not rdRegistro.Item("NombreImpresora").ToString.Trim = Nothing Then
                        AbreCajonDeDinero(rdRegistro.Item("NombreImpresora").ToString.Trim)
                        Exit Do
                    End If
                End If
            Loop
        End If
        rdRegistro.Close()
        If tbCaptura.Visible = True Then
            tbCaptura.Select()
            tbCaptura.Focus()
        End If
    End Sub

    Private Sub btnF4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF4.Click
    End Sub

    Private Sub btnF5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF5.Click
    End Sub

    Private Sub btnF6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF6.Click

    End Sub

    ''' <summary>
    ''' F7 button: reprints the ticket for tbIdPOSE, but only when the hidden store, register and
    ''' POS boxes all hold numbers.
    ''' </summary>
    Private Sub btnF7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF7.Click
        Cursor = Cursors.WaitCursor

        If IsNumeric(tbAlmacen.Text) And IsNumeric(tbCaja.Text) And IsNumeric(tbPOS.Text) Then
            GenerarTicket(Application.StartupPath, tbIdPOSE.Text)
        Else
            MsgBox("No hay una venta previa que reimprimir", MsgBoxStyle.Exclamation, "NO HAY VENTA PREVIA")
        End If

        If tbCaptura.Visible = True Then
            tbCaptura.Select()
            tbCaptura.Focus()
        End If
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' F8 button: runs the converter with the capture state box and capture box, then refocuses.
    ''' </summary>
    Private Sub btnF8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF8.Click
        Cursor = Cursors.WaitCursor

        ClicEnBtnF8(tbProcesoDeCaptura, tbCaptura, Me)

        Cursor = Cursors.Default
        If tbCaptura.Visible = True Then
            tbCaptura.Select()
            tbCaptura.Focus()
        End If
    End Sub

    Private Sub btnF9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF9.Click
    End Sub

    Private Sub btnF10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF10.Click
    End Sub

    ''' <summary>
    ''' The + and - buttons are enabled only by ProcesaLaCapturaDeLaDescripcion and disabled again
    ''' when the quantity is accepted. In automatic mode the description step is skipped, so they
    ''' stay off.
    ''' </summary>
    Private Sub btnMas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMas.Click
        Cursor = Cursors.WaitCursor

        ClicEnBtnMas(tbCaptura)

        tbCaptura.Select()
        tbCaptura.Focus()
        Cursor = Cursors.Default
    End Sub

    Private Sub btnMenos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMenos.Click
        Cursor = Cursors.WaitCursor

        ClicEnBtnMenos(tbCaptura)

        tbCaptura.Select()
        tbCaptura.Focus()
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Asks for confirmation with No as the default. A positive id in tbIdPOSE means a header
    ''' already exists, so CancelarDescancelarPagoPOS is called for it. The screen then returns to
    ''' state 0 with an empty grid, and the pending row fields are cleared.
    ''' </summary>
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Dim pResultado As Integer
        pResultado = MsgBox("Desea cancelar el proceso de venta. Toda la información se perderá.", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.DefaultButton2, "CANCELAR VENTA")
        If pResultado = MsgBoxResult.Yes Then
            Dim cIdPOSE As Integer = 0
            If IsNumeric(tbIdPOSE.Text) Then cIdPOSE = CInt(tbIdPOSE.Text)
            If cIdPOSE > 0 Then
                mdlDefinicionesGlobales.oMantOpCaja.CancelarDescancelarPagoPOS(pBaseDeDatos, pServidor, pIdPOSE, pUsuario)
            End If
            tbProcesoDeCaptura.Text = 0
            ControlesEnInicioDeOperacion()

            LimpiarCamposDeCapturaPorProductoPOS(cIdPOSD, _
             cProducto, cDescripcion, cCantidad, cPrecioPorUnidad, cPrecioPorUnidadMN, cPrecioFinal, cPrecioFinalMN, _
             cPrecioGlobal, cPrecioGlobalMN, cMoneda, cTipoCambio)

            tbCaptura.Select()
            tbCaptura.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Reloads the exchange-rate list for the operation date and selects the first entry.
    ''' </summary>
    Private Sub tsbtnTipoDeCambio_Click( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles tsbtnTipoDeCambio.Click

        LLenarComboMonedasYTDC(pBaseDeDatos, _
                               pServidor, _
                               pFechaDeOperacion, _
                               cmbTiposDeCambio)
        cmbTiposDeCambio.SelectedIndex = 0

    End Sub

    Private Sub btnRegistrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegistrar.Click
        Call btnRegistrarClick()
    End Sub

    ''' <summary>
    ''' Handles GotFocus of tbCaptura: paints it yellow and selects all its text, so typing replaces
    ''' the previous value. LostFocus paints it white again.
    ''' </summary>
    Private Sub tbCotizacion_GotFocus(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles tbCaptura.GotFocus

        oProcGenerales.PintaFondoDelObjeto(sender, Color.Yellow, False)
        sender.selectall()
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Function keys act while the capture box has focus. F3, F5, F9 and F10 are not handled here.
    ''' F4 goes to ClicEnBtnF4 with the connection, store and user. F6 calls the F6 click handler,
    ''' which has no body. F7 reprints from uv_IdPOSE rather than tbIdPOSE. Keypad + and - change
    ''' the quantity.
    ''' </summary>
    Private Sub tbCaptura_KeyDown(ByVal sender As Object, _
                                  ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbCaptura.KeyDown

        If e.KeyCode = Keys.F1 Then

            Cursor = Cursors.WaitCursor

            ClicEnBtnF1()

            Cursor = Cursors.Default

        ElseIf e.KeyCode = Keys.F2 Then

            Cursor = Cursors.WaitCursor

            BuscarProducto()

            Cursor = Cursors.Default

        ElseIf e.KeyCode = Keys.F4 Then

            Cursor = Cursors.WaitCursor

            ClicEnBtnF4(pBaseDeDatos, pServidor, pAlmacen, pUsuario)

            Cursor = Cursors.Default

        ElseIf e.KeyCode = Keys.F6 Then

            Cursor = Cursors.WaitCursor

            btnF6_Click(sender, e)

            Cursor = Cursors.Default

        ElseIf e.KeyCode = Keys.F7 Then

            Cursor = Cursors.WaitCursor

            GenerarTicket(Application.StartupPath, uv_IdPOSE)

            Cursor = Cursors.Default

        ElseIf e.KeyCode = Keys.F8 Then

            Cursor = Cursors.WaitCursor

            ClicEnBtnF8(tbProcesoDeCaptura, tbCaptura, Me)

            Cursor = Cursors.Default

        ElseIf e.KeyCode = Keys.Add Then

            Cursor = Cursors.WaitCursor

            ClicEnBtnMas(tbCaptura)
            tbCaptura.Focus()

            Cursor = Cursors.Default

        ElseIf e.KeyCode = Keys.Subtract Then

            Cursor = Cursors.WaitCursor

            ClicEnBtnMenos(tbCaptura)
            tbCaptura.Focus()

            Cursor = Cursors.Default

        End If

    End Sub

    ''' <summary>
    ''' Marks Enter (13) and Escape (27) as handled so the sending box ignores them.
    ''' </summary>
    Private Sub KeyPressEnTextosLlave(ByVal sender As System.Object, _
    ByVal e As System.Windows.Forms.KeyPressEventArgs)

        Dim KeyAscii As Short = Asc(UCase(e.KeyChar))

        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Drives the capture state held in tbProcesoDeCaptura: 0 product code, 1 description, 2
    ''' quantity, 3 unit price, 5 the re-entered code of a modified row. Escape steps back, Enter
    ''' accepts the current field, and other keys are filtered by state.
    ''' </summary>
    Private Sub tbCaptura_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbCaptura.KeyPress
        Dim KeyAscii As Short = Asc(UCase(e.KeyChar))

        If KeyAscii = 27 Then

            ' Escape in state 0 with an empty box changes nothing but the buttons. With text
            ' typed, a last row that already has a numeric unit price is complete, so only the
            ' text is cleared. Otherwise the unfinished last row is removed, together with the
            ' pending capture fields.
            If CDbl(tbProcesoDeCaptura.Text) = 0 Then

                If tbCaptura.Text.Trim > "" Then

                    If dgvCaja.Rows.Count > 0 AndAlso IsNumeric(dgvCaja.Item(6, dgvCaja.Rows.Count - 1).Value) Then

                        tbCaptura.Text = ""
                        HabilitaBotonesYGrid(True)

                    Else

                        tbCaptura.Text = ""
                        LimpiarCamposDeCapturaPorProductoPOS(cIdPOSD, _
                         cProducto, cDescripcion, cCantidad, cPrecioPorUnidad, cPrecioPorUnidadMN, cPrecioFinal, cPrecioFinalMN, _
                         cPrecioGlobal, cPrecioGlobalMN, cMoneda, cTipoCambio)

                        If dgvCaja.Rows.Count > 0 Then
                            dgvCaja.Item(1, cNumeroDeRenglon).Value = ""
                            dgvCaja.Rows.RemoveAt(dgvCaja.Rows.Count - 1)
                        End If
                        HabilitaBotonesYGrid(True)

                    End If
                End If
            Else
                ' Escape in later states clears the current step's grid cell and returns to the
                ' previous step with its saved value. 1 to 0 clears the description and shows the
                ' code. 2 to 1 clears the quantity and shows the description. 3 to 2 clears the
                ' unit price and global price and shows the quantity. State 5 does not change.
                If CDbl(tbProcesoDeCaptura.Text) = 1 Then

                    dgvCaja.Item(3, cNumeroDeRenglon).Value = ""
                    tbProcesoDeCaptura.Text = 0
                    tbCaptura.Text = cProducto
                    oProcGenerales.SeleccionaElTexto(tbCaptura)

                ElseIf CDbl(tbProcesoDeCaptura.Text) = 2 Then

                    dgvCaja.Item(4, cNumeroDeRenglon).Value = ""
                    tbProcesoDeCaptura.Text = 1
                    tbCaptura.Text = cDescripcion
                    oProcGenerales.SeleccionaElTexto(tbCaptura)

                ElseIf CDbl(tbProcesoDeCaptura.Text) = 3 Then

                    dgvCaja.Item(6, cNumeroDeRenglon).Value = ""
                    dgvCaja.Item(17, cNumeroDeRenglon).Value = ""
                    AcumulaCantidad(-cCantidad)
                    tbProcesoDeCaptura.Text = 2
                    tbCaptura.Text = cCantidad
                    oProcGenerales.SeleccionaElTexto(tbCaptura)

                End If
            End If

            ' After Escape both buttons are re-enabled, except that Register stays off when the
            ' only row has no product code.
            btnRegistrar.Enabled = True
            btnCancelar.Enabled = True

            If dgvCaja.Rows.Count = 1 Then
                If dgvCaja.Item(1, dgvCaja.Rows.Count - 1).Value = "" Then
                    btnRegistrar.Enabled = False
                Else
                    btnRegistrar.Enabled = True

                End If
            End If
        Else

            If KeyAscii = 13 Then

                If Len(tbCaptura.Text.Trim) > 0 Then

                    ' Enter with text: states 0 and 5 look up the product, 1 stores the
                    ' description, 2 the quantity and 3 the price. The price text is passed as
                    ' both the foreign and the national unit price.
                    If CDbl(tbProcesoDeCaptura.Text) = 0 Or CDbl(tbProcesoDeCaptura.Text) = 5 Then

                        UltimoProducto = tbCaptura.Text.Trim

                        ProcesaLaCapturaDelProducto(tbCaptura.Text.Trim)

                    ElseIf CDbl(tbProcesoDeCaptura.Text) = 1 Then

                        ProcesaLaCapturaDeLaDescripcion(tbCaptura.Text)

                    ElseIf CDbl(tbProcesoDeCaptura.Text) = 2 Then

                        ProcesaLaCapturaDeLaCantidad(tbCaptura.Text)

                    ElseIf CDbl(tbProcesoDeCaptura.Text) = 3 Then

                        ProcesaLaCapturaDelPrecio(tbCaptura.Text, tbCaptura.Text, KeyAscii)

                    End If
                Else
                    ' Enter on an empty box in state 0 finishes the sale through
                    ' btnRegistrarClick. In the other states it only reports which field is
                    ' missing.
                    If CDbl(tbProcesoDeCaptura.Text) = 0 Then
                        btnRegistrarClick()
                    Else
                        If CDbl(tbProcesoDeCaptura.Text) = 5 Then
                            MsgBox("Debe especificar el codigo del producto", MsgBoxStyle.Exclamation, "CODIGO DEL PRODUCTO")
                        Else
                            If CDbl(tbProcesoDeCaptura.Text) = 1 Then
                                MsgBox("Debe especificar la descripcion del producto", MsgBoxStyle.Exclamation, "DESCRIPCION DEL PRODUCTO")
                            Else
                                If CDbl(tbProcesoDeCaptura.Text) = 2 Then
                                    MsgBox("Debe especificar la cantidad de producto", MsgBoxStyle.Exclamation, "CANTIDAD DE PRODUCTO")
                                Else
                                    If CDbl(tbProcesoDeCaptura.Text) = 3 Then
                                        MsgBox("Debe especificar el precio por unidad del producto", MsgBoxStyle.Exclamation, "PRECIO POR UNIDAD DEL PRODUCTO")

                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            Else
                ' Key filtering: state 0 keeps only keys that SoloLetrasYNumeros returns
                ' unchanged, state 1 keeps everything, and states 2 and 3 keep only keys that
                ' SoloNumeros returns unchanged. Any key the filter changes is discarded.
                If CDbl(tbProcesoDeCaptura.Text) = 0 Then
                    If KeyAscii <> oProcGenerales.SoloLetrasYNumeros(KeyAscii, False, True, True, False) Then e.Handled = True
                Else
                    If CDbl(tbProcesoDeCaptura.Text) = 1 Then
                        'No se restringen las teclas

                    Else
                        If CDbl(tbProcesoDeCaptura.Text) = 2 Then
                            If KeyAscii <> oProcGenerales.SoloNumeros(KeyAscii, True) Then e.Handled = True
                        Else
                            If CDbl(tbProcesoDeCaptura.Text) = 3 Then
                                If KeyAscii <> oProcGenerales.SoloNumeros(KeyAscii, True) Then e.Handled = True
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' Enter and Escape are always swallowed, so they are never inserted into the box.
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Restores the last currency choice from the application's registry settings, with national
    ''' currency checked by default. A stored "0" converts to False and shows the combo with the
    ''' saved code selected. Read or conversion errors are ignored and leave CheckValue True.
    ''' </summary>
    Private Sub ucCajaEgresos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim CheckValue As Boolean = True
        Dim ComboVal As Object = Nothing
        Try
            CheckValue = GetSetting("AVI7", "COT", "MonNac", 1)
            ComboVal = GetSetting("AVI7", "COT", "Moneda", "MXN")
        Catch ex As Exception
        End Try
        If CheckValue Then
            tbMonedaNacional.Visible = True
            cmbMoneda.Visible = False
            cmbMoneda.SelectedIndex = -1
        Else
            tbMonedaNacional.Visible = False
            cmbMoneda.Visible = True
            cmbMoneda.SelectedValue = ComboVal
        End If
    End Sub

    Private Sub tbCaptura_LostFocus(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles tbCaptura.LostFocus
        oProcGenerales.PintaFondoDelObjeto(sender, Color.White, False)
    End Sub

    ''' <summary>
    ''' Second handler of chbProcesarManual.CheckedChanged. It repeats the registry save and the
    ''' ModoDeOperacion update but does not change the color.
    ''' </summary>
    Private Sub chkProcesarManual_CheckedChanged( _
    ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles chbProcesarManual.CheckedChanged

        SaveSetting("AVI7", "OPVIS", "manual", chbProcesarManual.CheckState)
        ModoDeOperacion = chbProcesarManual.CheckState

        If tbCaptura.Enabled = True Then
            tbCaptura.Select()
            tbCaptura.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Updates the row count. The currency panel is enabled only while the grid is empty, so the
    ''' currency cannot change once rows exist. National currency shows only the MN totals; any
    ''' other currency shows the foreign set and greys out the MN totals.
    ''' </summary>
    Private Sub dgvCaja_RowsAdded( _
    ByVal sender As Object, _
    ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgvCaja.RowsAdded

        tbRegistros.Text = Format(dgvCaja.Rows.Count, "###,###,###,##0")

        If Math.Abs(dgvCaja.Rows.Count) = 0 Then
            pnlMoneda.Enabled = True
        Else
            pnlMoneda.Enabled = False
        End If

        If pMonedaPago = pMonedaNacional Then

            Call MostrarTotalesME(False) : Call HabilitarTotalesMN(True)

        Else

            Call MostrarTotalesME(True) : Call HabilitarTotalesMN(False)

        End If
    End Sub

    ''' <summary>
    ''' Updates the row count and unlocks the currency panel once the last row is gone.
    ''' </summary>
    Private Sub dgvCaja_RowsRemoved( _
    ByVal sender As Object, _
    ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles dgvCaja.RowsRemoved

        tbRegistros.Text = Format(dgvCaja.Rows.Count, "###,###,###,##0")

        If dgvCaja.Rows.Count = 0 Then
            If Math.Abs(dgvCaja.Rows.Count) = 0 Then
                pnlMoneda.Enabled = True
            Else
                pnlMoneda.Enabled = False
            End If

        End If

    End Sub

    ''' <summary>
    ''' Every change of the capture state passes through TextChangedEntbProcesoDeCaptura with the
    ''' label and grid, so assigning tbProcesoDeCaptura.Text is how the steps advance.
    ''' </summary>
    Private Sub tbProcesoDeCaptura_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbProcesoDeCaptura.TextChanged
        Cursor = Cursors.WaitCursor

        TextChangedEntbProcesoDeCaptura(tbProcesoDeCaptura, lblCaptura, dgvCaja)

        Cursor = Cursors.Default

    End Sub

    Private Sub tbTotal_TextChanged(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles tbTotal.TextChanged
    End Sub

    ''' <summary>
    ''' Only a positive total starts payment. CapturarElPago returns 0 when the payment is cancelled
    ''' or ends with an unknown code, 1 for normal and 2 for credit. RegistrarVenta must run before
    ''' ControlesEnInicioDeOperacion, because the reset zeroes pIdPOSE.
    ''' </summary>
    Private Sub btnRegistrarClick()
        If CDec(tbTotal.Text) > 0 Then
            Dim oCapturarPago As Integer = CapturarElPago()

            If Not oCapturarPago = 0 Then
                Application.DoEvents()
                RegistrarVenta()
                Application.DoEvents()
                tbProcesoDeCaptura.Text = 0
                ControlesEnInicioDeOperacion()

                tbCaptura.Select()
                tbCaptura.Focus()
            End If
        End If
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Looks up the code. If it is not found, opens the product search seeded with the typed text
    ''' and retries with the chosen code. lsTableName stays Nothing unless the product table has a
    ''' row; in that case only the column resize follows.
    ''' </summary>
    Private Sub ProcesaLaCapturaDelProducto(ByVal Codigo As String)
        dsInformacion = Nothing

        Cursor = Cursors.WaitCursor

        ' Cancel is disabled while a row is in capture; Escape re-enables it.
        btnCancelar.Enabled = False

        dsInformacion = BuscarElProductoEspecificadoPOS(pBaseDeDatos, pServidor, Codigo)

        Dim lsTableName As String = Nothing

        If dsInformacion.Tables.Contains("Producto") Then
            If dsInformacion.Tables("Producto").Rows.Count = 0 Then

                lsTableName = Nothing

                Dim oForma As New frmBuscarPorProductoPOS()
                With oForma
                    .UcBuscarXPOS1.Servidor = pServidor
                    .UcBuscarXPOS1.BaseDeDatos = pBaseDeDatos
                    .UcBuscarXPOS1.CadenaDeBusqueda = tbCaptura.Text.Trim
                    .UcBuscarXPOS1.BuscarRegistros(tbCaptura.Text.Trim)
                End With
                oForma.StartPosition = FormStartPosition.CenterScreen
                oForma.ShowDialog(Me)

                ' An empty or missing code from the dialog clears the box. An exception while
                ' reading it leaves the text selected for retyping.
                Try
                    If Not (IsNothing(oForma.UcBuscarXPOS1.Codigo)) Then
                        If oForma.UcBuscarXPOS1.Codigo.Trim.Length = 0 Then
                            tbCaptura.Text = ""
                        Else
                            tbCaptura.Text = Trim(oForma.UcBuscarXPOS1.Codigo.Trim)
                            Codigo = tbCaptura.Text.Trim
                            dsInformacion = BuscarElProductoEspecificadoPOS(pBaseDeDatos, pServidor, Codigo)
                            If dsInformacion.Tables("Producto").Rows.Count > 0 Then
                                lsTableName = "Producto"
                            Else
                                lsTableName = Nothing
                            End If
                        End If
                    Else
                        tbCaptura.Text = ""
                    End If
                Catch ex As Exception
                    oProcGenerales.SeleccionaElTexto(tbCaptura)
                End Try
                oForma.Dispose()
            Else
                lsTableName = "Producto"
            End If
        End If

        If Not lsTableName = Nothing Then
            ' State 0 appends a row unless the last row is unfinished (no code in column 1 or no
            ' global price in column 17). An unfinished last row is reused instead.
            If CDbl(tbProcesoDeCaptura.Text) = 0 Then
                If Me.dgvCaja.Rows.Count = 0 Then
                    Me.dgvCaja.Rows.Add()
                Else
                    If dgvCaja.Item(1, dgvCaja.Rows.Count - 1).Value > "" And dgvCaja.Item(17, dgvCaja.Rows.Count - 1).Value > "" Then
                        dgvCaja.Rows.Add()
                    End If
                End If
                MostrarElUltimoRegistroCapturado()

                ' With one row, cNumeroDeRegistro restarts at 0.
                ' Otherwise the number follows column 0 of the previous row: if that value equals
                ' its own index, the new number is the row count minus one; else it is that value
                ' plus 1. Example: with four rows and 5 in row 2, the new row gets 6.
                cNumeroDeRenglon = dgvCaja.Rows.Count - 1

                If dgvCaja.Rows.Count = 1 Then
                    cNumeroDeRegistro = dgvCaja.Rows.Count - 1
                Else
                    If IsNumeric(dgvCaja.Item(0, dgvCaja.Rows.Count - 2).Value) Then
                        If dgvCaja.Item(0, dgvCaja.Rows.Count - 2).Value = dgvCaja.Rows.Count - 2 Then
                            cNumeroDeRegistro = dgvCaja.Rows.Count - 1
                        Else
                            cNumeroDeRegistro = dgvCaja.Item(0, dgvCaja.Rows.Count - 2).Value + 1
                        End If
                    Else
                        cNumeroDeRegistro = dgvCaja.Rows.Count - 1
                    End If
                End If
                dgvCaja.Item(0, dgvCaja.Rows.Count - 1).Value = cNumeroDeRegistro
            Else
                ' State 5 re-captures the modified row in place, keeping its row index and its
                ' number in column 0.
                If CDbl(tbProcesoDeCaptura.Text) = 5 Then
                    cNumeroDeRegistro = dgvCaja.Item(0, PMRenglon).Value
                    cNumeroDeRenglon = PMRenglon
                End If

            End If

            UltimoProducto = Trim(tbCaptura.Text)
            ReDim ArrPrecios(25, 0)

            ' Freezes the current payment currency and rate for this row.
            cMoneda = pMonedaPago
            cTipoCambio = pTdCSel

            MueveElCampoProductoAlGrid(Codigo, cNumeroDeRenglon, dgvCaja, cProducto)

            ' Automatic mode writes the catalog description and jumps to quantity with 1.000
            ' preset. Manual mode goes to the description step. It is prefilled with the modified
            ' row's saved description when one is pending, and with the catalog description
            ' otherwise.
            If ModoDeOperacion = 0 Then
                MueveLaDescripcionAlGrid(dsInformacion.Tables(lsTableName).Rows(0).Item("Descripcion").ToString.Trim, cNumeroDeRenglon, dgvCaja, cDescripcion)
                tbProcesoDeCaptura.Text = 2

                tbCaptura.Text = "1.000"

                tbCaptura.Visible = True
                tbCaptura.Enabled = True
                oProcGenerales.SeleccionaElTexto(tbCaptura)
                tbCaptura.Focus()
            Else
                tbProcesoDeCaptura.Text = 1
                If PMActivo = True Then
                    tbCaptura.Text = PMDescripcion.Trim
                    PMActivo = False
                    PMRenglon = 0
                    PMDescripcion = ""
                Else
                    tbCaptura.Text = dsInformacion.Tables(lsTableName).Rows(0).Item("Descripcion").ToString.Trim

                End If

                oProcGenerales.SeleccionaElTexto(tbCaptura)
                tbCaptura.Select()
                tbCaptura.Focus()
            End If
        End If

        dgvCaja.AutoResizeColumns()

        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' A blank description is ignored and the state stays at 1. Otherwise the description goes to
    ''' the grid, the +/- buttons are enabled, and the quantity starts at 1.000.
    ''' </summary>
    Private Sub ProcesaLaCapturaDeLaDescripcion(ByVal Descripcion As String)
        If Len(Descripcion.ToString.Trim) > 0 Then
            MueveLaDescripcionAlGrid(Descripcion, cNumeroDeRenglon, dgvCaja, cDescripcion)

            tbProcesoDeCaptura.Text = 2

            btnMas.Enabled = True : btnMenos.Enabled = True

            tbCaptura.Text = "1.000"
            tbCaptura.Visible = True
            tbCaptura.Enabled = True
            oProcGenerales.SeleccionaElTexto(tbCaptura)
            tbCaptura.Select()
            tbCaptura.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Cantidad arrives converted from the box text. Zero or negative leaves the state at 2. A
    ''' positive value is stored and added to the article count, and the price step starts at 0.00.
    ''' The +/- buttons are disabled in both cases.
    ''' </summary>
    Private Sub ProcesaLaCapturaDeLaCantidad(ByVal Cantidad As Decimal)

        btnMas.Enabled = False : btnMenos.Enabled = False

        If Cantidad > 0 Then

            MueveCantidadAlGrid(Cantidad, cNumeroDeRenglon, dgvCaja, cCantidad)

            AcumulaCantidad(Cantidad)

            tbProcesoDeCaptura.Text = 3
            tbCaptura.Text = "0.00"
            tbCaptura.Visible = True
            tbCaptura.Enabled = True
            oProcGenerales.SeleccionaElTexto(tbCaptura)
            tbCaptura.Select()
            tbCaptura.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Accepts a unit price in (0, 9999999.99]; any other value leaves the state at 3. No discount
    ''' is applied here. The final price equals the unit price, and the global price is the unit
    ''' price times cCantidad: 12.50 times 3 gives 37.50 in both currencies.
    ''' </summary>
    Private Sub ProcesaLaCapturaDelPrecio(ByVal PrecioPorUnidad As Decimal, _
    ByVal PrecioPorUnidadMN As Decimal, ByVal TeclaEntrada As Integer)
        Dim ImporteDescontado As Decimal = 0.0
        Dim ImporteDescontadoMN As Decimal = 0.0
        Dim PrecioGlobal As Decimal = 0.0
        Dim PrecioGlobalMN As Decimal = 0.0
        Dim ListaDePrecio As Integer = 0

        If PrecioPorUnidad > 0 And PrecioPorUnidad <= 9999999.99 Then
            If TeclaEntrada = 13 Then
                ImporteDescontado = PrecioPorUnidad
                ImporteDescontadoMN = PrecioPorUnidadMN
                PrecioGlobal = ImporteDescontado * cCantidad
                PrecioGlobalMN = ImporteDescontadoMN * cCantidad

                MuevePrecioPorUnidadAlGrid(PrecioPorUnidad, cNumeroDeRenglon, dgvCaja, cPrecioPorUnidad)
                MuevePrecioPorUnidadMNAlGrid(PrecioPorUnidadMN, cNumeroDeRenglon, dgvCaja, cPrecioPorUnidadMN)
                MuevePrecioFinalAlGrid(ImporteDescontado, cNumeroDeRenglon, dgvCaja, cPrecioFinal)
                MuevePrecioFinalMNAlGrid(ImporteDescontadoMN, cNumeroDeRenglon, dgvCaja, cPrecioFinalMN)
                MuevePrecioGlobalAlGrid(PrecioGlobal, cNumeroDeRenglon, dgvCaja, cPrecioGlobal)
                MuevePrecioGlobalMNAlGrid(PrecioGlobalMN, cNumeroDeRenglon, dgvCaja, cPrecioGlobalMN)

                ' Totals are accumulated before registration. RegistrarProductoOServicio reads the
                ' c* fields filled by the Mueve* calls, so LimpiarCamposDeCapturaPorProductoPOS
                ' has to come after it.
                AcumulaImportesEnTotalesPOS(pMonedaPago, pTdCSel, PrecioPorUnidad, PrecioPorUnidadMN, ImporteDescontado, _
                                            ImporteDescontadoMN, PrecioGlobal, PrecioGlobalMN, tbSubTotal, _
                                            tbTotal, tbSubTotalMN, tbTotalMN)


                RegistrarProductoOServicio(pBaseDeDatos, pServidor, pFechaDeOperacion, pAlmacen, pCaja, pUsuario, _
                 cNumeroDeRegistro, pIdPOSE, cProducto, cDescripcion, cCantidad, cPrecioPorUnidad, cPrecioPorUnidadMN, _
                 cPrecioFinal, cPrecioFinalMN, cMoneda, cTipoCambio, cIdPOSD)
                ' Shows pIdPOSE after registration; Cancel and the F7 button read the header id
                ' from this box.
                tbIdPOSE.Text = pIdPOSE

                tbProcesoDeCaptura.Text = 0
                tbCaptura.Text = ""
                tbCaptura.Visible = True
                tbCaptura.Enabled = True
                dgvCaja.AutoResizeColumns()

                MueveIdDetalleAlGrid(ListaDePrecio, cNumeroDeRenglon, dgvCaja, cIdPOSD)
                LimpiarCamposDeCapturaPorProductoPOS(cIdPOSD, _
                             cProducto, cDescripcion, cCantidad, cPrecioPorUnidad, cPrecioPorUnidadMN, cPrecioFinal, cPrecioFinalMN, _
                             cPrecioGlobal, cPrecioGlobalMN, cMoneda, cTipoCambio)
                tbCaptura.Select()
                tbCaptura.Focus()
            Else
                tbProcesoDeCaptura.Text = 2
                tbCaptura.Text = cCantidad
                tbCaptura.Visible = True
                tbCaptura.Enabled = True
                oProcGenerales.SeleccionaElTexto(tbCaptura)
                tbCaptura.Select()
                tbCaptura.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Price step for a typed price that includes IVA. The percentage comes from the registry
    ''' (default 16), and the price is split: 116.00 at 16 gives IvaCal 1.16, a tax of 16.00 and a
    ''' net unit price of 100.00. PrecioFinal is the net price times the quantity in column 4.
    ''' </summary>
    Private Sub ProcesaLaCapturaDelPrecioTCIVA(ByVal PrecioPorUnidad As Decimal, _
    ByVal PrecioPorUnidadMN As Decimal, ByVal TeclaEntrada As Integer)
        Dim Descuento As Decimal = 0.0
        Dim ImporteDescontado As Decimal = 0.0
        Dim ImporteDescontadoMN As Decimal = 0.0
        Dim PrecioFinal As Decimal = 0.0
        Dim PrecioFinalMN As Decimal = 0.0
        Dim ImpRetPU As Decimal = 0.0
        Dim ImpRetPUMN As Decimal = 0.0
        Dim ImportePorDescontarPU As Decimal = 0.0
        Dim ImpTraPUMN As Decimal = 0.0
        Dim PrecioGlobal As Decimal = 0.0
        Dim PrecioGlobalMN As Decimal = 0.0
        Dim ImpRetGlobal As Decimal = 0.0
        Dim ImpRetGlobalMN As Decimal = 0.0
        Dim ImpTraGlobal As Decimal = 0.0
        Dim ImpTraGlobalMN As Decimal = 0.0

        Dim ArrDetImpRet(,) As Object = Nothing
        Dim ArrDetImpTra(,) As Object = Nothing
        Dim ValorSignificativo As Integer = 1
        Dim ListaDePrecio As Decimal = 0.0
        Dim ValorEnPuntos As Decimal = 0.0
        Dim Descripcion As String = "IVA"

        Dim PorcImpIva As Object = 0
        Dim IvaCal As Object = 0
        Dim CvImpIva As String = "002"
        Dim IMIva As Integer = 2
        ' The three settings are read on every call, with defaults 16, "002" and 2.
        PorcImpIva = GetSetting("AVI7", "CNFG", "IVA", "16")
        CvImpIva = GetSetting("AVI7", "CNFG", "CVEIMPIVA", "002")
        IMIva = GetSetting("AVI7", "CNFG", "PORIMPIVA", "2")

        If IsNumeric(PorcImpIva) Then
            IvaCal = 1 + (PorcImpIva / 100)
        End If
        If PrecioPorUnidad > 0 And PrecioPorUnidad <= 9999999.99 Then
            If TeclaEntrada = 13 Then

                ImportePorDescontarPU = Math.Round(PrecioPorUnidad - (PrecioPorUnidad / IvaCal), 6)
                PrecioPorUnidad = Math.Round(PrecioPorUnidad - ImportePorDescontarPU, 6)
                PrecioFinal = Math.Round(PrecioPorUnidad * dgvCaja.Item(4, cNumeroDeRenglon).Value, 6)

                ' ArrDetImpTra slots 0 to 4 hold the description, the percentage, the per-unit tax
                ' and the two registry values; ArrDetImpRet stays empty.
                ReDim ArrDetImpRet(5, 0) : ReDim ArrDetImpTra(5, 0)

                ArrDetImpTra(0, 0) = Descripcion
                ArrDetImpTra(1, 0) = PorcImpIva
                ArrDetImpTra(2, 0) = ImportePorDescontarPU

                ArrDetImpTra(3, 0) = CvImpIva
                ArrDetImpTra(4, 0) = IMIva

                ' The per-unit tax is passed as ImpTraPU, and ValorSignificativo 1 makes
                ' MuevePreciosYTotales add the row to the totals.
                Call MuevePreciosYTotales(PrecioPorUnidad, PrecioPorUnidadMN, Descuento, _
                ImporteDescontado, ImporteDescontadoMN, PrecioFinal, PrecioFinalMN, ImpRetPU, _
                ImpRetPUMN, ImportePorDescontarPU, ImpTraPUMN, PrecioGlobal, PrecioGlobalMN, ImpRetGlobal, _
                ImpRetGlobalMN, ImpTraGlobal, ImpTraGlobalMN, ArrDetImpRet, ArrDetImpTra, _
                ValorSignificativo, ListaDePrecio, ValorEnPuntos)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Sends the fixed sequence in Codigo as raw data to the named printer, only when
    ''' PrinterSettings reports that printer as valid. Otherwise the cashier is asked to review the
    ''' printer assignment.
    ''' </summary>
    Private Sub AbreCajonDeDinero(ByVal NombreImpresora As String)
        Dim Codigo As String = Chr(27) & Chr(112) & Chr(48) & Chr(64) & Chr(64)
        Dim sNombreImp As String = NombreImpresora
        Dim objImpresora As New Drawing.Printing.PrinterSettings With {.PrinterName = sNombreImp}
        If objImpresora.IsValid Then
            RawPrinter.PrintRaw(sNombreImp, Codigo)
        Else
            MsgBox("La asignacion de impresora no es correcta. Revise las impresoras asignadas para esta caja.", MsgBoxStyle.Information, "ASIGNACION DE IMPRESORA INCORRECTA")
        End If
    End Sub

    ''' <summary>
    ''' Adds the quantity to the article count, shown with three decimals; a non-numeric count
    ''' starts from 0. Example: 2.500 plus 1 shows 3.500.
    ''' </summary>
    Private Sub AcumulaCantidad(ByVal Cantidad As Decimal)
        Dim Articulos As Decimal = 0.0
        If IsNumeric(tbArticulos.Text) Then Articulos = tbArticulos.Text
        Articulos += Cantidad
        tbArticulos.Text = Format(Articulos, "###,###,###,##0.000")
    End Sub

    ''' <summary>
    ''' Deletes one detail of the current header. A Resultado of NOK is reported to the cashier;
    ''' other results and an empty reader pass silently.
    ''' </summary>
    Private Sub BorrarRegistroDeProductos(ByVal IdPOSD As Integer)
        Dim rdRegistro As OleDb.OleDbDataReader = Nothing
        rdRegistro = mdlDefinicionesGlobales.oMantOpCaja.BorrarVentaDetalle(pBaseDeDatos, pServidor, pIdPOSE, IdPOSD)
        If rdRegistro.HasRows Then
            rdRegistro.Read()
            If rdRegistro("Resultado") = "NOK" Then
                MsgBox("Ocurrio un error al borrar el registro original del producto en la base de datos. Notifique al encargado del sistema.", MsgBoxStyle.Critical, "ERROR AL BORRAR PRODUCTO DETALLE DE BASE DE DATOS")
            End If
        End If
        rdRegistro.Close()
    End Sub
    ''' <summary>
    ''' Searches table AVI012PYS by Codigo and Descripcion. A numeric result other than "0", or any
    ''' non-blank text, resets the state to 0 and captures that code as a new row. An exception
    ''' clears the box.
    ''' </summary>
    Private Sub BuscarProducto()
        Dim oForma As New frmBuscar
        With oForma
            .UcBuscar1.BaseDeDatos = pBaseDeDatos
            .UcBuscar1.Servidor = pServidor
            .UcBuscar1.TablaOVista = "AVI012PYS"
            .UcBuscar1.CampoLlave = "Codigo"
            .UcBuscar1.CampoDescripcion = "Descripcion"
            .UcBuscar1.CampoFotografia = "Fotografia"
        End With

        oForma.ShowDialog(Me)

        Try
            If IsNumeric(oForma.UcBuscar1.Registro) Then
                If Not oForma.UcBuscar1.Registro = "0" Then
                    tbProcesoDeCaptura.Text = 0
                    tbCaptura.Text = oForma.UcBuscar1.Registro
                    ProcesaLaCapturaDelProducto(tbCaptura.Text)
                End If
            Else
                If oForma.UcBuscar1.Registro.ToString.Trim.Length > 0 Then
                    tbProcesoDeCaptura.Text = 0
                    tbCaptura.Text = oForma.UcBuscar1.Registro
                    ProcesaLaCapturaDelProducto(tbCaptura.Text)
                End If
            End If
        Catch ex As Exception
            tbCaptura.Text = ""
        End Try

        oForma.Dispose()

    End Sub

    Public Sub CargarPelicula()

    End Sub

    ''' <summary>
    ''' Repeats UltimoProducto, but only in state 0.
    ''' </summary>
    Private Sub ClicEnBtnF1()
        If CDbl(tbProcesoDeCaptura.Text) = 0 Then
            If IsNothing(UltimoProducto) Then
                MsgBox("No hay un producto registrado que procesar", MsgBoxStyle.Exclamation, "NO HAY PRODUCTO PROCESADO")
            Else
                tbCaptura.Text = UltimoProducto.ToString.Trim
                ProcesaLaCapturaDelProducto(tbCaptura.Text)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resets for a new payment: no header (pIdPOSE 0), manual mode restored from the registry
    ''' (default checked), grid and all totals cleared, counts at 0. tbIdPOSE and the uv_* fields
    ''' are left as they are, so the last sale can still be reprinted.
    ''' </summary>
    Public Sub ControlesEnInicioDeOperacion()
        pIdPOSE = 0
        HabilitarCheckBox(True)
        chbProcesarManual.CheckState = GetSetting("AVI7", "OPVIS", "manual", 1)

        dgvCaja.Rows.Clear()
        tbCaptura.Visible = True
        tbCaptura.Enabled = True
        tbPOS.Text = ""
        tbDescuento.Text = "0.00"
        tbSubTotal.Text = "0.00"
        tbImpuestos.Text = "0.00"
        tbTotal.Text = "0.00"
        tbDescuentoMN.Text = "0.00"
        tbSubTotalMN.Text = "0.00"
        tbImpuestosMN.Text = "0.00"
        tbTotalMN.Text = "0.00"
        PriVezBR = True
        ArrListaOriginal = Nothing
        ArrListaUtilizada = Nothing
        ArrGridCaja = Nothing

        tbRegistros.Text = 0 : tbArticulos.Text = 0
    End Sub

    ''' <summary>
    ''' Prints the ticket for header IdPOSE through clsImprimirTicketPOS, with both ticket printers,
    ''' their flags and the prefix. A non-empty Codigo is shown as a warning or an error.
    ''' </summary>
    Private Sub GenerarTicket(ByVal Ruta As String, ByVal IdPOSE As Integer)
        Dim Codigo As String = ""
        Dim Mensaje As String = ""

        oImpTicketPOS = New clsImprimirTicket.clsImprimirTicketPOS
        oImpTicketPOS.ImprimirTicketPOS(pServidor, pBaseDeDatos, IdPOSE, False, _
        pImpresoraT1, pITT48, pITT58, pITT80, _
        pImpresoraT2, pIMT48, pIMT58, pIMT80, 1, pPrefijo)

        If Codigo.Trim > "" Then
            If Codigo = "WARNING" Then
                MsgBox("Mensaje de advertencia: [" & Mensaje & "]", MsgBoxStyle.OkOnly, "ADVERTENCIA")
            Else
                MsgBox("Codigo de error: [" & Codigo.Trim & "]. Mensaje de error: [" & Mensaje & "]", MsgBoxStyle.OkOnly, "ERROR AL GENERAR FACTURA ELECTRONICA")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Prints the payment receipt of Credito with Vista False and Impresion True. Codigo drives the
    ''' same warning and error messages as the ticket helper.
    ''' </summary>
    Private Sub GenerarComprobanteDePago(ByVal Ruta As String, ByVal Credito As Integer)
        oImpCompP = New clsImprimirComprobantePago.clsImprimirComprobantePago
        Dim Codigo As String = ""
        Dim Mensaje As String = ""
        Dim Vista As Boolean = False
        Dim Impresion As Boolean = False

        Vista = False
        Impresion = True

        oImpCompP.ImprimirComprobanteP(pServidor, pBaseDeDatos, Credito, Vista, Impresion, "", "", "")

        If Codigo.Trim > "" Then
            If Codigo = "WARNING" Then
                MsgBox("Mensaje de advertencia: [" & Mensaje & "]", MsgBoxStyle.OkOnly, "ADVERTENCIA")
            Else
                MsgBox("Codigo de error: [" & Codigo.Trim & "]. Mensaje de error: [" & Mensaje & "]", MsgBoxStyle.OkOnly, "ERROR AL GENERAR FACTURA ELECTRONICA")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Prints the note for header IdVentaE with the prefix.
    ''' </summary>
    Private Sub GenerarNota(ByVal Ruta As String, ByVal IdVentaE As Integer)

        oImpNota = New clsImprimirNota.clsImprimirNota

        oImpNota.ImprimirNota(pServidor, pBaseDeDatos, IdVentaE, pPrefijo)

    End Sub

    ''' <summary>
    ''' Generates the CFDI 4.0 payment document of type P for Credito. A Codigo other than WARNING
    ''' shows the error and prints the ticket for tbPOS. An empty Codigo sends the generated files
    ''' to the server under tbIdPOSE.
    ''' </summary>
    Private Sub GenerarComplementoDePago(ByVal VersionDeDemostracion As Boolean, ByVal Credito As Integer)
        Dim Codigo As String = ""
        Dim Mensaje As String = ""
        Dim Ruta As String = Nothing, RutaDeArchivoPDF As String = Nothing, RutaDeArchivoXML As String = Nothing
        Dim Serie As String = Nothing, Folio As String = Nothing, IdCFDI As String = Nothing
        Dim RespuestaSAT As String = Nothing
        Dim Tabla As String = Nothing
        Dim ContadorDeErrores As Integer = 0
        Dim Consecutivo As String = Nothing, RutaComp As String = Nothing
        oFactura40PPD = New clsFactura.clsFactura40PPD
        oFactura40PPD.GenerarCFDI40PPD(pServidor, pBaseDeDatos, _
                                   Credito, 1, "P", _
                                   VersionDeDemostracion, _
                                  Ruta, RutaDeArchivoPDF, RutaDeArchivoXML, _
                                  IdCFDI, ContadorDeErrores, Codigo, Mensaje, Consecutivo, RutaComp)
        If Codigo.Trim > "" Then
            If Codigo = "WARNING" Then
                MsgBox("Mensaje de advertencia: [" & Mensaje & "]", MsgBoxStyle.OkOnly, "ADVERTENCIA")
            Else
                MsgBox("Codigo de error: [" & Codigo.Trim & "]. Mensaje de error: [" & Mensaje & "]", MsgBoxStyle.OkOnly, "ERROR AL GENERAR FACTURA ELECTRONICA")
                GenerarTicket(Application.StartupPath, tbPOS.Text)
            End If
        End If
        If Codigo.Trim = "" Then
            Call EnviarFacturasAlServidor(pBaseDeDatos, pServidor, tbIdPOSE.Text, 0, Ruta, RutaDeArchivoPDF, RutaDeArchivoXML, Serie, Folio, RespuestaSAT, IdCFDI, Tabla)
        End If
    End Sub

    Private Sub HabilitarCheckBox(ByVal Habilitar As Boolean)
        chbProcesarManual.Enabled = Habilitar
    End Sub

    ''' <summary>
    ''' Used after Escape ends a line: re-enables the grid and both action buttons.
    ''' </summary>
    Private Sub HabilitaBotonesYGrid(ByVal Habilitar As Boolean)

        dgvCaja.Enabled = Habilitar
        btnRegistrar.Enabled = Habilitar
        btnCancelar.Enabled = Habilitar

    End Sub

    ''' <summary>
    ''' Enables or disables the national-currency totals, greying their label when disabled.
    ''' </summary>
    Private Sub HabilitarTotalesMN(ByVal Habilitar As Boolean)
        If Habilitar Then
            lblMN.ForeColor = System.Drawing.SystemColors.WindowText
        Else
            lblMN.ForeColor = Color.LightGray
        End If

        tbDescuentoMN.Enabled = Habilitar : tbSubTotalMN.Enabled = Habilitar
        tbImpuestosMN.Enabled = Habilitar : tbTotalMN.Enabled = Habilitar

    End Sub

    ''' <summary>
    ''' Opens the help page through the shell; because the file name is a web address, the system's
    ''' default handler opens it.
    ''' </summary>
    Private Sub pbBELTAVEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbBELTAVEL.Click

        Dim pInfo As New ProcessStartInfo
        Dim pProceso As New Process

        pInfo.FileName = "http://www.ayuda-pos.example/Ayuda/Caja/Caja.php"

        pProceso.StartInfo = pInfo
        pProceso.Start()
    End Sub

    ''' <summary>
    ''' Must run after the connection, store, register and date are set and before any capture. It
    ''' builds the grid columns that the rest of the code indexes by number, reads the register
    ''' record, loads both currency combos and selects national currency.
    ''' </summary>
    Public Sub LecturasYAsignacionesIniciales()
        Dim rdRegistro As OleDb.OleDbDataReader = Nothing
        Call CrearDefinicionGridVentas(dgvCaja)
        tbFechaOperacion.Text = Format(pFechaDeOperacion, "yyyy-MM-dd")
        INFDemostracion = False
        rdRegistro = mdlDefinicionesGlobales.oMantCajas.ConsultaDatosCaja(pBaseDeDatos, pServidor, pAlmacen, pCaja)
        If rdRegistro.HasRows Then
            rdRegistro.Read()

            ' NotaMatriz becomes 1 whenever the register record exists, and
            ' MostrarCodigoDeProducto is read from that record.
            NotaMatriz = 1
            MostrarCodigoDeProducto = rdRegistro.Item("MostrarCodigoDeProducto")
        Else
            MsgBox("Ocurrio un error al consultar el registro de caja. Notifique al encargado del sistema.", MsgBoxStyle.Critical, "ERROR AL CONSULTAR DATOS CAJA")
        End If
        rdRegistro.Close()

        LLenarComboDeMonedas(cmbMoneda)
        tbMonedaNacional.Text = mdlDefinicionesGlobales.pMON
        pMonedaPago = mdlDefinicionesGlobales.pMON
        chbMonedaNacional.Checked = True

        LLenarComboMonedasYTDC(pBaseDeDatos, _
                               pServidor, _
                               pFechaDeOperacion, _
                               cmbTiposDeCambio)
        cmbTiposDeCambio.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Shows the foreign-currency totals and price columns 6, 9, 11 and 17 when Mostrar is True and
    ''' hides their MN counterparts 7, 10, 12 and 18, or the reverse. Only one set of price columns
    ''' is ever visible.
    ''' </summary>
    Private Sub MostrarTotalesME(ByVal Mostrar As Boolean)
        lblME.Visible = Mostrar : tbDescuento.Visible = Mostrar
        tbSubTotal.Visible = Mostrar : tbImpuestos.Visible = Mostrar : tbTotal.Visible = Mostrar
        dgvCaja.Columns(6).Visible = Mostrar : dgvCaja.Columns(9).Visible = Mostrar
        dgvCaja.Columns(11).Visible = Mostrar : dgvCaja.Columns(17).Visible = Mostrar
        dgvCaja.Columns(7).Visible = Not Mostrar : dgvCaja.Columns(10).Visible = Not Mostrar
        dgvCaja.Columns(12).Visible = Not Mostrar : dgvCaja.Columns(18).Visible = Not Mostrar
    End Sub

    ''' <summary>
    ''' Shared end of a price step. It writes the six prices, adds them to the totals only when
    ''' ValorSignificativo is 1, and registers the row. It then stores the detail id in the grid and
    ''' returns to state 0.
    ''' </summary>
    Private Sub MuevePreciosYTotales(ByVal PrecioPorUnidad As Decimal, _
    ByVal PrecioPorUnidadMN As Decimal, ByVal Descuento As Decimal, _
    ByVal ImporteDescontado As Decimal, ByVal ImporteDescontadoMN As Decimal, _
    ByVal PrecioFinal As Decimal, ByVal PrecioFinalMN As Decimal, _
    ByVal ImpRetPU As Decimal, ByVal ImpRetPUMN As Decimal, _
    ByVal ImpTraPU As Decimal, ByVal ImpTraPUMN As Decimal, ByVal PrecioGlobal As Decimal, _
    ByVal PrecioGlobalMN As Decimal, _
    ByVal ImpRetGlobal As Decimal, ByVal ImpRetGlobalMN As Decimal, ByVal ImpTraGlobal As Decimal, _
    ByVal ImpTraGlobalMN As Decimal, ByVal DetImpRet(,) As Object, ByVal DetImpTra(,) As Object, _
    ByVal ValorSignificativo As Integer, _
    ByVal ListaDePrecios As Integer, ByVal ValorEnPuntos As Decimal)

        MuevePrecioPorUnidadAlGrid(PrecioPorUnidad, cNumeroDeRenglon, dgvCaja, cPrecioPorUnidad)
        MuevePrecioPorUnidadMNAlGrid(PrecioPorUnidadMN, cNumeroDeRenglon, dgvCaja, cPrecioPorUnidadMN)

        MuevePrecioFinalAlGrid(PrecioFinal, cNumeroDeRenglon, dgvCaja, cPrecioFinal)
        MuevePrecioFinalMNAlGrid(PrecioFinalMN, cNumeroDeRenglon, dgvCaja, cPrecioFinalMN)
        MuevePrecioGlobalAlGrid(PrecioGlobal, cNumeroDeRenglon, dgvCaja, cPrecioGlobal)
        MuevePrecioGlobalMNAlGrid(PrecioGlobalMN, cNumeroDeRenglon, dgvCaja, cPrecioGlobalMN)

        If ValorSignificativo = 1 Then
            AcumulaImportesEnTotalesPOS(pMonedaPago, pTdCSel, PrecioPorUnidad, PrecioPorUnidadMN, _
            PrecioFinal, PrecioFinalMN, PrecioGlobal, PrecioGlobalMN, tbSubTotal, _
            tbTotal, tbSubTotalMN, tbTotalMN)
        End If

        ' Reloads pIdPOSE from the box, so the row is attached to the header already shown.
        If IsNumeric(tbIdPOSE.Text) Then pIdPOSE = CInt(tbIdPOSE.Text)

        RegistrarProductoOServicio(pBaseDeDatos, pServidor, pFechaDeOperacion, pAlmacen, pCaja, pUsuario, _
         cNumeroDeRegistro, pIdPOSE, cProducto, cDescripcion, cCantidad, cPrecioPorUnidad, cPrecioPorUnidadMN, _
         cPrecioFinal, cPrecioFinalMN, cMoneda, cTipoCambio, cIdPOSD)

        tbIdPOSE.Text = pIdPOSE

        MueveIdDetalleAlGrid(cIdPOSD, cNumeroDeRenglon, dgvCaja, cIdPOSD)

        tbProcesoDeCaptura.Text = 0
        tbCaptura.Text = ""

        tbCaptura.Enabled = True
        tbCaptura.Visible = True

        dgvCaja.AutoResizeColumns()
        LimpiarCamposDeCapturaPorProductoPOS(cIdPOSD, _
         cProducto, cDescripcion, cCantidad, cPrecioPorUnidad, cPrecioPorUnidadMN, cPrecioFinal, cPrecioFinalMN, _
         cPrecioGlobal, cPrecioGlobalMN, cMoneda, cTipoCambio)
        tbCaptura.Select()
        tbCaptura.Focus()
    End Sub
    ''' <summary>
    ''' Writes only the foreign-currency unit, final and global prices to the current row.
    ''' </summary>
    Private Sub MuevePreciosAlGrid(ByVal PrecioPorUnidad As Decimal, _
    ByVal Descuento As Decimal, ByVal ImporteDescontado As Decimal, ByVal PrecioFinal As Decimal, _
    ByVal ImpRetPU As Decimal, ByVal ImpTraPU As Decimal, ByVal PrecioGlobal As Decimal, _
    ByVal ImpRetGlobal As Decimal, ByVal ImpTraGlobal As Decimal, ByVal DetImpRet(,) As Object, _
   ByVal DetImpTra(,) As Object, ByVal ValorSignificativo As Integer, ByVal ListaDePrecios As Integer, ByVal ValorEnPuntos As Decimal)

        MuevePrecioPorUnidadAlGrid(PrecioPorUnidad, cNumeroDeRenglon, dgvCaja, cPrecioPorUnidad)
        MuevePrecioFinalAlGrid(PrecioFinal, cNumeroDeRenglon, dgvCaja, cPrecioFinal)
        MuevePrecioGlobalAlGrid(PrecioGlobal, cNumeroDeRenglon, dgvCaja, cPrecioGlobal)

    End Sub

    ''' <summary>
    ''' Scrolls so the last row is the first one displayed.
    ''' </summary>
    Private Sub MostrarElUltimoRegistroCapturado()
        dgvCaja.FirstDisplayedScrollingRowIndex = dgvCaja.Rows.Count - 1
    End Sub

    ''' <summary>
    ''' After payment, asks how to print: 1 ticket, 2 note, 0 nothing. Then saves the header, store
    ''' and register for reprinting, before ControlesEnInicioDeOperacion clears pIdPOSE.
    ''' </summary>
    Private Sub RegistrarVenta()
        Dim Total As Decimal = 0.0
        Dim TotalMN As Decimal = 0.0

        If IsNumeric(tbTotal.Text) Then Total = CDec(tbTotal.Text)

        Dim oForma As New frmSeleccionDeImpresion
        With oForma
            .UcSeleccionDeImpresion1.Servidor = pServidor
            .UcSeleccionDeImpresion1.BaseDeDatos = pBaseDeDatos
            .UcSeleccionDeImpresion1.DGyPC = pDGyCP
            .UcSeleccionDeImpresion1.VentaOAbono = "P"
            .UcSeleccionDeImpresion1.Cliente = 0
            .UcSeleccionDeImpresion1.UsoCFDI = ""
            .UcSeleccionDeImpresion1.RegimenFiscal = 0
            .UcSeleccionDeImpresion1.VersionCFDI = ""

        End With
        oForma.StartPosition = FormStartPosition.CenterParent
        oForma.ShowDialog()

        Select Case oForma.UcSeleccionDeImpresion1.Respuesta
            Case Is = 1
                GenerarTicket(Application.StartupPath, tbIdPOSE.Text)

            Case Is = 2
                GenerarNota(Application.StartupPath, tbIdPOSE.Text)

            Case Is = 0

        End Select

        uv_IdPOSE = pIdPOSE
        uv_Almacen = tbAlmacen.Text
        uv_Caja = tbCaja.Text

    End Sub

    ''' <summary>
    ''' Runs the payment capture for this header as document type P, with both totals formatted with
    ''' thousands separators. CodigoDeFin CANCELADO gives 0, NORMAL gives 1 and CREDITO gives 2. Any
    ''' other code tags the control ERROR and returns 0. Finalizar is called on every path.
    ''' </summary>
    Private Function CapturarElPago() As Integer
        Dim TotalMN As Decimal = 0.0

        Dim Total As Decimal = 0.0
        If IsNumeric(tbTotal.Text) Then Total = CDec(tbTotal.Text)
        If IsNumeric(tbTotal.Text) Then Total = CDec(tbTotal.Text)

        Dim resp As Integer = 0

        oCapturarPago = New clsCapturaDePago.clsCapturaDePagosPOS

        With oCapturarPago
            .Servidor = pServidor
            .BaseDeDatos = pBaseDeDatos
            .Almacen = pAlmacen
            .Caja = pCaja
            .TipoDeDocumento = "P"
            .MonedaNacional = pMonedaNacional
            .MonedaPago = pMonedaPago
            .TipoCambio = pTdCSel
            .IdPOSE = pIdPOSE
            .NombreDeUsuario = pUsuario.Trim
            .TotalAPagar = Format(CDec(tbTotal.Text), "###,###,###,##0.00")
            .TotalAPagarMN = Format(CDec(tbTotalMN.Text), "###,###,###,##0.00")
            .CapturarInformacion()

            If .CodigoDeFin = "CANCELADO" Then
                resp = 0
                .Finalizar()
            Else
                If .CodigoDeFin = "NORMAL" Then
                    resp = 1
                ElseIf .CodigoDeFin = "CREDITO" Then
                    resp = 2
                Else
                    Me.Tag = "ERROR"
                End If
                .Finalizar()
            End If
        End With
        Return resp
    End Function

End Class
