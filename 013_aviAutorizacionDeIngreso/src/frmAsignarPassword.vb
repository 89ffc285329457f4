' Validates the typed password and its confirmation, loads the chosen user's profile through
' clsMantUsuarios, encodes the password with that profile, and saves the hex text through
' AsignarNuevaContraseña. Grupo and Usuario must be set before the form is shown, since both
' database calls read them.
Imports System.Data.OleDb
''' <summary>
''' Assigns a password to the user selected in ucAutorizaGruposYUsuarios (written from its call:
''' Grupo and Usuario, then ShowDialog). The password, typed twice, is stored as frmLogin (046)
''' stores it on a first sign-in: XORed with the user's profile name (011 clsEncDec.DFZ) and written
''' as two hexadecimal digits a character.
''' </summary>
Public Class frmAsignarPassword
    Private pGrupo As Integer = 0
    Private pUsuario As Integer = 0
    Private oMantUsuarios As New clsAVI7N.clsMantUsuarios()

    Public Property Grupo As Integer
        Get
            Return pGrupo
        End Get
        Set(ByVal Value As Integer)
            pGrupo = Value
        End Set
    End Property

    Public Property Usuario As Integer
        Get
            Return pUsuario
        End Get
        Set(ByVal Value As Integer)
            pUsuario = Value
        End Set
    End Property

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        Dim dr As OleDbDataReader = Nothing
        ' Both checks compare trimmed text, so leading or trailing spaces never become part of the
        ' stored password.
        If tbPassword.Text.Trim.Length = 0 Then
            MsgBox("Debe especificar la contraseña", MsgBoxStyle.Critical, "ASIGNAR CONTRASEÑA")
            tbPassword.Focus()
            Exit Sub
        End If
        If tbPassword.Text.Trim <> tbVerificaContraseña.Text.Trim Then
            MsgBox("La contraseña y su confirmación no coinciden", MsgBoxStyle.Critical, "ASIGNAR CONTRASEÑA")
            tbVerificaContraseña.Focus()
            Exit Sub
        End If

        dr = oMantUsuarios.DatosUsuario(pBaseDeDatos, pServidor, pUsuario)
        If Not dr.Read() Then
            MsgBox("Debe seleccionar un usuario primero", MsgBoxStyle.Exclamation, "SELECCIONE USUARIO")
            Exit Sub
        End If
        Dim Contraseña As Object = tbPassword.Text.Trim
        ' The profile is read before the reader is closed, because dr is reused for the save call
        ' below.
        Dim Perfil As Object = dr("Perfil").ToString.Trim
        dr.Close()
        Call New clsProcGenerales.clsEncDec().DFZ(Contraseña, Perfil)
        Dim Codificada As New System.Text.StringBuilder
        For Each Caracter As Char In CStr(Contraseña)
            ' Each character becomes two hex digits: "A" (65) gives "41", and code 10 gives "0A"
            ' through the leading zero. Codes above 255 keep only their last two digits.
            Codificada.Append(Microsoft.VisualBasic.Right("0" & Hex(Asc(Caracter)), 2))
        Next

        dr = oMantUsuarios.AsignarNuevaContraseña(pBaseDeDatos, pServidor, pUsuario, pGrupo, Codificada.ToString)
        ' Success needs a returned row whose Resultado is "OK". Otherwise the form stays open so
        ' the user can try again.
        If dr.Read() AndAlso dr("Resultado") = "OK" Then
            MsgBox("La contraseña de " & CStr(Perfil) & " ha sido asignada", MsgBoxStyle.Information, "ASIGNAR CONTRASEÑA")
            Me.Close()
        Else
            MsgBox("Ocurrio un error al asignar la contraseña del usuario. Notifique a su administrador de sistemas.", MsgBoxStyle.Exclamation, "ERROR AL ASIGNAR CONTRASEÑA")
        End If
        dr.Close()
    End Sub
End Class
