''' <summary>
''' Captures a cash payment for a point-of-sale operation. The host writes the connection, store,
''' register, currencies and totals through write-only properties, then calls
''' InicializarElFormulario, and afterwards reads the payment date, time, paid total and end code.
''' An amount typed in tbImporteMN flows through SumaTodo into tbTotalDelPago and tbTotalDelPagoMN,
''' and that change turns the Registrar button on or off. Registering checks that the amount matches
''' the amount due to the cent, writes the payment through clsMantPagos, and raises SalirDePagos.
''' Escape, disposal without registering, or a failed write leave CodigoDeFin as CANCELADO.
''' </summary>
Public Class ucCapturaDePagosPOS

#Region "NUEVO DISEÑO"
    ''TEST PAG.FAC BANCARIZADAS

#End Region

#Region "VARIABLES PRIVADAS"

    ''' <summary>
    ''' Stays True until LimpiarCampos has reset the fields, so the TextChanged handlers of
    ''' tbImporteMN and tbTotalDelPago ignore text set before the form is initialized. Once cleared
    ''' it stays False for the life of the control.
    ''' </summary>
    Private Cargando As Boolean = True

    ''' <summary>
    ''' Set only by RegistrarPagoPorEgreso. The Disposed handler checks it to tell a registered
    ''' payment from an abandoned one.
    ''' </summary>
    Private ClickEnRegistrar As Boolean = False
    'Datos de la compra con tarjeta
    Private TipoCadPago = Nothing
    Private CertPago = Nothing
    Private CadPago = Nothing
    Private SelloPago = Nothing
    'Datos que serán propiedades

    Private pServidor As String = ""
    Private pBaseDeDatos As String = ""
    Private pAlmacen As Integer = 0
    Private pCaja As Integer = 0
    Private pTipoDeDocumento As String = ""
    Private pMonedaNacional As String = ""
    Private pMonedaPago As String = ""
    Private pTipoCambio As Decimal = 0
    Private pIdPOSE As Integer = 0
    Private pUsuario As String = ""
    Private pTotalAPagar As Decimal = 0
    Private pTotalAPagarMN As Decimal = 0

    Private pMON As String = ""
    Private pDES As String = ""
    Private pDEC As Decimal = 0.0
    Private pPVAR As Decimal = 0.0
    Private pIVIG = Nothing
    Private pFVIG = Nothing
    Private pVDC As Decimal = 0.0
    Private pVDV As Decimal = 0.0
    Private pVPM As Decimal = 0.0
    Private pPriVezGFValor As Boolean = True

    ''Variables privadas de los valores que serán propiedades ''PROPIEDADES DE SALIDA

    Private pFechaDePago As Date = Nothing
    Private pHoraDePago As Date = Nothing
    ''' <summary>
    ''' Filled only at the end of RegistrarPagoPorEgreso: either the captured total or 0 when the
    ''' write failed.
    ''' </summary>
    Private pTotalDelPago As Decimal = 0.0
    ''' <summary>
    ''' Becomes CANCELADO on Escape, on disposal before Registrar, or when the write fails.
    ''' ValidarInformacionPorIngreso resets it to NORMAL at the start of every Registrar attempt.
    ''' </summary>
    Private pCodigoDeFin As String = "NORMAL" '' o CANCELADO
#End Region

#Region "DECLARACION DE PROPIEDADES"

    Public WriteOnly Property Servidor() As String
        Set(value As String)
            pServidor = value
        End Set
    End Property

    Public WriteOnly Property BaseDeDatos() As String
        Set(value As String)
            pBaseDeDatos = value
        End Set
    End Property

    Public WriteOnly Property Almacen() As Integer
        Set(value As Integer)
            pAlmacen = value
        End Set
    End Property

    Public WriteOnly Property Caja() As Integer
        Set(value As Integer)
            pCaja = value
        End Set
    End Property

    ''' <summary>
    ''' Besides storing the value, this shows and enables the date and time pickers, so the pickers
    ''' stay hidden until the host sets a document type.
    ''' </summary>
    Public WriteOnly Property TipoDeDocumento() As String
        Set(ByVal Value As String)
            pTipoDeDocumento = Value
            ' A value of "P" makes ValidarInformacionPorAbono ask for confirmation of the date and
            ' time. ValidarInformacionPorIngreso shows the same message for "P" and for any other
            ' type.
            Me.lblFechaYHoraDePago.Visible = True
            Me.dtpFechaDePago.Visible = True
            Me.dtpHoraDePago.Visible = True
            Me.dtpFechaDePago.Enabled = True
            Me.dtpHoraDePago.Enabled = True
        End Set
    End Property

    Public WriteOnly Property MonedaNacional() As String
        Set(ByVal Value As String)
            pMonedaNacional = Value
        End Set
    End Property

    Public WriteOnly Property MonedaPago() As String
        Set(ByVal Value As String)
            pMonedaPago = Value
        End Set
    End Property

    Public WriteOnly Property TipoCambio() As Decimal
        Set(ByVal Value As Decimal)
            pTipoCambio = Value
        End Set
    End Property

    Public WriteOnly Property IdPOSE() As Integer
        Set(ByVal Value As Integer)
            pIdPOSE = Value
        End Set
    End Property

    Public WriteOnly Property TotalAPagar() As Decimal
        Set(ByVal Value As Decimal)
            pTotalAPagar = Value
            ' Shown with a dollar sign, so 1234.5 displays as "$1,234.50". Readers of this box
            ' strip "$" before converting.
            Me.tbTotalAPagar.Text = Format(pTotalAPagar, "$###,###,###,##0.00")
        End Set
    End Property

    Public WriteOnly Property TotalAPagarMN() As Decimal
        Set(ByVal Value As Decimal)
            pTotalAPagarMN = Value
            ' No currency sign, and up to four decimals are kept: 1234.5 shows "1,234.50" and
            ' 1.23456 shows "1.2346".
            Me.tbTotalAPagarMN.Text = Format(pTotalAPagarMN, "###,###,###,##0.00##")
        End Set
    End Property

    Public WriteOnly Property Usuario() As String
        Set(ByVal Value As String)
            pUsuario = Value
        End Set
    End Property

    Public ReadOnly Property FechaDePago() As Date
        Get
            Return pFechaDePago
        End Get
    End Property

    Public ReadOnly Property HoraDePago() As Date
        Get
            Return pHoraDePago
        End Get
    End Property

    Public ReadOnly Property TotalDelPago() As Decimal
        Get
            Return pTotalDelPago
        End Get
    End Property

    Public ReadOnly Property CodigoDeFin() As String
        Get
            Return pCodigoDeFin
        End Get
    End Property
#End Region

#Region "MANEJADORES DE EVENTOS"

    ''' <summary>
    ''' Raised after a registration attempt and on Escape, so the host can close the capture and
    ''' read the output properties.
    ''' </summary>
    Public Event SalirDePagos()

    Private Sub btnRegistrar_Click(sender As Object, e As EventArgs) Handles btnRegistrar.Click
        btnRegistrarClick()
    End Sub

    ''' <summary>
    ''' Hands a help address to Process.Start, which relies on the shell to open it with the default
    ''' handler.
    ''' </summary>
    Private Sub pbBELTAVEL_Click(sender As Object, e As EventArgs) Handles pbBELTAVEL.Click
        Dim miProceso As Process = New Process()
        With miProceso
            .StartInfo.FileName = "http://ayuda.example/Ayuda/CxC/CapturaDePago.php"
            .Start()
        End With
    End Sub

    Private Sub ucCapturaDePago_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ' A payment that was never registered is reported as cancelled with a zero total, however
        ' the control was closed.
        If Not ClickEnRegistrar Then
            Me.tbTotalDelPago.Text = "0.00"
            pCodigoDeFin = "CANCELADO"
        End If
    End Sub

    Private Sub frmCapturaDePago_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' Upper-casing does not change control characters, so Escape still yields 27 and matches
        ' Keys.Escape.
        Dim vAscii As Short = Asc(UCase(e.KeyChar))

        If vAscii = System.Windows.Forms.Keys.Escape Then
            Me.tbTotalDelPago.Text = "0.00"
            pCodigoDeFin = "CANCELADO"

            ' Escape does not go through any validation. The host receives the same exit event as
            ' after Registrar, with CodigoDeFin already CANCELADO.
            RaiseEvent SalirDePagos()
        End If
    End Sub

    Private Sub tbImporteMN_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbImporteMN.KeyPress
        Dim vAscii As Short = Asc(UCase(e.KeyChar))

        ' Enter submits from the amount field, which runs the same validation and write as
        ' clicking Registrar.
        If vAscii = Keys.Return Then
            btnRegistrarClick()
        Else
            ' A key is kept only when the helper hands back the same code. Any other result sets
            ' Handled, so the character never reaches the box.
            If vAscii = oProcGenerales.SoloNumeros(vAscii, True) Then
            Else
                e.Handled = True
            End If
        End If
    End Sub


    Private Sub frmCapturaDePago_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Both pickers start at the current moment. The user may change them before Registrar
        ' copies their values into the output date and time.
        Me.dtpFechaDePago.Value = Now
        Me.dtpHoraDePago.Value = Now
    End Sub

    '''EVENTOS CUALQUIER OBJETO
    Private Sub GotFocusEnCampos_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbImporteMN.GotFocus
        oProcGenerales.PintaFondoDelObjeto(sender, Color.Yellow)

    End Sub

    Private Sub LostFocusEnCampos_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbImporteMN.LostFocus

        If TypeOf sender Is TextBox Then
            Select Case sender.name
                Case "tbImporteMN"
                    ' Only tbImporteMN is wired to this handler, so the Select Case reformats the
                    ' amount as currency when the field loses focus.
                    oProcGenerales.AplicaFormatoDeMoneda(sender, sender.text)
            End Select
        End If

        oProcGenerales.PintaFondoDelObjeto(sender, Color.White)


    End Sub

    Private Sub tbImporteMN_TextChanged(sender As Object, e As EventArgs) Handles tbImporteMN.TextChanged
        If Not Cargando Then
            ' The helper runs before SumaTodo, so the totals are recomputed from whatever text it
            ' leaves in the field.
            oProcGenerales.ValidaQueElTextoNoQuedeVacio(sender)
            SumaTodo()
        End If
    End Sub

    Private Sub tbMoneda_TextChanged(sender As Object, e As EventArgs) Handles tbMoneda.TextChanged
        ' Only one total box is visible at a time. National currency shows the MN total, and any
        ' other currency shows the total with the dollar sign. Validation uses the same test to
        ' pick which total to compare against.
        If Me.tbMoneda.Text = pMonedaNacional Then
            Me.tbTotalAPagar.Visible = False
            Me.tbTotalAPagarMN.Visible = True
        Else
            Me.tbTotalAPagar.Visible = True
            Me.tbTotalAPagarMN.Visible = False
        End If
    End Sub

    Private Sub tbTotalDelPago_TextChanged(sender As Object, e As EventArgs) Handles tbTotalDelPago.TextChanged
        If Not Cargando Then
            ' The button follows tbTotalDelPago, which SumaTodo fills from tbImporteMN. Typing 0
            ' disables it, and typing 150 enables it.
            If ValidarSiHabilitaBotonRegistrar() Then
                Me.btnRegistrar.Enabled = True
            Else
                Me.btnRegistrar.Enabled = False
            End If
        End If
    End Sub

#End Region

#Region "METODOS PRIVADOS"
    ''AQUI PONER LOS PROCEDIMIENTOS

    Private Sub btnRegistrarClick()
        ' The write happens only when validation succeeds. On failure the message boxes have
        ' already been shown, no exit event is raised, and the user can correct the amount.
        If CBool(ValidarInformacionPorIngreso()) Then
            Call RegistrarPagoPorEgreso()
        End If
    End Sub

    ''' <summary>
    ''' Expected to run after the host has set MonedaPago, MonedaNacional and both totals, because
    ''' the tbMoneda assignment triggers the visibility switch and validation later compares against
    ''' these values.
    ''' </summary>
    Public Sub InicializarElFormulario()
        Me.tbMoneda.Text = pMonedaPago
        ' Clearing happens after tbMoneda is set, and LimpiarCampos turns Cargando off only after
        ' it has written the zeros, so the first reset does not trigger SumaTodo or the button
        ' check.
        Call LimpiarCampos()
        Me.tcFormasDePago.SelectedTab = Me.tpMonedaNacional
        Me.tbImporteMN.Select()
        Me.tbImporteMN.Focus()
    End Sub

    Private Sub LimpiarCampos()
        Dim DatosDeTarjeta As DataRow = Nothing
        Dim DatosComplementarios As DataRow = Nothing

        Me.tbImporteMN.Text = "0.00"
        Me.tbTotalDelPago.Text = "0.00"

        ' From this point every edit of the amount recalculates the totals and re-evaluates the
        ' Registrar button.
        Cargando = False
    End Sub

    ''' <summary>
    ''' Writes the cash part of the payment once, and only while Pagado is False and IMN is
    ''' positive. On success IMN is reduced by the amount used and Pagado becomes True, and the
    ''' caller reads both through ByRef. A zero or negative IMN leaves everything unchanged.
    ''' </summary>
    Private Sub RegistrarPagoDeAbono(ByVal IdPOSE As Integer, ByVal MDP As String, ByVal ImporteDocumento As Decimal, ByVal ImporteDocumentoMN As Decimal, ByRef ImporteCubierto As Decimal, ByRef ImporteCubiertoMN As Decimal, ByRef IMN As Decimal, ByRef Pagado As Boolean)
        Dim MantPagos As New clsALVIVIO.clsMantPagos
        Dim drMantPagos As OleDb.OleDbDataReader = Nothing
        Dim sMetodoDePago As String = "01"
        Dim vResultado As Boolean = True
        Dim PendientePorPagarMN As Decimal = 0.0

        Dim Estatus, Fault, Autorizacion, Referencia, VoucherImpreso_, RespuestaURL As Object
        Estatus = Nothing
        Fault = Nothing
        Autorizacion = Nothing
        Referencia = Nothing
        VoucherImpreso_ = Nothing
        RespuestaURL = Nothing

        If vResultado Then
            If Not Pagado Then
                If IMN > 0 Then
                    'Se recibe un abono en efectivo
                    Dim ImporteUtilizadoMN As Decimal = 0
                    ' Pagado is marked True whenever the helper reports success. A reader with no
                    ' rows also counts as success, with nothing subtracted from IMN.
                    vResultado = RegistrarEfectivoPagado(IdPOSE, IMN, ImporteDocumento, ImporteDocumentoMN, ImporteCubierto, ImporteCubiertoMN, MDP, ImporteUtilizadoMN, Pagado)
                    If vResultado Then
                        IMN = IMN - ImporteUtilizadoMN
                        ImporteUtilizadoMN = 0
                        Pagado = True
                    End If 'Pago en efectivo
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The amount written is taken from tbTotalDelPago, not from IMN. It is sent with an exchange
    ''' rate of one, and the stored procedure's reply decides success.
    ''' </summary>
    Private Function RegistrarEfectivoPagado(ByVal IdPOSE As Integer, ByRef IMN As Decimal, ByVal ImporteDocumento As Decimal, ByVal ImporteDocumentoMN As Decimal, ByRef ImporteCubierto As Decimal, ByRef ImporteCubiertoMN As Decimal, ByVal MDP As String, ByRef ImporteUtilizadoMN As Decimal, ByRef Pagado As Boolean) As Boolean
        Dim vResultado As Boolean = True
        Dim MantPagos As New clsALVIVIO.clsMantPagos
        Dim drMantPagos As OleDb.OleDbDataReader = Nothing
        Dim Estatus, Fault, Autorizacion, Referencia, VoucherImpreso_, RespuestaURL As Object
        Estatus = Nothing
        Fault = Nothing
        Autorizacion = Nothing
        Referencia = Nothing
        VoucherImpreso_ = Nothing
        RespuestaURL = Nothing
        Dim TotalAPagar As Decimal = 0.0
        Dim TotalAPagarMN As Decimal = 0.0
        Dim TotalDelPago As Decimal = 0.0
        Dim TotalDelPagoMN As Decimal = 0.0
        ' Each box is converted only when its text is numeric, after removing any "$". An
        ' unconvertible box leaves its total at 0.
        If IsNumeric(Me.tbTotalAPagar.Text) Then
            TotalAPagar = CDec(Replace(Me.tbTotalAPagar.Text, "$", ""))
        End If
        If IsNumeric(Me.tbTotalAPagarMN.Text) Then
            TotalAPagarMN = CDec(Replace(Me.tbTotalAPagarMN.Text, "$", ""))
        End If

        If IsNumeric(Me.tbTotalDelPago.Text) Then
            TotalDelPago = CDec(Replace(Me.tbTotalDelPago.Text, "$", ""))
        End If
        If IsNumeric(Me.tbTotalDelPagoMN.Text) Then
            TotalDelPagoMN = CDec(Replace(Me.tbTotalDelPagoMN.Text, "$", ""))
        End If

        If Not Pagado Then
            Dim sMetodoDePago As String = "01"
            ' The rate is fixed at 1, so the first branch always runs and the pending MN amount
            ' equals the payment: 250 gives 250.
            Dim TipoDeCambio As Decimal = 1
            Dim ImporteParaElPago As Decimal = 0.0
            Dim PendientePorPagarMN As Decimal = 0.0
            ImporteParaElPago = TotalDelPago
            ' With a zero total nothing is written and the function returns True.
            If ImporteParaElPago > 0 Then
                'Se está pagando en efectivo
                If TipoDeCambio >= 1 Then
                    PendientePorPagarMN = ImporteParaElPago * TipoDeCambio
                ElseIf TipoDeCambio < 1 Then
                    PendientePorPagarMN = ImporteParaElPago / TipoDeCambio
                End If
                drMantPagos = MantPagos.GrabarPagoPOS(pBaseDeDatos, pServidor, IdPOSE, pAlmacen, pCaja, pFechaDePago, MDP, sMetodoDePago, pMonedaPago, Decimal.One, ImporteDocumentoMN, ImporteParaElPago)
                If drMantPagos.HasRows Then
                    drMantPagos.Read()
                    ' Only a row whose Resultado column equals "OK" counts as written. The MN
                    ' amount is then added to the covered total and reported as used so the caller
                    ' can subtract it.
                    If drMantPagos("Resultado") = "OK" Then
                        ImporteCubiertoMN = ImporteCubiertoMN + PendientePorPagarMN
                        ImporteUtilizadoMN = PendientePorPagarMN
                    Else
                        vResultado = False
                    End If
                End If
                ' The reader is closed on both the OK and the rejected path before the result is
                ' returned.
                drMantPagos.Close()
            End If
        End If
        Return vResultado
    End Function

    ''' <summary>
    ''' Runs after ValidarInformacionPorIngreso has approved the amounts. It copies the chosen date
    ''' and time into the output properties, writes the payment, decides the end code and total, and
    ''' always finishes by raising SalirDePagos.
    ''' </summary>
    Private Sub RegistrarPagoPorEgreso()
        Dim sMetodoDePago As String = "PUE"
        Dim sFormaDePago As String = "01"
        Dim MontoCapturado As Decimal = 0.0
        Dim AnticipoEnPesosDLL As Decimal = 0.0
        Dim ImportePor As Decimal = 0.0

        ''Variables de salida
        pFechaDePago = Me.dtpFechaDePago.Value
        pHoraDePago = Me.dtpHoraDePago.Value

        sMetodoDePago = "PUE"

        sFormaDePago = "01"
        If IsNumeric(Me.tbTotalDelPago.Text) Then
            MontoCapturado = CDec(Me.tbTotalDelPago.Text)
        End If
        If IsNumeric(Me.tbTotalDelPagoMN.Text) Then
            AnticipoEnPesosDLL = CDec(Me.tbTotalDelPagoMN.Text)
        End If

        ' This is set before the payment is written. The Disposed handler then leaves CodigoDeFin
        ' as set by this routine.
        ClickEnRegistrar = True
        ''Aqui se registra el pago y el conector registra los kardex de factura correspondientes

        Dim sFormaDePagoKardex As String = "01"
        Dim MontoCapturadoKardex As Decimal = 0.0
        ' ImportePor is the typed amount without "$". It is passed ByRef as IMN, so after a
        ' successful write it holds what was not used.
        If IsNumeric(Me.tbImporteMN.Text) Then
            ImportePor = Replace(Me.tbImporteMN.Text, "$", "")

        End If

        Dim ProcesoTerminado As Decimal = 0.0
        Dim MontoUtilizadoDLLKardex As Decimal = 0.0
        Dim MontoUtilizadoMNKardex As Decimal = 0.0
        Dim MontoCapturadoMNKardex As Decimal = 0.0
        Dim MontoUtilizadoDLLIVAKardex As Decimal = 0.0
        Dim MontoUtilizadoMNIVAKardex As Decimal = 0.0

        Dim MantPagos = New clsALVIVIO.clsMantPagos
        Dim drMantPagos As OleDb.OleDbDataReader = Nothing
        Dim ResultadoRegistro As Boolean = True
        Dim Estatus, Fault, Autorizacion, Referencia, VoucherImpreso_, RespuestaURL As Object

        Estatus = Nothing
        Fault = Nothing
        Autorizacion = Nothing
        Referencia = Nothing
        VoucherImpreso_ = Nothing
        RespuestaURL = Nothing


        Dim Total As Decimal = CDec(Me.tbTotalAPagar.Text)
        Dim TotalMN As Decimal = 0.0
        If IsNumeric(Me.tbTotalAPagar.Text) Then
            Total = CDec(Me.tbTotalAPagar.Text)
        End If
        If IsNumeric(Me.tbTotalAPagarMN.Text) Then
            TotalMN = CDec(Me.tbTotalAPagarMN.Text)
        End If
        ''Todos los registros de pagos siempre vienen de POS
        Try
            ' ProcesoTerminado is a Decimal passed to a Boolean ByRef parameter, so VB copies the
            ' value back with conversion. True comes back as -1 and False as 0, which is why the
            ' next test compares against 0.
            RegistrarPagoDeAbono(pIdPOSE, sMetodoDePago, Total, TotalMN, MontoUtilizadoDLLKardex, MontoUtilizadoMNKardex, ImportePor, ProcesoTerminado)
        Catch ex As Exception
            ' Any exception during the write is treated like an unfinished write, so it reaches
            ' the failure message below instead of propagating.
            ProcesoTerminado = 0
        End Try
        ' Failure is reported only when an amount was typed. An empty or zero amount never
        ' attempts a write and exits silently with CodigoDeFin unchanged.
        If ProcesoTerminado = 0 AndAlso ImportePor > 0 Then
            MsgBox("No se pudo registrar el pago", MsgBoxStyle.Critical, "ERROR AL REGISTRAR")
            pCodigoDeFin = "CANCELADO"
            MontoCapturado = 0
        End If

        ' TotalDelPago reports the captured payment total, read from tbTotalDelPago at the start
        ' of this routine, or 0 when the payment was not recorded.
        pTotalDelPago = MontoCapturado

        ' Raised on success and on failure alike, so the host has to read CodigoDeFin to tell
        ' which happened.
        RaiseEvent SalirDePagos()
    End Sub

    ''' <summary>
    ''' Copies the typed amount into both payment totals without any conversion. Typing 1234.5 shows
    ''' "1,234.50" in tbTotalDelPago and tbTotalDelPagoMN. The due totals are read here but not
    ''' used.
    ''' </summary>
    Private Sub SumaTodo()

        Dim Anticipo As Decimal = 0.0
        Dim Pesos As Decimal = 0.0
        Dim DLL As Decimal = 0.0

        Dim NuevoTotalACobrar As Decimal = 0.0
        Dim TotalACobrarKardex As Decimal = 0.0
        Dim TotalACobrarKardexMN As Decimal = 0.0

        If IsNumeric(Me.tbImporteMN.Text) Then
            Anticipo = CDec(Me.tbImporteMN.Text)
        End If
        If IsNumeric(Me.tbTotalAPagar.Text) Then
            DLL = CDec(Me.tbTotalAPagar.Text)
        End If
        If IsNumeric(Me.tbTotalAPagarMN.Text) Then
            Pesos = CDec(Me.tbTotalAPagarMN.Text)
        End If
        TotalACobrarKardexMN = Anticipo
        TotalACobrarKardex = TotalACobrarKardexMN
        ' Changing this box fires tbTotalDelPago_TextChanged, which re-evaluates the Registrar
        ' button.
        Me.tbTotalDelPago.Text = Format(TotalACobrarKardex, "###,###,###,##0.00##")
        Me.tbTotalDelPagoMN.Text = Format(TotalACobrarKardexMN, "###,###,###,##0.00##")
    End Sub

    ''' <summary>
    ''' Reads the captured total and compares it with the amount due. Document type "P" first asks
    ''' the user to confirm the values, and a No stops the check before any amount is compared.
    ''' </summary>
    Private Function ValidarInformacionPorAbono()
        Dim vResultado As Boolean = True
        Dim Anticipo As Decimal = 0.0
        Dim PagoCon As Decimal = 0.0
        Dim AntPes As Decimal = 0.0
        Dim AntDLL As Decimal = 0.0
        Dim Pesos As Decimal = 0.0
        pFechaDePago = Me.dtpFechaDePago.Value
        pHoraDePago = Me.dtpHoraDePago.Value
        If IsNumeric(Me.tbTotalDelPago.Text) Then
            AntPes = CDec(Replace(Me.tbTotalDelPago.Text, "$", ""))
        End If
        If IsNumeric(Me.tbTotalDelPagoMN.Text) Then
            AntDLL = CDec(Replace(Me.tbTotalDelPagoMN.Text, "$", ""))
        End If
        If pTipoDeDocumento = "P" Then
            If MsgBox("Revise si los valores introducidos son correctos en especial Fecha y Hora del pago. Continuar..?", MsgBoxStyle.Information + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "VERIFICAR VALORES") = MsgBoxResult.No Then
                vResultado = False
            End If
        End If
        If vResultado Then
            If Me.tbMoneda.Text = pMonedaNacional Then
                ' Paying in national currency requires the captured total to exceed the MN amount
                ' due, so an exact payment fails here. The other branch accepts an equal amount.
                If AntPes > pTotalAPagarMN Then
                Else
                    MsgBox("El importe no cubre el monto a pagar", MsgBoxStyle.Critical, "IMPORTE INSUFICIENTE")
                    vResultado = False
                End If
            Else
                If AntPes >= pTotalAPagar Then
                Else
                    MsgBox("El importe no cubre el monto a pagar", MsgBoxStyle.Critical, "IMPORTE INSUFICIENTE")
                    vResultado = False
                End If
            End If
        End If

        Return vResultado
    End Function
    ''' <summary>
    ''' Rejects the payment unless the MN total equals the MN amount due when both are rounded to
    ''' cents. It then requires the captured total to reach the amount due in the payment currency.
    ''' </summary>
    Private Function ValidarInformacionPorIngreso()
        ''Aunque se inicia la rutina verdadera para ingresar el pago se llama antes a las formas de pago, 
        ''en si aqui se valida que los importes esten completos, o sea que pago=total
        Dim vResultado As Boolean = True
        Dim sMetodoDePago As String = "PUE"
        Dim sFormaDePago As String = "01"
        Dim MontoCapturado As Decimal = 0.0
        Dim AnticipoEnPesos As Decimal = 0.0
        Dim AnticipoEnPesosDLL As Decimal = 0.0
        ''Variables de salida
        pFechaDePago = Me.dtpFechaDePago.Value
        pHoraDePago = Me.dtpHoraDePago.Value

        sMetodoDePago = "PUE"


        sFormaDePago = "01"
        If IsNumeric(Me.tbTotalDelPago.Text) Then
            MontoCapturado = CDec(Replace(Me.tbTotalDelPago.Text, "$", ""))
        End If
        If IsNumeric(Me.tbTotalDelPagoMN.Text) Then
            AnticipoEnPesosDLL = CDec(Replace(Me.tbTotalDelPagoMN.Text, "$", ""))
        End If

        ' Reset before the checks, so a CANCELADO left by an earlier failed attempt does not
        ' remain once the user retries.
        pCodigoDeFin = "NORMAL"

        ' Compares formatted two-decimal strings, so amounts are equal when they round to the same
        ' cents: 100.004 matches a due of 100.00, but 100.01 does not.
        If Format(AnticipoEnPesosDLL, "###,###,###,##0.00") <> Format(pTotalAPagarMN, "###,###,###,##0.00") Then
            MsgBox("El importe debe ser igual al monto a pagar", MsgBoxStyle.Critical, "IMPORTES DIFERENTES")
            vResultado = False
        End If
        If vResultado Then
            ' National currency is compared with the MN due, and any other currency with
            ' TotalAPagar. Both branches show the same message whatever the document type.
            If Me.tbMoneda.Text = pMonedaNacional Then
                If MontoCapturado >= pTotalAPagarMN Then
                Else
                    If pTipoDeDocumento = "P" Then
                        MsgBox("El importe no cubre el monto a pagar", MsgBoxStyle.Critical, "IMPORTE INSUFICIENTE")
                        vResultado = False
                    Else
                        MsgBox("El importe no cubre el monto a pagar", MsgBoxStyle.Critical, "IMPORTE INSUFICIENTE")
                        vResultado = False
                    End If
                End If
            Else
                If MontoCapturado >= pTotalAPagar Then
                Else
                    If pTipoDeDocumento = "P" Then
                        MsgBox("El importe no cubre el monto a pagar.", MsgBoxStyle.Critical, "IMPORTE INSUFICIENTE")
                        vResultado = False
                    Else
                        MsgBox("El importe no cubre el monto a pagar", MsgBoxStyle.Critical, "IMPORTE INSUFICIENTE")
                        vResultado = False
                    End If
                End If
            End If
        End If
        Return vResultado
    End Function

    ''' <summary>
    ''' Registrar is enabled only for a strictly positive payment total. Empty, non-numeric or zero
    ''' text disables it.
    ''' </summary>
    Private Function ValidarSiHabilitaBotonRegistrar() As Boolean
        Dim Resultado As Boolean = False
        Dim TotalDelPago As Decimal = 0.0


        If IsNumeric(Me.tbTotalDelPago.Text) Then
            TotalDelPago = CDec(Replace(Me.tbTotalDelPago.Text, "$", ""))
        End If

        If TotalDelPago > 0.0 Then
            Resultado = True
        Else
            Resultado = False
        End If

        Return Resultado
    End Function

#End Region

End Class
