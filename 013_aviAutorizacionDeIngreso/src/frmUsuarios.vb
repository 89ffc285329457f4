Imports System.Data.OleDb

Public Class frmUsuarios
  Private pGrupo As Integer = 0
  Private pUsuario As Integer = 0
  ''' <summary>
  ''' Selects the action on accept: "A" adds a user, "M" updates pUsuario, and any other value saves
  ''' nothing and only hides the form.
  ''' </summary>
  Private pTipoDeProceso As String = ""
  Private oMantUsuarios As New clsAVI7N.clsMantUsuarios()

  Private oProcGenerales As New clsProcGenerales.clsProcGenerales()
  Private Cargando As Boolean = True
  ''' <summary>
  ''' Validates the trimmed fields, saves through oMantUsuarios, then hides the form. A failed
  ''' validation exits early and leaves the form open, while a save that reports an error still
  ''' hides it after the warning.
  ''' </summary>
  Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
    Dim mRsGn2 As OleDbDataReader = Nothing

    If pTipoDeProceso = "A" Then
      If Len(tbUsuario.Text.Trim()) = 0 Then
        MsgBox("Debe especificar el perfil del nuevo usuario", MsgBoxStyle.Critical, "NOMBRE DE NUEVO PERFIL")
        tbUsuario.Focus()
        Exit Sub
      Else
        If Len(tbNombre.Text.Trim()) = 0 Then
          MsgBox("Debe especificar el nombre del nuevo usuario", MsgBoxStyle.Critical, "NOMBRE DEL NUEVO USUARIO")
          tbNombre.Focus()
          Exit Sub
        Else
          ' The returned reader's first row carries a Resultado column. Only the value NOK is
          ' treated as failure, and an empty reader counts as success.
          mRsGn2 = oMantUsuarios.GrabarUsuario(pBaseDeDatos, pServidor, pGrupo, tbUsuario.Text.Trim(), tbNombre.Text.Trim(), tbUbicacion.Text.Trim())
          If mRsGn2.HasRows Then
            mRsGn2.Read()
            If mRsGn2("Resultado") = "NOK" Then
              MsgBox("Ocurrio un error al dar registrar al usuario.", MsgBoxStyle.Exclamation, "ERROR EN EL REGISTRO DE USUARIO")
            End If
          End If
        End If
      End If
    ElseIf pTipoDeProceso = "M" Then
      ' Updates require only the login; an empty name is passed through unchecked.
      If Len(tbUsuario.Text.Trim()) = 0 Then
        MsgBox("Debe especificar el perfil del nuevo usuario", MsgBoxStyle.Critical, "NOMBRE DE NUEVO PERFIL")
        tbUsuario.Focus()
        Exit Sub
      Else
        mRsGn2 = oMantUsuarios.RegrabarUsuario(pBaseDeDatos, pServidor, pUsuario, pGrupo, tbUsuario.Text.Trim(), tbNombre.Text.Trim(), tbUbicacion.Text.Trim())
        If mRsGn2.HasRows Then
          mRsGn2.Read()
          If mRsGn2("Resultado") = "NOK" Then
            MsgBox("Ocurrio un error al actualizar al usuario.", MsgBoxStyle.Exclamation, "ERROR EN ACTUALIZACION DE USUARIO")
          End If
        End If
      End If
    End If
    If mRsGn2 IsNot Nothing Then mRsGn2.Close()
    ' Hide keeps the instance alive, so the caller can still read its properties.
    Me.Hide()
  End Sub

  ''' <summary>
  ''' Group id the caller sets before showing the form; both add and update send it.
  ''' </summary>
  Public Property Grupo As Integer
    Get
      Return pGrupo
    End Get
    Set(ByVal Value As Integer)
      pGrupo = Value
    End Set
  End Property

  ''' <summary>
  ''' Id of the user being edited; only the update path reads it.
  ''' </summary>
  Public Property Usuario As Integer
    Get
      Return pUsuario
    End Get
    Set(ByVal Value As Integer)
      pUsuario = Value
    End Set
  End Property
  Public Property TipoDeProceso As String
    Get
      Return pTipoDeProceso
    End Get
    Set(ByVal Value As String)
      pTipoDeProceso = Value
    End Set
  End Property

  Private Sub tbUsuario_GotFocus(sender As Object, e As EventArgs) Handles tbUsuario.GotFocus, tbNombre.GotFocus, tbUbicacion.GotFocus
  End Sub

  Private Sub tbUsuario_LostFocus(sender As Object, e As EventArgs) Handles tbUsuario.LostFocus, tbNombre.LostFocus, tbUbicacion.LostFocus
  End Sub

  Private Sub frmUsuarios_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    Cargando = False
  End Sub

  ''' <summary>
  ''' One handler for all three boxes keeps Aceptar enabled only while every trimmed field is
  ''' non-empty. For example, a login and name with a blank location leave it disabled.
  ''' </summary>
  Private Sub tbUsuario_TextChanged(sender As Object, e As EventArgs) Handles tbUsuario.TextChanged, tbNombre.TextChanged, tbUbicacion.TextChanged
    If tbUsuario.Text.Trim() > "" And tbNombre.Text.Trim() > "" And tbUbicacion.Text.Trim() > "" Then
      btnAceptar.Enabled = True
    Else
      btnAceptar.Enabled = False
    End If
  End Sub
End Class
