Namespace My
    ''' <summary>
    ''' The compiler's application framework (MyType WindowsForms) starts the program with the main
    ''' window mdiMenuPrincipal, whose Load runs the start-up.
    ''' </summary>
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.ALVIVIO.mdiMenuPrincipal
        End Sub
    End Class
End Namespace
