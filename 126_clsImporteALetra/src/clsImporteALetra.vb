''' <summary>
''' An amount in Spanish words, as invoices print it: "MIL DOSCIENTOS TREINTA PESOS 50/100 M.N.".
''' The currency code picks the name (MXN pesos, USD dollars, EUR euros; any other code is
''' written after the words).
''' </summary>
Public Class clsImporteALetra
    ''' <summary>
    ''' Indexed directly by values 0 to 29; the empty entry at 0 makes a zero remainder add nothing.
    ''' </summary>
    Private ReadOnly Unidades() As String = {"", "UN", "DOS", "TRES", "CUATRO", "CINCO", "SEIS", "SIETE", "OCHO", "NUEVE", "DIEZ",
        "ONCE", "DOCE", "TRECE", "CATORCE", "QUINCE", "DIECISEIS", "DIECISIETE", "DIECIOCHO", "DIECINUEVE", "VEINTE",
        "VEINTIUN", "VEINTIDOS", "VEINTITRES", "VEINTICUATRO", "VEINTICINCO", "VEINTISEIS", "VEINTISIETE", "VEINTIOCHO", "VEINTINUEVE"}
    ''' <summary>
    ''' Indexed by the tens digit; entries 0 to 2 stay empty because values below 30 come from
    ''' Unidades.
    ''' </summary>
    Private ReadOnly Decenas() As String = {"", "", "", "TREINTA", "CUARENTA", "CINCUENTA", "SESENTA", "SETENTA", "OCHENTA", "NOVENTA"}
    Private ReadOnly Centenas() As String = {"", "CIENTO", "DOSCIENTOS", "TRESCIENTOS", "CUATROCIENTOS", "QUINIENTOS", "SEISCIENTOS", "SETECIENTOS", "OCHOCIENTOS", "NOVECIENTOS"}

    Public Function ImporteALetra(ByVal Importe As Double, ByVal Moneda As String) As String
        ' Works in whole cents with the sign dropped: 1234.5 gives 123450 cents, so 1234 in words
        ' and 50/100.
        Dim Centavos As Long = CLng(Math.Round(Math.Abs(Importe) * 100, 0, MidpointRounding.AwayFromZero))
        Dim Entero As Long = Centavos \ 100
        Dim Texto As String = If(Entero = 0, "CERO", Letras(Entero))
        ' An exact number of millions takes DE before the currency word: 2000000 reads DOS
        ' MILLONES DE PESOS.
        If Entero Mod 1000000 = 0 And Entero > 0 Then Texto &= " DE"
        Select Case If(Moneda, "").Trim.ToUpper
            Case "", "MXN"
                Return Texto & If(Entero = 1, " PESO ", " PESOS ") & (Centavos Mod 100).ToString("00") & "/100 M.N."
            Case "USD"
                Return Texto & If(Entero = 1, " DOLAR ", " DOLARES ") & (Centavos Mod 100).ToString("00") & "/100 USD"
            Case "EUR"
                Return Texto & If(Entero = 1, " EURO ", " EUROS ") & (Centavos Mod 100).ToString("00") & "/100 EUR"
            Case Else
                ' Moneda cannot be Nothing here, since Nothing goes to the MXN case; no currency
                ' word is written.
                Return Texto & " " & (Centavos Mod 100).ToString("00") & "/100 " & Moneda.Trim.ToUpper
        End Select
    End Function

    Private Function Letras(ByVal Numero As Long) As String
        If Numero >= 1000000 Then
            Dim Millones As Long = Numero \ 1000000
            ' Letras(0) returns an empty string, so Trim drops the trailing space when the
            ' remainder is zero.
            Return (If(Millones = 1, "UN MILLON", Letras(Millones) & " MILLONES") & " " & Letras(Numero Mod 1000000)).Trim
        End If
        If Numero >= 1000 Then
            Dim Miles As Long = Numero \ 1000
            Return (If(Miles = 1, "MIL", Letras(Miles) & " MIL") & " " & Letras(Numero Mod 1000)).Trim
        End If
        ' Only exactly 100 is CIEN; 101 to 199 take CIENTO from Centenas.
        If Numero = 100 Then Return "CIEN"
        If Numero > 100 Then Return (Centenas(Numero \ 100) & " " & Letras(Numero Mod 100)).Trim
        If Numero < 30 Then Return Unidades(Numero)
        ' Covers 30 to 99: 45 gives CUARENTA Y CINCO, and 40 gives CUARENTA.
        Return Decenas(Numero \ 10) & If(Numero Mod 10 > 0, " Y " & Unidades(Numero Mod 10), "")
    End Function
End Class
