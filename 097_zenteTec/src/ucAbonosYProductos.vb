''' <summary>
''' Shows the installment calendar and the products of one credit sale, and lets the user register
''' payments on those installments strictly in order. The host sets the properties, and setting
''' TipoDeProceso chooses a mode in ProcesoDeOperacion, clears the grids and reloads installments
''' and sale lines through ObtenerLaInformacionDeLaNota. Clicking the pay column runs
''' MuestraLaVentanaDeRegistroDePago, which captures the payment and writes it with its
''' foreign-currency and document lines, then RegistrarElPagoDelAbono, which offers a receipt, a
''' note report or a CFDI 4.0 invoice. Aceptar validates totals and rewrites every calendar row;
''' CerrarElControl asks the host to close. Payment-capture results live in private fields that are
''' reset after each payment.
''' </summary>
Public Class ucAbonosYProductos
#Region "Eventos del control"
    ''' <summary>
    ''' Raised when the user cancels outside capture mode, or when Aceptar finishes rewriting the
    ''' calendar; the host is expected to close the control in response.
    ''' </summary>
    Event CerrarElControl()
#End Region

#Region "Propiedades del control"
    ''' <summary>
    ''' Passed with BaseDeDatos to every data-access and document class used here. Set both, plus
    ''' Credito and IdVenta, before TipoDeProceso, because modes A, C and P query the database as
    ''' soon as TipoDeProceso is assigned.
    ''' </summary>
    Public WriteOnly Property Servidor As String
        Set(value As String)
            pServidor = value
        End Set
    End Property

    Public WriteOnly Property BaseDeDatos As String
        Set(value As String)
            pBaseDeDatos = value
        End Set
    End Property

    Public WriteOnly Property DGyPC As DataSet
        Set(value As DataSet)
            pDGyCP = value
        End Set
    End Property

    ''' <summary>
    ''' Defaults to True and is handed unchanged to GenerarCFDI40PPD when an invoice with payment
    ''' complement is generated.
    ''' </summary>
    Public WriteOnly Property VersionDeDemostracion As Boolean
        Set(value As Boolean)
            pVersionDeDemostracion = value
        End Set
    End Property

    ''' <summary>
    ''' Only the value "4.0" leads to invoice generation; with any other value, print option 3 falls
    ''' back to the plain payment receipt.
    ''' </summary>
    Public WriteOnly Property VersionCFDI As String
        Set(value As String)
            pVersionCFDI = value
        End Set
    End Property

    ''' <summary>
    ''' The integer is converted to text for tbCliente, and that text, not pCliente, is what the
    ''' CFDI-usage update and the print dialog later read.
    ''' </summary>
    Public WriteOnly Property Cliente As Integer
        Set(value As Integer)
            pCliente = value

            tbCliente.Text = pCliente
        End Set
    End Property

    ''' <summary>
    ''' Stored with Regimen and passed to the payment capture object in
    ''' MuestraLaVentanaDeRegistroDePago.
    ''' </summary>
    Public WriteOnly Property RFC As Object
        Set(value As Object)
            pRFC = value
        End Set
    End Property

    Public WriteOnly Property NombreCliente As String
        Set(value As String)
            pNombreCliente = value

            tbNombre.Text = pNombreCliente
        End Set
    End Property

    ''' <summary>
    ''' Selects which CFDI usage catalog is loaded into dsSAT before the print-selection dialog
    ''' opens.
    ''' </summary>
    Public WriteOnly Property PersonaFoM As Object
        Set(value As Object)
            pPersonaFoM = value
        End Set
    End Property

    Public WriteOnly Property Regimen As Object
        Set(value As Object)
            pRegimen = value
        End Set
    End Property

    Public WriteOnly Property Empresa As Integer
        Set(value As Integer)
            pEmpresa = value
        End Set
    End Property

    ''' <summary>
    ''' The text box changes only for positive values, so zero keeps whatever was shown before.
    ''' tbCredito.Text drives the installment query and RegistrarElPagoDelAbono, while pCredito
    ''' drives the payment writes, so both must describe the same credit.
    ''' </summary>
    Public WriteOnly Property Credito As Integer
        Set(value As Integer)
            pCredito = value

            If pCredito > 0 Then
                tbCredito.Text = pCredito
            End If
        End Set
    End Property

    ''' <summary>
    ''' tbAlmacen must hold a number above zero for Aceptar to act in mode 2 and for Cancelar to
    ''' delete the capture in mode 3.
    ''' </summary>
    Public WriteOnly Property Almacen As Integer
        Set(value As Integer)
            pAlmacen = value

            If pAlmacen > 0 Then
                tbAlmacen.Text = pAlmacen
            End If
        End Set
    End Property

    Public WriteOnly Property Caja As Integer
        Set(value As Integer)
            pCaja = value

            If pCaja > 0 Then
                tbCaja.Text = pCaja
            End If
        End Set
    End Property

    ''' <summary>
    ''' pIdVenta is declared Integer, so a Long above Integer.MaxValue raises an overflow on this
    ''' assignment. tbIdVenta.Text is what the product and related-UUID queries read.
    ''' </summary>
    Public WriteOnly Property IdVenta As Long
        Set(value As Long)
            pIdVenta = value

            If pIdVenta > 0 Then
                tbIdVenta.Text = pIdVenta
            End If
        End Set
    End Property

    Public WriteOnly Property FechaOrigen As String
        Set(value As String)
            pFechaOrigen = value

            ' The string comparison is true for any non-empty value; empty or Nothing leaves the
            ' previous text in the box.
            If pFechaOrigen > "" Then
                tbFechaOrigen.Text = pFechaOrigen
            End If
        End Set
    End Property

    Public WriteOnly Property OrdenDeCompra As String
        Set(value As String)
            pOrdenDeCompra = value

            ' Unlike the numeric properties, an empty order number actively clears the box, so a
            ' value from a previous sale does not remain.
            If pOrdenDeCompra > "" Then
                tbOrdenDeCompra.Text = pOrdenDeCompra
            Else
                tbOrdenDeCompra.Text = ""
            End If
        End Set
    End Property

    Public WriteOnly Property Moneda As String
        Set(value As String)
            pMoneda = value

            ' The box shows "MXN" when no currency is given, but pMoneda itself stays empty.
            If pMoneda > "" Then
                tbMoneda.Text = pMoneda
            Else
                tbMoneda.Text = "MXN"
            End If
        End Set
    End Property

    Public WriteOnly Property NombreDeUsuario As String
        Set(value As String)
            pNombreDeUsuario = value
        End Set
    End Property

    Public WriteOnly Property ImprimirTicket As String
        Set(value As String)
            pImprimirTicket = value
        End Set
    End Property

    ''' <summary>
    ''' Maps the letter to a mode: "N" gives 2, "A" gives 6, "C" gives 7 and "P" gives 5. Any other
    ''' letter leaves ProcesoDeOperacion and the controls as they were.
    ''' </summary>
    Public WriteOnly Property TipoDeProceso As String
        Set(value As String)
            pTipoDeProceso = value

            If pTipoDeProceso = "N" Then
                ProcesoDeOperacion = 2
                ' Makes the first Aceptar in mode 2 create the receivable record instead of
                ' validating; CrearRegistro clears the flag once the database answers anything
                ' other than NOK.
                CreandoRegistro = True

                ' ControlesNuevoRegistro blanks tbIdVenta, tbAlmacen and tbCaja, so assigning
                ' TipoDeProceso "N" after those properties wipes what they displayed.
                ControlesNuevoRegistro()
            ElseIf pTipoDeProceso = "A" Then
                ProcesoDeOperacion = 6

                ControlesModificandoNota()
            ElseIf pTipoDeProceso = "C" Then
                ProcesoDeOperacion = 7

                ControlesConsultandoNota()
            ElseIf pTipoDeProceso = "P" Then
                ProcesoDeOperacion = 5

                ControlesPagoDeNota()
            End If
        End Set
    End Property

#End Region

#Region "Acciones para los controles del formulario"

    ''' <summary>
    ''' Delegates to BotonAceptarClick, which MuestraLaVentanaDeRegistroDePago also calls after
    ''' every payment.
    ''' </summary>
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs)
        BotonAceptarClick()
    End Sub

    ''' <summary>
    ''' In mode 3 with a positive warehouse, asks for confirmation and deletes the captured
    ''' collections of the sale. In every other mode it raises CerrarElControl. Declining, or a
    ''' warehouse of zero in mode 3, leaves everything untouched.
    ''' </summary>
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs)
        Dim Almacen As Integer = 0
        Dim rsData As OleDb.OleDbDataReader = Nothing

        ' The IsNumeric guard keeps an empty or non-numeric box from throwing on the implicit
        ' conversion to Integer.
        If IsNumeric(tbAlmacen.Text) Then
            Almacen = tbAlmacen.Text
        End If

        '-------------------------------------------------------------
        '   Si se esta formado una capura hay que borrar la misma si 
        '   se presione el Cancelar
        '
        If ProcesoDeOperacion = 3 Then
            If Almacen > 0 Then
                If MsgBox("Al cancelar el proceso se borraran todos los productos registrados. Desea salir del registro de productos",
                    MsgBoxStyle.Information + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "CANCELAR CAPTURA") = MsgBoxResult.Yes Then

                    rsData = oMantCXC.BorrarCobros(pBaseDeDatos, pServidor, tbIdVenta.Text, 0)
                    ' Grids and totals are cleared only when the procedure answers "OK". The
                    ' reader is closed whether or not a row came back.
                    If rsData.HasRows Then
                        rsData.Read()
                        If rsData("Resultado") = "OK" Then
                            tbAlmacen.Text = ""
                            Call LimpiarGridDetalleDeProductos()
                            Call LimpiarControlesTotalesDDP()
                            Call LimpiarControlesTotalesPagos()

                            dgvDetalleDeAbonos.Focus()
                        End If
                    End If
                    rsData.Close()
                End If
            End If
        Else
            RaiseEvent CerrarElControl()
        End If
    End Sub

    ''' <summary>
    ''' Payments are started only in modes 3 and 5 and only from the RDPPagar column. The checks use
    ''' gRegistro, set by CellEnter, while the values sent on use e.RowIndex; both refer to the row
    ''' the user is on.
    ''' </summary>
    Private Sub dgvDetalleDePagos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDetalleDeAbonos.CellClick
        Dim Abono As Decimal = 0
        Dim FechaProgramada As String = ""

        If ProcesoDeOperacion = 3 Or ProcesoDeOperacion = 5 Then
            If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 Then
                If dgvDetalleDeAbonos.Columns(e.ColumnIndex).Name = "RDPPagar" Then
                    ' Column 4 is gdp_ImportePagado and column 7 is gdp_Pagar. A positive paid
                    ' amount marks an installment as paid, and a non-numeric cell makes the click
                    ' do nothing.
                    If IsNumeric(dgvDetalleDeAbonos.Item(4, gRegistro).Value) Then
                        If dgvDetalleDeAbonos.Item(4, gRegistro).Value > 0 Then
                            ' Green is the style RevisaAbonoPagado gives to rows with a payment,
                            ' so a paid row is refused here.
                            If dgvDetalleDeAbonos.Item(7, gRegistro).Style.BackColor = Color.Green Then
                                MsgBox("No se permite pagar un registro pagado.", MsgBoxStyle.Critical, "REGISTRO PAGADO")

                                Exit Sub
                            End If
                        Else
                            '----------------------------------------------       
                            'Si seleccione el primer registro debo mandar a  
                            'la ventana de registro de pagos
                            '
                            If gRegistro = 0 Then
                                ' Column 0 is the installment number. The capture sets
                                ' pCodigoDeFin, and only "NORMAL" goes on to printing or
                                ' invoicing, with column 2, the scheduled amount, as the total.
                                Call MuestraLaVentanaDeRegistroDePago(dgvDetalleDeAbonos.Item(0, e.RowIndex).Value, e.RowIndex)

                                If pCodigoDeFin = "NORMAL" Then
                                    Call RegistrarElPagoDelAbono(tbCredito.Text, dgvDetalleDeAbonos.Item(0, e.RowIndex).Value,
                                                             dgvDetalleDeAbonos.Item(2, e.RowIndex).Value)
                                End If

                                ' Resets every capture result field so that the next click starts
                                ' from empty values and an empty end code.
                                Call LimpiarCamposResultadoDeCapturaPago()

                                '----------------------------------------------       
                                'Si no es el primer registro debo regresar al 
                                'registro inmediato anterior y verificar el estado 
                                'del mismo esta pagado. Si no esta pagado no puede 
                                'respetar la secuencia.
                                '
                            ElseIf gRegistro > 0 Then
                                ' Enforces paying in order. For example, with rows 0 and 1 paid
                                ' and row 2 unpaid, clicking row 3 finds a paid amount of 0 on row
                                ' 2 and shows the sequence error.
                                If IsNumeric(dgvDetalleDeAbonos.Item(4, gRegistro - 1).Value) Then
                                    'Estatus de pago Pagado 
                                    If dgvDetalleDeAbonos.Item(4, gRegistro - 1).Value > 0 Then
                                        ' The wait cursor is shown and DoEvents lets the UI
                                        ' repaint before the capture window takes over.
                                        Me.Cursor = Cursors.WaitCursor
                                        Application.DoEvents()

                                        Call MuestraLaVentanaDeRegistroDePago(dgvDetalleDeAbonos.Item(0, e.RowIndex).Value, e.RowIndex)

                                        If pCodigoDeFin = "NORMAL" Then
                                            Call RegistrarElPagoDelAbono(tbCredito.Text, dgvDetalleDeAbonos.Item(0, e.RowIndex).Value,
                                                                     dgvDetalleDeAbonos.Item(2, e.RowIndex).Value)
                                        End If

                                        Call LimpiarCamposResultadoDeCapturaPago()

                                        Me.Cursor = Cursors.Default
                                        Application.DoEvents()

                                        '------------------------------------------
                                        ' No se respeto la secuencia de pago
                                        '
                                    Else
                                        MsgBox("No se permite saltar la secuencia de pagos. seleccione el primer registro no pagado.", MsgBoxStyle.Critical, "ERROR DE SELECCION")
                                        Exit Sub
                                    End If
                                End If
                            End If
                        End If
                    End If

                ElseIf dgvDetalleDeAbonos.Columns(e.ColumnIndex).Name = "PBorrar" Then
                End If
            End If
        ElseIf ProcesoDeOperacion = 2 Then
            ' While a new record is being created (mode 2), the calendar cannot be paid yet; the
            ' note has to be accepted first.
            MsgBox("No se permite PAGAR/BORRAR el registro de pago en este momento. De clic en aceptar " _
                   & "y posteriormente proceda a realizar los pagos sobre la nota registrada.",
                   MsgBoxStyle.Critical, "BORRAR REGISTRO DE PAGO")
        End If
    End Sub

    ''' <summary>
    ''' Remembers the current cell for CellClick and for MuestraLaVentanaDeRegistroDePago, which
    ''' reads the scheduled amount from row gRegistro.
    ''' </summary>
    Private Sub dgvDetalleDePagos_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDetalleDeAbonos.CellEnter
        gColumna = e.ColumnIndex
        gRegistro = e.RowIndex
    End Sub

    Private Sub dgvDetalleDePagos_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDetalleDeAbonos.CellEndEdit
        Dim gColumna As Integer = 0

        If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 Then
            gColumna = e.ColumnIndex
        End If
    End Sub

    ''' <summary>
    ''' Prepares the colored cell styles that RevisaAbonoPagado hands out. dgvCellStyleControl gets
    ''' no settings, so on-time rows keep the grid's normal look.
    ''' </summary>
    Private Sub ucProductosAdquiridos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Cargando = False

        ' Padding is a structure, so each style receives its own copy of the 2-pixel padding.
        dgvPadding.All = 2
        dgvCellStyleGreen.Padding = dgvPadding
        dgvCellStyleRed.Padding = dgvPadding
        dgvCellStyleYellow.Padding = dgvPadding
        dgvCellStyleGray.Padding = dgvPadding

        dgvCellStyleGreen.BackColor = Color.Green
        dgvCellStyleRed.BackColor = Color.Red
        dgvCellStyleYellow.BackColor = Color.Yellow
        dgvCellStyleGray.BackColor = Color.Gray
    End Sub

#End Region

#Region "Variables del formulario"
    ''' <summary>
    ''' Person-type value used to filter the CFDI usage catalog loaded in RegistrarElPagoDelAbono.
    ''' </summary>
    Private pPersonaFoM As Object = Nothing
    '-----------------------------------------------------------------------
    '
    '   Datos para registro del cobro 
    '
    Private pFechaDePago As String = ""
    ''' <summary>
    ''' Results of one payment capture, read by MuestraLaVentanaDeRegistroDePago while writing the
    ''' payment and reset together by LimpiarCamposResultadoDeCapturaPago after each click.
    ''' </summary>
    Private pHoraDePago As String = ""
    Private pMetodoDePago As Object = Nothing
    Private pFormaDePago As Object = Nothing
    Private pImporteMN As Decimal = 0.0
    Private pImporteEnVales As Decimal = 0.0
    Private pSumaMEMN As Decimal = 0.0
    Private pSumaMEME As Decimal = 0.0
    ''' <summary>
    ''' The second dimension indexes currencies. Row 0 is the currency, 2 the amount, 3 the exchange
    ''' rate and 4 the MXN value, matching the gdm_ constants; an entry with a blank currency is
    ''' skipped when writing.
    ''' </summary>
    Private pMonedaExtranjera As Object(,)
    Private pSumaDeNDCMN As Decimal = 0.0
    Private pSumaDeNDCME As Decimal = 0.0
    ''' <summary>
    ''' Per-payment credit-note entries, cleared with the other capture results; the payment header
    ''' checks only pSumaDeNDCME from this group.
    ''' </summary>
    Private pNotasDeCredito As Object(,)
    Private pSumaDeDocumentosMN As Decimal = 0.0
    Private pSumaDeDocumentosME As Decimal = 0.0
    ''' <summary>
    ''' The first dimension follows the gd_ constants and the second indexes documents. An entry is
    ''' written only when index 9 (gd_FormaPago) is not blank.
    ''' </summary>
    Private pDocumentos As Object(,)
    Private pSaldoACredito As Decimal = 0.0
    Private pObservaciones As String = ""
    Private pPagoInicial As Decimal = 0.0
    Private pPeriodoDeTiempo As Integer = 0
    Private pAPartirDe As Object = ""
    Private pNumeroDePagos As Integer = 0
    Private pPagos As Object(,)
    Private pRFCACT As Object = Nothing
    Private pNombreACT As Object = Nothing
    Private pRegimenACT As Object = Nothing
    Private pDomicilioACT As Object = Nothing
    Private pTotalDelPago As Decimal = 0.0
    Private pCambio As Decimal = 0.0
    ''' <summary>
    ''' End code of the last capture. "NORMAL" triggers the database writes and
    ''' RegistrarElPagoDelAbono; "CREDITO" and "GNDC" are accepted but cause no action.
    ''' </summary>
    Private pCodigoDeFin As String = ""
    '-----------------------------------------------------------------------
    '
    '   Datos para la generacion del CFDI de venta
    '
    Private pVersionDeDemostracion As Boolean = True
    Private pVersionCFDI As String = ""
    '-----------------------------------------------------------------------
    Private pTipoDeProceso As String = ""
    Private pCliente As Integer = 0
    Private pRFC As Object = Nothing
    Private pRegimen As Object = Nothing
    Private pNombreCliente As String = ""
    Private pEmpresa As Integer = 0
    Private pCredito As Integer = 0
    Private pAlmacen As Integer = 0
    Private pCaja As Integer = 0
    ''' <summary>
    ''' Integer, although the IdVenta property takes a Long; see the IdVenta setter for the overflow
    ''' this implies.
    ''' </summary>
    Private pIdVenta As Integer = 0
    Private pFechaOrigen As String = ""
    Private pOrdenDeCompra As String = ""
    Private pMoneda As String = ""
    Private pNombreDeUsuario As String = ""
    ''' <summary>
    ''' Defaults to "T" and is replaced by the ImprimirTicket property.
    ''' </summary>
    Private pImprimirTicket As String = "T"

    Private objStreamWriter As System.IO.StreamWriter
    Private objStreamReader As System.IO.StreamReader

    Private ArrPDT() As Integer
    Private ArrEquivalencias() As Integer
    '------------------------------------------------------------
    '   Manejar el estatus del proceso.
    '   Proceso de operacion :
    '   - 1 = No hay proceso definido
    '   - 2 = Creando registro (A)
    '   - 3 = Modificando registro (B)
    '   - 4 = Capturando o modificando detalles
    '   - 5 = Consultar detalles de pago (B)
    '
    Private ProcesoDeOperacion As Integer
    ''' <summary>
    ''' Declared Object but always holds a Boolean here; BotonAceptarClick tests it as a condition.
    ''' </summary>
    Private CreandoRegistro As Object = False
    '-----------------------------------------------------------
    '   Manejo del grid de movimientos 
    '
    Private Const gr_Numero As Integer = 0
    Private Const gr_Descripcion As Integer = 1
    Private Const gr_Columnas As Integer = 2

    ''' <summary>
    ''' Column and row of the last cell entered in the installment grid.
    ''' </summary>
    Private gColumna As Integer = 0
    Private gRegistro As Integer = 0
    ''' <summary>
    ''' Set to False once the control has loaded.
    ''' </summary>
    Private Cargando As Boolean = True
    '-----------------------------------------------------------------------
    '   Objetos del SAT y de la base de datos
    Private dsSAT As DataSet
    '-----------------------------------------------------------------------
    '   Control de usoCFDI para el CFDI 4.0
    Private usoCFDIxCliente As String = ""
    '-----------------------------------------------------------------------
    '   Informacion para la relacion de UUIDs del CFDI
    Private TipoDeRelacionCFDI As String = ""
    ''' <summary>
    ''' Filled from the print dialog. The second dimension indexes related documents: row 0 is a
    ''' sequence number, row 1 the relation type and row 2 the UUID.
    ''' </summary>
    Private UUIDsRelacionados As Object(,)
    '-----------------------------------------------------------------------
    '   Manejo de controles del grid de productos
    '
    Private Const gp_Secuencia As Integer = 0
    Private Const gp_Producto As Integer = 1
    Private Const gp_Descripcion As Integer = 2
    Private Const gp_Cantidad As Integer = 3
    Private Const gp_PrecioUnitario As Integer = 4
    Private Const gp_ImporteExcento As Integer = 5
    Private Const gp_Total As Integer = 6
    Private Const gp_NumerosDeSerie As Integer = 7
    Private Const gp_Columnas As Integer = 8
    '-----------------------------------------------------------------------
    'Manejo de controles del grid de pagos
    '
    Private Const gdp_NumeroDePago As Integer = 0
    Private Const gdp_FechaProgramada As Integer = 1
    Private Const gdp_ImporteProgramado As Integer = 2
    Private Const gdp_FechaDePago As Integer = 3
    Private Const gdp_ImportePagado As Integer = 4
    Private Const gdp_Serie As Integer = 5
    Private Const gdp_Folio As Integer = 6
    Private Const gdp_Pagar As Integer = 7
    Private Const gdp_Columnas As Integer = 8
    '-----------------------------------------------------------------------
    Private Const gdm_Moneda As Integer = 0
    Private Const gdm_Importe As Integer = 2
    Private Const gdm_TipoDeCambio As Integer = 3
    Private Const gdm_ValorMXN As Integer = 4

    ''' <summary>
    ''' Row indexes inside pDocumentos, 29 in all (gd_Columnas). The document write also uses some
    ''' bare numbers that equal these constants, for example 8 for gd_CveFormaPago and 16 for
    ''' gd_RNumInst.
    ''' </summary>
    Public Const gd_FecOper As Integer = 0
    Public Const gd_HorOper As Integer = 1
    Public Const gd_CveSPEI As Integer = 2
    Public Const gd_TipoCadenaPago As Integer = 3
    Public Const gd_CertPago As Integer = 4
    Public Const gd_CadPago As Integer = 5
    Public Const gd_SelloPago As Integer = 6
    Public Const gd_Documento As Integer = 7
    Public Const gd_CveFormaPago As Integer = 8
    Public Const gd_FormaPago As Integer = 9
    Public Const gd_ENumInst As Integer = 10
    Public Const gd_ENomInst As Integer = 11
    Public Const gd_ENombre As Integer = 12
    Public Const gd_ERFC As Integer = 13
    Public Const gd_ETpoDeCta As Integer = 14
    Public Const gd_ECuenta As Integer = 15
    Public Const gd_RNumInst As Integer = 16
    Public Const gd_RNomInst As Integer = 17
    Public Const gd_RNombre As Integer = 18
    Public Const gd_RRFC As Integer = 19
    Public Const gd_RTpoDeCta As Integer = 20
    Public Const gd_RCuenta As Integer = 21
    Public Const gd_RConcepto As Integer = 22
    Public Const gd_RIVA As Integer = 23
    Public Const gd_RValor As Integer = 24
    Public Const gd_Moneda As Integer = 25
    Public Const gd_TipoDeCambio As Integer = 26
    Public Const gd_ReqValLoc As Integer = 27
    Public Const gd_Borrar As Integer = 28
    Public Const gd_Columnas As Integer = 29
    '-----------------------------------------------------------------------
    '   Manejo de colores para las celdas de los abonos y pagados.
    Dim dgvCellStyleGreen As New DataGridViewCellStyle
    ''' <summary>
    ''' Shared style instances. Every pay cell that receives one points to the same object, so
    ''' changing a style's property recolors all such cells at once.
    ''' </summary>
    Dim dgvCellStyleRed As New DataGridViewCellStyle
    Dim dgvCellStyleYellow As New DataGridViewCellStyle
    Dim dgvCellStyleControl As New DataGridViewCellStyle
    Dim dgvCellStyleGray As New DataGridViewCellStyle
    Dim dgvPadding As System.Windows.Forms.Padding
    '-----------------------------------------------------------------------
    Private oCapturarPago As clsCapturaDePago.clsCapturaDePagos
#End Region

#Region "Controles y formularios"
    ''' <summary>
    ''' Saves the CFDI usage chosen in the print dialog for the client. Only a "NOK" answer is
    ''' reported; an empty answer passes silently, and the reader is always closed.
    ''' </summary>
    Private Sub ActualizaUsoCFDIxCliente(ByVal Cliente As Integer, ByVal UsoCFDI As String)
        Dim rsData As OleDb.OleDbDataReader = Nothing

        rsData = oMantClientes.ActualizaUsoCFDIxCliente(pBaseDeDatos, pServidor, Cliente, UsoCFDI)
        If rsData.HasRows Then
            rsData.Read()

            If rsData("Resultado") = "NOK" Then
                MsgBox("Ocurrio un error al actualizar el uso del CFDI en la base de datos. " _
                       & "Notifique al encargado del sistema.",
                       MsgBoxStyle.Critical, "ERROR AL ACTUALIZAR USO DEL CFDI EN LA BASE DE DATOS")
            End If
        End If
        rsData.Close()
    End Sub

    Private Sub BorrarRegistrosDeCalendarioDePagos()
    End Sub

    ''' <summary>
    ''' In mode 2 with a positive warehouse, the first press creates the record and moves the focus
    ''' to the order number, and later presses validate, rewrite the calendar and close. Modes 3 and
    ''' 6 go straight to validate, rewrite and close. Other modes, including 5, do nothing.
    ''' </summary>
    Private Sub BotonAceptarClick()
        Dim Almacen As Integer = 0
        Dim rs As OleDb.OleDbDataReader = Nothing
        Dim log As String = ""

        ' A warehouse that is blank or not numeric counts as 0, which blocks mode 2.
        If IsNumeric(tbAlmacen.Text) Then
            Almacen = tbAlmacen.Text
        End If
        If ProcesoDeOperacion = 2 Then
            If Almacen > 0 Then
                If CreandoRegistro Then
                    If AgregarNota(Almacen) Then
                        tbOrdenDeCompra.Focus()
                    End If
                ElseIf ValidaInformacion() Then
                    ' The control closes only when every calendar row was written without a NOK
                    ' answer.
                    If ActualizaInformacionDeCalendarioDePagos() Then
                        RaiseEvent CerrarElControl()
                    End If
                End If
            End If
        ElseIf ProcesoDeOperacion = 3 Or ProcesoDeOperacion = 6 Then
            If ValidaInformacion() Then
                Call BorrarRegistrosDeCalendarioDePagos()
                If ActualizaInformacionDeCalendarioDePagos() Then
                    RaiseEvent CerrarElControl()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills in whichever of unit price or total is missing, then writes all four ByRef arguments
    ''' back as formatted strings. Example: quantity 3, price 10, exempt 5 and total 0 give a total
    ''' of 3*10+5 = 35, which comes back as "$35.00". When both price and total are set, or both are
    ''' zero, neither changes.
    ''' </summary>
    Private Sub CalculaPrecioTotalPorProducto(ByRef Cantidad As Object, ByRef PrecioUnitario As Object, ByRef ImporteExcento As Object,
                                              ByRef Total As Object)

        Dim mCantidad As Decimal = 0
        Dim mPrecioUnitario As Decimal = 0
        Dim mImporteExcento As Decimal = 0
        Dim mTotal As Decimal = 0

        '---------------------------------------------------------------
        '   Limpiamos las variables a utilizar
        '
        If IsNumeric(Cantidad) Then
            mCantidad = Cantidad
        End If
        If IsNumeric(PrecioUnitario) Then
            mPrecioUnitario = PrecioUnitario
        End If
        If IsNumeric(ImporteExcento) Then
            mImporteExcento = ImporteExcento
        End If
        If IsNumeric(Total) Then
            mTotal = Total
        End If

        ' With a total but no price, the price is derived as total/quantity + exempt; for example,
        ' 100/2 + 5 = 55. A quantity of zero leaves the price at 0, so there is no division by
        ' zero.
        If mPrecioUnitario = 0 And mTotal > 0 Then
            If mCantidad > 0 Then
                mPrecioUnitario = (mTotal / mCantidad) + mImporteExcento
            End If
        ElseIf mPrecioUnitario > 0 And mTotal = 0 Then
            mTotal = (mCantidad * mPrecioUnitario) + mImporteExcento
        End If

        ' Quantities keep three decimals and money two, with a "$" prefix and thousands grouping.
        Cantidad = Format(mCantidad, "###,###,###,##0.000")
        PrecioUnitario = Format(mPrecioUnitario, "$###,###,###,##0.00")
        ImporteExcento = Format(mImporteExcento, "$###,###,###,##0.00")
        Total = Format(mTotal, "$###,###,###,##0.00")
    End Sub

    Private Sub CalcularSaldo()
        Dim mTotal As Decimal = 0
        Dim mTotalPagos As Decimal = 0

        ' The totals boxes hold currency-formatted text such as "$1,234.50", which IsNumeric and
        ' the implicit Decimal conversion parse according to the current culture.
        If IsNumeric(tbTotalPagado.Text) Then
            mTotalPagos = tbTotalPagado.Text
        End If

        tbSaldo.Text = Format(mTotal - mTotalPagos, "$###,###,###,##0.00")
    End Sub

    ''' <summary>
    ''' Empties the sale identification boxes and the product grid with its totals. The installment
    ''' grid and the payment totals are left as they are.
    ''' </summary>
    Private Sub ControlesNuevoRegistro()
        tbAlmacen.Text = ""
        tbCaja.Text = ""
        tbIdVenta.Text = ""

        Call LimpiarGridDetalleDeProductos()
        Call LimpiarControlesTotalesDDP()
    End Sub

    ''' <summary>
    ''' Reloads the note for editing and leaves the product grid open to new rows, although
    ''' MoverInformacionDeProductosAPantalla re-enables new rows only in modes 3 and 6.
    ''' </summary>
    Private Sub ControlesModificandoNota()
        Call LimpiarGridDetalleDeProductos()
        Call LimpiarControlesTotalesDDP()

        Call ObtenerLaInformacionDeLaNota()

        '-----------------------------------------------------------------------
        '   Cuando traigo la nota me posiciono al principio
        '
        TabInformacion.SelectedIndex = 0
        dgvProductos.AllowUserToAddRows = True
        dgvProductos.Enabled = True
        dgvDetalleDeAbonos.Enabled = True

    End Sub

    ''' <summary>
    ''' Also clears the payment totals and the installment grid, because
    ''' ObtenerLaInformacionDeLaNota refills them only when the credit has installments; otherwise
    ''' rows from a previous note would remain.
    ''' </summary>
    Private Sub ControlesPagoDeNota()
        Call LimpiarControlesTotalesPagos()
        Call LimpiarGridPagos()

        Call LimpiarGridDetalleDeProductos()
        Call LimpiarControlesTotalesDDP()

        Call ObtenerLaInformacionDeLaNota()

        '-----------------------------------------------------------------------
        '   Cuando traigo la nota me posiciono al principio
        '
        TabInformacion.SelectedIndex = 0
        dgvProductos.Enabled = True
        dgvDetalleDeAbonos.Enabled = True
    End Sub

    ''' <summary>
    ''' Same reload as editing, but the product grid does not offer a new row.
    ''' </summary>
    Private Sub ControlesConsultandoNota()
        Call LimpiarGridDetalleDeProductos()
        Call LimpiarControlesTotalesDDP()

        Call ObtenerLaInformacionDeLaNota()

        '-----------------------------------------------------------------------
        '   Cuando traigo la nota me posiciono al principio
        '
        TabInformacion.SelectedIndex = 0
        dgvProductos.AllowUserToAddRows = False
        dgvProductos.Enabled = True
        dgvDetalleDeAbonos.Enabled = True
    End Sub

    Private Sub DistribuirPagos()
        Dim mTotal As Decimal = 0
        Dim mTotalPagado As Decimal = 0
        Dim mSaldo As Decimal = 0

        If ProcesoDeOperacion = 2 Or ProcesoDeOperacion = 3 Or ProcesoDeOperacion = 6 Then
            If IsNumeric(tbTotalPagado.Text) Then
                mTotalPagado = tbTotalPagado.Text
            End If
            If IsNumeric(tbSaldo.Text) Then
                mSaldo = tbSaldo.Text
            End If
        End If
    End Sub

    ''' <summary>
    ''' Creates a clsLevantaPDFyXMLPPD for one credit and installment and assigns the three
    ''' name/file pairs. Actualizar is set last, after all the inputs.
    ''' </summary>
    Private Sub EnviarFacturasAlServidor(ByVal pBaseDeDatos As String, ByVal pServidor As String, ByVal Credito As Integer, ByVal NumeroDeAbono As Integer,
                                         ByVal pNombrePDF As String, ByVal pArchivoPDF As String, ByVal pNombreXML As String,
                                         ByVal pArchivoXML As String, ByVal pNombreCXML As String, ByVal pArchivoCXML As String)
        Dim oLevantaPDFyXMLPPD As clsLevantaPDFXML.clsLevantaPDFyXMLPPD = Nothing

        oLevantaPDFyXMLPPD = New clsLevantaPDFXML.clsLevantaPDFyXMLPPD

        'Inicializamos parametros de la clase
        With oLevantaPDFyXMLPPD
            .BaseDeDatos = pBaseDeDatos
            .Servidor = pServidor
            .Credito = Credito
            .NumeroDeAbono = NumeroDeAbono

            .NombrePDF = pNombrePDF
            .ArchivoPDF = pArchivoPDF
            .NombreXML = pNombreXML
            .ArchivoXML = pArchivoXML
            .NombreCXML = pNombreCXML
            .ArchivoCXML = pArchivoCXML

            .Actualizar = True
        End With
    End Sub

    ''' <summary>
    ''' Rows.Clear removes all rows except the new-row placeholder when AllowUserToAddRows is on.
    ''' </summary>
    Private Sub LimpiarGridDetalleDeProductos()
        dgvProductos.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Resets the product totals to "$0.00", text that later parses as zero in ValidaInformacion.
    ''' </summary>
    Private Sub LimpiarControlesTotalesDDP()
        tbSubTotal.Text = "$0.00"
        tbDescuento.Text = "$0.00"
        tbImpuestosR.Text = "$0.00"
        tbImpuestosT.Text = "$0.00"
        tbOtros.Text = "$0.00"
        tbTotal.Text = "$0.00"
    End Sub

    ''' <summary>
    ''' Resets the three payment totals; with tbSaldo at "$0.00", ValidaInformacion refuses to
    ''' accept until installments are loaded again.
    ''' </summary>
    Private Sub LimpiarControlesTotalesPagos()
        tbTotalACobrar.Text = "$0.00"
        tbTotalPagado.Text = "$0.00"
        tbSaldo.Text = "$0.00"
    End Sub

    Private Sub LimpiarGridPagos()
        dgvDetalleDeAbonos.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Fills the installment grid from an open reader, which the caller closes. Scheduled and paid
    ''' amounts are summed and the balance is their difference. Example: three installments of 1,000
    ''' with one paid gives $3,000.00 to collect, $1,000.00 paid and $2,000.00 balance.
    ''' </summary>
    Private Sub MoverInformacionDeAbonosAPantalla(ByVal rsData As OleDb.OleDbDataReader, ByRef Grid As DataGridView)
        Dim Elementos() As String = New String(8) {}
        Dim Registro As Integer = 0
        Dim mTotalACobrar As Decimal = 0.0
        Dim mTotalPagado As Decimal = 0.0
        Dim mSaldo As Decimal = 0.0

        ' New rows are turned off while filling, so the row index Registro matches the records
        ' read.
        Grid.AllowUserToAddRows = False
        Grid.Visible = False
        Grid.Rows.Clear()

        Do While rsData.Read
            ' A blank row is added first, and then each cell is set through its gdp_ column
            ' constant.
            Grid.Rows.Add(Elementos)

            Grid.Item(gdp_NumeroDePago, Registro).Value = rsData("NumeroDeAbono")
            Grid.Item(gdp_FechaProgramada, Registro).Value = rsData("Fecha de cobro")
            Grid.Item(gdp_ImporteProgramado, Registro).Value = rsData("Importe del cobro")
            mTotalACobrar = mTotalACobrar + rsData("Importe del cobro")
            Grid.Item(gdp_FechaDePago, Registro).Value = rsData("Fecha de abono")
            Grid.Item(gdp_ImportePagado, Registro).Value = rsData("Importe de abono")
            mTotalPagado = mTotalPagado + rsData("Importe de abono")
            Grid.Item(gdp_Serie, Registro).Value = rsData("Letra de factura")
            Grid.Item(gdp_Folio, Registro).Value = rsData("Factura")
            ' The pay cell's color comes from RevisaAbonoPagado: green if something was paid, red
            ' if the scheduled date has passed, normal otherwise.
            Grid.Item(gdp_Pagar, Registro).Style = RevisaAbonoPagado(Format(Now(), "yyyy-MM-dd"), rsData("Fecha de cobro"), rsData("Importe de abono"))

            Registro = Registro + 1
        Loop

        mSaldo = mTotalACobrar - mTotalPagado

        Grid.AutoResizeColumns()
        Grid.Refresh()
        Grid.Visible = True

        tbTotalACobrar.Text = Format(mTotalACobrar, "$###,###,###,##0.00")
        tbTotalPagado.Text = Format(mTotalPagado, "$###,###,###,##0.00")
        tbSaldo.Text = Format(mSaldo, "$###,###,###,##0.00")

        ' Only modes 3 and 6 leave the calendar open to new rows; other modes keep it closed after
        ' loading.
        If ProcesoDeOperacion = 3 Or ProcesoDeOperacion = 6 Then
            Grid.AllowUserToAddRows = True
        End If
    End Sub

    ''' <summary>
    ''' Loads the sale lines from an open reader, which the caller closes; the layout matches the
    ''' gp_ constants.
    ''' </summary>
    Private Sub MoverInformacionDeProductosAPantalla(ByVal rsData As OleDb.OleDbDataReader, ByRef Grid As DataGridView)
        Dim mTexto As String = ""

        Grid.AllowUserToAddRows = False
        Grid.Visible = False
        Grid.Rows.Clear()

        Do While rsData.Read()
            With Grid
                ' Seven values fill gp_Secuencia through gp_Total, and the serial-number column
                ' stays empty. The sequence is zero-padded, so 7 becomes "007".
                .Rows.Add(Format(rsData("Secuencia"), "000"),
                          rsData("Producto").ToString.Trim,
                          rsData("Descripcion").ToString.Trim,
                          Format(rsData("Cantidad"), "###,###,###,##0.000"),
                          Format(rsData("Precio unitario"), "$###,###,###,##0.00"),
                          Format(rsData("Importe de aportacion excenta"), "$###,###,###,##0.00"),
                          Format(rsData("Importe de venta"), "$###,###,###,##0.00"))
            End With
        Loop

        Grid.AutoResizeColumns()
        Grid.Refresh()
        Grid.Visible = True

        ' As with the calendar, only modes 3 and 6 allow adding product rows after loading.
        If ProcesoDeOperacion = 3 Or ProcesoDeOperacion = 6 Then
            Grid.AllowUserToAddRows = True
        End If
    End Sub

    ''' <summary>
    ''' Builds one grid row per payment from an open reader, with a description listing the forms
    ''' used. For example, cash and vouchers above zero give "Efectivo, Vales". The payment total
    ''' shown in tbTotalPagado adds only rows whose consecutive number is above 1.
    ''' </summary>
    Private Sub MoverInformacionDePagosAPantalla(ByVal rsData As OleDb.OleDbDataReader, ByRef Grid As DataGridView)
        Dim Elementos() As String

        Dim gNumeroDePago As Integer = 0
        Dim gFechaProgramada As String = ""
        Dim gImporteProgramado As Decimal = 0
        Dim gDescripcion As String = ""
        Dim gSerie As String = ""
        Dim gFactura As String = ""
        Dim gFechaDePago As String = ""
        Dim gTotalPagado As Decimal = 0
        Dim gTextoDelPago As String = ""
        Dim gTotalDePagos As Decimal = 0

        Grid.AllowUserToAddRows = False
        Grid.Visible = False
        Grid.Rows.Clear()

        Do While rsData.Read
            With Grid
                'Asigando registro a la grilla
                gNumeroDePago = 0
                gFechaProgramada = ""
                gImporteProgramado = 0
                gDescripcion = ""
                gSerie = ""
                gFactura = ""
                gFechaDePago = ""
                gTotalPagado = 0
                gTextoDelPago = ""

                If IsNumeric(rsData("Consecutivo")) Then
                    gNumeroDePago = rsData("Consecutivo")
                End If
                If IsDate(rsData("Fecha programada")) Then
                    gFechaProgramada = rsData("Fecha programada")
                End If
                If IsNumeric(rsData("Total a pagar")) Then
                    gImporteProgramado = rsData("Total a pagar")
                End If
                If rsData("Importe") > 0 Then
                    gTextoDelPago = "Efectivo"
                End If
                If rsData("Importe en vales") > 0 Then
                    ' A ", " separator is added only when some text is already present, so the
                    ' list never starts with a comma.
                    If Len(Trim(gTextoDelPago)) > 0 Then
                        gTextoDelPago = gTextoDelPago & ", "
                    End If
                    gTextoDelPago = gTextoDelPago & "Vales"
                End If
                If rsData("Importe en moneda extranjera") > 0 Then
                    If Len(Trim(gTextoDelPago)) > 0 Then
                        gTextoDelPago = gTextoDelPago & ", "
                    End If
                    gTextoDelPago = gTextoDelPago & rsData("DescripcionTipoDeMoneda").ToString.Trim
                End If
                If rsData("Importe en documentos") > 0 Then
                    If Len(Trim(gTextoDelPago)) > 0 Then
                        gTextoDelPago = gTextoDelPago & ", "
                    End If
                    gTextoDelPago = gTextoDelPago & "Importe en documentos"
                End If
                If rsData("Importe en documentos internos") > 0 Then
                    If Len(Trim(gTextoDelPago)) > 0 Then
                        gTextoDelPago = gTextoDelPago & ", "
                    End If
                    gTextoDelPago = gTextoDelPago & "Importe en notas de credito"
                End If
                If Len(gTextoDelPago.Trim) > 0 Then
                    gDescripcion = gTextoDelPago.Trim
                End If
                gTextoDelPago = ""
                gSerie = ""
                gFactura = ""
                If IsNumeric(rsData("Total pagado")) Then
                    gTotalPagado = rsData("Total pagado")
                End If
                ' Example: payments 1, 2 and 3 with 500, 300 and 200 give a total of $500.00,
                ' because payment 1 is neither summed nor given a payment date.
                If gTotalPagado > 0 AndAlso gNumeroDePago > 1 Then
                    gTotalDePagos = gTotalDePagos + gTotalPagado
                    If IsDate(rsData("Fecha del pago")) Then
                        gFechaDePago = rsData("Fecha del pago")
                    End If
                End If
                gTextoDelPago = ""

                ' Nine values per row, in the order the payment grid is expected to hold them.
                Elementos = {Format(gNumeroDePago, "000"),
                             gFechaProgramada,
                             Format(gImporteProgramado, "$###,###,###,##0.00"),
                             gDescripcion,
                             gSerie,
                             gFactura,
                             gFechaDePago,
                             Format(gTotalPagado, "$###,###,###,##0.00"),
                             gTextoDelPago}

                .Rows.Add(Elementos)
            End With
        Loop

        Grid.AutoResizeColumns()
        Grid.Visible = True

        tbTotalPagado.Text = Format(gTotalDePagos, "$###,###,###,##0.00")
        If ProcesoDeOperacion = 3 Then
            Grid.AllowUserToAddRows = True
        End If
    End Sub

    ''' <summary>
    ''' Opens the payment capture for the installment in row gRegistro. When it ends NORMAL, it
    ''' rewrites the collection, writes the payment header and its currency and document lines,
    ''' adjusts the installments and refreshes the previous balances. Every ending then runs
    ''' Finalizar, BotonAceptarClick and a reload, so the paid row shows up green.
    ''' </summary>
    Private Sub MuestraLaVentanaDeRegistroDePago(ByVal NumeroDePago As Integer, ByVal Renglon As Integer)
        Dim rs As OleDb.OleDbDataReader = Nothing

        oCapturarPago = New clsCapturaDePago.clsCapturaDePagos

        With oCapturarPago
            .Servidor = pServidor
            .BaseDeDatos = pBaseDeDatos
            .TipoDeDocumento = "P"

            .Cliente = pCliente
            .RFC = pRFC
            .Regimen = pRegimen
            .IdVentaE = pIdVenta
            .IdPagoE = 0
            ' The amount due is the scheduled amount in column 2 of the current row.
            .TotalAPagar = dgvDetalleDeAbonos.Item(2, gRegistro).Value

            .NombreDeUsuario = pNombreDeUsuario

            '---------------------------------------------
            '   Capturar la informacion necesaria para el 
            '   timbrado con el comprobante.
            '
            .CapturarInformacion()
            ' A blank end code leaves pCodigoDeFin empty, as LimpiarCamposResultadoDeCapturaPago
            ' left it, so CellClick skips printing.
            If Len(Trim(.CodigoDeFin)) > 0 Then
                pCambio = .Cambio

                pCodigoDeFin = .CodigoDeFin

                If pCodigoDeFin = "NORMAL" Then
                    ' Uses pCredito from the property, while the caller passes tbCredito.Text on
                    ' to RegistrarElPagoDelAbono.
                    rs = oMantPagos.RegrabarCobroPorAbonoAlCredito(pBaseDeDatos, pServidor, pCredito, NumeroDePago, pFechaDePago, pHoraDePago,
                                                               pNombreDeUsuario.Trim, Format(Now(), "yyyy-MM-dd"))
                    If rs.HasRows Then
                        rs.Read()
                        If rs("Resultado") = "OK" Then
                            rs.Close()
                            ' When any foreign-currency, credit-note or document amount is
                            ' present, the header records total minus change and no vouchers.
                            ' Otherwise it records the MXN and voucher amounts. Example: a total
                            ' of 1,200 with change of 50 and some foreign currency records 1,150.
                            If pSumaMEME > 0 Or pSumaDeNDCME > 0 Or pSumaDeDocumentosME > 0 Then
                                rs = oMantPagos.GrabarPagoPorAbonoAlCredito(pBaseDeDatos, pServidor, pCredito, NumeroDePago, dgvDetalleDeAbonos.Item(2, gRegistro).Value,
                                                                        pTotalDelPago - pCambio, 0, pFechaDePago, pHoraDePago, pMetodoDePago)
                            Else
                                rs = oMantPagos.GrabarPagoPorAbonoAlCredito(pBaseDeDatos, pServidor, pCredito, NumeroDePago, dgvDetalleDeAbonos.Item(2, gRegistro).Value,
                                                                        pImporteMN, pImporteEnVales, pFechaDePago, pHoraDePago, pMetodoDePago)
                            End If
                            If rs.HasRows Then
                                rs.Read()
                                If rs("Resultado") = "OK" Then
                                    'Grabado el encabezado del pago del abono registrar el pago del abono 
                                    'por moneda extrajera 
                                    For x = 0 To UBound(pMonedaExtranjera, 2)
                                        If Len(Trim(pMonedaExtranjera(0, x))) > 0 Then
                                            rs.Close()
                                            rs = oMantPagos.GrabarPagoPorAbonoME(pBaseDeDatos, pServidor, pCredito, NumeroDePago, pMonedaExtranjera(0, x),
                                                                             pMonedaExtranjera(2, x), pMonedaExtranjera(3, x), pMonedaExtranjera(4, x))
                                        End If
                                    Next

                                    'Grabado el encabezado del pago del abono registrar el pago del abono
                                    'por documentos
                                    For x = 0 To UBound(pDocumentos, 2)
                                        ' Index 9 is gd_FormaPago, and a blank value marks an
                                        ' unused document slot.
                                        If Len(Trim(pDocumentos(9, x))) > 0 Then
                                            rs.Close()
                                            ' Bare indexes match the gd_ constants of the same
                                            ' value; for example, 0 is gd_FecOper, 3
                                            ' gd_TipoCadenaPago and 7 gd_Documento. Three
                                            ' positions are sent as DBNull.
                                            rs = oMantPagos.GrabarPagoPorAbonoDocumentos(pBaseDeDatos, pServidor, pCredito, NumeroDePago,
                                                                                     pDocumentos(0, x), pDocumentos(1, x),
                                                                                     pDocumentos(2, x), pDocumentos(4, x),
                                                                                     pDocumentos(5, x), pDocumentos(6, x),
                                                                                     pDocumentos(8, x), pDocumentos(7, x), pDocumentos(gd_RValor, x),
                                                                                     pDocumentos(gd_ENumInst, x), pDocumentos(gd_ERFC, x),
                                                                                     pDocumentos(gd_ENombre, x), DBNull.Value, pDocumentos(gd_ETpoDeCta, x),
                                                                                     pDocumentos(gd_ECuenta, x), pDocumentos(3, x), DBNull.Value,
                                                                                     pDocumentos(16, x), pDocumentos(gd_RRFC, x),
                                                                                     pDocumentos(gd_RNombre, x), DBNull.Value, pDocumentos(gd_RTpoDeCta, x),
                                                                                     pDocumentos(gd_RCuenta, x), pDocumentos(gd_RConcepto, x), pDocumentos(gd_RIVA, x))
                                        End If
                                    Next
                                End If
                            End If
                        End If
                    End If

                    '--------------------------------------------
                    '   Realizar el ajuste de abonos por 
                    '   importe diferente al registrado.
                    '
                    rs.Close()
                    ' The adjustment runs whenever the capture ended NORMAL, whatever the outcome
                    ' of the writes above.
                    rs = oMantPagos.AjusteDeAbonosPorImporteDiferente(pBaseDeDatos, pServidor, pCredito, NumeroDePago, pNombreDeUsuario)
                    If rs.HasRows Then
                        rs.Read()

                        If rs("Resultado") = "NOK" Then
                            MsgBox("Ocurrio un error al realizar ajuste de abonos por importe diferente. " _
                                   & "Notifique a su administrador de sistemas.",
                                   MsgBoxStyle.Critical, "ERROR EN AJUSTE DE ABONOS")
                        ElseIf rs("Resultado") = "OK" Then
                            rs.Close()
                            ' Previous balances are recalculated only after the adjustment answers
                            ' "OK"; a "NOK" answer is reported and stops here.
                            rs = oMantCXC.ActualizaSaldoAnteriorEnCadaCobro(pBaseDeDatos, pServidor, pCredito)
                            If rs.HasRows Then
                                rs.Read()

                                If rs("Resultado") = "NOK" Then
                                    MsgBox("Ocurrio un error al actualizar saldo anterior en cada cobro. " _
                                           & "Notifique a su administrador de sistemas.",
                                           MsgBoxStyle.Critical, "ERROR EN AJUSTE DE ABONOS")
                                End If
                            End If
                        End If

                    End If
                    rs.Close()

                ' These end codes are accepted without any database work in this control.
                ElseIf .CodigoDeFin = "CREDITO" Then
                ElseIf .CodigoDeFin = "GNDC" Then
                End If
            End If
        End With
        ' Called for every ending of the capture, including a blank end code.
        oCapturarPago.Finalizar()

        ' In mode 3 this validates and rewrites the calendar and may close the control; in mode 5
        ' it does nothing. The reload then refreshes both grids with the new payment.
        Call BotonAceptarClick()
        Call ObtenerLaInformacionDeLaNota()
    End Sub

    ''' <summary>
    ''' Generates the CFDI 4.0 invoice with payment complement for one installment. arrErrores
    ''' receives a code and a message. On success, the resulting files are handed to
    ''' EnviarFacturasAlServidor.
    ''' </summary>
    Private Sub GenerarFacturaConComplementoDePago(ByVal NumeroDeAbono As Integer, ByVal VersionDeDemostracion As Boolean)
        Dim arrErrores As String() = {"", ""}
        Dim pArchivoPDF As String = Nothing
        Dim pArchivoXML As String = Nothing
        Dim pArchivoPDFCliente As String = Nothing
        Dim pArchivoXMLCliente As String = Nothing
        Dim pNombrePDFCliente As String = Nothing
        Dim pNombreXMLCliente As String = Nothing

        Select Case pVersionCFDI
            Case "4.0"
                oFactura40PPD = New clsFactura.clsFactura40PPD

                '----------------------------------------------------------
                ' Creamos la factura a nombre del CLIENTE y nos ubicamos 
                ' en la ruta del servidor para grabar la FACTURA A NOMBRE 
                ' DEL CLIENTE
                '
                oFactura40PPD.GenerarCFDI40PPD(pServidor, pBaseDeDatos, pCredito, NumeroDeAbono, "P",
                                VersionDeDemostracion, pArchivoPDF, pArchivoXML, pArchivoPDFCliente, pArchivoXMLCliente, 0, 0, False, arrErrores(0),
                                arrErrores(1))

                ' Si el Error es diferente de Null quiere decir que ocurrio un error
                If arrErrores(0).Trim > "" Then
                    ' "WARNING" is shown as advice and the invoice is not rolled back. Because the
                    ' code stays non-empty, the check below still skips sending the files.
                    If arrErrores(0) = "WARNING" Then
                        MsgBox("Mensaje de advertencia: [" & arrErrores(1) & "]", MsgBoxStyle.OkOnly, "ADVERTENCIA")
                    Else
                        MsgBox("Codigo de error: [" & arrErrores(0).Trim & "]. Mensaje de error: [" & arrErrores(1) & "]", MsgBoxStyle.OkOnly, "ERROR AL GENERAR FACTURA ELECTRONICA")

                        '------------------------------------------------
                        '   Hacer el rollback de la factura. 
                        Call oRollBackFactPPD.RollBackFactura40PPD(pBaseDeDatos, pServidor, pCredito, NumeroDeAbono)
                    End If

                End If
        End Select

        ' Files are sent only when the generator returned an empty error code.
        If arrErrores(0).Trim = "" Then
            pNombrePDFCliente = ""
            pNombreXMLCliente = ""
            EnviarFacturasAlServidor(pBaseDeDatos, pServidor, pCredito, NumeroDeAbono, pArchivoPDF,
                                 pArchivoXML, pArchivoPDFCliente, pArchivoXMLCliente, pNombrePDFCliente, pNombreXMLCliente)
        End If
    End Sub

    ''' <summary>
    ''' Resets every capture result so that no amount, document or end code leaks into the next
    ''' payment.
    ''' </summary>
    Private Sub LimpiarCamposResultadoDeCapturaPago()
        pFechaDePago = ""
        pHoraDePago = ""
        pMetodoDePago = Nothing
        pFormaDePago = Nothing
        pImporteMN = 0.0
        pImporteEnVales = 0.0
        pSumaMEMN = 0.0
        pSumaMEME = 0.0
        pMonedaExtranjera = Nothing
        pSumaDeNDCMN = 0.0
        pSumaDeNDCME = 0.0
        pNotasDeCredito = Nothing
        pSumaDeDocumentosMN = 0.0
        pSumaDeDocumentosME = 0.0
        pDocumentos = Nothing
        pSaldoACredito = 0.0
        pObservaciones = ""
        pPagoInicial = 0.0
        pPeriodoDeTiempo = 0
        pAPartirDe = Nothing
        pNumeroDePagos = 0
        pPagos = Nothing
        pRFCACT = Nothing
        pNombreACT = Nothing
        pRegimenACT = Nothing
        pDomicilioACT = Nothing
        pTotalDelPago = 0.0
        pCambio = 0.0
        pCodigoDeFin = ""
    End Sub

    ''' <summary>
    ''' Lets through only digits and Backspace, beeping on any other key; text pasted in does not
    ''' pass through KeyPress.
    ''' </summary>
    Private Sub OnlyNumbers_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If Not Char.IsDigit(e.KeyChar) AndAlso Not e.KeyChar = ChrW(Keys.Back) Then
            e.Handled = True
            System.Media.SystemSounds.Beep.Play()
        End If
    End Sub

    ''' <summary>
    ''' Loads the calendar for the credit shown in tbCredito and then the sale lines for tbIdVenta.
    ''' Products are fetched only when the credit has installments; otherwise neither grid is
    ''' refilled. The reader closed at the end is whichever one was opened last.
    ''' </summary>
    Private Sub ObtenerLaInformacionDeLaNota()
        Dim rsData As OleDb.OleDbDataReader = Nothing

        '------------------------------------------------------------
        '   Traer informacion del calendario de pagos.
        '
        rsData = oMantCXC.ConsultaAbonosXCredito(pBaseDeDatos, pServidor, tbCredito.Text)
        If rsData.HasRows Then
            Call MoverInformacionDeAbonosAPantalla(rsData, dgvDetalleDeAbonos)
            rsData.Close()

            '-------------------------------------------------------------
            '   Traer informacion de productos.
            '
            rsData = oMantOpCaja.DatosVentaDetalle(pBaseDeDatos, pServidor, tbIdVenta.Text)
            If rsData.HasRows Then
                Call MoverInformacionDeProductosAPantalla(rsData, dgvProductos)
            End If
        End If
        rsData.Close()
    End Sub

    ''' <summary>
    ''' Opens the print-selection dialog with the CFDI usage catalog and reads back the relation
    ''' type, related UUIDs and usage. The answer picks the action: 1 prints the payment receipt, 2
    ''' the note report, 3 an invoice for version 4.0 or the receipt otherwise, and 0 nothing. The
    ''' dialog is disposed afterwards.
    ''' </summary>
    Private Sub RegistrarElPagoDelAbono(ByVal Credito As Integer, ByVal NumeroDeAbono As Integer, ByVal TotalAPagar As Decimal)
        Dim frmSeleccionDeImp As syroLia.frmSeleccionDeImpresion = Nothing
        Dim NotaHija As Boolean = False

        frmSeleccionDeImp = New syroLia.frmSeleccionDeImpresion
        dsSAT = oConsSAT.DSConsUsoCFDIPersFoMyTDRVisibleEnCajas(pBaseDeDatos, pServidor, pPersonaFoM)
        With frmSeleccionDeImp
            .UcSeleccionDeImpresion1.BaseDeDatos = pBaseDeDatos
            .UcSeleccionDeImpresion1.Servidor = pServidor
            .UcSeleccionDeImpresion1.VentaOAbono = "A"
            .UcSeleccionDeImpresion1.DGyPC = dsSAT
            .UcSeleccionDeImpresion1.UsoCFDI = usoCFDIxCliente
            .UcSeleccionDeImpresion1.Cliente = tbCliente.Text
            .UcSeleccionDeImpresion1.VersionCFDI = pVersionCFDI
            .ShowDialog()

            TipoDeRelacionCFDI = .UcSeleccionDeImpresion1.TipoDeRelacion
            ' CType throws if the dialog returns anything but a two-dimensional Object array;
            ' Nothing stays Nothing, and UUIDRelacionados then skips it.
            UUIDsRelacionados = CType(.UcSeleccionDeImpresion1.UUIDRelacionados, Object(,))
            usoCFDIxCliente = .UcSeleccionDeImpresion1.UsoCFDI

            Select Case .UcSeleccionDeImpresion1.Respuesta
                Case 1
                    Call GenerarComprobanteDePago(System.Windows.Forms.Application.StartupPath, Credito)
                Case 2
                    Call GenerarReporteDeNota(pIdVenta, Credito, NumeroDeAbono)
                Case 3
                    Select Case pVersionCFDI
                        Case "4.0"
                            ' The usage and the related UUIDs are written to the database before
                            ' the invoice is generated.
                            Call ActualizaUsoCFDIxCliente(tbCliente.Text, usoCFDIxCliente)

                            Call UUIDRelacionados()

                            Call GenerarFacturaConComplementoDePago(NumeroDeAbono, pVersionDeDemostracion)
                        Case Else
                            Call GenerarComprobanteDePago(System.Windows.Forms.Application.StartupPath, Credito)
                    End Select
                Case 0
            End Select
        End With
        frmSeleccionDeImp.Dispose()
    End Sub

    ''' <summary>
    ''' Prints the sale note by sale id; the credit and installment number are not passed to the
    ''' printer.
    ''' </summary>
    Private Sub GenerarReporteDeNota(ByVal IdVentaE As Integer, ByVal Credito As Integer, ByVal NumeroDeAbono As Integer)
        Dim Log As String = ""
        Dim NombreDeArchivo As String = ""

        oImpNota = New clsImprimirNota.clsImprimirNota
        oImpNota.ImprimirNota(pServidor, pBaseDeDatos, IdVentaE, NombreDeArchivo)
    End Sub

    ''' <summary>
    ''' Writes each related UUID for the sale in tbIdVenta, passing the loop position X as its
    ''' sequence, the dialog's relation type and the entry's own type and UUID. With no entries
    ''' nothing is written, and each answer is checked and closed before the next write.
    ''' </summary>
    Private Sub UUIDRelacionados()
        Dim rsRelacionadosCFDI As OleDb.OleDbDataReader = Nothing
        Dim Consecutivo As Integer = 0
        Dim TipoRelacion As Integer = 0
        Dim UUID As String = ""

        If Not IsNothing(UUIDsRelacionados) Then
            For X = 0 To UBound(UUIDsRelacionados, 2)
                Consecutivo = UUIDsRelacionados(0, X)
                TipoRelacion = UUIDsRelacionados(1, X)
                UUID = UUIDsRelacionados(2, X)

                rsRelacionadosCFDI = oMantOpCaja.UUIDsRelacionados(pBaseDeDatos, pServidor, tbIdVenta.Text, X, TipoDeRelacionCFDI,
                                                                    TipoRelacion, UUID)
                If rsRelacionadosCFDI.HasRows Then
                    rsRelacionadosCFDI.Read()

                    If rsRelacionadosCFDI("Resultado") = "NOK" Then
                        MsgBox("Ocurrio un error al actualizar UUIDs relacionados en la base de " _
                               & "datos. Notifique al encargado del sistema.",
                               MsgBoxStyle.Critical, "ERROR AL ACTUALIZAR UUIDs RELACIONADOS EN LA BASE DE DATOS")
                    End If
                End If
                rsRelacionadosCFDI.Close()
            Next
        End If
    End Sub

    ''' <summary>
    ''' Prints the payment receipt for the whole credit, with NotaHija False and GenerarHoja True.
    ''' </summary>
    Private Sub GenerarComprobanteDePago(ByVal Ruta As String, ByVal Credito As Integer)
        Dim arrErrores As String() = {"", ""}
        Dim NombreDeArchivo As String = ""
        Dim NotaHija As Boolean = False
        Dim GenerarHoja As Boolean = False

        oImpCompP = New clsImprimirComprobantePago.clsImprimirComprobantePago

        NotaHija = False
        GenerarHoja = True
        oImpCompP.ImprimirComprobanteP(pServidor, pBaseDeDatos, Credito, NotaHija, GenerarHoja, "", "", "")

        '----------------------------------------------------------
        '   Si el Error es diferente de Null quiere decir que ocurrio un error
        '
        If arrErrores(0).Trim > "" Then
            If arrErrores(0) = "WARNING" Then
                MsgBox("Mensaje de advertencia: [" & arrErrores(1) & "]", MsgBoxStyle.OkOnly, "ADVERTENCIA")
            Else
                MsgBox("Codigo de error: [" & arrErrores(0).Trim & "]. Mensaje de error: [" & arrErrores(1) & "]", MsgBoxStyle.OkOnly, "ERROR AL GENERAR FACTURA ELECTRONICA")
            End If
        End If
    End Sub

    Private Function ActualizaInformacionDeCalendarioDePagos() As Boolean
        Dim resultado As Boolean = False
        Dim bTerminado = False

        With dgvDetalleDeAbonos
            Dim Renglon As Integer = 0
            Dim Campo As Integer = 0

            ' Every row is written, and False is returned if any row fails. An empty grid
            ' returns False.
            Do While Renglon <= .Rows.Count - 1
                ' Renglon = 0 ignores the initial False. When the grid allows new rows, the empty
                ' placeholder row has an amount of 0, so RegistrarDetalleDePagos writes nothing
                ' for it and returns True.
                resultado = RegistrarDetalleDePagos(Renglon) And (Renglon = 0 Or resultado)

                Renglon = Renglon + 1
            Loop
        End With

        Return resultado
    End Function

    ''' <summary>
    ''' After the record is created, the warehouse box is locked so that it cannot change for the
    ''' rest of the capture.
    ''' </summary>
    Private Function AgregarNota(ByVal Nota As Integer) As Boolean
        Dim bResultado As Boolean = False

        If CrearRegistro(Nota) Then
            tbAlmacen.ReadOnly = True
            bResultado = True
        End If

        Return bResultado
    End Function

    ''' <summary>
    ''' Creates the receivable record for pIdVenta. A "NOK" answer with Duplicado "E" means the sale
    ''' already exists; any other "NOK", or no answer at all, is a generic error. Any other answer
    ''' counts as success and clears CreandoRegistro.
    ''' </summary>
    Private Function CrearRegistro(ByVal NumeroDeNota As Integer) As Boolean
        Dim rsData As OleDb.OleDbDataReader = Nothing
        Dim resultado As Boolean = True

        rsData = oMantCXC.CrearRegistro(pBaseDeDatos, pServidor, pIdVenta)
        If rsData.HasRows Then
            rsData.Read()

            If rsData("Resultado") = "NOK" Then
                If rsData("Duplicado") = "E" Then
                    MsgBox("La venta que intenta ingresar ya esta registrada. Verifique su informacion.",
                           MsgBoxStyle.Critical, "ERROR AL REGISTRAR LA VENTA")
                    resultado = False
                Else
                    MsgBox("Ha ocurrido un error al capturar la venta. " _
                           & "Notifique a su administrador de sistemas.",
                           MsgBoxStyle.Critical, "ERROR AL REGISTRAR LA VENTA")
                    resultado = False
                End If
            Else
                CreandoRegistro = False
            End If
        Else
            MsgBox("Ha ocurrido un error al capturar la nota. " _
                   & "Notifique a su administrador de sistemas.",
                   MsgBoxStyle.Critical, "ERROR AL REGISTRAR LA NOTA")
            resultado = False
        End If
        rsData.Close()

        Return resultado
    End Function

    ''' <summary>
    ''' Returns the client's trimmed name for the number in tbCliente, or an empty string after a
    ''' warning when the client is not found.
    ''' </summary>
    Private Function BuscarNombreDelCliente() As Object
        Dim pNombre As String = ""
        Dim rsData As OleDb.OleDbDataReader = Nothing

        rsData = oMantClientes.ConsultaDatosClientes(pBaseDeDatos, pServidor, tbCliente.Text)
        If rsData.HasRows Then
            rsData.Read()
            pNombre = rsData("Nombre").ToString.Trim
        Else
            MsgBox("No se ha encontrado el registro del Cliente especificado.",
                   MsgBoxStyle.Exclamation, "Cliente")
        End If
        rsData.Close()

        Return pNombre
    End Function

    Private Function ObtenerEquivalenciaEnDias() As Integer
        Dim PeriodoDeTiempos As Integer = 0

        Return PeriodoDeTiempos
    End Function

    '--------------------------------------------------------
    ' Procedimiento para agregar funcionalidad a la tecla ENTER
    '
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message,
                                               ByVal keyData As Keys) As Boolean
        Dim bEstado As Boolean = True
        Dim gridViewCell As DataGridViewCell
        Dim ColumnIndex As Integer = 0
        Dim RowIndex As Integer = 0

        ' When focus is on grid
        If dgvProductos.Focused OrElse dgvProductos.IsCurrentCellInEditMode Then

            ' react on enter key
            If keyData = Keys.Enter Then

                gridViewCell = dgvProductos.CurrentCell
                If gridViewCell Is Nothing Then Return MyBase.ProcessCmdKey(msg, keyData)
                ColumnIndex = gridViewCell.ColumnIndex
                RowIndex = gridViewCell.RowIndex

                ' determine moving direction
                If ColumnIndex = dgvProductos.Columns.Count - 1 Then
                    If RowIndex = dgvProductos.Rows.Count - 1 Then
                        gridViewCell = dgvProductos.Rows(0).Cells(0)
                    Else
                        gridViewCell = dgvProductos.Rows(RowIndex + 1).Cells(0)
                    End If
                Else
                    gridViewCell = dgvProductos.Rows(RowIndex).Cells(ColumnIndex + 1)
                End If

                ' apply current cell
                Try
                    ' Assigning a cell that cannot become current throws; the exception is
                    ' swallowed, and the key is still consumed.
                    dgvProductos.CurrentCell = gridViewCell
                Catch ex As Exception
                End Try

                ' skip this message
                Return True

                ' when key is not enter key pass the message
            Else
                Return MyBase.ProcessCmdKey(msg, keyData)
            End If

            ' default state
        Else
            Return MyBase.ProcessCmdKey(msg, keyData)
        End If

    End Function

    ''' <summary>
    ''' Writes one calendar row back through RegrabarCobroRealizado, tolerating blank cells by
    ''' leaving their defaults. Rows with a scheduled amount of zero or less are skipped. The
    ''' function returns False only on a "NOK" answer; no answer counts as success.
    ''' </summary>
    Private Function RegistrarDetalleDePagos(ByVal Renglon As Integer) As Boolean
        Dim rsData As OleDb.OleDbDataReader = Nothing
        Dim bResultado As Boolean = True
        Dim NumeroDePago As Integer = 0
        Dim FechaProgramada As Object = Nothing
        Dim ImporteProgramado As Decimal = 0
        Dim ImportePagado As Decimal = 0
        Dim FechaDePago As Object = Nothing
        Dim FechaModificacion As Object = Nothing
        Dim bTerminado As Boolean = False

        If IsNumeric(dgvDetalleDeAbonos.Item(gdp_NumeroDePago, Renglon).Value) Then
            NumeroDePago = dgvDetalleDeAbonos.Item(gdp_NumeroDePago, Renglon).Value
        End If

        ' Dates are sent as yyyy-MM-dd text; a cell that does not parse as a date is sent as
        ' Nothing.
        If IsDate(dgvDetalleDeAbonos.Item(gdp_FechaProgramada, Renglon).Value) Then
            FechaProgramada = Format(CDate(dgvDetalleDeAbonos.Item(gdp_FechaProgramada, Renglon).Value), "yyyy-MM-dd")
        End If

        If IsNumeric(dgvDetalleDeAbonos.Item(gdp_ImporteProgramado, Renglon).Value) Then
            ImporteProgramado = dgvDetalleDeAbonos.Item(gdp_ImporteProgramado, Renglon).Value
        End If

        If IsNumeric(dgvDetalleDeAbonos.Item(gdp_ImportePagado, Renglon).Value) Then
            ImportePagado = dgvDetalleDeAbonos.Item(gdp_ImportePagado, Renglon).Value
        End If

        If IsDate(dgvDetalleDeAbonos.Item(gdp_FechaDePago, Renglon).Value) Then
            ' A year of 1 marks an empty DateTime, which is sent as DBNull. IIf evaluates both
            ' branches, which is harmless here because IsDate has already passed.
            FechaDePago = IIf(Year(dgvDetalleDeAbonos.Item(gdp_FechaDePago, Renglon).Value) > 1,
                              Format(CDate(dgvDetalleDeAbonos.Item(gdp_FechaDePago, Renglon).Value), "yyyy-MM-dd"),
                              DBNull.Value)
        End If

        If ImporteProgramado > 0 Then
            rsData = oMantCXC.RegrabarCobroRealizado(pBaseDeDatos, pServidor, tbAlmacen.Text, tbCaja.Text, tbIdVenta.Text, NumeroDePago,
                                                     0, "", FechaProgramada, ImporteProgramado, ImportePagado, FechaDePago,
                                                     FechaModificacion, pNombreDeUsuario, Format(Now(), "yyyy-MM-dd"))
            If rsData.HasRows Then
                rsData.Read()
                If rsData("Resultado") = "NOK" Then
                    MsgBox("Ha ocurrido un error al registrar el producto en CXP. " _
                           & "Notifique a su administrador de sistemas.",
                           MsgBoxStyle.Exclamation, "PRODUCTO DE CUENTAS POR PAGAR")
                    bResultado = False
                End If
            End If
            rsData.Close()
        End If

        Return bResultado
    End Function

    '-------------------------------------------------------------------------
    '   Utilizamos la propiedad DataGridViewCellStyle para darle formatos a
    '   las celdas del DataGridView y asi poder mostrar la informacion
    '   de los pagos.
    '
    '   Con la fecha actual y la fecha de pago programada para cada Abono.
    Function RevisaAbonoPagado(ByVal FechaActual As String, ByVal FechaProgramada As String, ByVal Abono As Decimal) As DataGridViewCellStyle
        Dim resultado As New DataGridViewCellStyle

        If Abono > 0 Then
            '-----------------------------------------------
            '   La celda del abono sera de color VERDE
            '
            resultado = dgvCellStyleGreen
        ElseIf FechaActual <= FechaProgramada Then
            '-----------------------------------------------
            '   La celda del abono sera de color normal
            '
            resultado = dgvCellStyleControl
        ElseIf FechaActual > FechaProgramada Then
            '-----------------------------------------------
            '   La celda del abono sera de color ROJO
            '
            resultado = dgvCellStyleRed
        End If
        Return resultado
    End Function

    ' Función para realizar la sumarización de cantidades de la 
    ' columna CANTIDAD contra la CANTIDAD de productos.
    '
    Private Function SumarizarGridDeProductos(ByVal Grid As DataGridView) As Decimal
        Dim mCantidad As Decimal = 0
        Dim x As Integer = 0

        For x = 0 To Grid.Rows.Count - 1
            If IsNumeric(Grid.Item(gp_Total, x).Value) Then
                mCantidad = mCantidad + Grid.Item(gp_Total, x).Value
            End If
        Next

        Return mCantidad
    End Function

    ''' <summary>
    ''' Recomputes tbTotal from the product grid and requires both a non-zero total and a non-zero
    ''' balance. Example: products worth $500.00 with tbSaldo at $0.00 fail with the payment
    ''' message. The balance check runs only after the total check passes, so at most one message
    ''' appears.
    ''' </summary>
    Private Function ValidaInformacion() As Boolean
        Dim resultado As Boolean = True
        Dim mTotal As Decimal = 0
        Dim mSaldo As Decimal = 0

        tbTotal.Text = Format(SumarizarGridDeProductos(dgvProductos), "$###,###,###,##0.00")
        If IsNumeric(tbTotal.Text) Then
            mTotal = tbTotal.Text
        End If
        If IsNumeric(tbSaldo.Text) Then
            mSaldo = tbSaldo.Text
        End If

        If mTotal = 0 Then
            MsgBox("Debe incluir productos en la nota y valores en las columnas para poder registrar la informacion.",
                   MsgBoxStyle.Exclamation, "ERROR DE CONTENIDO")

            resultado = False
        End If
        If resultado Then
            If mSaldo = 0 Then
                MsgBox("Debe especificar la informacion de pagos.",
                       MsgBoxStyle.Exclamation, "ERROR DE CONTENIDO")

                resultado = False
            End If
        End If

        ValidaInformacion = resultado
    End Function

#End Region

End Class
