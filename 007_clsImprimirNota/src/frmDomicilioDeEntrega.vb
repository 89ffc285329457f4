''' <summary>
''' Collects the delivery address for one sale, checks three required fields and hands all ten
''' values to the data layer. The caller must set Servidor, BaseDeDatos and IdVentaE before
''' Registrar is clicked, because the save sends pBDD, pSVR and pIDV exactly as stored, and unset
''' they remain "" and 0. A click on Registrar runs ValidarInformacion first. Only if that passes
''' does RegistrarDomicilioDeEntrega build the arguments, call RegrabarDomicilioDeEntrega and read
''' one Resultado row. On "OK" the form is hidden rather than closed, so the instance is not
''' disposed.
''' </summary>
Public Class frmDomicilioDeEntrega

    Private oMantOpCaja As New clsAVI7N.clsMantOpCaja
    Private oProcGenerales As New clsProcGenerales.clsProcGenerales

    Private pSVR As String = ""
    Private pBDD As String = ""
    Private pIDV As Integer = 0
    Private pDDE As Integer = 0

    Public WriteOnly Property Servidor() As String
        Set(ByVal value As String)
            pSVR = value
        End Set
    End Property

    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal value As String)
            pBDD = value
        End Set
    End Property

    Public WriteOnly Property IdVentaE() As Integer
        Set(ByVal value As Integer)
            pIDV = value
        End Set
    End Property

    Private Sub btnRegistrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegistrar.Click
        Dim pListo As Boolean = True

        'Validar la información:
        Dim pMensajesDeError As Object = Nothing
        ' The error text comes back through the ByRef argument and is shown only when validation
        ' fails, so nothing is saved while any required field is blank.
        pListo = ValidarInformacion(pMensajesDeError)

        If pListo Then
            RegistrarDomicilioDeEntrega()
        Else
            MsgBox(pMensajesDeError, MsgBoxStyle.Exclamation, "SE HAN DETECTADO ERRORES")
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all ten text boxes and paints the focused one yellow. Any exception from
    ''' the painter is caught, so focus changes go on even if painting fails.
    ''' </summary>
    Private Sub CamposAlfanumericos_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbEstado.GotFocus, tbReferencia.GotFocus, tbRecibe.GotFocus, tbColonia.GotFocus, tbMunicipio.GotFocus, tbEntreCalles.GotFocus, tbDomicilio.GotFocus, tbCelular.GotFocus, tbObservaciones.GotFocus, tbTelefono.GotFocus
        Try
            oProcGenerales.PintaFondoDelObjeto(sender, Color.Yellow, False)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Paints the box white again when it loses focus, undoing the yellow set on GotFocus for the
    ''' same ten boxes.
    ''' </summary>
    Private Sub CamposAlfanumericos_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbEstado.LostFocus, tbReferencia.LostFocus, tbRecibe.LostFocus, tbColonia.LostFocus, tbMunicipio.LostFocus, tbEntreCalles.LostFocus, tbDomicilio.LostFocus, tbCelular.LostFocus, tbObservaciones.LostFocus, tbTelefono.LostFocus
        Try
            oProcGenerales.PintaFondoDelObjeto(sender, Color.White, False)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Domicilio, colonia and recibe are required, and text is trimmed first, so a box holding only
    ''' spaces counts as empty. Messages are appended in that order. MensajesDeError starts as
    ''' Nothing, and &amp; treats Nothing as an empty string. So if only colonia is blank, the text
    ''' is just its own sentence.
    ''' </summary>
    Private Function ValidarInformacion(ByRef MensajesDeError As Object) As Boolean
        Dim pListo As Boolean = True
        MensajesDeError = Nothing

        If tbDomicilio.Text.Trim().Length = 0 Then
            MensajesDeError = "Debe especificar el Domicilio de entrega. "
            pListo = False
        End If

        If tbColonia.Text.Trim().Length = 0 Then
            MensajesDeError = MensajesDeError & "Debe especificar la colonia de entrega. "
            pListo = False
        End If

        If tbRecibe.Text.Trim().Length = 0 Then
            MensajesDeError = MensajesDeError & "Debe especificar quien recibe. "
            pListo = False
        End If

        Return pListo
    End Function

    Private Sub RegistrarDomicilioDeEntrega()
        Dim rdoS As OleDb.OleDbDataReader = Nothing
        Dim pDomicilio As Object = Nothing
        Dim pEntreCalles As Object = Nothing
        Dim pColonia As Object = Nothing
        Dim pMunicipio As Object = Nothing
        Dim pEstado As Object = Nothing
        Dim pReferencia As Object = Nothing

        Dim pRecibe As Object = Nothing
        Dim pTelefono As Object = Nothing
        Dim pCelular As Object = Nothing
        Dim pObservaciones As Object = Nothing

        ' Each box is trimmed and sent as a string, or as DBNull.Value when empty, so blank
        ' optional fields are stored as NULL and not as "". For example, "  " typed in tbTelefono
        ' becomes DBNull.
        If tbDomicilio.Text.Trim().Length > 0 Then
            pDomicilio = tbDomicilio.Text.Trim()
        Else
            pDomicilio = DBNull.Value
        End If

        If tbEntreCalles.Text.Trim().Length > 0 Then
            pEntreCalles = tbEntreCalles.Text.Trim()
        Else
            pEntreCalles = DBNull.Value
        End If

        If tbColonia.Text.Trim().Length > 0 Then
            pColonia = tbColonia.Text.Trim()
        Else
            pColonia = DBNull.Value
        End If

        If tbMunicipio.Text.Trim().Length > 0 Then
            pMunicipio = tbMunicipio.Text.Trim()
        Else
            pMunicipio = DBNull.Value
        End If

        If tbEstado.Text.Trim().Length > 0 Then
            pEstado = tbEstado.Text.Trim()
        Else
            pEstado = DBNull.Value
        End If

        If tbReferencia.Text.Trim().Length > 0 Then
            pReferencia = tbReferencia.Text.Trim()
        Else
            pReferencia = DBNull.Value
        End If

        If tbRecibe.Text.Trim().Length > 0 Then
            pRecibe = tbRecibe.Text.Trim()
        Else
            pRecibe = DBNull.Value
        End If

        If tbTelefono.Text.Trim().Length > 0 Then
            pTelefono = tbTelefono.Text.Trim()
        Else
            pTelefono = DBNull.Value
        End If

        If tbCelular.Text.Trim().Length > 0 Then
            pCelular = tbCelular.Text.Trim()
        Else
            pCelular = DBNull.Value
        End If

        If tbObservaciones.Text.Trim().Length > 0 Then
            pObservaciones = tbObservaciones.Text.Trim()
        Else
            pObservaciones = DBNull.Value
        End If

        ' The database name goes before the server name, matching the order this call expects.
        rdoS = oMantOpCaja.RegrabarDomicilioDeEntrega(pBDD, pSVR, pIDV, pDomicilio, pEntreCalles, pColonia, pMunicipio, pEstado, pReferencia, pRecibe, pTelefono, pCelular, pObservaciones)

        ' If the reader has no rows, no message appears and the form stays open. Only a Resultado
        ' of "OK" hides it; any other value shows the failure notice.
        If rdoS.HasRows Then
            rdoS.Read()
            If rdoS("Resultado") = "OK" Then
                Me.Hide()
            Else
                MsgBox("No se actualizó el domicilio de entrega. Notifique a su Administrador de sistemas.")
            End If
        End If
        rdoS.Close()


    End Sub
End Class
