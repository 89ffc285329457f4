' Binds the main window's toolbar-view and configure-this-computer menu items to Click handlers
' through Handles clauses.
Imports System.IO

Partial Public Class mdiMenuPrincipal
    Inherits Form









    Private Sub HerrVerBarraDeHerramientas_Click(sender As Object, e As EventArgs) Handles HerrVerBarraDeHerramientas.Click
    End Sub

    Private Sub HerrCEConfigurarEsteEquipo_Click(sender As Object, e As EventArgs) Handles HerrCEConfigurarEsteEquipo.Click

    End Sub








End Class
