' Validation and lookup helpers for the abono capture control. The validation functions read
' amounts from the total and change text boxes, treating non-numeric text as zero, and compare
' them with pTotalAPagar or pTotalAPagarMN depending on whether tbMoneda holds pMonedaNacional.
' Two search functions scan the credit-note and document grids for the row with the largest amount
' and return its currency, passing its exchange rate back through a ByRef argument. Both
' validation functions write the picker date and time into pFechaDePago and pHoraDePago before any
' check, so those fields change even when the payment is rejected.
Imports System.Text.RegularExpressions

Partial Public Class ucCapturaDeAbonos
    Inherits System.Windows.Forms.UserControl

    Public Delegate Sub SalirDeAbonosEventHandler()

    ''' <summary>
    ''' Returns the currency of the credit-note row whose cell 6 amount is largest, and writes that
    ''' row's cell 8 exchange rate into TipoDeCambio. If the grid is empty or no amount is above
    ''' zero, the result is an empty string and TipoDeCambio keeps the caller's value.
    ''' </summary>
    Private Function BuscarMonedaEnNotaDeCreditoUtilizada(ByRef TipoDeCambio As Decimal) As String
        Dim vImporte As Decimal = 0
        Dim vSaldo As Decimal = 0
        Dim vMoneda As String = ""

        If dgvNotasDeCredito.Rows.Count > 0 Then
            For Each rDGV As DataGridViewRow In dgvNotasDeCredito.Rows
                ' The comparison is strict, so among equal maximums the first row wins: for
                ' amounts 100, 250, 250, the second row supplies the currency and exchange rate.
                If rDGV.Cells(6).Value > vImporte Then

                    vSaldo = rDGV.Cells(5).Value
                    vImporte = rDGV.Cells(6).Value
                    vMoneda = rDGV.Cells(7).Value
                    TipoDeCambio = rDGV.Cells(8).Value
                End If
            Next
        End If

        Return vMoneda
    End Function
    ''' <summary>
    ''' Same search over dgvDocumentos, but here cell 5 is the amount compared, cell 3 the currency
    ''' and cell 4 the exchange rate. An empty grid or all-zero amounts give an empty string and
    ''' leave TipoDeCambio untouched.
    ''' </summary>
    Private Function BuscarMonedaEnDocumentosUtilizada(ByRef TipoDeCambio As Decimal) As String
        Dim vImporte As Decimal = 0
        Dim vSaldo As Decimal = 0
        Dim vMoneda As String = ""

        If dgvDocumentos.Rows.Count > 0 Then
            For Each rDGV As DataGridViewRow In dgvDocumentos.Rows
                If rDGV.Cells(5).Value > vImporte Then
                    vSaldo = rDGV.Cells(5).Value
                    vImporte = rDGV.Cells(5).Value
                    vMoneda = rDGV.Cells(3).Value
                    TipoDeCambio = rDGV.Cells(4).Value
                End If
            Next
        End If

        Return vMoneda
    End Function

    ''' <summary>
    ''' Returns the first row of the named table in pDGyCP whose Predeterminado equals 1, typed as
    ''' Object. Returns Nothing when the table is absent or no row matches.
    ''' </summary>
    Private Function BuscaRegistroPredeterminado(ByVal Tabla As String, ByVal CampoLlave As String)

        Dim rResultado As Object = Nothing
        If pDGyCP.Tables.Contains(Tabla) Then
            ' DataTable.Select filter expression; the table must have a Predeterminado column, or
            ' Select throws.
            Dim rResults As DataRow() = pDGyCP.Tables(Tabla).Select("Predeterminado = 1")
            If rResults.Length > 0 Then
                Dim rRegistro As DataRow = rResults(0)
                rResultado = rRegistro
            End If
        End If
        Return rResultado
    End Function

    ''' <summary>
    ''' Case-insensitive regex test of the trimmed account against the trimmed pattern. Without
    ''' anchors in the pattern, a match anywhere in the account counts as success.
    ''' </summary>
    Private Function ValidaCuentaEmisorReceptor(ByVal Cuenta As Object, ByVal Pattern As Object) As Boolean
        Dim pIsValid As Boolean = False
        Try
            Return Regex.Match(Cuenta.ToString.Trim(), Pattern.ToString.Trim(), RegexOptions.IgnoreCase, _
                               TimeSpan.FromMilliseconds(250)).Success
        Catch ex As RegexMatchTimeoutException
            Return False
        End Try

    End Function

    'Funcion original
    Private Function ValidarInformacionPorAbono()
        ' Returns True when the entered total covers the amount due. For document type "A", the
        ' user must first confirm the values.
        Dim Continuar As Boolean = True
        Dim vTotalPago As Decimal = 0.0
        Dim vTotalPagoMN As Decimal = 0.0
        Dim vTotalCambio As Decimal = 0.0
        Dim vTotalCambioMN As Decimal = 0.0
        Dim vTotalAbonoN As Decimal = 0.0

        pFechaDePago = dtpFechaDePago.Value
        pHoraDePago = dtpHoraDePago.Value

        ' When IsNumeric rejects the text, the amount stays 0, so an empty box fails the later
        ' coverage check.
        If IsNumeric(tbTotalDelPago.Text) Then vTotalPago = Replace(tbTotalDelPago.Text, "$", "")
        If IsNumeric(tbTotalDelPagoMN.Text) Then vTotalPagoMN = Replace(tbTotalDelPagoMN.Text, "$", "")
        If IsNumeric(tbCambio.Text) Then vTotalCambio = Replace(tbCambio.Text, "$", "")
        If IsNumeric(tbCambioMN.Text) Then vTotalCambioMN = Replace(tbCambioMN.Text, "$", "")
        If pTipoDeDocumento = "A" Then
            ' DefaultButton2 makes No the default, so pressing Enter cancels.
            If MsgBox("Revise si los valores introducidos son correctos en especial Fecha y Hora del pago. Continuar..?", MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo Or MsgBoxStyle.Information, "VERIFICAR VALORES") = MsgBoxResult.No Then
                Continuar = False
            End If
        End If

        If Continuar Then
            ' National currency compares against pTotalAPagarMN, any other against pTotalAPagar.
            ' An exact amount passes: with 500 due, 500 is accepted and 499.99 is rejected.
            If tbMoneda.Text = pMonedaNacional Then
                If vTotalPago < pTotalAPagarMN Then
                    MsgBox("El importe no cubre el monto a pagar", MsgBoxStyle.Critical, "IMPORTE INSUFICIENTE")
                    Continuar = False
                End If
            Else
                If vTotalPago < pTotalAPagar Then
                    MsgBox("El importe no cubre el monto a pagar", MsgBoxStyle.Critical, "IMPORTE INSUFICIENTE")
                    Continuar = False
                End If
            End If
        End If

        Return Continuar
    End Function

    ''' <summary>
    ''' Validates a payment received. It records the date and time and the chosen FormaDePago, sets
    ''' pCodigoDeFin to "NORMAL", and returns False after a message when vTPUtilizado does not reach
    ''' the amount due.
    ''' </summary>
    Private Function ValidarInformacionPorIngreso()
        Dim Continuar As Boolean = True
        Dim TipoDePago As String = "PUE"
        Dim FormaDePago As String = "01"
        Dim vTotalPagoAplicar As Decimal = 0.0
        Dim vTotalPagoAplicarMN As Decimal = 0.0
        Dim vTotalCambio As Decimal = 0.0
        Dim vTotalCambioMN As Decimal = 0.0
        Dim vCuenta As Integer = 0
        Dim vParam As Object = Nothing

        'Variables para terminar de detallar los documentos de NotasDecredito.
        Dim vIndice As Integer = 0
        Dim vAux(,) As Object = Nothing
        Dim vPatron As Object = Nothing

        Dim vTPUtilizado As Decimal = 0
        Dim vMIMN As Decimal = 0
        Dim vMI As Decimal = 0
        Dim vTC As Decimal = 0

        pFechaDePago = dtpFechaDePago.Value
        pHoraDePago = dtpHoraDePago.Value

        TipoDePago = "PUE"
        FormaDePago = cmbFormaDePago.SelectedValue

        If IsNumeric(tbTotalDelPago.Text) Then vTPUtilizado = Replace(tbTotalDelPago.Text, "$", "")
        If IsNumeric(tbTotalDelPagoMN.Text) Then vMIMN = Replace(tbTotalDelPagoMN.Text, "$", "")
        If IsNumeric(tbCambio.Text) Then vMI = Replace(tbCambio.Text, "$", "")
        If IsNumeric(tbCambioMN.Text) Then vTC = Replace(tbCambioMN.Text, "$", "")

        pCodigoDeFin = "NORMAL"

        '14/09/17 Si el pago se hizo de ambas fuentes
        If vTotalPagoAplicarMN > 0 Then

            ' In this branch, when the amount to apply is at least the total used, the control's
            ' Tag becomes "GNDC" and validation succeeds without comparing against the amount due.
            If vTotalPagoAplicarMN >= vTPUtilizado Then
                'Si el importe total es igual al de las notas de crédito
                Me.Tag = "GNDC"
            Else
                If tbMoneda.Text = pMonedaNacional Then
                    ' This national-currency check uses strict greater-than, so an amount exactly
                    ' equal to pTotalAPagarMN shows the insufficient message here.
                    If vTPUtilizado > pTotalAPagarMN Then
                    Else
                        MsgBox("El importe no cubre el monto a pagar", MsgBoxStyle.Critical, "IMPORTE INSUFICIENTE")
                        Continuar = False
                    End If
                Else
                    'SI EL MONTO PAGADO INCLUYE LA NOTA DE CREDITO ES SUFICIENTE
                    If vTPUtilizado < pTotalAPagar Then
                        'Si todavía se necesita completar el saldo
                        MsgBox("El importe no cubre el monto a pagar", MsgBoxStyle.Critical, "IMPORTE INSUFICIENTE")
                        Continuar = False
                    Else
                        'Si ya se cubre con el monto pagado y las notas de crédito
                    End If
                End If
            End If
        Else
            ' Equality passes: with pTotalAPagarMN of 1000, a total of 1000 is accepted and 999.50
            ' is rejected.
            If tbMoneda.Text = pMonedaNacional Then
                If vTPUtilizado >= pTotalAPagarMN Then
                Else
                    ' Type "P" and the other document types both show the message and return
                    ' False; only the comments distinguish them.
                    If pTipoDeDocumento = "P" Then
                        'SI SE ESTA ABONANDO O PAGANDO PARCIALMENTE A DOCUMENTOS
                        MsgBox("El importe no cubre el monto a pagar", MsgBoxStyle.Critical, "IMPORTE INSUFICIENTE")
                        Continuar = False
                    Else
                        'SI SE ESTA ABONANDO A NOTAS DE CARGO
                        MsgBox("El importe no cubre el monto a pagar", MsgBoxStyle.Critical, "IMPORTE INSUFICIENTE")
                        Continuar = False
                    End If
                End If
            Else
                If vTPUtilizado >= pTotalAPagar Then
                Else
                    If pTipoDeDocumento = "P" Then
                        'SI SE ESTA ABONANDO O PAGANDO PARCIALMENTE A DOCUMENTOS
                        MsgBox("El importe no cubre el monto a pagar.", MsgBoxStyle.Critical, "IMPORTE INSUFICIENTE")
                        Continuar = False
                    Else
                        'SI SE ESTA ABONANDO A NOTAS DE CARGO
                        MsgBox("El importe no cubre el monto a pagar", MsgBoxStyle.Critical, "IMPORTE INSUFICIENTE")
                        Continuar = False

                    End If
                End If
            End If
        End If

        Return Continuar
    End Function

    ''' <summary>
    ''' True only when tbTotalDelPago holds a numeric amount above zero; non-numeric or empty text
    ''' counts as zero and gives False.
    ''' </summary>
    Private Function ValidarSiHabilitaBotonRegistrar() As Boolean
        Dim vContinua As Boolean = False
        Dim vTotalPago As Decimal = 0.0

        If IsNumeric(tbTotalDelPago.Text) Then vTotalPago = Replace(tbTotalDelPago.Text, "$", "")

        If vTotalPago > 0 Then
            vContinua = True
        Else
            vContinua = False
        End If

        Return vContinua
    End Function
End Class
