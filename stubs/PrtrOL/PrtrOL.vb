' Stand-in for clsPrtrOL (a ticket printer's on-line check, a device): a printer counts as on
' line when it is installed on this machine. Called members only.
Imports System.Drawing.Printing

Public Class clsPrtrOL
End Class

Public Class PrtrOL

    Public Sub VerificaImpresoraT1EnLinea(Impresora As Object, ByRef EnLinea As Boolean)
        EnLinea = Instalada(Impresora)
    End Sub

    Public Sub VerificaImpresoraT2EnLinea(Impresora As Object, ByRef EnLinea As Boolean)
        EnLinea = Instalada(Impresora)
    End Sub

    Private Function Instalada(Impresora As Object) As Boolean
        For Each Nombre As String In PrinterSettings.InstalledPrinters
            If Nombre = CStr(Impresora) Then Return True
        Next
        Return False
    End Function

End Class
