' Stand-in for RawPrinter (raw bytes sent to a ticket printer, such as the cash drawer's open
' code, a device): the text goes to the named printer through the system's lpr, as raw data.
' Called members only.
Public Class RawPrinter

    Public Shared Sub PrintRaw(NombreImpresora As String, Texto As String)
        Dim Inicio As New Diagnostics.ProcessStartInfo("lpr", "-o raw -P """ & NombreImpresora & """")
        Inicio.UseShellExecute = False
        Inicio.RedirectStandardInput = True
        Using Proceso As Diagnostics.Process = Diagnostics.Process.Start(Inicio)
            Proceso.StandardInput.Write(Texto)
            Proceso.StandardInput.Close()
            Proceso.WaitForExit()
        End Using
    End Sub
End Class
