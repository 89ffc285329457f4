Imports System.IO
Imports Xunit

''' <summary>
''' The program's start, through the real mdiMenuPrincipal (tests/Arranque runs it in its own
''' process, since the start ends the process with End): on a machine with no configuration it
''' reaches the licence and configuration dialog, the trial registration typed there is refused,
''' and the program ends with its own message; nothing past the gate (login, main window use) runs.
''' </summary>
Public Class Prueba046Arranque

    ''' <summary>Runs tests/Arranque (with its argument) in a folder and home of its own; its printed lines.</summary>
    Friend Shared Function Arrancar(Optional Argumento As String = "") As String()
        Dim Carpeta As String = Path.Combine(Path.GetTempPath(), "arranque" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Carpeta)
        Dim Inicio As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Arranque.exe") & """ " & Argumento) With {
            .WorkingDirectory = Carpeta, .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True,
            .StandardOutputEncoding = Text.Encoding.UTF8}
        ' A home of its own: no saved settings (AVI7\CNFG\NPRO) from another run.
        Inicio.EnvironmentVariables("HOME") = Carpeta
        Dim Salida As New Text.StringBuilder
        Using Proceso As Process = Process.Start(Inicio)
            AddHandler Proceso.OutputDataReceived, Sub(s, e) If e.Data IsNot Nothing Then SyncLock Salida : Salida.AppendLine(e.Data) : End SyncLock
            Proceso.BeginOutputReadLine()
            Proceso.BeginErrorReadLine()
            If Not Proceso.WaitForExit(120000) Then
                Proceso.Kill()
                Assert.Fail("El arranque no terminó: " & Salida.ToString)
            End If
            Proceso.WaitForExit()
        End Using
        Directory.Delete(Carpeta, True)
        Return Salida.ToString.Split({vbLf, vbCr}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    <Fact>
    Public Sub ElArranqueSeDetieneEnLaLicenciaRechazada()
        Dim Lineas As String() = Arrancar()
        Dim Formas = Lineas.Where(Function(l) l.StartsWith("FORMA ")).Select(Function(l) l.Substring(6)).ToList()
        Dim Mensajes = Lineas.Where(Function(l) l.StartsWith("MENSAJE ")).ToList()

        Assert.Contains("mdiMenuPrincipal", Formas)
        Assert.Contains("frmConfAcceso", Formas)
        Assert.Contains(Mensajes, Function(m) m.Contains("ERROR AL REGISTRAR CLIENTE"))
        Assert.Contains("La configuracion inicial no ha sido realizada. El programa terminará.", Mensajes.Last())
        Assert.DoesNotContain("frmLogin", Formas)
        Assert.False(File.Exists(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "avicnfg.cfg")))
    End Sub
End Class
