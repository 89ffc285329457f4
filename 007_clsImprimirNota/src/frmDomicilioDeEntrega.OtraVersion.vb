''' <summary>
''' Collects a delivery address for a sale, checks it and saves it through clsMantOpCaja. The caller
''' sets Servidor, BaseDeDatos and IdVentaE before the user presses Register, and these values are
''' passed straight to the save call. On click, ValidarInformacion checks that street, colonia and
''' recipient are filled in. If they are, RegistrarDomicilioDeEntrega turns each text box into
''' trimmed text or DBNull and sends it with the id typed in tbDDEntrega. When the returned row says
''' "OK", the returned id is kept for DDEntrega and the form is hidden, not closed, so the property
''' can still be read afterwards.
''' </summary>
Public Class frmDomicilioDeEntrega
    ''' <summary>
    ''' Its RegrabarDomicilioDeEntrega does the save and returns a reader with Resultado and
    ''' DDEntrega columns.
    ''' </summary>
    Private oMantOpCaja As New clsAVI7N.clsMantOpCaja
    Private oProcGenerales As New clsProcGenerales.clsProcGenerales
    ''' <summary>
    ''' Connection values and sale id come only through the write-only properties below and stay
    ''' empty or 0 if the caller never sets them.
    ''' </summary>
    Private pSVR As String = ""
    Private pBDD As String = ""
    Private pIDV As Integer = 0
    ''' <summary>
    ''' Holds 0 until a save returns "OK".
    ''' </summary>
    Private pDDE As Integer = 0
    
    Public WriteOnly Property Servidor() As String
        Set(value As String)
            pSVR = value
        End Set
    End Property
    Public WriteOnly Property BaseDeDatos() As String
        Set(value As String)
            pBDD = value
        End Set
    End Property
    Public WriteOnly Property IdVentaE() As Integer
        Set(value As Integer)
            pIDV = value
        End Set
    End Property
    ''' <summary>
    ''' Read by the caller after the form hides; 0 means no address was saved.
    ''' </summary>
    Public ReadOnly Property DDEntrega() As Integer
        Get
            Return pDDE
        End Get
    End Property

    Private Sub btnRegistrar_Click(sender As System.Object, e As System.EventArgs) Handles btnRegistrar.Click
        Dim MnsjError As Object = Nothing
        Dim Valida As Boolean = True

        ' Nothing is saved unless validation passes, and all its messages are shown in one box.
        Valida = ValidarInformacion(MnsjError)

        If Valida Then
            RegistrarDomicilioDeEntrega()
        Else
            MsgBox(MnsjError, MsgBoxStyle.Exclamation, "SE HAN DETECTADO ERRORES")
        End If
    End Sub

    Private Sub CamposAlfanumericos_GotFocus(sender As System.Object, e As System.EventArgs) Handles tbCalle.GotFocus, tbNoExterior.GotFocus, tbNoInterior.GotFocus, tbCodigoPostal.GotFocus, tbTelefono.GotFocus, _
                                                                                                     tbEntreCalles.GotFocus, tbColonia.GotFocus, tbMunicipio.GotFocus, tbEstado.GotFocus, tbReferencia.GotFocus, tbRecibe.GotFocus, tbObservaciones.GotFocus
        Try
            ' The empty Catch ignores any failure of the painting helper, so the yellow/white
            ' highlighting never interrupts focus changes.
            oProcGenerales.PintaFondoDelObjeto(sender, Color.Yellow)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CamposAlfanumericos_LostFocus(sender As System.Object, e As System.EventArgs) Handles tbCalle.LostFocus, tbNoExterior.LostFocus, tbNoInterior.LostFocus, tbCodigoPostal.LostFocus, tbTelefono.LostFocus, _
                                                                                                     tbEntreCalles.LostFocus, tbColonia.LostFocus, tbMunicipio.LostFocus, tbEstado.LostFocus, tbReferencia.LostFocus, tbRecibe.LostFocus, tbObservaciones.LostFocus
        Try
            oProcGenerales.PintaFondoDelObjeto(sender, Color.White)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Each required field is checked on its own, so every missing one is reported at once.
    ''' Example: an empty street and an empty recipient give False and "Debe especificar el
    ''' Domicilio de entrega. Debe especificar quien recibe."
    ''' </summary>
    Private Function ValidarInformacion(ByRef MensajesDeError As Object) As Boolean
        Dim bln_validar As Boolean = True

        ' Cleared on every call so text from an earlier click is not carried over; appending with
        ' &= to Nothing yields just the new text.
        MensajesDeError = Nothing

        If tbCalle.Text.Trim.Length = 0 Then
            MensajesDeError = "Debe especificar el Domicilio de entrega. "
            bln_validar = False
        End If
        If tbColonia.Text.Trim.Length = 0 Then
            MensajesDeError &= "Debe especificar la colonia de entrega. "
            bln_validar = False
        End If
        If tbRecibe.Text.Trim.Length = 0 Then
            MensajesDeError &= "Debe especificar quien recibe. "
            bln_validar = False
        End If

        Return bln_validar
    End Function

    Private Sub RegistrarDomicilioDeEntrega()
        Dim dtrResultado As OleDb.OleDbDataReader = Nothing
        Dim int_ddEntrega As Integer = 0
        Dim obj_calle As Object = Nothing
        Dim obj_noExt As Object = Nothing
        Dim obj_noInt As Object = Nothing
        Dim obj_cp As Object = Nothing
        Dim obj_tel As Object = Nothing
        Dim obj_entreCalles As Object = Nothing
        Dim obj_col As Object = Nothing
        Dim obj_mun As Object = Nothing
        Dim obj_est As Object = Nothing
        Dim obj_ref As Object = Nothing
        Dim obj_rec As Object = Nothing
        Dim obj_obs As Object = Nothing

        ' Blank or non-numeric input becomes 0, while " 15" becomes 15.
        If IsNumeric(tbDDEntrega.Text) Then int_ddEntrega = CInt(tbDDEntrega.Text.Trim) Else int_ddEntrega = 0
        ' Empty optional fields are sent as DBNull so the database receives NULL rather than an
        ' empty string.
        If tbCalle.Text.Trim.Length > 0 Then obj_calle = tbCalle.Text.Trim Else obj_calle = DBNull.Value
        If tbNoExterior.Text.Trim.Length > 0 Then obj_noExt = tbNoExterior.Text.Trim Else obj_noExt = DBNull.Value
        If tbNoInterior.Text.Trim.Length > 0 Then obj_noInt = tbNoInterior.Text.Trim Else obj_noInt = DBNull.Value
        If tbCodigoPostal.Text.Trim.Length > 0 Then obj_cp = tbCodigoPostal.Text.Trim Else obj_cp = DBNull.Value
        If tbTelefono.Text.Trim.Length > 0 Then obj_tel = tbTelefono.Text.Trim Else obj_tel = DBNull.Value
        If tbEntreCalles.Text.Trim.Length > 0 Then obj_entreCalles = tbEntreCalles.Text.Trim Else obj_entreCalles = DBNull.Value
        If tbColonia.Text.Trim.Length > 0 Then obj_col = tbColonia.Text.Trim Else obj_col = DBNull.Value
        If tbMunicipio.Text.Trim.Length > 0 Then obj_mun = tbMunicipio.Text.Trim Else obj_mun = DBNull.Value
        If tbEstado.Text.Trim.Length > 0 Then obj_est = tbEstado.Text.Trim Else obj_est = DBNull.Value
        If tbReferencia.Text.Trim.Length > 0 Then obj_ref = tbReferencia.Text.Trim Else obj_ref = DBNull.Value
        If tbRecibe.Text.Trim.Length > 0 Then obj_rec = tbRecibe.Text.Trim Else obj_rec = DBNull.Value
        If tbObservaciones.Text.Trim.Length > 0 Then obj_obs = tbObservaciones.Text.Trim Else obj_obs = DBNull.Value

        ' Database name goes before server name here, the reverse of the field order above.
        dtrResultado = oMantOpCaja.RegrabarDomicilioDeEntrega(pBDD, pSVR, pIDV, int_ddEntrega, obj_calle, obj_noExt, obj_noInt, obj_cp, obj_tel, _
                                                              obj_entreCalles, obj_col, obj_mun, obj_est, obj_ref, obj_rec, _
                                                              obj_obs)

        ' With no rows returned nothing is shown and the form stays open.
        If dtrResultado.HasRows Then
            dtrResultado.Read()
            ' Any result other than "OK" leaves pDDE unchanged and keeps the form open for another
            ' try.
            If dtrResultado("Resultado") = "OK" Then
                pDDE = CInt(dtrResultado("DDEntrega"))
                Me.Hide()
            Else
                MsgBox("No se actualizó el domicilio de entrega. Notifique a su Administrador de sistemas.")
            End If
        End If
        ' The reader is closed on every path once the call has returned it.
        dtrResultado.Close()
    End Sub

End Class
