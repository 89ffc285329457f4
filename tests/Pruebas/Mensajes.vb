Imports System.Threading

''' <summary>
''' Answers the message boxes the program's code raises while a test drives it: a timer on the
''' test's UI thread ticks inside the modal loop of the box, records its text and presses its
''' button, so no test waits on a dialog. Mensajes holds what each box said, in order.
''' </summary>
Public NotInheritable Class ContestadorDeMensajes
    Implements IDisposable

    Public ReadOnly Mensajes As New List(Of String)
    ''' <summary>The button each box is answered with (Yes for a question the test accepts).</summary>
    Public Respuesta As DialogResult = DialogResult.OK
    Private WithEvents Reloj As New System.Windows.Forms.Timer With {.Interval = 100}

    Public Sub New()
        Reloj.Start()
    End Sub

    Private Sub Reloj_Tick(sender As Object, e As EventArgs) Handles Reloj.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.Modal AndAlso f.GetType().Name.Contains("MessageBox") Then
                ' Mono's box draws its text itself and keeps it in the field msgbox_text.
                Dim Texto = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Mensajes.Add(If(Texto Is Nothing, "", Texto.GetValue(f) & " ") &
                             String.Join(" ", f.Controls.Cast(Of Control).Select(Function(c) c.Text).Where(Function(t) t <> "")) & " " & f.Text)
                ' As the user does: its button of that answer is pressed (closed with it where it has none).
                Dim Boton = f.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text = Respuesta.ToString())
                If Boton IsNot Nothing Then Boton.PerformClick() Else f.DialogResult = Respuesta : f.Close()
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Reloj.Stop()
        Reloj.Dispose()
    End Sub
End Class
