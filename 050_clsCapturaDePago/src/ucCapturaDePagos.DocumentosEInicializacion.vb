Imports clsBuscarNDC.clsBuscarNDC
Imports clsProcGenerales.clsProcGenerales
Imports System.Data.OleDb

Partial Public Class ucCapturaDePagos
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Validates the payment inputs in a fixed order and adds one row to dgvDocumentos. The checks
    ''' run as: form of payment, currency, exchange rate, document number, value, currency mismatch,
    ''' duplicate document number. The first failing check shows a message and stops the method, so
    ''' no row is added.
    ''' </summary>
    Private Sub btnIngresarDocumentoClick()
        Dim RegistrosDePago As OleDbDataReader = Nothing
        Dim RegistrosDelProveedor As OleDbDataReader = Nothing
        Dim Registro(0 To 18) As String

        Dim FilaSeleccionada As Integer = 0
        Dim ClaveFDP As String = ""
        Dim FDP As String = ""
        Dim ClaveM As String = ""
        Dim M As String = ""
        Dim ImporteFDP As Decimal = 0.0
        Dim Renglon As Integer = 0
        Dim RenglonNuevo As Integer = 0

        Dim TipoCambio As Decimal = 0.0
        Dim ImporteArt As Decimal = 0.0
        Dim ImporteMN As Decimal = 0.0
        Dim CantidadArt As Decimal = 0.0
        Dim PUArt As Decimal = 0.0
        Dim PUArtMN As Decimal = 0.0
        Dim ivaArt As Decimal = 0.0

        If cmbFormaDePago.SelectedIndex < 0 Then
            MsgBox("Debe especificar la forma de pago en la que se realiza el pago", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "FORMA DE PAGO")
            Exit Sub
        Else
            ClaveFDP = CType(cmbFormaDePago.SelectedValue, String)
            FDP = cmbFormaDePago.Text.Trim
        End If
        If cmbMonedaD.SelectedIndex < 0 Then
            MsgBox("Debe especificar el tipo de moneda en la que se realiza el pago", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MONEDA")
            Exit Sub
        Else
            ClaveM = CType(cmbMonedaD.SelectedValue, String)
        End If

        'Tipo de cambio
        If IsNumeric(tbTipoCambio.Text) Then
            If CType(tbTipoCambio.Text, Double) = 0 Then
                MsgBox("Debe especificar el tipo de cambio para la moneda en la que se realiza el pago", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "TIPO DE CAMBIO")
                Exit Sub
            Else
                TipoCambio = tbTipoCambio.Text
            End If
        Else
            MsgBox("Debe especificar el tipo de cambio para la moneda en la que se realiza el pago", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "TIPO DE CAMBIO")
            Exit Sub
        End If

        ' An empty document number is accepted only for the form of payment whose key is "01".
        ' Every other form must carry a reference, and focus returns to the box.
        If tbNumeroDeDocumento.Text.Trim = "" Then
            If Not cmbFormaDePago.SelectedValue = "01" Then
                MsgBox("Expresar el número de cheque, número de autorización, número de referencia, CLAVE DE RASTREO en caso de ser SPEI, línea de captura o algún número de referencia análogo que identifique la operación que ampara el pago efectuado.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "NUMERO DE DOCUMENTO NO ESPECIFICADO")
                tbNumeroDeDocumento.Focus()
                tbNumeroDeDocumento.Select()
                Exit Sub
            End If
        End If
        ' Non-numeric text leaves ImporteArt at 0, so it is rejected by the zero check that
        ' follows, just as a typed 0 is.
        If IsNumeric(tbValor.Text) Then
            ImporteArt = tbValor.Text
        End If

        If ImporteArt = 0 Then
            MsgBox("Indique el valor del documento.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "VALOR DEL DOCUMENTO NO ESPECIFICADO")
            tbValor.Focus()
            Application.DoEvents()
            Exit Sub
        End If

        ' A payment currency that differs from the sale currency needs explicit confirmation.
        ' DefaultButton2 makes "No" the default answer, so pressing Enter cancels.
        If tbMoneda.Text.Trim <> cmbMonedaD.SelectedValue.ToString.Trim Then
            If MsgBox("La venta se realizó en [" & tbMoneda.Text.Trim & "] y el pago se procesa en [" & cmbMonedaD.SelectedValue.ToString.Trim & "] es correcto...?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "DIFERENTE TIPO DE MONEDA") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        'para observar si ya se esta cargando el documento
        For FilaSeleccionada = 0 To dgvDocumentos.Rows.Count - 1
            If dgvDocumentos.Item(7, FilaSeleccionada).Value = tbNumeroDeDocumento.Text.Trim Then
                MsgBox("El numero de documento ya esta registrado en esta operación", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "DOCUMENTO DUPLICADO")
                Exit Sub
            End If
        Next
        ' Registro is a 19-element array, so the new row gets one empty value per cell before its
        ' columns are filled by index.
        dgvDocumentos.Rows.Add(Registro)
        RenglonNuevo = dgvDocumentos.Rows.Count - 1
        If SPEI Then
            ' Column 0 is built from the captured operation date and hour as "date T hour". The
            ' other columns take the combo values and the receipt fields as text.
            dgvDocumentos.Item(0, RenglonNuevo).Value = FechaOperacion.trim & "T" & HoraOperacion.trim
            dgvDocumentos.Item(1, RenglonNuevo).Value = cmbFormaDePago.SelectedValue
            dgvDocumentos.Item(2, RenglonNuevo).Value = cmbFormaDePago.Text.Trim
            dgvDocumentos.Item(3, RenglonNuevo).Value = cmbMonedaD.SelectedValue
            dgvDocumentos.Item(4, RenglonNuevo).Value = tbTipoCambio.Text
            dgvDocumentos.Item(5, RenglonNuevo).Value = tbValor.Text
            dgvDocumentos.Item(6, RenglonNuevo).Value = CDec(tbValorMN.Text)
            dgvDocumentos.Item(7, RenglonNuevo).Value = tbNumeroDeDocumento.Text.Trim
            dgvDocumentos.Item(8, RenglonNuevo).Value = ERFC
            dgvDocumentos.Item(9, RenglonNuevo).Value = ENombre
            dgvDocumentos.Item(10, RenglonNuevo).Value = ECuenta
            dgvDocumentos.Item(11, RenglonNuevo).Value = RRFC
            dgvDocumentos.Item(12, RenglonNuevo).Value = RCuenta
            dgvDocumentos.Item(13, RenglonNuevo).Value = TipoCadPago
            dgvDocumentos.Item(14, RenglonNuevo).Value = CertPago
            dgvDocumentos.Item(15, RenglonNuevo).Value = CadPago
            dgvDocumentos.Item(16, RenglonNuevo).Value = SelloPago
            dgvDocumentos.Item(17, RenglonNuevo).Value = ""
        Else
            ' Combines the picked date and time into one "yyyy-MM-ddTHH:mm:ss" value. Column 6
            ' takes the national-currency value from tbValorMN.
            dgvDocumentos.Item(0, RenglonNuevo).Value = Format(dtpFechaDePago.Value, "yyyy-MM-dd") & "T" & Format(dtpHoraDePago.Value, "HH:mm:ss")
            dgvDocumentos.Item(1, RenglonNuevo).Value = ClaveFDP
            dgvDocumentos.Item(2, RenglonNuevo).Value = FDP
            dgvDocumentos.Item(3, RenglonNuevo).Value = ClaveM
            dgvDocumentos.Item(4, RenglonNuevo).Value = TipoCambio
            dgvDocumentos.Item(5, RenglonNuevo).Value = CDec(tbValor.Text)
            dgvDocumentos.Item(6, RenglonNuevo).Value = CDec(tbValorMN.Text)
            dgvDocumentos.Item(7, RenglonNuevo).Value = tbNumeroDeDocumento.Text.Trim
            dgvDocumentos.Item(8, RenglonNuevo).Value = Nothing
            dgvDocumentos.Item(9, RenglonNuevo).Value = Nothing
            dgvDocumentos.Item(10, RenglonNuevo).Value = Nothing
            dgvDocumentos.Item(11, RenglonNuevo).Value = Nothing
            dgvDocumentos.Item(12, RenglonNuevo).Value = Nothing
            dgvDocumentos.Item(13, RenglonNuevo).Value = Nothing
            dgvDocumentos.Item(14, RenglonNuevo).Value = Nothing
            dgvDocumentos.Item(15, RenglonNuevo).Value = Nothing
            dgvDocumentos.Item(16, RenglonNuevo).Value = Nothing
            dgvDocumentos.Item(17, RenglonNuevo).Value = ""
        End If
        ' Both totals routines run before the inputs are reset, so they see the newly added row.
        SumarizarValoresDelGridDeDocumentos()
        SumaTodo()
        tbValor.Text = "0.00"
        tbValorMN.Text = "0.00"
        tbNumeroDeDocumento.Text = ""
        ' After each added document, the note-search, SPEI and receipt-reading buttons are
        ' disabled and hidden until something enables them again.
        HabilitarControlesBancarizados1(False) 'True: Habilitar - False: Deshabilitar
        HabilitarControlesBancarizados2(False) 'True: Habilitar - False: Deshabilitar
        dgvDocumentos.AutoResizeColumns()
        ' Scrolls the grid so the row just added, which is always the last one, is visible.
        dgvDocumentos.FirstDisplayedScrollingRowIndex = dgvDocumentos.Rows.Count - 1
        cmbFormaDePago.Select()
        cmbFormaDePago.Focus()
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Dispatches on pTipoDeDocumento. "I" validates and registers a payment by income, "P"
    ''' validates and processes payments on account, and any other value does nothing. Registration
    ''' runs only when its validation returns True.
    ''' </summary>
    Private Sub btnRegistrarClick()
        If pTipoDeDocumento = "I" Then
            If ValidarInformacionPorIngreso() Then
                RegistrarPagoPorIngreso()
            End If
        ElseIf pTipoDeDocumento = "P" Then
            If ValidarInformacionPorAbono() Then
                ProcesarPagosPorAbono()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns through its ByRef arguments the form-of-payment key (column 1) and the value (column
    ''' 6) of the row with the largest column-6 value. The comparison is strict, so on a tie the
    ''' first row keeps the result. With no rows, or no value above 0, FDP comes back as "" and
    ''' VALMA as 0.
    ''' </summary>
    Private Sub BuscarDocumentoDeMayorValor(ByRef FDP As String, ByRef VALMA As Decimal)
        Dim FromaDePago As String = ""
        Dim Importe As Decimal = 0.0
        Dim ImporteMayor As Decimal = 0.0

        If dgvDocumentos.Rows.Count > 0 Then
            For Each Fila As DataGridViewRow In dgvDocumentos.Rows
                If Fila.Cells(6).Value > ImporteMayor Then
                    FromaDePago = CType(Fila.Cells(1).Value, String)
                    Importe = CType(Fila.Cells(5).Value, Decimal)
                    ImporteMayor = CType(Fila.Cells(6).Value, Decimal)
                End If
            Next
        End If
        FDP = FromaDePago
        VALMA = ImporteMayor
    End Sub
    ''' <summary>
    ''' Derives the voucher commission and the net amount accepted. For example, 1,000.00 in
    ''' vouchers at 3% gives a commission of 1,000 × 0.03 = 30.00 and 970.00 accepted. Non-numeric
    ''' inputs count as 0, and a percentage of 0 or less gives no commission.
    ''' </summary>
    Private Sub CalcularComisionPorVales()
        Dim VEV As Decimal = 0.0
        Dim PComV As Decimal = 0.0
        Dim CV As Decimal = 0.0
        Dim TotalEnVales As Decimal = 0.0


        If IsNumeric(tbImporteEnVales.Text) Then
            VEV = CType(tbImporteEnVales.Text, Decimal)
        End If

        If IsNumeric(tbPorcentajePorVales.Text) Then
            PComV = CType(tbPorcentajePorVales.Text, Decimal)
        End If

        If PComV > 0 Then
            CV = VEV * (PComV / 100)
        Else
            CV = 0
        End If

        TotalEnVales = VEV - CV

        ' The format adds thousands separators and two decimals, so 1234.5 is shown as "1,234.50".
        tbComisionPorVales.Text = Format(CV, "###,###,##0.00")
        tbValesAceptadosMN.Text = Format(TotalEnVales, "###,###,##0.00")

    End Sub
    ''' <summary>
    ''' Only the credit-note search button is switched here. The bank-related buttons are handled by
    ''' HabilitarControlesBancarizados2.
    ''' </summary>
    Private Sub HabilitarControlesBancarizados1(ByVal Habilitar As Boolean)
        btnBuscarNDC.Enabled = Habilitar
    End Sub
    Private Sub HabilitarControlesBancarizados2(ByVal Habilitar As Boolean)
        btnSPEI.Visible = Habilitar
        btnSPEI.Enabled = Habilitar
        btnLeerCEP.Visible = Habilitar
        btnLeerCEP.Enabled = Habilitar
    End Sub
    ''' <summary>
    ''' Switches the on-account schedule controls. Enabling selects the first period and sets one
    ''' payment. Disabling clears the period and sets the payment count to 0. Each branch runs
    ''' inside an empty Catch, so an exception silently skips the steps after it.
    ''' </summary>
    Private Sub HabilitarCreditoLocal(ByVal Habilitar As Boolean)
        If Habilitar Then
            Try
                lblVentaACredito.Visible = True
                cmbPeriodosDeTiempo.Enabled = Habilitar
                nudNumeroDePagos.Enabled = Habilitar
                cmbPeriodosDeTiempo.SelectedIndex = 0
                nudNumeroDePagos.Value = 1
                tbObservaciones.Enabled = Habilitar
                btnRegistrar.Enabled = True
                cmbPeriodosDeTiempo.Select()
                cmbPeriodosDeTiempo.Focus()
            Catch ex As Exception

            End Try
        Else
            Try
                lblVentaACredito.Visible = False
                cmbPeriodosDeTiempo.Enabled = Habilitar
                cmbPeriodosDeTiempo.SelectedIndex = -1
                nudNumeroDePagos.Enabled = Habilitar
                nudNumeroDePagos.Value = 0
                tbObservaciones.Enabled = Habilitar
                ' When credit is turned off, the register button follows
                ' ValidarSiHabilitaBotonRegistrar. When credit is turned on, the button is always
                ' enabled.
                If ValidarSiHabilitaBotonRegistrar() Then
                    btnRegistrar.Enabled = True
                Else
                    btnRegistrar.Enabled = False
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Adds or removes the third-party tab, addressing it by position 5 of the tab collection when adding,
    ''' inside empty Catch blocks. The RFC, name and regime controls below are set whether or not
    ''' those steps succeed.
    ''' </summary>
    Private Sub HabilitarACuentaDeTerceros(ByVal Habilitar As Boolean)
        If Habilitar Then
            Try
                tcFormasDePago.TabPages.Add(tpACuentaDeTerceros)
                tcFormasDePago.TabPages(5).Enabled = Habilitar
            Catch ex As Exception

            End Try

        Else
            Try
                tpACuentaDeTerceros.Enabled = Habilitar
                tcFormasDePago.TabPages.Remove(tpACuentaDeTerceros)
            Catch ex As Exception

            End Try
        End If
        tbRFCACT.Enabled = Habilitar
        btnValidarRFCACT.Enabled = Habilitar
        tbNombreACT.Enabled = Habilitar
        btnRegimenACT.Enabled = Habilitar
    End Sub
    ''' <summary>
    ''' Public entry point that prepares the panel for a new payment. The default currency must be
    ''' read first, because LlenarCombos preselects pMON in the currency combo. The tabs are then
    ''' rebuilt from scratch: cash and vouchers only when the sale is in national currency, credit
    ''' notes and other forms always. The third-party tab is never added here.
    ''' </summary>
    Public Sub InicializarElFormulario()
        ObtenerTipoDeMonedaPredeterminado()
        tbMoneda.Text = pMonedaVenta
        LlenarCombos()
        LimpiarCampos()
        tcFormasDePago.TabPages.Clear()
        If pMonedaVenta = pMonedaNacional Then
            tcFormasDePago.TabPages.Add(tpMonedaNacional)
            tcFormasDePago.TabPages.Add(tpVales)
        End If
        tcFormasDePago.TabPages.Add(tpNotasDeCredito)
        tcFormasDePago.TabPages.Add(tpOtrasFormasDePago)
        EnfocaLaFormaDePagoInicial()
        tcFormasDePago.Refresh()
    End Sub
    ''' <summary>
    ''' Initial focus follows the tabs present: the cash amount box for national-currency sales,
    ''' otherwise the form-of-payment combo.
    ''' </summary>
    Private Sub EnfocaLaFormaDePagoInicial()
        If pMonedaVenta = pMonedaNacional Then
            tcFormasDePago.SelectedTab = tpMonedaNacional
            tbImporteMN.Select()
            tbImporteMN.Focus()
        Else
            tcFormasDePago.SelectedTab = tpOtrasFormasDePago
            cmbFormaDePago.Select()
            cmbFormaDePago.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Binds the combo boxes to the catalogue tables. The currency combo is bound only while it is
    ''' still empty, so calling this again keeps its existing list and selection.
    ''' </summary>
    Private Sub LlenarCombos()
        Dim DT As New DataTable("TCPSAT")
        Dim R As DataRow

        DT.Columns.Add("TipoCadena", Type.GetType("System.String"))
        DT.Columns.Add("Descripcion", Type.GetType("System.String"))
        R = DT.NewRow
        R("TipoCadena") = "01"
        R("Descripcion") = "SPEI"
        DT.Rows.Add(R)

        If pDGyCP.Tables.Contains("MdePSAT") Then
            If pDGyCP.Tables("MdePSAT").Rows.Count > 0 Then
                cmbMetodoDePago.DataSource = pDGyCP.Tables("MdePSAT")
                cmbMetodoDePago.ValueMember = "MetodoDePago"
                cmbMetodoDePago.DisplayMember = "Descripcion"
            End If
        End If

        If pDGyCP.Tables.Contains("FdePSAT") Then
            If pDGyCP.Tables("FdePSAT").Rows.Count > 0 Then
                Dim DTT As DataTable = Nothing
                Dim DRC As DataRow() = Nothing
                ' Clones the table's structure and imports only the rows whose Seleccionable is
                ' True. The combo therefore lists selectable forms without changing the shared
                ' catalogue table.
                DTT = pDGyCP.Tables("FdePSAT").Clone
                DRC = pDGyCP.Tables("FdePSAT").Select("Seleccionable = 'True'")
                For Each FilaFDP As DataRow In DRC
                    DTT.ImportRow(FilaFDP)
                Next
                If DTT.Rows.Count > 0 Then
                    cmbFormaDePago.DataSource = DTT
                    cmbFormaDePago.ValueMember = "FormaDePago"
                    cmbFormaDePago.DisplayMember = "Descripcion"
                End If
            End If
        End If

        If cmbMonedaD.Items.Count = 0 Then
            If pDGyCP.Tables.Contains("TdeMSAT") Then
                If pDGyCP.Tables("TdeMSAT").Rows.Count > 0 Then
                    ' Runs after the forms of payment are bound, so the currency list depends on
                    ' whichever form is selected at that moment.
                    LLenarComboDeMonedas(cmbFormaDePago.SelectedValue)
                End If
            End If
        End If

        If pDGyCP.Tables.Contains("PDT") Then
            If pDGyCP.Tables("PDT").Rows.Count > 0 Then
                cmbPeriodosDeTiempo.DataSource = pDGyCP.Tables("PDT")
                cmbPeriodosDeTiempo.ValueMember = "Periodo"
                cmbPeriodosDeTiempo.DisplayMember = "Descripcion"
            End If
        End If
    End Sub
    ''' <summary>
    ''' Resets every input, grid and total to zero or empty, and returns the credit start date to
    ''' today at midnight. It also clears the SPEI flag and the bancarizado marker.
    ''' </summary>
    Private Sub LimpiarCampos()
        Dim T As DataRow = Nothing
        Dim TD As DataRow = Nothing

        Bancarizado = 0.0
        SPEI = False
        lblVentaACredito.Visible = False
        tbImporteMN.Text = "0.00"
        tbImporteEnVales.Text = "0.00"
        tbValesAceptadosMN.Text = "0.00"
        tbComisionPorVales.Text = "0.00"
        tbSumaNDCMN.Text = 0
        dgvNotasDeCredito.DataSource = Nothing
        dgvNotasDeCredito.Rows.Clear()
        tbNumeroDeDocumento.Text = ""
        tbValor.Text = "0.00"
        tbValorMN.Text = "0.00"
        dgvDocumentos.Rows.Clear()
        tbSaldoACredito.Text = "0.00"
        tbObservaciones.Text = ""
        ' Formatting Now as "yyyy-MM-dd" and assigning the text drops the time, so the picker
        ' holds today at 00:00.
        dtpAPartirDe.Value = Format(Now(), "yyyy-MM-dd")
        FechaAnterior = dtpAPartirDe.Value
        nudNumeroDePagos.Value = 1
        dgvPagos.Rows.Clear()
        tbRFCACT.Text = ""
        lblPersonaFMACT.Text = ""
        tbNombreACT.Text = ""
        tbRegimenFiscalACT.Text = ""
        tbRegimenACT.Text = ""
        tbCodigoPostalACT.Text = ""
        tbTotalDelPago.Text = "0.00"
        tbCambio.Text = "0.00"

        Cargando = False
    End Sub
    ''' <summary>
    ''' Chooses the currency list from the selected form of payment, read from the combo itself.
    ''' Form "01" lists only rows whose Predeterminado is False, so the default currency is excluded
    ''' and USD is preselected. Any other form lists the whole catalogue and preselects pMON.
    ''' </summary>
    Private Sub LLenarComboDeMonedas(ByVal FormaDePago As Object)
        If cmbFormaDePago.SelectedValue = "01" Then
            Dim DT As DataTable = Nothing
            Dim DRC As DataRow() = Nothing

            DT = pDGyCP.Tables("TdeMSAT").Clone
            DRC = pDGyCP.Tables("TdeMSAT").Select("Predeterminado = 'False'")
            For Each row As DataRow In DRC
                DT.ImportRow(row)
            Next
            If DT.Rows.Count > 0 Then
                cmbMonedaD.DataSource = DT
                cmbMonedaD.ValueMember = "Moneda"
                cmbMonedaD.DisplayMember = "Descripcion"
                cmbMonedaD.SelectedValue = "USD"
            End If
        Else
            cmbMonedaD.DataSource = pDGyCP.Tables("TdeMSAT")
            cmbMonedaD.ValueMember = "Moneda"
            cmbMonedaD.DisplayMember = "Descripcion"
            cmbMonedaD.SelectedValue = pMON
        End If
    End Sub
    ''' <summary>
    ''' Loads the fields pMON through pVPM from the first currency row with Predeterminado = 1. If
    ''' no row matches, or the table is missing or empty, the fields keep whatever values they held
    ''' before.
    ''' </summary>
    Private Sub ObtenerTipoDeMonedaPredeterminado()
        If pDGyCP.Tables.Contains("TdeMSAT") Then
            If pDGyCP.Tables("TdeMSAT").Rows.Count > 0 Then
                Dim DT As DataTable = Nothing
                Dim DRC As DataRow() = Nothing

                DT = pDGyCP.Tables("TdeMSAT").Clone
                DRC = pDGyCP.Tables("TdeMSAT").Select("Predeterminado=1")
                If DRC.Count > 0 Then
                    pMON = DRC(0).Item("Moneda")
                    pDES = DRC(0).Item("Descripcion")
                    ' These assignments rely on implicit conversion from the row's column values
                    ' into the Decimal fields.
                    pDEC = DRC(0).Item("Decimales")
                    pPVAR = DRC(0).Item("PorcentajeVariacion")
                    pIVIG = DRC(0).Item("InicioVigencia")
                    pFVIG = DRC(0).Item("FinVigencia")
                    pVDC = DRC(0).Item("ValorDeCompra")
                    pVDV = DRC(0).Item("ValorDeVenta")
                    pVPM = DRC(0).Item("ValorPromedio")
                End If
            End If
        End If
    End Sub
End Class
