Partial Public Class ucCajaAbonos
    Inherits System.Windows.Forms.UserControl

    '----------------Impresion------------------

    'TERMICAS

    'TERMICAS 2

    'DESKJET

    ''' <summary>
    ''' Fixed column positions in dgvAbonos: balance in sale currency, balance in national currency,
    ''' selection flag, and the saved row color.
    ''' </summary>
    Private Const ga_Saldo As Integer = 22
    Private Const ga_SaldoMN As Integer = 23
    Private Const ga_Seleccionado As Integer = 25
    Private Const ga_ColorOriginal As Integer = 27

    ''' <summary>
    ''' Configuration is pushed in through write-only setters, so the host cannot read these values
    ''' back from the control. The setters only store values and have no side effects, so any order
    ''' works as long as all are set before the user acts.
    ''' </summary>
    Public WriteOnly Property FechaDeOperacion() As Date
        Set(ByVal value As Date)
            Me.pFechaDeOperacion = CDate(value)
        End Set
    End Property
    Public WriteOnly Property Servidor() As String
        Set(ByVal value As String)
            Me.pServidor = value
        End Set
    End Property
    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal value As String)
            Me.pBaseDeDatos = value
        End Set
    End Property
    ''' <summary>
    ''' The only readable and writable setting: a DataSet that the host both supplies and can
    ''' retrieve.
    ''' </summary>
    Public Property DGyCP() As DataSet
        Get
            Return pDGyCP
        End Get
        Set(ByVal value As DataSet)
            pDGyCP = value
        End Set
    End Property
    Public WriteOnly Property Almacen() As Integer
        Set(ByVal value As Integer)
            Me.pAlmacen = value
        End Set
    End Property
    Public WriteOnly Property Caja() As Integer
        Set(ByVal value As Integer)
            Me.pCaja = value
        End Set
    End Property
    Public WriteOnly Property MonedaNacional() As String
        Set(ByVal value As String)
            Me.pMonedaNacional = value
        End Set
    End Property
    Public WriteOnly Property IdVentaE() As Integer
        Set(ByVal value As Integer)
            Me.pIdVentaE = CInt(value)
        End Set
    End Property
    Public WriteOnly Property Usuario() As String
        Set(ByVal value As String)
            Me.pUsuario = value
        End Set
    End Property


    '-------------------------------------------Impresion---------------------------------------------
    Public WriteOnly Property Prefijo() As String
        Set(ByVal value As String)
            ' Printing settings from here down are only stored in this class. They are kept so the
            ' payment process receives the host's printer choices.
            Me.pPrefijo = value
        End Set
    End Property
    Public WriteOnly Property RutaDeReportes() As String
        Set(ByVal value As String)
            Me.pRutaDeReportes = value
        End Set
    End Property

    'TERMICAS
    Public WriteOnly Property ImpresoraT1() As String
        Set(ByVal value As String)
            Me.pImpresoraT1 = value
        End Set
    End Property
    ''' <summary>
    ''' The three flags sit beside ImpresoraT1, and the 48, 58 and 80 in their names match common
    ''' thermal paper widths. The same pattern repeats for ImpresoraT2 with the IMT flags.
    ''' </summary>
    Public WriteOnly Property ITT48() As Boolean
        Set(ByVal value As Boolean)
            Me.pITT48 = value
        End Set
    End Property
    Public WriteOnly Property ITT58() As Boolean
        Set(ByVal value As Boolean)
            Me.pITT58 = value
        End Set
    End Property
    Public WriteOnly Property ITT80() As Boolean
        Set(ByVal value As Boolean)
            Me.pITT80 = value
        End Set
    End Property


    'TERMICAS 2


    Public WriteOnly Property ImpresoraT2() As String
        Set(ByVal value As String)
            Me.pImpresoraT2 = value
        End Set
    End Property


    Public WriteOnly Property IMT48() As Boolean
        Set(ByVal value As Boolean)
            Me.pIMT48 = value
        End Set
    End Property
    Public WriteOnly Property IMT58() As Boolean
        Set(ByVal value As Boolean)
            Me.pIMT58 = value
        End Set
    End Property
    Public WriteOnly Property IMT80() As Boolean
        Set(ByVal value As Boolean)
            Me.pIMT80 = value
        End Set
    End Property


    'DESKJET
    Public WriteOnly Property ImpresoraD() As String
        Set(ByVal value As String)
            Me.pImpresoraD = value
        End Set
    End Property

    '------------------------------------------------------------------------------------------------------


    Private Sub chbPagoSelectivo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbPagoSelectivo.CheckedChanged
        ' Turning selective payment on locks the mode in. The checkbox and both automatic payment
        ' buttons are disabled, so the user cannot uncheck it again through the UI.
        If chbPagoSelectivo.Checked Then
            pTipoDePago = 2
            chbPagoSelectivo.BackColor = Color.Green
            PagoSelectivoActivado = True
            btnPagoTotalVencido.Enabled = False
            chbPagoSelectivo.Enabled = False
            btnPagoAutomatico.Enabled = False
        Else
            ' Runs only when Checked is set to False from code, since the disabled checkbox cannot
            ' be clicked. It clears the highlight and the flag but does not re-enable the buttons
            ' or change pTipoDePago.
            chbPagoSelectivo.BackColor = SystemColors.Control
            PagoSelectivoActivado = False
        End If
    End Sub

    Private Sub chbMonedaNacional_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbMonedaNacional.CheckedChanged
        'Determinamos si es venta en moneda nacional
        If chbMonedaNacional.Checked Then
            'Si el checBox esta seleccionado, entonces quiere decir que la venta sera en moneda nacional
            'Deshabilitamos el combo de las monedas extranjeras
            'Mostramos el texBox que despliega la moneda nacional
            cmbMoneda.Enabled = False
            cmbMoneda.Visible = False
            ' Clearing the selection means no foreign currency stays selected while the sale is in
            ' national currency.
            cmbMoneda.SelectedIndex = -1
            tbMonedaNacional.Visible = True

            'Indicamos que la moneda de la venta sera la nacional
            pMonedaVenta = pMON
            ' A rate of 1 makes every MN amount equal its sale-currency amount.
            pTdCSel = 1

        Else
            'En caso de que el checBox NO esta seleccionado, entonces la venta sera en moneda extranjera
            'Ocultamos el TextBox que despliega la moneda nacional

            cmbMoneda.Enabled = True
            cmbMoneda.Visible = True
            ' Foreign mode always starts from the first currency in the combo, whatever was chosen
            ' before.
            If cmbMoneda.Items.Count > 0 Then cmbMoneda.SelectedIndex = 0

            tbMonedaNacional.Visible = False

            'Buscamos el tipo de cambio de la primera moneda que se muestra en el ComboBox
            If cmbMoneda.Items.Count > 0 Then
                Dim conMoneda As New clsALVIVIO.clsMantHistoricoMonedas
                Dim drMoneda As OleDb.OleDbDataReader = Nothing

                ' Only the first row of the reader is consulted, and the combo's SelectedValue is
                ' used as the currency key.
                drMoneda = conMoneda.TipoDeCambioPorMoneda(pBaseDeDatos, pServidor, cmbMoneda.SelectedValue)
                If drMoneda.HasRows Then
                    Dim Fecha, Hora
                    Dim VCh, VVh, VPh As Decimal

                    drMoneda.Read()
                    Fecha = drMoneda("Fecha")
                    Hora = drMoneda("Hora")
                    VCh = drMoneda("ValorDeCompra")
                    VVh = drMoneda("ValorDeVenta")
                    VPh = drMoneda("ValorPromedio")
                    pMonedaVenta = drMoneda("Moneda").ToString.Trim
                    ' Which rate is applied depends on the flags, checked in priority order:
                    ' purchase value, then sale value, then average. If none of UsarVC, UsarVV or
                    ' UsarVP is set, pTdCSel keeps its previous value. If the lookup returns no
                    ' rows, both the currency and the rate keep their previous values, and the
                    ' message below still shows them.
                    If drMoneda("UsarVC") Then
                        pTdCSel = drMoneda("ValorDeCompra")
                    ElseIf drMoneda("UsarVV") Then
                        pTdCSel = drMoneda("ValorDeVenta")
                    ElseIf drMoneda("UsarVP") Then
                        pTdCSel = drMoneda("ValorPromedio")
                    End If
                End If
                drMoneda.Close()
                ' The message asks the cashier to confirm the rate. With a rate of 17.5 the format
                ' prints "17.50". The pattern always gives at least two decimals, at most four,
                ' and thousands separators, for example 1234.5 becomes "1,234.50".
                MsgBox("Verifique el tipo de cambio si su venta sera en moneda extranjera." & vbCrLf & vbCrLf & "Moneda seleccionada [" & pMonedaVenta.trim & "]. TipoDeCambio [" & Format(pTdCSel, "###,###,###,##0.00##") & "]", MsgBoxStyle.Exclamation, "VENTA EN MONEDA EXTRANJERA")

                ' Foreign-currency columns and totals are shown only when a foreign currency is
                ' actually in play.
                MostrarColumnasME(True)
                MostrarTotalesME(True)
            Else
                ' With no foreign currencies in the combo, the sale falls back to national
                ' currency at rate 1 and hides the foreign-currency columns, even though the
                ' checkbox stays unchecked.
                pMonedaVenta = pMON
                pTdCSel = 1

                MostrarColumnasME(False)
                MostrarTotalesME(False)
            End If
        End If

    End Sub

    Private Sub dgvAbonos_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvAbonos.CellDoubleClick
        ' Header double-clicks give RowIndex -1 and are ignored.
        If PagoSelectivoActivado AndAlso e.RowIndex >= 0 Then
            Dim TotalAPagar As Decimal = 0
            Dim TotalAPagarMN As Decimal = 0
            ' The running totals are kept only in the text boxes. They are parsed back with
            ' IsNumeric/CDec, which accept the formatted text such as "1,500.00", and a blank or
            ' non-numeric box counts as 0.
            If IsNumeric(tbTotalAPagar.Text) Then
                TotalAPagar = CDec(tbTotalAPagar.Text)
            End If
            If IsNumeric(tbTotalAPagarMN.Text) Then
                TotalAPagarMN = CDec(tbTotalAPagarMN.Text)
            End If
            ' The selection cell is compared as text. Under late binding an unset cell (Nothing)
            ' compares as an empty string, so a row never touched goes to the marking branch.
            If dgvAbonos.Item(ga_Seleccionado, e.RowIndex).Value = "S" Then
                ' On unmarking, a row with a positive value in column 7 gets its saved color back
                ' from column 27, and any other row gets the default color.
                If dgvAbonos.Item(7, e.RowIndex).Value > 0 Then
                    dgvAbonos.Rows(e.RowIndex).DefaultCellStyle.BackColor = CType(dgvAbonos(ga_ColorOriginal, e.RowIndex).Value, Color)
                Else
                    dgvAbonos.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Empty
                End If
                dgvAbonos.Item(ga_Seleccionado, e.RowIndex).Value = ""
                ' Worked example: with 1,500.00 showing and a row whose Saldo is 500.00, the first
                ' double-click gives 2,000.00 and a second double-click on the same row returns
                ' 1,500.00. The MN total moves the same way using SaldoMN.
                TotalAPagar = TotalAPagar - dgvAbonos.Item(ga_Saldo, e.RowIndex).Value
                TotalAPagarMN = TotalAPagarMN - dgvAbonos.Item(ga_SaldoMN, e.RowIndex).Value
            Else
                dgvAbonos.Item(ga_Seleccionado, e.RowIndex).Value = "S"

                ' Yellow marks selected rows. The earlier color is not saved here, so unmarking
                ' relies on column 27 having been filled when the grid was loaded.
                dgvAbonos.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Yellow

                TotalAPagar = TotalAPagar + dgvAbonos.Item(ga_Saldo, e.RowIndex).Value
                TotalAPagarMN = TotalAPagarMN + dgvAbonos.Item(ga_SaldoMN, e.RowIndex).Value
            End If
            tbTotalAPagar.Text = Format(TotalAPagar, "###,###,###,##0.00##")
            tbTotalAPagarMN.Text = Format(TotalAPagarMN, "###,###,###,##0.00##")
        End If
    End Sub

    Private Sub btnArticulosComprados_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArticulosComprados.Click

    End Sub

    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        ' Declaración de variables
        Dim pIdCliente As Integer
        'Inicializá variables
        pIdCliente = 0
        ' A blank or non-numeric client number sends 0 to BuscarInformacionCliente.
        If IsNumeric(tbCliente.Text) Then
            pIdCliente = CInt(tbCliente.Text)
        End If
        ' The extra parentheses make the argument an expression. Even if BuscarInformacionCliente
        ' takes it ByRef, the local variable cannot be changed.
        Call BuscarInformacionCliente((pIdCliente))
    End Sub


    Private Sub btnCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCliente.Click
        ' Cambiar el cursor a modo de espera
        Me.Cursor = Cursors.WaitCursor

        ' Declaración de variables
        Dim pIdCliente As Integer
        ' Inicialización de variables
        pIdCliente = 0
        ' The labels, text boxes, tooltip and Object variables below are scratch receivers. The
        ' shared client routine needs them as arguments, but they are never added to this control,
        ' and only tbCliente and tbClienteNombre are real controls.
        Dim pMostrarLeyenda As Boolean = False

        Dim pLimDis As Decimal = 0
        Dim pSaldoCte As Decimal = 0

        Dim pCveCte As Object = Nothing
        Dim pLClaveCte As New Label
        Dim pTClaveCte As New TextBox
        Dim pTNombreCte As New TextBox
        Dim pThomonimoCte As New TextBox
        Dim pTTCte As New ToolTip
        Dim pCTe As Object = Nothing
        Dim pNHCte As Object = Nothing
        Dim pDCte As Object = Nothing
        Dim pCumple As Object = Nothing

        ' The shared routine lets the user pick a client and writes the chosen number and name
        ' into tbCliente and tbClienteNombre. It receives Me so it can work against this control.
        Call mdlProcesosGlobales.ClicEnBtnCliente(pBaseDeDatos, _
                                                  pServidor, _
                                                  pFechaDeOperacion, _
                                                  pUsuario, _
                                                  pMostrarLeyenda, _
                                                  Me, _
                                                  pLimDis, _
                                                  pSaldoCte, _
                                                  tbCliente, _
                                                  tbClienteNombre, _
                                                  pCveCte, _
                                                  pLClaveCte, _
                                                  pTClaveCte, _
                                                  pTNombreCte, _
                                                  pThomonimoCte, _
                                                  pTTCte, _
                                                  pCTe, _
                                                  pNHCte, _
                                                  pDCte, _
                                                  pCumple)
        ' The client number is read back from the text box after the picker returns, so the search
        ' uses whatever the routine left there, or 0 if it left nothing numeric.
        If IsNumeric(tbCliente.Text) Then
            pIdCliente = CInt(tbCliente.Text)
        End If


        Call BuscarInformacionCliente((pIdCliente))
        ' The wait cursor set at the start is restored only after the client search returns.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnCancelaPago_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelaPago.Click
        ' The click logic lives in btnCancelaPagoClick, which can also be called without a button
        ' event.
        Call btnCancelaPagoClick()
    End Sub

    Private Sub btnEstadoDeCuenta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEstadoDeCuenta.Click

    End Sub

End Class
