' Runs a dialog that records how a purchase is paid, either as a single payment (PUE) or in
' installments (PPD), and hands the result back to its caller through properties. The caller sets
' the catalog DataSet, the operation mode, the total and the XML flag, calls InicializarControl to
' fill the combos, and then shows the form. Load fills the controls from those inputs. While the
' user edits, changes to the advance, the number of payments or the period recompute the credit
' and rebuild the installment grid through CalcularCredito, DistribuirPagos and LlenarGridPagos.
' Aceptar validates the choices, copies them and the grid into fields, and hides the form so the
' caller can still read the results.
Imports System.ComponentModel

Public Class frmFormaDePago

    ''' <summary>
    ''' Indica que se estan cargando los combos del formulario
    ''' </summary>
    ''' <remarks></remarks>
    Private Cargando As Boolean = False

    ''' <summary>
    ''' Contiene las descripciones de todas las tablas involucradas en el formulario
    ''' </summary>
    ''' <remarks></remarks>
    Private pDGyCP As New DataSet

    ''' <summary>
    ''' Dato de entrada que indica que tipo de Proceso de Operacion se realizara
    ''' </summary>
    ''' <remarks></remarks>
    Private pProcesoDeOperacion As Integer = 0

    ''' <summary>
    ''' Must be set before InicializarControl, which fills the combos from the tables MdePSAT,
    ''' FdePSAT and PDT. LlenarGridPagos later reads the day count for each period from PDT.
    ''' </summary>
    Public WriteOnly Property DGyCP As DataSet
        Set(value As DataSet)
            pDGyCP = value
        End Set
    End Property

    ''' <summary>
    ''' Compared with pOperacion.Alta, Modifica and Consulta. Load fills the controls only for Alta
    ''' and Modifica, and DistribuirPagos builds a schedule only in those two modes.
    ''' </summary>
    Public WriteOnly Property ProcesoDeOperacion As Integer
        Set(value As Integer)
            pProcesoDeOperacion = value
        End Set
    End Property

    ''' <summary>
    ''' Variable que determina el total a pagar de la compra
    ''' </summary>
    ''' <remarks></remarks>
    Private pTotalCompra As Decimal = 0

    ''' <summary>
    ''' Writes the formatted total straight into tbTotalAPagar; for example 1234.5 becomes
    ''' "1,234.50". Every later calculation parses that text back rather than reading pTotalCompra,
    ''' so the box holds the working value.
    ''' </summary>
    Public WriteOnly Property TotalCompra As Decimal
        Set(value As Decimal)
            pTotalCompra = value
            tbTotalAPagar.Text = Format(pTotalCompra, "###,###,###,##0.00")
        End Set
    End Property

    Private pViaXML As Boolean = False

    ''' <summary>
    ''' In Alta mode a True value makes Load select the codes in MDP and FDP, lock both combos, and
    ''' put the whole total into the credit box.
    ''' </summary>
    Public WriteOnly Property ViaXML As Boolean
        Set(value As Boolean)
            pViaXML = value
        End Set
    End Property

    ''' <summary>
    ''' The descriptions (combo Text) go in pMetodoDePago and pFormaDePago, and the codes
    ''' (SelectedValue) in pMDP and pFDP. btnAceptar_Click fills all four when the user accepts.
    ''' </summary>
    Private pMetodoDePago As String = ""
    Private pMDP As String = ""
    Private pFormaDePago As String = ""
    Private pFDP As String = ""
    Private pAnticipo As Decimal = 0
    Private pTotalPagado As Decimal = 0
    Private pCredito As Decimal = 0
    Private pSaldo As Decimal = 0
    Private pAbonos As Integer = 0
    ''' <summary>
    ''' pAPagarCada keeps the trimmed period description and pAPC keeps the period code taken from
    ''' cmbPeriodoDeTiempo.
    ''' </summary>
    Private pAPagarCada As String = ""
    Private pAPC As Integer = 0
    Private pAPartirDe As Date = Nothing
    ''' <summary>
    ''' Two-dimensional array indexed (column, row), with the grid's 9 columns in the first
    ''' dimension and one entry per payment in the second.
    ''' </summary>
    Private pCalendarioDePagos As Object(,) = Nothing

    Public ReadOnly Property MetodoDePago As String
        Get
            Return pMetodoDePago
        End Get
    End Property

    Public Property MDP As String
        Get
            Return pMDP
        End Get
        Set(value As String)
            pMDP = value
        End Set
    End Property

    Public ReadOnly Property FormaDePago As String
        Get
            Return pFormaDePago
        End Get
    End Property

    Public Property FDP As String
        Get
            Return pFDP
        End Get
        Set(value As String)
            pFDP = value
        End Set
    End Property

    Public Property Anticipo As Decimal
        Get
            Return pAnticipo
        End Get
        Set(value As Decimal)
            pAnticipo = value
        End Set
    End Property

    Public Property TotalPagado As Decimal
        Get
            Return pTotalPagado
        End Get
        Set(value As Decimal)
            pTotalPagado = value
        End Set
    End Property

    Public Property Credito As Decimal
        Get
            Return pCredito
        End Get
        Set(value As Decimal)
            pCredito = value
        End Set
    End Property

    Public Property Saldo As Decimal
        Get
            Return pSaldo
        End Get
        Set(value As Decimal)
            pSaldo = value
        End Set
    End Property

    Public Property Abonos As Integer
        Get
            Return pAbonos
        End Get
        Set(value As Integer)
            pAbonos = value
        End Set
    End Property

    Public ReadOnly Property APagarCada As Integer
        Get
            Return pAPC
        End Get
    End Property

    Public Property APC As Integer
        Get
            Return pAPC
        End Get
        Set(value As Integer)
            pAPC = value
        End Set
    End Property

    Public Property APartirDe As Date
        Get
            Return pAPartirDe
        End Get
        Set(value As Date)
            pAPartirDe = value
        End Set
    End Property

    ''' <summary>
    ''' Untyped, so it accepts any object. When Load runs in Modifica mode with PPD, it reads the
    ''' value as a (column, row) array through UBound, so whatever is assigned must have that shape.
    ''' </summary>
    Public Property CalendarioDePagos
        Get
            Return pCalendarioDePagos
        End Get
        Set(value)
            pCalendarioDePagos = value
        End Set
    End Property

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        Dim MsgError As String = Nothing

        ' ValidarFormaDePago stops at the first failing rule and puts its message in MsgError.
        ' Nothing is stored unless every rule passes.
        If Me.ValidarFormaDePago(MsgError) Then
            tbSalir.Text = "A"
            ' Variables temporales
            Dim mTotalAPagar As Decimal = 0
            Dim mMetodoDePagoDescripcion As String = Nothing
            Dim mMetodoDePagoValue As String = Nothing
            Dim mFormaDePagoDescripcion As String = Nothing
            Dim mFormaDePagoValue As String = Nothing
            Dim mAnticipo As Decimal = 0
            Dim mCredito As Decimal = 0
            Dim mSaldo As Decimal = 0
            Dim mAbonos As Integer = 0
            Dim mAPagarCada As String = ""
            Dim mAPC As Integer = 0
            Dim mAPartirDe As Date = Nothing

            ' Carga valores en variables temporales
            If IsNumeric(tbTotalAPagar.Text) Then mTotalAPagar = CDec(tbTotalAPagar.Text)
            mMetodoDePagoDescripcion = cmbMetodoDePago.Text
            mMetodoDePagoValue = cmbMetodoDePago.SelectedValue
            mFormaDePagoDescripcion = cmbFormaDePago.Text
            mFormaDePagoValue = cmbFormaDePago.SelectedValue
            If IsNumeric(tbAnticipo.Text) Then mAnticipo = CDec(tbAnticipo.Text)
            If IsNumeric(tbCreditoPor.Text) Then mCredito = CDec(tbCreditoPor.Text)
            ' The balance is the total minus the advance. For example, 1,000.00 minus 200.00 gives
            ' 800.00, the same figure CalcularCredito shows as the credit.
            mSaldo = mTotalAPagar - mAnticipo
            mAbonos = nudAbonos.Value
            mAPagarCada = cmbPeriodoDeTiempo.Text
            mAPC = cmbPeriodoDeTiempo.SelectedValue         ' APC = A Pagar Cada
            mAPartirDe = dtpAPartirDe.Value
            ' One slot for each of the 9 grid columns (bound 8) and one for each grid row. With an
            ' empty grid, the second upper bound is -1.
            ReDim pCalendarioDePagos(8, dgvPagos.Rows.Count - 1)

            For Each OneRow As DataGridViewRow In dgvPagos.Rows
                For Each OneColumn As DataGridViewColumn In dgvPagos.Columns
                    ' Cells are copied by column index, so the array follows the order of the
                    ' grid's columns. The array is rebuilt even when the method is PUE.
                    pCalendarioDePagos(OneColumn.Index, OneRow.Index) = dgvPagos.Item(OneColumn.Index, OneRow.Index).Value
                Next
            Next

            ' Deja los valores en variables globales al formulario
            pMetodoDePago = mMetodoDePagoDescripcion
            pMDP = mMetodoDePagoValue
            pFormaDePago = mFormaDePagoDescripcion
            pFDP = mFormaDePagoValue

            ' PPD keeps the credit details, and the advance counts as the amount paid. PUE clears
            ' them and counts the whole total as paid. Any other code leaves the earlier values of
            ' these fields unchanged.
            If mMetodoDePagoValue = "PPD" Then
                pAnticipo = mAnticipo
                pTotalPagado = mAnticipo
                pCredito = mCredito
                pSaldo = mSaldo
                pAbonos = mAbonos
                pAPagarCada = mAPagarCada.Trim
                pAPC = mAPC
                pAPartirDe = mAPartirDe
            ElseIf mMetodoDePagoValue = "PUE" Then
                pAnticipo = 0
                pTotalPagado = mTotalAPagar
                pCredito = 0
                pSaldo = 0
                pAbonos = 0
                pAPagarCada = ""
                pAPC = 0
                pAPartirDe = Nothing
            End If

            ' Hides the form instead of closing it, so the caller can still read the properties
            ' after the dialog returns.
            Me.Hide()
        Else
            MsgBox(MsgError, MsgBoxStyle.Exclamation, "ERROR EN LA FORMA DE PAGO")
        End If
    End Sub

    Private Sub CamposPagos_GotFocus(sender As Object, e As EventArgs) Handles tbAnticipo.GotFocus
        oProcGenerales.PintaFondoDelObjeto(sender, Color.Yellow)
    End Sub

    Private Sub CamposNumericosMoneda_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbAnticipo.KeyPress
        ' Upper-cases the key and takes its character code. Enter (13) is always let through. Any
        ' other key goes to SoloNumeros with True, and a return of 0 cancels the keystroke.
        Dim nTecla As Short = Asc(UCase(e.KeyChar))
        If nTecla <> 13 Then
            nTecla = oProcGenerales.SoloNumeros(nTecla, True)
            If nTecla = 0 Then e.Handled = True
        End If
    End Sub

    Private Sub frmFormaDePago_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim pFechaDelDia As Date = Nothing

        ' A new record starts from the total and default selections. The credit stays 0.00 unless
        ' the data came by XML, in which case the credit equals the total.
        If pProcesoDeOperacion = pOperacion.Alta Then
            tbTotalAPagar.Text = Format(pTotalCompra, "###,###,###,##0.00")
            If pViaXML Then
                cmbMetodoDePago.SelectedValue = MDP
                cmbFormaDePago.SelectedValue = FDP
                cmbMetodoDePago.Enabled = False
                cmbFormaDePago.Enabled = False
                tbAnticipo.Text = Format(0, "###,###,###,##0.00")
                tbCreditoPor.Text = Format(pTotalCompra, "###,###,###,##0.00")
            Else
                ' Selecting index 0 raises cmbMetodoDePago_SelectedIndexChanged. Cargando is
                ' already False at this point, so the credit controls are switched on or off to
                ' match the first method.
                cmbMetodoDePago.SelectedIndex = 0 'Preseleciona
                cmbFormaDePago.SelectedIndex = 0 'Preseleciona
                cmbMetodoDePago.Enabled = True
                cmbFormaDePago.Enabled = True
                tbAnticipo.Text = Format(0, "###,###,###,##0.00")
                tbCreditoPor.Text = Format(0, "###,###,###,##0.00")
            End If
            ' Clears the schedule inputs. Setting the period to -1 keeps
            ' cmbPeriodoDeTiempo_SelectedIndexChanged from building a schedule.
            nudAbonos.Value = nudAbonos.Minimum
            cmbPeriodoDeTiempo.SelectedIndex = -1
            dtpAPartirDe.Value = Now
            dgvPagos.Rows.Clear()
        ElseIf pProcesoDeOperacion = pOperacion.Modifica Then
            tbTotalAPagar.Text = Format(pTotalCompra, "###,###,###,##0.00")
            cmbMetodoDePago.SelectedValue = pMDP
            cmbFormaDePago.SelectedValue = pFDP
            If pMDP = "PPD" Then
                tbAnticipo.Text = Format(pAnticipo, "###,###,###,##0.00")
                tbCreditoPor.Text = Format(pCredito, "###,###,###,##0.00")
                nudAbonos.Value = pAbonos
                cmbPeriodoDeTiempo.SelectedValue = pAPC
                dtpAPartirDe.Value = pAPartirDe
                dgvPagos.Rows.Clear()

                ' Rebuilds the grid row by row: each payment is first added as an empty row of 9
                ' cells, and then each cell is filled from the array by column.
                For i = 0 To UBound(pCalendarioDePagos, 2)                      ' Ciclo por filas (Pagos)
                    Dim DatosFila(8) As Object
                    dgvPagos.Rows.Add(DatosFila)
                    For j = 0 To UBound(pCalendarioDePagos, 1)                  ' Ciclo por columnas (9 columnas)
                        dgvPagos.Item(j, dgvPagos.Rows.Count - 1).Value = pCalendarioDePagos(j, i)
                    Next
                Next
            Else
                ' A stored payment that is not PPD shows empty credit values, one payment, no
                ' period and the earliest date the picker allows.
                tbAnticipo.Text = Format(0, "###,###,###,##0.00")
                tbCreditoPor.Text = Format(0, "###,###,###,##0.00")
                nudAbonos.Value = 1
                cmbPeriodoDeTiempo.SelectedIndex = -1
                dtpAPartirDe.Value = dtpAPartirDe.MinDate
                dgvPagos.Rows.Clear()
            End If
        End If
    End Sub

    Private Sub CamposPagos_LostFocus(sender As Object, e As EventArgs) Handles tbAnticipo.LostFocus
        ' Normalizes whatever was typed; for example "1500" becomes "1,500.00" and any text that
        ' is not a number becomes "0.00". Changing the text raises TextChanged, which recomputes
        ' the credit.
        If IsNumeric(sender.text) Then
            sender.text = Format(CDec(sender.text), "###,###,###,##0.00")
        Else
            sender.text = "0.00"
        End If
        oProcGenerales.PintaFondoDelObjeto(sender, Color.White)
    End Sub

    Private Sub cmbPeriodoDeTiempo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPeriodoDeTiempo.SelectedIndexChanged
        If Not Cargando Then
            ' Runs only when a period is actually selected, so resetting the index to -1 never
            ' rebuilds the schedule.
            If cmbPeriodoDeTiempo.SelectedIndex >= 0 Then
                Call DistribuirPagos()
            End If
        End If
    End Sub

    Private Sub cmbMetodoDePago_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbMetodoDePago.SelectedIndexChanged
        If Not Cargando Then
            ' PUE locks the advance, the payment count, the period and the date, and leaves the
            ' payment form free to choose. Any other method recomputes the credit, forces payment
            ' form "99" and locks it, and opens the credit controls.
            If cmbMetodoDePago.SelectedValue = "PUE" Then
                cmbFormaDePago.Enabled = True
                tbAnticipo.ReadOnly = True
                tbAnticipo.TabStop = False
                nudAbonos.ReadOnly = True
                nudAbonos.TabStop = False
                cmbPeriodoDeTiempo.Enabled = False
                dtpAPartirDe.Enabled = False
            Else
                CalcularCredito(True)
                cmbFormaDePago.SelectedValue = "99"
                cmbFormaDePago.Enabled = False
                tbAnticipo.ReadOnly = False
                tbAnticipo.TabStop = True
                nudAbonos.ReadOnly = False
                nudAbonos.TabStop = True
                cmbPeriodoDeTiempo.Enabled = True
                dtpAPartirDe.Enabled = True
            End If
        End If
    End Sub

    Private Sub tbAnticipo_TextChanged(sender As Object, e As EventArgs) Handles tbAnticipo.TextChanged
        ' Runs on every change to the text, so each keystroke recomputes the credit and rebuilds
        ' the schedule.
        Call CalcularCredito(True)
    End Sub

    Private Sub tbAnticipo_Validating(sender As Object, e As CancelEventArgs) Handles tbAnticipo.Validating
        Dim mTotalAPagar As Decimal = 0D
        Dim mAnticipo As Decimal = 0D

        If IsNumeric(tbTotalAPagar.Text) Then mTotalAPagar = CDec(tbTotalAPagar.Text)
        If IsNumeric(tbAnticipo.Text) Then mAnticipo = CDec(tbAnticipo.Text)

        ' The advance must be strictly below the total. For example, an advance of 500.00 on a
        ' total of 500.00 is rejected, and e.Cancel keeps the focus in the box.
        If mAnticipo >= mTotalAPagar Then
            MsgBox("El Anticipo debe ser menor al total a pagar.", MsgBoxStyle.Exclamation, "ANTICIPO")
            e.Cancel = True
        End If
    End Sub

    Private Sub nudAbonos_ValueChanged(sender As Object, e As EventArgs) Handles nudAbonos.ValueChanged
        If Not Cargando Then
            ' Consulta mode never redistributes. DistribuirPagos itself acts only in Alta and
            ' Modifica.
            If pProcesoDeOperacion <> pOperacion.Consulta Then
                Call DistribuirPagos()
            End If
        End If
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause, so date changes rebuild the schedule only if it is
    ''' attached with AddHandler.
    ''' </summary>
    Private Sub dtpAPartirDe_ValueChanged(sender As Object, e As EventArgs)
        If pProcesoDeOperacion <> pOperacion.Consulta Then
            Call DistribuirPagos()
        End If
    End Sub

#Region "FUNCIONES"

    ''' <summary>
    ''' Checks the rules in this order: method chosen, form chosen, and then, for PPD only, a period
    ''' and a credit that is not zero. MsgError keeps only the first failure.
    ''' </summary>
    Private Function ValidarFormaDePago(ByRef MsgError As String) As Boolean
        Dim Valido As Boolean = True

        If cmbMetodoDePago.SelectedIndex < 0 Then
            MsgError = "No ha establecido el metodo de pago."
            Valido = False
        End If

        If Valido Then
            If cmbFormaDePago.SelectedIndex < 0 Then
                MsgError = "No ha establecido la forma de pago."
                Valido = False
            End If
        End If

        If Valido Then
            If cmbMetodoDePago.SelectedValue = "PPD" Then
                If cmbPeriodoDeTiempo.SelectedIndex < 0 Then
                    MsgError = "No ha establecido el periodo de tiempo a transcurrir para cada pago."
                    Valido = False
                End If
            End If
        End If

        If Valido Then
            If cmbMetodoDePago.SelectedValue = "PPD" Then
                Dim pCredito As Decimal = 0
                ' This local pCredito hides the field of the same name. Text that is not a number
                ' counts as zero and fails the rule.
                If IsNumeric(tbCreditoPor.Text) Then pCredito = CDec(tbCreditoPor.Text)
                If pCredito = 0D Then
                    MsgError = "Ha seleccionado Pago en Parcialidades o Diferido, pero no ha asignado un valor de crédito."
                    Valido = False
                End If
            End If
        End If

        Return Valido
    End Function

    ''' <summary>
    ''' Credit is the total minus the advance; for example, 1,000.00 minus 250.00 gives 750.00. The
    ''' result is written to tbCreditoPor and the schedule is then rebuilt from that text.
    ''' </summary>
    Private Sub CalcularCredito(Calcular As Boolean)
        Dim mTotalAPagar As Decimal = 0
        Dim mAnticipo As Decimal = 0
        Dim mCredito As Decimal = 0

        If IsNumeric(tbTotalAPagar.Text) Then mTotalAPagar = CDec(tbTotalAPagar.Text)
        If IsNumeric(tbAnticipo.Text) Then mAnticipo = CDec(tbAnticipo.Text)
        mCredito = mTotalAPagar - mAnticipo

        tbCreditoPor.Text = Format(mCredito, "###,###,###,##0.00")

        Call DistribuirPagos()
    End Sub

    ''' <summary>
    ''' These helpers set which controls are enabled for each mode, and every one of them turns
    ''' Aceptar off.
    ''' </summary>
    Private Sub ControlesAgregaModifica()
        Call HabilitarControlesPagos(True)
        Call HabilitarControlesCredito(False)
        btnAceptar.Enabled = False
    End Sub

    Private Sub ControlesBorrarCompra()
        Call HabilitarControlesPagos(False)
        btnAceptar.Enabled = False
    End Sub

    Private Sub ControlesConsultaCompra()
        Call HabilitarControlesPagos(False)
        btnAceptar.Enabled = False
    End Sub

    Private Sub DistribuirPagos()
        If (pProcesoDeOperacion = pOperacion.Alta) Or (pProcesoDeOperacion = pOperacion.Modifica) Then
            Dim mCredito As Decimal = 0
            Dim pPagado As Decimal = 0
            Dim pSaldo As Decimal = 0
            If IsNumeric(tbCreditoPor.Text) Then mCredito = CDec(tbCreditoPor.Text)
            ' A schedule is built only when the credit is positive and a period is selected. The
            ' paid and balance totals passed by reference are not used afterwards.
            If mCredito > 0 And cmbPeriodoDeTiempo.SelectedIndex > -1 Then
                LlenarGridPagos(nudAbonos.Value, mCredito, dgvPagos, dtpAPartirDe.Value, pPagado, pSaldo)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets all payment inputs back to zero or empty and clears the grid, whether it is bound to a
    ''' data source or holds unbound rows.
    ''' </summary>
    Private Sub LimpiarControlesPago()
        tbTotalAPagar.Text = "0.00"
        tbAnticipo.Text = "0.00"
        tbCreditoPor.Text = "0.00"
        nudAbonos.Value = nudAbonos.Minimum
        cmbPeriodoDeTiempo.SelectedIndex = -1
        dtpAPartirDe.Value = Date.Today
        dgvPagos.DataSource = Nothing
        dgvPagos.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Builds the installment grid for the credit and returns, through Pagado and Saldo, the amount
    ''' already paid and the amount still owed. Rows that already carry a paid amount are kept, and
    ''' the unpaid remainder is spread over the payments still to come.
    ''' </summary>
    Private Sub LlenarGridPagos(NumeroDePagos As Integer, ACredito As Decimal, ByRef Grid As DataGridView, APartirDe As Date, ByRef Pagado As Decimal,
                                ByRef Saldo As Decimal)
        Dim DatosFila() As String
        Dim pPago As Integer = 0
        Dim pFechaProgramada As Date = Nothing
        Dim pAPagarCada As Integer = 0
        Dim pEquivalenciaEnDias As Integer = 0          'Numero de dias 
        Dim pANExactos As Decimal = 0D                  'Cuando ACredito / NumeroDePagos llega a tener decimal, este valor se ve fraccionado para su calculo y presentacion
        Dim pFormaDePago As String = ""
        Dim pBanco As String = ""
        Dim pNumeroDeOperacion As String = ""
        Dim pFechaDePago As Date = Nothing
        Dim pImporteDelAbono As Decimal = 0D
        Dim pObservaciones As String = ""
        Dim pImporteProgramado As Decimal = 0D
        Dim pPagosReales As Integer = 0
        Dim pACredito As Decimal = ACredito
        Dim pPagado As Decimal = 0D
        Dim pSaldo As Decimal = 0D

        pFechaProgramada = APartirDe
        ' What the rows already in the grid have paid (column 7, importe pagado) is what the
        ' schedule keeps.
        For Each Fila As DataGridViewRow In Grid.Rows
            ' Column 7 is the paid amount in the grid's 9-column layout.
            If IsNumeric(Fila.Cells(7).Value) Then pPagado += CDec(Fila.Cells(7).Value)
        Next
        ' When nothing has been paid, or the full credit has been paid, the grid is cleared and
        ' the whole credit is split again from scratch. For example, 1,000.00 over 3 payments
        ' gives 333.33 each, and the 0.01 left over is kept in pImporteProgramado.
        If pPagado = ACredito Then
            pANExactos = Format(ACredito / NumeroDePagos, "###,###,###,##0.00")
            pImporteProgramado = ACredito - (pANExactos * NumeroDePagos)
            dgvPagos.Rows.Clear()
        ElseIf pPagado = 0D Then         ' Si ya hay pagos, debe conservar la informacion; pero si no los hay, debera borrar todo y comenzar de cero
            pANExactos = Format(ACredito / NumeroDePagos, "###,###,###,##0.00")
            pImporteProgramado = ACredito - (pANExactos * NumeroDePagos)
            dgvPagos.Rows.Clear()
        Else
            ' Walks backwards so that removing a row does not shift the rows still to be checked.
            ' Rows with no paid amount, or 0, are dropped, and the rest are counted as real
            ' payments.
            For RowIndex As Integer = Grid.Rows.Count - 1 To 0 Step -1
                If IsNumeric(Grid.Item(7, RowIndex).Value) Then                                             ' Celda de importe a abonar
                    If Grid.Item(7, RowIndex).Value = 0 Then
                        Grid.Rows.RemoveAt(RowIndex)                                                        ' Pagos que aun no se abonan, se borraran
                    Else
                        pPagosReales += 1
                    End If
                Else
                    Grid.Rows.RemoveAt(RowIndex)
                End If
            Next
            ' Splits only what is still owed over the payments still open. For example, with a
            ' credit of 1,000.00, one kept payment of 400.00 and 4 payments in all, the open 3
            ' payments get 200.00 each and the remainder is 0.
            pANExactos = Format((pACredito - pPagado) / (NumeroDePagos - pPagosReales), "###,###,###,##0.00")
            pImporteProgramado = (ACredito - pPagado) - (pANExactos * (NumeroDePagos - pPagosReales))
        End If

        ' Obtiene el numero de dias entre cada pago
        pAPagarCada = cmbPeriodoDeTiempo.SelectedValue
        If pDGyCP.Tables.Contains("PDT") Then
            If pDGyCP.Tables("PDT").Rows.Count > 0 Then
                Dim pFilas() As DataRow
                ' Finds the days for the selected period code in the PDT table. When there is no
                ' match, or no table, the days stay 0 and every new payment gets the same date.
                pFilas = pDGyCP.Tables("PDT").Select("Periodo=" & pAPagarCada)
                If pFilas.Length > 0 Then
                    pEquivalenciaEnDias = pFilas(0).Item("EquivalenciaEnDias")
                Else
                    pEquivalenciaEnDias = 0
                End If
            End If
        End If

        ' The grid is hidden while rows are added and shown again after the columns are resized.
        Grid.Visible = False
        ' Numbering continues after the kept rows. For example, with 1 kept row and 4 payments,
        ' rows 002 to 004 are added.
        pPago = Grid.Rows.Count
        Do While pPago < NumeroDePagos
            With Grid
                pPago += 1
                ' Each new date is the previous one plus the period. The first added payment
                ' therefore falls one period after APartirDe, counted from APartirDe even when
                ' paid rows are kept.
                pFechaProgramada = DateAdd("d", pEquivalenciaEnDias, pFechaProgramada)
                ' The last payment absorbs the rounding remainder. In the 1,000.00 over 3 example
                ' it becomes 333.34, so the three payments add up to the credit.
                If pPago = NumeroDePagos Then pANExactos = pANExactos + pImporteProgramado
                ' Follows the 9-column layout: number, scheduled date, scheduled amount, payment
                ' form, bank, operation number, payment date, paid amount and notes. A payment
                ' date whose year is 1 (an unset Date) is shown as empty.
                DatosFila = New String() {Format(pPago, "000"), Format(pFechaProgramada, "yyyy-MM-dd"), Format(pANExactos, "###,###,###,##0.00"),
                                          pFormaDePago, pBanco, pNumeroDeOperacion, IIf(DateAndTime.Year(pFechaDePago) = 1, "", Format(pFechaDePago, "yyyy-MM-dd")),
                                          Format(pImporteDelAbono, "###,###,###,##0.00"), pObservaciones}
                pPagado += pImporteDelAbono
                .Rows.Add(DatosFila)
            End With
        Loop
        Grid.AutoResizeColumns()
        Grid.Visible = True
        ' Rows added here carry a paid amount of 0, so Saldo returns the credit less what the kept
        ' rows paid.
        pSaldo = pACredito - pPagado
        Pagado = pPagado
        Saldo = pSaldo
    End Sub

    Private Sub HabilitarControlesPagos(Habilitar As Boolean)
        cmbMetodoDePago.Enabled = Habilitar
        cmbFormaDePago.Enabled = Habilitar
    End Sub

    Private Sub HabilitarControlesCredito(Habilitar As Boolean)
        If Habilitar Then
            tbAnticipo.ReadOnly = False
            tbAnticipo.TabStop = True
            nudAbonos.ReadOnly = False
            nudAbonos.TabStop = True
        Else
            tbAnticipo.ReadOnly = True
            tbAnticipo.TabStop = False
            nudAbonos.ReadOnly = True
            nudAbonos.TabStop = False
        End If
        cmbPeriodoDeTiempo.Enabled = Habilitar
        dtpAPartirDe.Enabled = Habilitar
    End Sub

    ''' <summary>
    ''' Carga la informacion que se utilizara para llenar los combos del formulario
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub InicializarControl()
        ' Cargando stays True while the combos are filled, so their change handlers do not build a
        ' schedule from half-loaded lists.
        Cargando = True
        oProcGenerales.LlenarComboDS(cmbMetodoDePago, pDGyCP.Tables("MdePSAT"), "Descripcion", "MetodoDePago")
        oProcGenerales.LlenarComboDS(cmbFormaDePago, pDGyCP.Tables("FdePSAT"), "Descripcion", "FormaDePago")
        oProcGenerales.LlenarComboDS(cmbPeriodoDeTiempo, pDGyCP.Tables("PDT"), "Descripcion", "Periodo")
        Cargando = False
    End Sub

    Private Sub MoverCompraALaPantalla()

    End Sub

    ''' <summary>
    ''' Loads stored payments from a reader into the grid using the same 9-column layout. Database
    ''' nulls and values that are not numbers or dates become empty text or 0. A payment date is
    ''' shown only when the paid amount is above zero.
    ''' </summary>
    Private Sub MoverInformacionDePagosAPantalla(rsData As OleDb.OleDbDataReader)
        Dim DatosFila() As String
        Dim mPagado As Decimal = 0D

        dgvPagos.Rows.Clear()
        While rsData.Read
            Dim pNPago As Integer = 0
            Dim pFProgramada As String = ""
            Dim pIProgramado As Decimal = 0D
            Dim pFormaDePagoDescripcion As String = ""
            Dim pBancoDescripcion As String = ""
            Dim pNumeroOperacion As String = ""
            Dim pFechaDePago As String = ""
            Dim pIPagado As Decimal = 0D
            Dim pObservaciones As String = ""

            If IsNumeric(rsData.Item("Numero de pago")) Then pNPago = CInt(rsData.Item("Numero de pago"))
            If IsDate(rsData.Item("Fecha programada")) Then pFProgramada = CStr(rsData.Item("Fecha programada"))
            If IsNumeric(rsData.Item("Importe programado")) Then pIProgramado = CDec(rsData.Item("Importe programado"))
            If Not IsDBNull(rsData.Item("FormaDePagoDescripcion")) Then pFormaDePagoDescripcion = rsData.Item("FormaDePagoDescripcion").ToString.Trim
            If Not IsDBNull(rsData.Item("BancoDescripcion")) Then pBancoDescripcion = rsData.Item("BancoDescripcion").ToString.Trim
            If Not IsDBNull(rsData.Item("Numero de operacion")) Then pNumeroOperacion = rsData.Item("Numero de operacion").ToString.Trim
            If IsNumeric(rsData.Item("Importe de abono")) Then pIPagado = CDec(rsData.Item("Importe de abono"))
            If pIPagado > 0 Then
                mPagado += pIPagado
                If IsDate(rsData.Item("Fecha de abono")) Then pFechaDePago = CStr(rsData.Item("Fecha de abono"))
            End If
            If Not IsDBNull(rsData.Item("Observaciones")) Then pObservaciones = rsData.Item("Observaciones").ToString.Trim

            DatosFila = New String() {Format(pNPago, "000"), pFProgramada, Format(pIProgramado, "###,###,###,##0.00"), pFormaDePagoDescripcion, pBancoDescripcion,
                                      pNumeroOperacion, pFechaDePago, Format(pIPagado, "###,###,###,##0.00"), pObservaciones}
            dgvPagos.Rows.Add(DatosFila)
        End While
        dgvPagos.AutoResizeColumns()
    End Sub

#End Region

End Class
