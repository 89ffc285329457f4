''' <summary>
''' Lets the user choose a ticket width of 48, 58 or 80 and stores it as three registry flags under
''' AVI7/RV, each 1 if chosen and 0 otherwise. Loading checks the matching radio button, and
''' accepting writes the flags back. tbSalir tells the caller whether the user accepted.
''' </summary>
Public Class frmSeleccionarImpresora
    Private Sub frmSeleccionarImpresora_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim iImp48 As Integer = 0
        Dim iImp58 As Integer = 0
        Dim iImp80 As Integer = 0

        ' Stays "S" unless the user accepts, so closing the dialog any other way reports no
        ' change.
        Me.tbSalir.Text = "S"

        iImp48 = GetSetting("AVI7", "RV", "TKT48", 0)
        iImp58 = GetSetting("AVI7", "RV", "TKT58", 0)
        iImp80 = GetSetting("AVI7", "RV", "TKT80", 0)

        ' With no flags stored, every read falls back to 0 and 80 is preselected.
        If iImp48 = 0 And iImp58 = 0 And iImp80 = 0 Then
            Me.rbtnITT80.Checked = True
            Exit Sub
        End If

        ' Flags are checked in the order 48, 58, 80, so if both TKT48 and TKT58 were 1, 48 is
        ' chosen.
        If iImp48 = 1 Then
            Me.rbtnITT48.Checked = True
            Exit Sub
        End If

        If iImp58 = 1 Then
            Me.rbtnITT58.Checked = True
            Exit Sub
        End If

        If iImp80 = 1 Then Me.rbtnITT80.Checked = True
    End Sub

    Private Sub btnRegistrar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        If Me.rbtnITT48.Checked = False And Me.rbtnITT58.Checked = False And Me.rbtnITT80.Checked = False Then
            MsgBox("Seleccione el ancho del ticket.", MsgBoxStyle.Exclamation, "ANCHO TICKET")
            Exit Sub
        End If

        Dim iImp48 As Integer = 0
        Dim iImp58 As Integer = 0
        Dim iImp80 As Integer = 0

        If Me.rbtnITT48.Checked = True Then
            iImp48 = 1
        End If

        If Me.rbtnITT58.Checked = True Then
            iImp58 = 1
        End If

        If Me.rbtnITT80.Checked = True Then
            iImp80 = 1
        End If

        ' All three flags are rewritten, so the earlier choice is reset to 0.
        SaveSetting("AVI7", "RV", "TKT48", iImp48)
        SaveSetting("AVI7", "RV", "TKT58", iImp58)
        SaveSetting("AVI7", "RV", "TKT80", iImp80)

        Me.tbSalir.Text = "A"

        ' Hidden and closed (Mono ends a modal dialog only when it closes); a dialog shown modally
        ' is not disposed on closing, so the caller can still read tbSalir.
        Me.Hide()
        Me.Close()
    End Sub
End Class
