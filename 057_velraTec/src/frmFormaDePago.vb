''' <summary>
''' Lets the user record how a purchase will be paid and saves it as a payable. The caller sets the
''' write-only properties, including the catalog DataSet, then calls InicializarControl to fill the
''' combos and the ingress checkbox; Load then prefills the controls for a new entry (2) or an edit
''' (3). Choosing any method other than PUE enables the credit controls, and changes to the advance,
''' the installment count or the period flow through CalcularCredito and DistribuirPagos into
''' LlenarGridPagos, which rebuilds the installment grid. The Cargando flag mutes the combo and
''' counter handlers while the combos are being filled. btnAceptar_Click validates, writes the
''' payable through oMantCXP, can mark the purchase as ingresada through oMantCompras, and hides the
''' form.
''' </summary>
Public Class frmFormaDePago
    'Propiedades privadas
    Private Cargando As Boolean = False
    ''' <summary>
    ''' Declared without a type, so they hold whatever the caller assigns; both are passed unchanged
    ''' to every oMantCXP and oMantCompras call.
    ''' </summary>
    Private pBDD = Nothing
    Private pSVR = Nothing

    'Operacion
    Private pIdCompraE As Integer = 0
    ''' <summary>
    ''' Catalog tables read by name: MdePSAT, FdePSAT and PDT fill the combos, and PDT also maps
    ''' each Periodo to its EquivalenciaEnDias when the schedule dates are built.
    ''' </summary>
    Private pDGyCP As New DataSet
    ''' <summary>
    ''' Load only prepares the form for 2 and 3; a value of 7 stops the grid from being rebuilt in
    ''' the installment and date handlers.
    ''' </summary>
    Private pProcesoDeOperacion As Integer = 0      ' 2 = Ingresa, 3 = Modifica, 7 = Consulta

    'Importe de la compra
    Private pImporteCompra As Decimal = 0.0@
    'Importe de la compra MN
    Private pImporteCompraMN As Decimal = 0.0@

    'Forma de pago generada por XML
    Private pViaXML As Boolean = False
    'MDP
    Private pMDP As String = Nothing
    'FDP
    Private pFDP As String = Nothing
    'Moneda de la compra
    Private pMoneda As String = Nothing
    'Tipo de cambio
    Private pTipoCambio As Decimal = 1.0@
    'Anticipo
    Private pAnticipo As Decimal = 0.0@
    'Anticipo, forma de pago
    Private pFDPAnticipo = Nothing
    'Credito
    Private pCredito As Decimal = 0.0@
    'Abonos
    Private pAbonos As Integer = 0
    'Cada
    Private pPeriodoDeTiempo = Nothing
    'Pagos a partir de
    Private pAPartirDe = Nothing
    'Distribucion de pagos (ID del pago, Fecha programada, Importe programado, Forma de pago, Banco, Numero de operacion, Fecha pago, Importe pagado, Observaciones)
    Private pCalendarioDePagos(,) = Nothing

    ''' <summary>
    ''' The write-only properties below are inputs the caller sets before showing the form; nothing
    ''' in the form reads them back, apart from CalendarioDePagos.
    ''' </summary>
    Public WriteOnly Property Servidor() As String
        Set(ByVal value As String)
            pSVR = value
        End Set
    End Property

    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal value As String)
            pBDD = value
        End Set
    End Property

    Public WriteOnly Property IdCompraE() As Integer
        Set(ByVal value As Integer)
            pIdCompraE = value
        End Set
    End Property

    Public WriteOnly Property DGyCP As DataSet
        Set(ByVal value As DataSet)
            pDGyCP = value
        End Set
    End Property

    Public WriteOnly Property ProcesoDeOperacion() As Integer
        Set(ByVal value As Integer)
            pProcesoDeOperacion = value
        End Set
    End Property

    Public WriteOnly Property ImporteCompra() As Decimal
        Set(ByVal value As Decimal)
            pImporteCompra = value
            ' Writes the formatted amount straight into the read-only box as well; Load formats it
            ' again for modes 2 and 3.
            tbImporteCompra.Text = Format(pImporteCompra, "###,###,###,##0.00")
        End Set
    End Property

    Public WriteOnly Property ImporteCompraMN() As Decimal
        Set(ByVal value As Decimal)
            pImporteCompraMN = value
        End Set
    End Property

    Public WriteOnly Property ViaXML() As Boolean
        Set(ByVal Value As Boolean)
            pViaXML = Value
        End Set
    End Property

    Public Property MDP() As String
        Get
            Return pMDP
        End Get
        Set(ByVal Value As String)
            pMDP = Value
        End Set
    End Property

    Public Property FDP() As String
        Get
            Return pFDP
        End Get
        Set(ByVal value As String)
            pFDP = value
        End Set
    End Property

    Public WriteOnly Property Moneda() As String
        Set(ByVal Value As String)
            pMoneda = Value
        End Set
    End Property

    ''' <summary>
    ''' CalcularCredito multiplies the advance by this rate to get the local-currency advance; it
    ''' starts at 1, so an unset rate leaves both advances equal.
    ''' </summary>
    Public WriteOnly Property TipoCambio() As Decimal
        Set(ByVal value As Decimal)
            pTipoCambio = value
        End Set
    End Property

    Public Property Anticipo() As Decimal
        Get
            Return pAnticipo
        End Get
        Set(ByVal value As Decimal)
            pAnticipo = value
        End Set
    End Property

    Public WriteOnly Property FDPAnticipo() As String
        Set(ByVal Value As String)
            pFDPAnticipo = Value
        End Set
    End Property

    Public Property Credito() As Decimal
        Get
            Return pCredito
        End Get
        Set(ByVal Value As Decimal)
            pCredito = Value
        End Set
    End Property

    Public Property Abonos() As Integer
        Get
            Return pAbonos
        End Get
        Set(ByVal Value As Integer)
            pAbonos = Value
        End Set
    End Property

    ''' <summary>
    ''' Stored untyped and restored in Load (mode 3) as the SelectedValue of cmbPeriodoDeTiempo, so
    ''' it has to match a Periodo value of the PDT table.
    ''' </summary>
    Public WriteOnly Property PeriodoDeTiempo As Integer
        Set(ByVal Value As Integer)
            pPeriodoDeTiempo = Value
        End Set
    End Property

    ''' <summary>
    ''' Stored untyped; cmbMetodoDePago_SelectedIndexChanged tests it with IsDate and compares it
    ''' with dtpAPartirDe.MinDate before putting it into the picker.
    ''' </summary>
    Public Property APartirDe As Date
        Get
            Return pAPartirDe
        End Get
        Set(ByVal Value As Date)
            pAPartirDe = Value
        End Set
    End Property

    Public Property CalendarioDePagos As Object
        Get
            Return pCalendarioDePagos
        End Get
        Set(ByVal Value As Object)
            ' CType to a two-dimensional Object array: Nothing passes through, while a value of
            ' any other shape raises InvalidCastException.
            pCalendarioDePagos = CType(Value, Object(,))
        End Set
    End Property

    Public Enum OPERACION
        NuevoRegistro = 2
        ModificaRegistro = 3
        BorrarRegistro = 4
        ConsultarRegistro = 7
    End Enum

    Public WriteOnly Property TotalCompra As Decimal
        Set(ByVal value As Decimal)
            ImporteCompra = value
        End Set
    End Property

    Public Property TotalPagado As Decimal
    Public Property Saldo As Decimal
    Public Property APC As Integer

    Public ReadOnly Property MetodoDePago As String
        Get
            Return cmbMDP.Text
        End Get
    End Property

    Public ReadOnly Property FormaDePago As String
        Get
            Return cmbFDP.Text
        End Get
    End Property

    Public ReadOnly Property APagarCada As Integer
        Get
            Return APC
        End Get
    End Property

    Public WriteOnly Property NombreDeUsuario As Object
        Set(ByVal Value As Object)
            pNombreDeUsuario = Value
        End Set
    End Property

    Public WriteOnly Property Situacion As Object
        Set(ByVal Value As Object)
            pSituacion = Value
        End Set
    End Property
    ''' <summary>
    ''' Passed as the user name when the purchase is marked as ingresada.
    ''' </summary>
    Private pNombreDeUsuario As Object = Nothing
    ''' <summary>
    ''' Compared with "I" in InicializarControl to decide whether the ingress checkbox starts
    ''' checked and locked.
    ''' </summary>
    Private pSituacion As Object = Nothing

    Private dtFDP As New DataTable
    Private dtFDPAnticipo As New DataTable

#Region "Eventos controles"
    ''' <summary>
    ''' Only the back color changes here; the checkbox is drawn as a button, so the color is what
    ''' shows its state.
    ''' </summary>
    Private Sub chbMarcarIngresado_CheckedChanged(sender As Object, e As EventArgs) Handles chbMarcarIngresado.CheckedChanged

        If chbMarcarIngresado.Checked Then
            chbMarcarIngresado.BackColor = Color.LightGreen
        Else
            chbMarcarIngresado.BackColor = Color.OrangeRed
        End If

    End Sub

    ''' <summary>
    ''' Runs only the save path once ValidarFormaDePago passes; otherwise the message it built is
    ''' shown and the form stays open.
    ''' </summary>
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        Dim Msg As String = Nothing
        Dim rsData As OleDb.OleDbDataReader = Nothing

        If ValidarFormaDePago(Msg) Then
            'Permitir el registro de la Forma de Pago para la compra
            '(1) Normal, (2) Recibo de anticipo, (X) Recibo de otros conceptos (Bonificaciones, castigos, movimientos, etc.)

            tbSalir.Text = "A"

            ' Passed to GrabarCuentaPorPagar as 0 on every save made from this form.
            Dim TipoDeCXP As Integer = 0
            Dim Anticipo As Decimal = 0.0@
            Dim AnticipoMN As Decimal = 0.0@
            Dim FDPAnticipo As String = Nothing
            Dim Abonos As Integer = 0
            Dim PDT = Nothing
            Dim APartirDe As Date = Nothing

            '[1] MDP
            pMDP = CType(cmbMDP.SelectedValue, String)

            '[2] FDP
            pFDP = CType(cmbFDP.SelectedValue, String)

            '[3] Anticipo
            Anticipo = 0.0@
            ' The boxes hold formatted text with group separators, so each is checked with
            ' IsNumeric before CDec; anything else counts as 0.
            If IsNumeric(tbAnticipo.Text) Then Anticipo = CDec(tbAnticipo.Text)

            '[3.1] Anticipo MN
            AnticipoMN = 0.0@
            If IsNumeric(tbAnticipoMN.Text) Then AnticipoMN = CDec(tbAnticipoMN.Text)

            '[4] FDPAnticipo
            FDPAnticipo = CType(cmbFDPAnticipo.SelectedValue, String)

            '[5] PeriodoDeTiempo
            If pMDP = "PPD" Then
                ' Installments, period and start date are sent only for PPD; other methods save 0
                ' installments and Nothing for period and date, whatever the controls show.
                Abonos = CType(nudAbonos.Value, Integer)
                PDT = cmbPeriodoDeTiempo.SelectedValue
                APartirDe = dtpAPartirDe.Value
            Else
                Abonos = 0
                PDT = Nothing
                APartirDe = Nothing
            End If

            'Grabar CXP [GARLERA014CXP] - Cuentas por pagar
            rsData = oMantCXP.GrabarCuentaPorPagar(pBDD, pSVR, pIdCompraE, Anticipo, _
                Abonos, IIf(IsNothing(PDT), 0, PDT), APartirDe, pImporteCompra, pImporteCompraMN, pMoneda, pTipoCambio)
            ' The save returns a reader whose first row carries a Resultado column; a reader with
            ' no rows skips both the error message and the ingress step.
            If rsData.HasRows Then
                rsData.Read()

                If rsData("Resultado") = "NOK" Then
                    MsgBox("Error al registrar la forma de pago. Notifique a su administrador de sistemas.", MsgBoxStyle.Critical, "FORMA DE PAGO NO REGISTRADA")
                Else
                    ' Reached for any Resultado other than "NOK". The method and form of payment
                    ' chosen go on the purchase with its terms, as Modificar saves them.
                    oMantCXP.ModificarCuentaPorPagar(pBDD, pSVR, pIdCompraE, pMDP, pFDP, Anticipo, pImporteCompra - Anticipo, Abonos, IIf(IsNothing(PDT), 0, PDT), APartirDe, pNombreDeUsuario, Now)
                    Dim Situacion = ""

                    If chbMarcarIngresado.Checked Then
                        'Marcar la compra como Ingresada [GARLERA013COM]
                        Situacion = "I"
                        ' The wait cursor and DoEvents let the cursor repaint before the blocking
                        ' call, and again after it returns.
                        Cursor = Cursors.WaitCursor
                        System.Windows.Forms.Application.DoEvents()
                        ' Overwrites rsData with the reader from this call; the purchase id, the
                        ' "I" state, the user name and the current time are passed.
                        rsData = oMantCompras.MarcarCompraIngresada(pBDD, pSVR, pIdCompraE, Situacion, pNombreDeUsuario, Now)
                        Cursor = Cursors.Default
                        System.Windows.Forms.Application.DoEvents()

                        If rsData.HasRows Then
                            rsData.Read()

                            If rsData("Resultado") = "NOK" Then
                                MsgBox("Ocurrio un error al ingresar la compra [" & pIdCompraE.ToString.Trim & "] en [GARLERA014COM]. Notifique a su administrador de sistemas.", vbCritical, "ERROR AL INGRESAR PRODUCTO")
                            Else
                                MsgBox("Proceso Terminado", vbInformation, "PROCESO TERMINADO")
                            End If
                        End If
                        rsData.Close()
                    End If
                End If
            End If

            ' Reached for every save attempt, including one that reported NOK; the form is hidden
            ' and closed (Mono re-enables the owner windows of a modal dialog only when it closes),
            ' not disposed, so its instance stays alive for the caller.
            Me.Hide()
            Me.Close()
        Else
            MsgBox(Msg, MsgBoxStyle.Exclamation, "ERROR EN LA FORMA DE PAGO")
        End If
    End Sub

    ''' <summary>
    ''' Highlights the advance box while it has focus; CamposPagos_LostFocus restores the control
    ''' color.
    ''' </summary>
    Private Sub CamposPagos_GotFocus(sender As Object, e As EventArgs) Handles tbAnticipo.GotFocus
        oProcGenerales.PintaFondoDelObjeto(sender, Color.Yellow, False)
    End Sub

    Private Sub CamposNumericosMoneda_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbAnticipo.KeyPress
        ' The key is upper-cased before its code is taken; 13 (Enter) always passes, and any other
        ' key is dropped when SoloNumeros returns 0.
        Dim KeyAscii As Short = CShort(Asc(UCase(e.KeyChar)))

        If KeyAscii <> 13 Then
            KeyAscii = oProcGenerales.SoloNumeros(KeyAscii, True)
            If KeyAscii = 0 Then e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Setting cmbMDP or cmbFDP here runs their change handlers, because Cargando is already false;
    ''' the assignments that follow overwrite the amounts and enable states those handlers set.
    ''' </summary>
    Private Sub frmFormaDePago_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim DIUT As Date = Nothing

        ' New entry: amounts come from the properties, the advance starts at 0 and the schedule
        ' controls end up disabled, except for a PPD given by the XML, whose credit they schedule.
        If pProcesoDeOperacion = 2 Then
            'La forma de pago no fue previamente ingresada (datos en blanco)
            tbImporteCompra.Text = Format(pImporteCompra, "###,###,###,##0.00")
            tbImporteCompraMN.Text = Format(pImporteCompraMN, "###,###,###,##0.00")

            ' Values from the XML are forced into the combos and locked, and the whole purchase
            ' amount is shown as credit.
            If pViaXML Then
                'Ingresar forma de pago considerando sus valores
                cmbMDP.SelectedValue = pMDP
                cmbFDP.SelectedValue = pFDP

                'Controles de Metodos y Formas de pago
                cmbMDP.Enabled = False
                cmbFDP.Enabled = False

                'Controles de Credito
                tbAnticipo.Text = Format(0, "###,###,###,##0.00")
                tbAnticipoMN.Text = Format(0, "###,###,###,##0.00")
                cmbFDPAnticipo.SelectedIndex = -1
                cmbFDPAnticipo.Enabled = False
                tbCreditoPor.Text = Format(pImporteCompra, "###,###,###,##0.00")
                tbCreditoPorMN.Text = Format(pImporteCompraMN, "###,###,###,##0.00")
            Else
                'Ingresar forma de pago normal
                cmbMDP.SelectedIndex = 0
                ' Without XML the first catalog entry of each combo is selected and the credit
                ' shown starts at 0.
                cmbFDP.SelectedIndex = 0

                'Controles de Metodos y Formas de pago
                cmbMDP.Enabled = True
                cmbFDP.Enabled = True

                'Controles de Credito
                tbAnticipo.Text = Format(0, "###,###,###,##0.00")
                tbAnticipoMN.Text = Format(0, "###,###,###,##0.00")
                cmbFDPAnticipo.SelectedIndex = -1 'Por el momento no hay anticipos
                cmbFDPAnticipo.Enabled = False
                tbCreditoPor.Text = Format(0, "###,###,###,##0.00")
                tbCreditoPorMN.Text = Format(0, "###,###,###,##0.00")
            End If

            'Controles de Pagos
            nudAbonos.Value = nudAbonos.Minimum
            nudAbonos.Enabled = pViaXML And pMDP = "PPD"
            cmbPeriodoDeTiempo.SelectedIndex = -1
            cmbPeriodoDeTiempo.Enabled = nudAbonos.Enabled
            dtpAPartirDe.Value = Now
            dtpAPartirDe.Enabled = nudAbonos.Enabled
            dgvPagos.Rows.Clear()
        ElseIf pProcesoDeOperacion = 3 Then
            'La forma de pago fue previamente ingresada (datos listos para su modificacion)
            tbImporteCompra.Text = Format(pImporteCompra, "###,###,###,##0.00")
            tbImporteCompraMN.Text = Format(pImporteCompraMN, "###,###,###,##0.00")
            ' A blank stored method or form falls back to the first catalog entry; Nothing leaves
            ' the combo as it is.
            If Not IsNothing(pMDP) Then
                If pMDP.Trim.Length > 0 Then
                    cmbMDP.SelectedValue = pMDP
                Else
                    cmbMDP.SelectedIndex = 0
                End If
            End If
            If Not IsNothing(pFDP) Then
                If pFDP.Trim.Length > 0 Then
                    cmbFDP.SelectedValue = pFDP
                Else
                    cmbFDP.SelectedIndex = 0
                End If
            End If
            ' For PPD the saved advance with its form of payment, installment count, period and
            ' start date are restored; setting nudAbonos also runs nudAbonos_ValueChanged, which
            ' rebuilds the grid from the current credit.
            If pMDP = "PPD" Then
                'Habilitar controles para el Credito
                tbAnticipo.Text = Format(pAnticipo, "###,###,###,##0.00")
                If Not IsNothing(pFDPAnticipo) Then cmbFDPAnticipo.SelectedValue = pFDPAnticipo
                nudAbonos.Value = pAbonos
                cmbPeriodoDeTiempo.SelectedValue = pPeriodoDeTiempo
                dtpAPartirDe.Value = pAPartirDe
            Else
                'Deshabilitar controles para el Credito
                tbAnticipo.Text = Format(0, "###,###,###,##0.00")
                tbAnticipoMN.Text = Format(0, "###,###,###,##0.00")
                cmbFDPAnticipo.SelectedIndex = -1 'Por el momento no hay anticipos
                cmbFDPAnticipo.Enabled = False
                nudAbonos.Value = 1
                cmbPeriodoDeTiempo.SelectedIndex = -1
                dtpAPartirDe.Value = dtpAPartirDe.MinDate
                dgvPagos.Rows.Clear()
                HabilitarControlesCredito(False)
            End If
        End If

    End Sub

    Private Sub CamposPagos_LostFocus(sender As Object, e As EventArgs) Handles tbAnticipo.LostFocus
        'Da formato de numeros a los importes
        If IsNumeric(sender.text) Then
            sender.text = Format(CDec(sender.text), "###,###,###,##0.00")
        Else
            sender.text = "0.00"
        End If

        'Hace que el objeto pierda la pintura de fondo
        oProcGenerales.PintaFondoDelObjeto(sender, SystemColors.Control, False)

    End Sub

    ''' <summary>
    ''' A new period rebuilds the grid only after loading and only when a period is selected;
    ''' clearing the selection to -1 does nothing.
    ''' </summary>
    Private Sub cmbPeriodoDeTiempo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPeriodoDeTiempo.SelectedIndexChanged
        If Not Cargando Then
            If cmbPeriodoDeTiempo.SelectedIndex >= 0 Then
                'Distribuir los pagos en el tiempo
                DistribuirPagos()
            End If
        End If
    End Sub

    Private Sub cmbMetodoDePago_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbMDP.SelectedIndexChanged
        'Cuando se establece el Metodo de Pago mostrar los controles 

        If Not Cargando Then
            ' Any value other than "PUE" takes the credit branch, not only "PPD".
            If cmbMDP.SelectedValue = "PUE" Then
                'No se permite manejar 99 (Por definir)
                cmbFDP.Enabled = True

                'Controles de Credito
                tbAnticipo.Text = Format(0, "###,###,###,##0.00####")
                tbAnticipoMN.Text = Format(0, "###,###,###,##0.00####")
                cmbFDPAnticipo.SelectedIndex = -1 'No hay anticipos
                tbCreditoPor.Text = Format(0, "###,###,###,##0.00")

                'se reestablece los valores originales de la forma de pago
                nudAbonos.Value = 1
                cmbFDP.SelectedIndex = 0
                dtpAPartirDe.Value = dtpAPartirDe.MinDate

                HabilitarControlesCredito(False)
            Else
                'Calcular el credito
                CalcularCredito(True)

                'Forma de pago 99 (Por definir) y deshabilitar las formas de pago
                cmbFDP.SelectedValue = "99"
                cmbFDP.Enabled = False

                'Controles de Credito
                cmbFDPAnticipo.SelectedIndex = 0

                ' A new entry starts from now; otherwise the stored start date is reused when it
                ' is a date the picker accepts, or today when it is earlier than MinDate.
                If pProcesoDeOperacion = 2 Then
                    dtpAPartirDe.Value = Date.Now
                ElseIf IsDate(pAPartirDe) Then
                    If CDate(pAPartirDe) >= dtpAPartirDe.MinDate Then
                        dtpAPartirDe.Value = CDate(pAPartirDe)
                    Else
                        dtpAPartirDe.Value = Date.Today
                    End If
                Else
                    dtpAPartirDe.Value = Date.Now
                End If

                'Controles de Pagos
                HabilitarControlesCredito(True)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Fires on every keystroke and on every assignment made in code, so each change of the advance
    ''' recomputes the credit and the schedule.
    ''' </summary>
    Private Sub tbAnticipo_TextChanged(sender As Object, e As EventArgs) Handles tbAnticipo.TextChanged
        'Calcular el credito y distribuir los pagos
        CalcularCredito(True)
    End Sub

    Private Sub tbAnticipo_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbAnticipo.Validating
        Dim ImporteCompra As Decimal = 0.0@
        Dim Anticipo As Decimal = 0.0@

        If IsNumeric(tbImporteCompra.Text) Then ImporteCompra = CDec(tbImporteCompra.Text)
        If IsNumeric(tbAnticipo.Text) Then Anticipo = CDec(tbAnticipo.Text)

        ' The advance must stay strictly below the purchase amount: with a purchase of 1,000.00 an
        ' advance of 1,000.00 is refused and e.Cancel keeps the focus in the box.
        If Anticipo >= ImporteCompra Then
            MsgBox("El Anticipo debe ser menor al total a pagar.", MsgBoxStyle.Exclamation, "ANTICIPO")
            e.Cancel = True
        End If
    End Sub

    Private Sub nudAbonos_ValueChanged(sender As Object, e As EventArgs) Handles nudAbonos.ValueChanged
        ' Skipped while the combos are being filled, and in mode 7.
        If Not Cargando Then
            If pProcesoDeOperacion <> 7 Then
                DistribuirPagos()
            End If
        End If
    End Sub

    Private Sub dtpAPartirDe_ValueChanged(sender As Object, e As EventArgs)
        If pProcesoDeOperacion <> 7 Then
            DistribuirPagos()
        End If
    End Sub

#End Region

#Region "Funciones"
    ''' <summary>
    ''' Checks run in a fixed order and stop at the first failure, so MsgError always holds exactly
    ''' one message when the result is False.
    ''' </summary>
    Private Function ValidarFormaDePago(ByRef MsgError As String) As Boolean
        Dim OK As Boolean = True

        If OK Then
            'Metodo de pago no fue establecido
            If cmbMDP.SelectedIndex < 0 Then
                MsgError = "No ha establecido el metodo de pago."
                OK = False
            End If
        End If

        If OK Then
            'Forma de pago no fue establecida
            If cmbFDP.SelectedIndex < 0 Then
                MsgError = "No ha establecido la forma de pago."
                OK = False
            End If
        End If

        If OK Then
            If cmbMDP.SelectedValue = "PPD" Then
                If cmbPeriodoDeTiempo.SelectedIndex < 0 Then
                    MsgError = "No ha establecido el periodo de tiempo a transcurrir para cada pago."
                    OK = False
                End If

            End If
        End If

        If OK Then
            ' The credit is read from the display box tbCreditoPor, which CalcularCredito fills
            ' only for PPD.
            If cmbMDP.SelectedValue = "PPD" Then
                Dim Credito As Decimal = 0.0@

                If IsNumeric(tbCreditoPor.Text) Then Credito = CDec(tbCreditoPor.Text)
                If Credito = 0.0@ Then
                    MsgError = "Ha seleccionado Pago en Parcialidades o Diferido, pero no ha asignado un valor de crédito."
                    OK = False
                End If

            End If
        End If

        If OK Then
            If cmbMDP.SelectedValue = "PUE" Then
                ' Only the combination PUE with form "99" is refused; the credit branch forces
                ' "99" itself.
                If cmbFDP.SelectedValue = "99" Then
                    MsgError = "En pagos en una sola exhibicion, NO se permite seleccionar forma de pago [99 Por definir]."
                    OK = False
                End If
            End If
        End If

        Return OK

    End Function

    ''' <summary>
    ''' Everything is read back from the formatted boxes. Example: purchase 1,000.00, advance
    ''' 200.00, rate 20 gives an advance MN of 4,000.00, a credit of 800.00 and a credit MN of the
    ''' purchase MN minus 4,000.00.
    ''' </summary>
    Private Sub CalcularCredito(ByVal Calcular As Boolean)
        Dim ImporteCompra As Decimal = 0.0@
        Dim Anticipo As Decimal = 0.0@
        Dim Credito As Decimal = 0.0@

        Dim ImporteCompraMN As Decimal = 0.0@
        Dim AnticipoMN As Decimal = 0.0@
        Dim CreditoMN As Decimal = 0.0@

        If IsNumeric(tbImporteCompra.Text) Then ImporteCompra = CDec(tbImporteCompra.Text)
        If IsNumeric(tbAnticipo.Text) Then Anticipo = CDec(tbAnticipo.Text)
        If IsNumeric(tbImporteCompraMN.Text) Then ImporteCompraMN = CDec(tbImporteCompraMN.Text)

        'Anticipo MN
        AnticipoMN = Anticipo * pTipoCambio

        'Credito
        Credito = ImporteCompra - Anticipo

        'Credito MN
        CreditoMN = ImporteCompraMN - AnticipoMN

        'Anticipo MN
        tbAnticipoMN.Text = Format(AnticipoMN, "###,###,###,##0.00")

        'Distribuir el Credito en pagos
        If cmbMDP.SelectedValue = "PPD" Then
            'Credito
            tbCreditoPor.Text = Format(Credito, "###,###,###,##0.00")

            'Credito MN
            tbCreditoPorMN.Text = Format(CreditoMN, "###,###,###,##0.00")
        Else
            'Credito
            tbCreditoPor.Text = Format(0, "###,###,###,##0.00")

            'Credito MN
            tbCreditoPorMN.Text = Format(0, "###,###,###,##0.00")
        End If

        DistribuirPagos()

    End Sub

    ''' <summary>
    ''' Unlocks method and form, locks the credit controls and disables the accept button.
    ''' </summary>
    Private Sub ControlesAgregaModifica()
        HabilitarControlesPagos(True)
        HabilitarControlesCredito(False)
        btnAceptar.Enabled = False
    End Sub

    ''' <summary>
    ''' Both lock method and form and disable the accept button; neither changes the credit
    ''' controls.
    ''' </summary>
    Private Sub ControlesBorrarCompra()
        HabilitarControlesPagos(False)
        btnAceptar.Enabled = False
    End Sub

    Private Sub ControlesConsultaCompra()
        HabilitarControlesPagos(False)
        btnAceptar.Enabled = False
    End Sub

    ''' <summary>
    ''' The grid is rebuilt only when the displayed credit is above 0 and a period is selected; in
    ''' every other case the existing rows stay on screen.
    ''' </summary>
    Private Sub DistribuirPagos()
        Dim Credito As Decimal = 0.0@

        Dim Pagado As Decimal = 0.0@
        Dim Saldo As Decimal = 0.0@

        If IsNumeric(tbCreditoPor.Text) Then Credito = CDec(tbCreditoPor.Text)

        If Credito > 0 And cmbPeriodoDeTiempo.SelectedIndex > -1 Then
            LlenarGridPagos(CType(nudAbonos.Value, Integer), Credito, dgvPagos, dtpAPartirDe.Value, _
                Pagado, Saldo)
        End If

    End Sub

    ''' <summary>
    ''' The grid is unbound before Rows.Clear, because DataGridView does not allow clearing the rows
    ''' of a bound grid.
    ''' </summary>
    Private Sub LimpiarControlesPago()
        tbImporteCompra.Text = "0.00"
        tbImporteCompraMN.Text = "0.00"
        tbAnticipo.Text = "0.00"
        tbAnticipoMN.Text = "0.00"
        tbCreditoPor.Text = "0.00"
        tbCreditoPorMN.Text = "0.00"
        nudAbonos.Value = nudAbonos.Minimum
        cmbPeriodoDeTiempo.SelectedIndex = -1
        dtpAPartirDe.Value = Date.Today
        dgvPagos.DataSource = Nothing
        dgvPagos.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Splits the credit into equal two-decimal installments and lets the last one absorb the
    ''' rounding remainder. Example: 1,000.00 in 3 installments gives 333.33 each, a remainder of
    ''' 0.01, and a last row of 333.34.
    ''' </summary>
    Private Sub LlenarGridPagos(ByVal NumeroDePagos As Integer, _
            ByVal ACredito As Decimal, ByRef Grid As DataGridView, ByVal APartirDe As Date, _
            ByRef Pagado As Decimal, ByRef Saldo As Decimal)
        Dim NF(8) As String
        Dim I As Integer = 0
        Dim FechaProgramada As Date = Nothing
        Dim dd As Integer = 0
        Dim SumaDias As Integer = 0
        Dim Comision As Decimal = 0.0@
        Dim FormaDePago = ""
        Dim Banco = ""
        Dim NumeroDeOperacion = ""
        Dim FechaDeAbono As Date = Nothing
        Dim ImporteAbonado As Decimal = 0.0@
        Dim Observaciones = ""
        Dim NPagosSinAbonar As Integer = 0
        Dim CreditoSinAbonar As Decimal = 0.0@
        ' Only the schedule is built here; every row gets empty payment details and 0 paid, so
        ' Pagado always returns 0 and Saldo the full credit.
        Dim SaldoLocal As Decimal = ACredito       'Credito inicializando
        Dim PagadoLocal As Decimal = 0.0@
        Dim PorPagarLocal As Decimal = 0.0@

        'Establecer la fecha a partir de
        FechaProgramada = APartirDe

        ' PagadoLocal is still 0 at this point, so the second branch is the one taken for a
        ' positive credit.
        If PagadoLocal = ACredito Then

            'Distribuir los pagos en  numero de pagos
            Comision = CDec(Format(ACredito / NumeroDePagos, "###,###,###,##0.00"))
            CreditoSinAbonar = ACredito - (Comision * NumeroDePagos)
            dgvPagos.Rows.Clear()

        ElseIf PagadoLocal = 0.0@ Then
            'Distribuir los pagos en  numero de pagos
            Comision = CDec(Format(ACredito / NumeroDePagos, "###,###,###,##0.00"))
            CreditoSinAbonar = ACredito - (Comision * NumeroDePagos)
            dgvPagos.Rows.Clear()
        Else

            For I = Grid.Rows.Count - 1 To 0 Step -1
                If IsNumeric(Grid.Item(6, I).Value) Then
                    If Grid.Item(6, I).Value = 0 Then
                        Grid.Rows.RemoveAt(I)
                    Else
                        'Fila con el importe de abono
                        NPagosSinAbonar += 1
                    End If
                Else
                    Grid.Rows.RemoveAt(I)
                End If
            Next I

            Comision = CDec(Format(SaldoLocal / (NumeroDePagos - NPagosSinAbonar), "###,###,###,##0.00"))
            CreditoSinAbonar = ACredito - (Comision * (NumeroDePagos - NPagosSinAbonar))
        End If

        'Dias a agregar en la fecha programada
        SumaDias = CInt(cmbPeriodoDeTiempo.SelectedValue)
        If pDGyCP.Tables.Contains("PDT") Then
            If pDGyCP.Tables("PDT").Rows.Count > 0 Then
                Dim FiltraPDT() As DataRow = pDGyCP.Tables("PDT").Select("Periodo=" & SumaDias)
                If FiltraPDT.Length > 0 Then
                    dd = CInt(FiltraPDT(0)("EquivalenciaEnDias"))
                Else
                    dd = 0
                End If
            End If
        End If

        ' The grid is hidden while rows are added so it is not redrawn after each one.
        Grid.Visible = False
        ' Counting starts from the rows already in the grid, which is 0 after the clear above.
        I = Grid.Rows.Count
        Do Until I >= NumeroDePagos
            With Grid
                I += 1
                ' Dates accumulate from the start date, so the first installment already falls one
                ' period later: with 15 days, row 1 is the start plus 15 days and row 2 the start
                ' plus 30.
                FechaProgramada = DateAdd("d", dd, FechaProgramada)

                If I = NumeroDePagos Then
                    'El credito restante lo liquida en la ultima fecha
                    Comision = Comision + CreditoSinAbonar
                End If

                NF(0) = Format(I, "000")
                NF(1) = Format(FechaProgramada, "yyyy-MM-dd")
                NF(2) = Format(Comision, "###,###,###,##0.00")
                NF(3) = FormaDePago
                NF(4) = Banco
                NF(5) = NumeroDeOperacion
                ' An unset date is Date's minimum value, year 1, so the payment date column stays
                ' empty.
                NF(6) = IIf(Year(FechaDeAbono) = 1, "", Format(FechaDeAbono, "yyyy-MM-dd"))
                NF(7) = Format(ImporteAbonado, "###,###,###,##0.00")
                NF(8) = Observaciones

                PagadoLocal = PagadoLocal + ImporteAbonado

                .Rows.Add(NF)
            End With
        Loop
        Grid.AutoResizeColumns()
        Grid.Visible = True

        PorPagarLocal = SaldoLocal - PagadoLocal

        'Importe pagado
        Pagado = PagadoLocal
        'Importe por pagar
        Saldo = PorPagarLocal
    End Sub

    Private Sub HabilitarControlesPagos(ByVal Habilitar As Boolean)
        cmbMDP.Enabled = Habilitar
        cmbFDP.Enabled = Habilitar
    End Sub

    ''' <summary>
    ''' The advance is locked through ReadOnly and TabStop rather than Enabled; period and start
    ''' date follow the same flag in both cases.
    ''' </summary>
    Private Sub HabilitarControlesCredito(ByVal Habilitar As Boolean)
        If Habilitar Then
            tbAnticipo.ReadOnly = False
            tbAnticipo.TabStop = True
            cmbFDPAnticipo.Enabled = True
            nudAbonos.Enabled = True
        Else
            tbAnticipo.ReadOnly = True
            tbAnticipo.TabStop = False
            cmbFDPAnticipo.Enabled = False
            nudAbonos.Enabled = False
        End If
        cmbPeriodoDeTiempo.Enabled = Habilitar
        dtpAPartirDe.Enabled = Habilitar
    End Sub

    ''' <summary>
    ''' Must run after the DGyCP and Situacion properties are set and before the form loads, since
    ''' Load selects items from these combos.
    ''' </summary>
    Public Sub InicializarControl()
        Cargando = True
        oProcGenerales.LlenarComboDS(cmbMDP, pDGyCP.Tables("MdePSAT"), "Descripcion", "MetodoDePago")
        oProcGenerales.LlenarComboDS(cmbFDP, pDGyCP.Tables("FdePSAT"), "Descripcion", "FormaDePago")
        ' The advance combo is filled from its own copy of FdePSAT rather than the table cmbFDP
        ' uses.
        oProcGenerales.LlenarComboDS(cmbFDPAnticipo, pDGyCP.Tables("FdePSAT").Copy(), "Descripcion", "FormaDePago")
        oProcGenerales.LlenarComboDS(cmbPeriodoDeTiempo, pDGyCP.Tables("PDT"), "Descripcion", "Periodo")

        'Establecer el estado de la compra de acuerdo a lo establecido
        'Si No tiene estado o la situacion es Ingresado, entonces dejarlo marcado y deshabilitado
        If pSituacion = "I" Then
            chbMarcarIngresado.Checked = True
            chbMarcarIngresado.Enabled = False
        Else
            chbMarcarIngresado.Checked = False
            chbMarcarIngresado.Enabled = True
        End If

        ' From here on the method, period and installment handlers react to changes again.
        Cargando = False
    End Sub

    Private Sub MoverCompraALaPantalla()
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from a reader positioned before its first row, reading until it is
    ''' exhausted; the nine values go into the grid columns in their designer order.
    ''' </summary>
    Private Sub MoverInformacionDePagosAPantalla(ByVal rsData As OleDb.OleDbDataReader)
        Dim NF(8) As String
        Dim TotalPagado As Decimal = 0.0@
        Dim NPago As Integer = 0
        Dim FechaProgramada = ""
        Dim ImporteProgramado As Decimal = 0.0@
        Dim FormaDePago = ""
        Dim Banco = ""
        Dim NumeroDeOperacion = ""
        Dim FechaAbono = ""
        Dim ImporteAbonado As Decimal = 0.0@
        Dim Observaciones = ""

        dgvPagos.Rows.Clear()

        Do While rsData.Read()
            With dgvPagos
                ' Every field is reset for each row, so a null or non-numeric column shows as
                ' blank or 0 instead of carrying over the previous row's value.
                NPago = 0
                FechaProgramada = ""
                ImporteProgramado = 0.0@
                FormaDePago = ""
                Banco = ""
                NumeroDeOperacion = ""
                FechaAbono = ""
                ImporteAbonado = 0.0@
                Observaciones = ""

                If IsNumeric(rsData("Numero de pago")) Then NPago = CInt(rsData("Numero de pago"))
                If IsDate(rsData("Fecha programada")) Then FechaProgramada = CStr(rsData("Fecha programada"))
                If IsNumeric(rsData("Importe programado")) Then ImporteProgramado = CDec(rsData("Importe programado"))
                If Not IsDBNull(rsData("FormaDePagoDescripcion")) Then FormaDePago = rsData("FormaDePagoDescripcion").ToString.Trim
                If Not IsDBNull(rsData("BancoDescripcion")) Then Banco = rsData("BancoDescripcion").ToString.Trim
                If Not IsDBNull(rsData("Numero de operacion")) Then NumeroDeOperacion = rsData("Numero de operacion").ToString.Trim
                If IsNumeric(rsData("Importe de abono")) Then ImporteAbonado = CDec(rsData("Importe de abono"))

                ' The payment date is shown only for rows with an amount paid above 0.
                If ImporteAbonado > 0.0@ Then
                    TotalPagado += ImporteAbonado
                    If IsDate(rsData("Fecha de abono")) Then FechaAbono = CStr(rsData("Fecha de abono"))
                End If

                If Not IsDBNull(rsData("Observaciones")) Then Observaciones = rsData("Observaciones").ToString.Trim

                NF(0) = Format(NPago, "000")
                NF(1) = FechaProgramada
                NF(2) = Format(ImporteProgramado, "###,###,###,##0.00")
                NF(3) = FormaDePago
                NF(4) = Banco
                NF(5) = NumeroDeOperacion
                NF(6) = FechaAbono
                NF(7) = Format(ImporteAbonado, "###,###,###,##0.00")
                NF(8) = Observaciones

                .Rows.Add(NF)
            End With
        Loop
        dgvPagos.AutoResizeColumns()
    End Sub
#End Region

End Class
