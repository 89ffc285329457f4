' Validates a payment entered on the capture control before it is registered, reading dates,
' method and form of payment, credit terms and amounts from the form's controls. The validation
' function sets shared fields (payment date and time, pCodigoDeFin, and possibly the control's
' Tag) as side effects while checking, so callers should read them only after it runs. Each failed
' check shows its own message box and clears one result flag rather than returning early, so
' several messages can appear in one call. A separate check decides whether the register button
' may be enabled from the total paid alone.
#Region "IMPORTACION DE LIBRERIAS"
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Math
#End Region

Partial Public Class ucCapturaDePagos
    Inherits System.Windows.Forms.UserControl

#Region "CONEXION A LA BASE DE DATOS"

    'CODIGO PARA VALIDAR
    Private Function ValidarInformacionPorIngreso()


        ' Starts true and is only ever set false, so the result is the logical AND of every check
        ' below.
        Dim ValidarInfo As Boolean = True
        Dim TipoDeMetodoDePago As String = "PUE"
        Dim FormaDePago As String = "01"

        Dim TotalDelDoctoDeRecepcion As Decimal = 0
        Dim TotalDelDoctoDeRecepcionMN As Decimal = 0
        Dim SaldoAPagarLocal As Decimal = 0
        Dim SaldoAPagarLocalMN As Decimal = 0

        Dim PeriodoDePago As Integer = 0
        Dim ComplementoDeDocumento As Object = Nothing
        Dim NumeroDeDocumentos As Integer = 0
        Dim TablaDePagosProgramados(,) As Object = Nothing
        Dim ObservacionesDelPago As Object = Nothing

        Dim ImporteRecibido As Decimal = 0
        Dim ImporteRecibidoMN As Decimal = 0
        Dim ImporteCambio As Decimal = 0
        Dim ImporteCambioMN As Decimal = 0

        ' The date and time pickers are copied to shared fields before any check, so they are
        ' updated even when validation fails.
        pFechaDePago = dtpFechaDePago.Value
        pHoraDePago = dtpHoraDePago.Value

        ' If no item is selected, SelectedValue is Nothing, which compares unequal to both "PPD"
        ' and "PUE", so neither branch runs and pCodigoDeFin keeps its previous value.
        TipoDeMetodoDePago = cmbMetodoDePago.SelectedValue
        FormaDePago = cmbFormaDePago.SelectedValue


        ' Uses the SaldoACredito member, not the text box parsed further down.
        If TipoDeMetodoDePago = "PPD" Then
            If SaldoACredito = 0 Then
                MsgBox("Si selecciona PAGO EN PARCIALIDADES o DIFERIDO, el campo [Saldo a credito] de la pestaña [Credito local], no puede estar en cero. Ya que el metodo es PAGO PARCIAL O DIFERIDO (PPD)", MsgBoxStyle.Information, "METODO DE PAGO PPD")
                ValidarInfo = False
            End If
        End If

        If TipoDeMetodoDePago = "PPD" Then

            'RECUPERANDO EL VALOR DEL SALDO A PAGAR
            If IsNumeric(tbSaldoACredito.Text) = True Then SaldoAPagarLocal = CDec(tbSaldoACredito.Text)
            If IsNumeric(tbSaldoACreditoMN.Text) = True Then SaldoAPagarLocalMN = CDec(tbSaldoACreditoMN.Text)
            'RECUPERANDO EL VALOR DEL PERIODO DE PAGO
            PeriodoDePago = cmbPeriodosDeTiempo.SelectedValue
            ' The start date is kept as an ISO-style string, for example 2 March becoming
            ' "yyyy-MM-dd" form such as "2024-03-02".
            ComplementoDeDocumento = Format(dtpAPartirDe.Value, "yyyy-MM-dd")
            NumeroDeDocumentos = nudNumeroDePagos.Value

            Dim II As Integer = 0
            ' First index is the grid column (0 to 2), second the row; with 4 rows the table spans
            ' (0..2, 0..3), and with 0 rows the upper bound is -1, giving an empty table and a
            ' loop that never runs.
            ReDim TablaDePagosProgramados(2, (dgvPagos.RowCount - 1))
            For I As Integer = 0 To (dgvPagos.RowCount - 1)
                For J As Integer = 0 To 2
                    ' DataGridView.Item takes (column, row), matching the table's index order.
                    TablaDePagosProgramados(J, II) = dgvPagos.Item(J, I).Value
                Next
                II += 1
            Next

            If tbObservaciones.Text.Trim.Length > 0 Then
                ObservacionesDelPago = tbObservaciones.Text.Trim
            End If
        End If

        ' A text that fails IsNumeric leaves the amount at 0, which then fails the sufficiency
        ' checks below.
        If IsNumeric(tbTotalDelPago.Text) = True Then ImporteRecibido = CDec(Replace(tbTotalDelPago.Text, "$", ""))
        If IsNumeric(tbTotalDelPagoMN.Text) = True Then ImporteRecibidoMN = CDec(Replace(tbTotalDelPagoMN.Text, "$", ""))
        If IsNumeric(tbCambio.Text) = True Then ImporteCambio = CDec(Replace(tbCambio.Text, "$", ""))
        If IsNumeric(tbCambioMN.Text) = True Then ImporteCambioMN = CDec(Replace(tbCambioMN.Text, "$", ""))

        If TipoDeMetodoDePago = "PPD" Then
            If NumeroDeDocumentos = 0 Then
                MsgBox("Ha seleccionado PAGO EN PARCIALIDADES o DIFERIDO, pero no ha especificado al menos un abono. Verifique la seccion de CREDITO LOCAL", MsgBoxStyle.Exclamation, "CREDITO SIN PARCIALIDADES")
                ValidarInfo = False
            Else
                ' Period selection is only checked when at least one installment exists, so a zero
                ' count reports just the missing installment.
                If cmbPeriodosDeTiempo.SelectedIndex < 0 Then
                    MsgBox("Debe especificar el periodo en que se realizaran los pagos", MsgBoxStyle.Critical, "PERIODICIDAD DE PAGOS")
                    cmbPeriodosDeTiempo.Select()
                    cmbPeriodosDeTiempo.Focus()
                    ValidarInfo = False
                End If
                ' Set even when the period check above fails; the false result is what blocks the
                ' caller.
                pCodigoDeFin = "CREDITO"
            End If
        ElseIf TipoDeMetodoDePago = "PUE" Then
            pCodigoDeFin = "NORMAL"
            If TotalDelDoctoDeRecepcionMN > 0 Then
                If TotalDelDoctoDeRecepcionMN < ImporteRecibido Then
                    If tbMoneda.Text = pMonedaNacional Then
                        If ImporteRecibido <= pTotalAPagarMN Then
                            MsgBox("El importe no cubre el monto a pagar", MsgBoxStyle.Critical, "IMPORTE INSUFICIENTE")
                            ValidarInfo = False
                        End If
                    Else
                        If ImporteRecibido < pTotalAPagar Then
                            MsgBox("El importe no cubre el monto a pagar", MsgBoxStyle.Critical, "IMPORTE INSUFICIENTE")
                            ValidarInfo = False
                        End If
                    End If
                Else
                    'TAG PARA INDICAR QUE SI TIENE NOTA DE CREDITO
                    Me.Tag = "GNDC"
                End If
            Else
                ' Compares against the national-currency total when the currency box matches
                ' pMonedaNacional, otherwise against the foreign total.
                If tbMoneda.Text = pMonedaNacional Then
                    ' Equal or greater passes; for example 450 received against 500 due shows the
                    ' message and returns false.
                    If ImporteRecibido >= pTotalAPagarMN Then
                    Else
                        If pTipoDeDocumento = "P" Then
                            MsgBox("El importe no cubre el monto a pagar", MsgBoxStyle.Critical, "IMPORTE INSUFICIENTE")
                            ValidarInfo = False
                        Else
                            MsgBox("El importe no cubre el monto a pagar", MsgBoxStyle.Critical, "IMPORTE INSUFICIENTE")
                            ValidarInfo = False
                        End If
                    End If
                Else
                    If ImporteRecibido >= pTotalAPagar Then
                    Else
                        If pTipoDeDocumento = "P" Then
                            MsgBox("El importe no cubre el monto a pagar.", MsgBoxStyle.Critical, "IMPORTE INSUFICIENTE")
                            ValidarInfo = False
                        Else

                            MsgBox("El importe no cubre el monto a pagar", MsgBoxStyle.Critical, "IMPORTE INSUFICIENTE")
                            ValidarInfo = False
                        End If
                    End If
                End If
            End If
        End If

        ' Returns false if any single check failed, even if later checks passed.
        Return ValidarInfo
    End Function

    Private Function ValidarSiHabilitaBotonRegistrar() As Boolean
        Dim Validado As Boolean = False
        Dim TotalDelDocto As Decimal = 0
        ' An empty or non-numeric total parses as 0, so the button stays disabled; "150" gives 150
        ' and enables it.
        If IsNumeric(tbTotalDelPago.Text) = True Then TotalDelDocto = CDec(Replace(tbTotalDelPago.Text, "$", ""))
        If TotalDelDocto > 0 Then
            Validado = True
        Else
            Validado = False
        End If

        Return Validado
    End Function

    ''' <summary>
    ''' Parameterless signature, so handlers of this exit event receive no data about the payment.
    ''' </summary>
    Public Delegate Sub SalirDePagosEventHandler()

#End Region

End Class
