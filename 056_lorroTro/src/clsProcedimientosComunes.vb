''' <summary>
''' These are stateless helpers for form event handlers; results come back through return values or
''' ByRef arguments.
''' </summary>
Public Class clsProcedimientosComunes
    Public Function ClickEnAlarma(ByVal Alarma As String) As String
        Dim MS As String = ""
        ' The comparison is true for any non-empty trimmed text, so an empty alarm gives an empty
        ' message.
        If Alarma.Trim > "" Then
            Dim TxtAlarma As Decimal = 0
            ' The amount is everything after the first character, so "Y1500" gives 1500.
            ' Non-numeric text leaves 0, cents are kept, and values outside the Decimal
            ' range throw OverflowException.
            If IsNumeric(Mid(Alarma.Trim, 2)) = True Then TxtAlarma = CDec(Mid(Alarma.Trim, 2))
            ' Only the first character picks the message, case-sensitive: W gives none, Y a
            ' suggestion and R a requirement; any other letter leaves the message empty.
            If Mid(Alarma.Trim, 1, 1) = "W" Then
                MS = ""
            ElseIf Mid(Alarma.Trim, 1, 1) = "Y" Then
                ' 1500 formats as "1,500.00" with the culture's separators; the optional third and
                ' fourth decimals show only when the amount has them.
                MS = "El cliente tiene un adeudo de: [" & Format(TxtAlarma, "###,###,###,##0.00##") & "]" & " Sugerirle al cliente abone o pague su adeudo."

            ElseIf Mid(Alarma.Trim, 1, 1) = "R" Then
                MS = "El cliente tiene un adeudo de: [" & Format(TxtAlarma, "###,###,###,##0.00##") & "]" & " El cliente requiere liquidar o abonar su adeudo para procesar su compra."
            End If
        End If
        Return MS
    End Function
    ''' <summary>
    ''' Fore and back colours are set to the same colour; empty text or an unknown letter leaves
    ''' both ByRef arguments as the caller passed them.
    ''' </summary>
    Public Sub TextChangedEnAlarma(ByVal Alarma As String, ByRef FC As System.Drawing.Color, ByRef BC As System.Drawing.Color)
        'Si el status NO FUE CLICK EN LA ALARMA
        If Alarma.Trim > "" Then
            If Mid(Alarma.Trim, 1, 1) = "W" Then
                FC = System.Drawing.Color.White
                BC = System.Drawing.Color.White
            ElseIf Mid(Alarma.Trim, 1, 1) = "Y" Then
                FC = System.Drawing.Color.Yellow
                BC = System.Drawing.Color.Yellow
            ElseIf Mid(Alarma.Trim, 1, 1) = "R" Then
                FC = System.Drawing.Color.Red
                BC = System.Drawing.Color.Red
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns True when either text parses to a positive number: "10" with "" gives True, "0" with
    ''' "abc" gives False. The ByRef arguments are never changed.
    ''' </summary>
    Public Function TextChangedEnTotalAPagar(ByRef TAP As String, ByRef TEP As String) As Boolean
        TextChangedEnTotalAPagar = False
        Dim TotAPa As Decimal = 0
        Dim TotEfe As Decimal = 0
        If IsNumeric(TAP) = True Then TotAPa = CDec(TAP)
        If IsNumeric(TEP) = True Then TotEfe = CDec(TEP)
        If TotAPa > 0 Or TotEfe > 0 Then
            TextChangedEnTotalAPagar = True
        Else
            TextChangedEnTotalAPagar = False
        End If
    End Function
    ''' <summary>
    ''' The message and colour are cleared only when the name is empty; otherwise both stay as
    ''' passed.
    ''' </summary>
    Public Sub TextChangedEnNombreDelCliente(ByVal NDC As String, ByRef Mensaje As String, ByRef BC As System.Drawing.Color)
        'Si el texto que se uso para encontrar al cliente esta vacio
        If NDC.Trim = "" Then
            Mensaje = ""
            BC = System.Drawing.Color.White
        End If
    End Sub
    Public Sub TextChangedEnNombreDelProveedor(ByVal NDC As String, ByRef Mensaje As String, ByRef BC As System.Drawing.Color)
        'Si el texto que se uso para encontrar al cliente esta vacio
        If NDC.Trim = "" Then
            Mensaje = ""
            BC = System.Drawing.Color.White
        End If
    End Sub

End Class
