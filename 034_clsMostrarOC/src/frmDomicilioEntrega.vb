Option Explicit On
Option Infer Off

Imports System.Data

''' <summary>
''' Holds one target record and saves or deletes its delivery address through the business layer.
''' Whichever of IdVentaE or IdPedidoE is positive picks the sales-note path (oMantOpCaja) or the
''' order path (oMantPedidos). The caller must set Servidor, BaseDeDatos and one id before showing
''' the form. Both paths end by hiding and closing the dialog (Mono re-enables its owner only when a
''' modal dialog closes); closing a dialog does not dispose it, so the caller keeps the instance.
''' </summary>
Public Class frmDomicilioEntrega

#Region "Declaraciones"
    ''' <summary>
    ''' Business object for the sales-note path, used only when pIdVentaE is positive.
    ''' </summary>
    Dim oMantOpCaja As New clsAVI7N.clsMantOpCaja
    ''' <summary>
    ''' Business object for the order path, used only when pIdVentaE is not positive and pIdPedidoE
    ''' is.
    ''' </summary>
    Dim oMantPedidos As New clsAVI7N.clsMantPedidos

    ''' <summary>
    ''' Supplies the focus highlighting and the digit filter used by the text box handlers below.
    ''' </summary>
    Dim oProcGenerales As New clsProcGenerales.clsProcGenerales

    ''' <summary>
    ''' Server and database names are passed to every business-layer call, with the database first.
    ''' Both stay empty unless the caller sets the properties.
    ''' </summary>
    Dim pSVR As String = ""
    Dim pBDD As String = ""
    ''' <summary>
    ''' Zero means "not set". Both ids start at zero, so with neither set the Registrar and Eliminar
    ''' buttons do nothing beyond validating.
    ''' </summary>
    Dim pIdVentaE As Integer = 0
    Dim pIdPedidoE As Integer = 0
#End Region

#Region "Propiedades"
    ''' <summary>
    ''' The property is write-only, so the value can be read back only from inside the form.
    ''' </summary>
    Public WriteOnly Property Servidor() As String
        Set(ByVal Value As String)
            pSVR = Value
        End Set
    End Property

    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal Value As String)
            pBDD = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting this positive sends both buttons to the sales-note path, whatever IdPedidoE holds.
    ''' </summary>
    Public WriteOnly Property IdVentaE() As Integer
        Set(ByVal Value As Integer)
            pIdVentaE = Value
        End Set
    End Property
    ''' <summary>
    ''' This id is used only while IdVentaE is zero or negative.
    ''' </summary>
    Public WriteOnly Property IdPedidoE() As Integer
        Set(ByVal Value As Integer)
            pIdPedidoE = Value
        End Set
    End Property

#End Region

#Region "Procedimientos generales"
    ' ************************************************************************************************************************
    ' NOMBRE:           btnEliminar_Click
    ' DESCRIPCION:      Elimina el domicilio de entrega grabado de la nota o del pedido.
    ' PARAMETROS:       sender  : Sender
    '                   e       : Argumentos estándares de un evento
    ' RETORNA:          NA
    ' FECHA:            Jueves, 24 de diciembre de 2020
    Private Sub btnEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEliminar.Click
        ' The sale id is checked first. If both ids are set, only the sales note's address is
        ' deleted, and with neither set the form is not hidden.
        If pIdVentaE > 0 Then
            BorrarDomicilioDeEntrega()
        ElseIf pIdPedidoE > 0 Then
            BorrarDomicilioDeEntregaPED()
        End If
    End Sub

    ' ************************************************************************************************************************
    ' NOMBRE:           btnRegistrar_Click
    ' DESCRIPCION:      Graba los datos del domicilio de entrega
    ' PARAMETROS:       sender  : Sender
    '                   e       : Argumentos estándares de un evento
    ' RETORNA:          NA
    ' FECHA:            Jueves, 24 de diciembre de 2020
    Private Sub btnRegistrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRegistrar.Click
        Dim bRes As Boolean = True
        Dim MensajesDeError As Object = Nothing

        ' Validation runs before any write, so nothing reaches the database unless Domicilio and
        ' Colonia have text.
        bRes = ValidarInformacion(MensajesDeError)

        If bRes = True Then
            ' The same precedence as in btnEliminar_Click applies: a positive sale id wins over a
            ' positive order id.
            If pIdVentaE > 0 Then
                RegistrarDomicilioDeEntrega()
            ElseIf pIdPedidoE > 0 Then
                RegistrarDomicilioDeEntregaPED()
            End If
        Else
            ' MensajesDeError holds every failed check concatenated into one string, so all
            ' missing fields are reported in a single box.
            MsgBox(MensajesDeError, MsgBoxStyle.Exclamation, "SE HAN DETECTADO ERRORES")
        End If
    End Sub

    ' **********************************************************************************
    ' CamposAlfaNumericos_GotFocus
    ' Objetivo: Procedimiento para el evento GotFocus
    ' Recibe: sender  - sender del evento
    '         e - argumentos adicionales del evento
    ' Devuelve: Nada
    ' Modificaciones:
    ' FECHA             Desarrollador           Modificación
    ' sábado, 26 de enero de 2013
    ' **********************************************************************************
    Private Sub CamposAlfaNumericos_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbDomicilio.GotFocus, tbEntreCalles.GotFocus, tbColonia.GotFocus, tbEstado.GotFocus, tbMunicipio.GotFocus, tbReferencia.GotFocus, tbRecibe.GotFocus, tbTelefono.GotFocus, tbCelular.GotFocus, tbObservaciones.GotFocus
        ' Paints the focused box yellow. CamposAlfanumericos_LostFocus paints it back, so these
        ' two handlers must stay wired to the same set of controls.
        oProcGenerales.PintaFondoDelObjeto(sender, Color.Yellow, False)

        ' The calls below are late-bound on an Object sender, and any exception they raise is
        ' swallowed.
        Try
            sender.select()
            sender.focus()
            ' Selecting the whole text means typing replaces the previous value instead of
            ' appending to it.
            sender.selectall()
        Catch ex As Exception

        End Try
    End Sub

    ' **********************************************************************************
    ' CamposNumericos_KeyPress
    ' Objetivo: Procedimiento para el evento KeyPress
    ' Recibe: sender  - sender del evento
    '         e - argumentos adicionales del evento
    ' Devuelve: Nada
    ' Modificaciones:
    ' FECHA             Desarrollador           Modificación
    ' sábado, 26 de enero de 2013
    ' **********************************************************************************
    Private Sub CamposNumericos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbTelefono.KeyPress, tbCelular.KeyPress
        ' Gets the character code of the upper-cased key, so for example 'a' becomes 65, the code
        ' of 'A'.
        Dim iKeyCode As Short = Asc(UCase(e.KeyChar))

        ' Enter (code 13) bypasses the digit filter here.
        If iKeyCode = System.Windows.Forms.Keys.Enter Then
        Else
            ' A result of 0 from SoloNumeros marks the key as rejected, and marking it handled
            ' stops it from reaching the text box.
            iKeyCode = oProcGenerales.SoloNumeros(iKeyCode, False)
            If iKeyCode = 0 Then
                e.Handled = True
            End If
        End If

        ' Return and Escape are always swallowed, even though Enter passed the filter above, so
        ' neither ever enters the phone fields.
        If e.KeyChar = ChrW(Keys.Return) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        End If
    End Sub

    ' **********************************************************************************
    ' CamposAlfanumericos_LostFocus
    ' Objetivo: Procedimiento para el evento LostFocus
    ' Recibe: sender  - sender del evento
    '         e - argumentos adicionales del evento
    ' Devuelve: Nada
    ' Modificaciones:
    ' FECHA             Desarrollador           Modificación
    ' sábado, 26 de enero de 2013
    ' **********************************************************************************
    Private Sub CamposAlfanumericos_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbDomicilio.LostFocus, tbEntreCalles.LostFocus, tbColonia.LostFocus, tbEstado.LostFocus, tbMunicipio.LostFocus, tbReferencia.LostFocus, tbRecibe.LostFocus, tbTelefono.LostFocus, tbCelular.LostFocus, tbObservaciones.LostFocus
        ' Restores the standard window background that CamposAlfaNumericos_GotFocus replaced with
        ' yellow.
        oProcGenerales.PintaFondoDelObjeto(sender, SystemColors.Window, False)
    End Sub

    ' **********************************************************************************
    ' ValidarInformacion
    ' Objetivo: Valida que los objetos principales cuenten con datos válidos para continuar
    ' Recibe: MensajesDeError - String para entregar los mensajes de validación
    ' Devuelve: bRes - True si no hay errores, False si existen errores.
    ' Modificaciones:
    ' FECHA             Desarrollador           Modificación
    ' Jueves, 24 de diciembre de 2020
    ' **********************************************************************************
    Private Function ValidarInformacion(ByRef MensajesDeError As Object) As Boolean
        Dim bRes As Boolean = True
        ' Starts as Nothing so that the & below yields only the second message when the first
        ' check passed.
        MensajesDeError = Nothing

        ' Trim makes a box holding only spaces count as empty. Only Domicilio and Colonia are
        ' required; all the other fields are optional.
        If tbDomicilio.Text.Trim.Length = 0 Then
            MensajesDeError = "Debe especificar el Domicilio de entrega. "
            bRes = False
        End If

        ' With both boxes empty the result is "Debe especificar el Domicilio de entrega. Debe
        ' especificar la colonia de entrega. ", and bRes is False.
        If tbColonia.Text.Trim.Length = 0 Then
            MensajesDeError = MensajesDeError & "Debe especificar la colonia de entrega. "
            bRes = False
        End If

        Return bRes
    End Function

    ' ************************************************************************************************************************
    ' NOMBRE:           RegistrarDomicilioDeEntrega
    ' DESCRIPCION:      Actualiza información de domicilio de entrega para una nota 
    ' PARAMETROS:       NA
    ' RETORNA:          NA
    ' FECHA:            Jueves, 24 de diciembre de 2020
    Private Sub RegistrarDomicilioDeEntrega()
        ' Receives the single-row result that the business layer returns for the update.
        Dim OleDbR As OleDb.OleDbDataReader = Nothing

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

        ' Each field is trimmed, and an empty field becomes DBNull.Value so that NULL is stored
        ' instead of an empty string. Domicilio and Colonia are already non-empty after
        ' validation, but they follow the same pattern.
        If tbDomicilio.Text.Trim.Length > 0 Then
            pDomicilio = tbDomicilio.Text.Trim
        Else
            pDomicilio = DBNull.Value
        End If
        If tbEntreCalles.Text.Trim.Length > 0 Then
            pEntreCalles = tbEntreCalles.Text.Trim
        Else
            pEntreCalles = DBNull.Value
        End If
        If tbColonia.Text.Trim.Length > 0 Then
            pColonia = tbColonia.Text.Trim
        Else
            pColonia = DBNull.Value
        End If
        If tbMunicipio.Text.Trim.Length > 0 Then
            pMunicipio = tbMunicipio.Text.Trim
        Else
            pMunicipio = DBNull.Value
        End If
        If tbEstado.Text.Trim.Length > 0 Then
            pEstado = tbEstado.Text.Trim
        Else
            pEstado = DBNull.Value
        End If
        If tbReferencia.Text.Trim.Length > 0 Then
            pReferencia = tbReferencia.Text.Trim
        Else
            pReferencia = DBNull.Value
        End If
        If tbRecibe.Text.Trim.Length > 0 Then
            pRecibe = tbRecibe.Text.Trim
        Else
            pRecibe = DBNull.Value
        End If
        If tbTelefono.Text.Trim.Length > 0 Then
            pTelefono = tbTelefono.Text.Trim
        Else
            pTelefono = DBNull.Value
        End If
        If tbCelular.Text.Trim.Length > 0 Then
            pCelular = tbCelular.Text.Trim
        Else
            pCelular = DBNull.Value
        End If
        If tbObservaciones.Text.Trim.Length > 0 Then
            pObservaciones = tbObservaciones.Text.Trim
        Else
            pObservaciones = DBNull.Value
        End If


        ' The arguments must follow the business method's order: database, server, sale id, then
        ' the ten fields in the same order as on screen.
        OleDbR = oMantOpCaja.RegrabarDomicilioDeEntrega(pBDD, pSVR, pIdVentaE, _
                                                            pDomicilio, pEntreCalles, pColonia, pMunicipio, _
                                                            pEstado, pReferencia, pRecibe, pTelefono, _
                                                            pCelular, pObservaciones)


        ' Only a "Resultado" of "NOK" is reported. No rows or any other value is treated as
        ' success without a message.
        If OleDbR.HasRows Then
            OleDbR.Read()

            If OleDbR.Item("Resultado") = "NOK" Then
                MsgBox("No se actualizó el domicilio de entrega. Notifique a su Administrador de sistemas.")
            End If
        End If
        OleDbR.Close()

        ' Hides the form even after an "NOK" result, so the user leaves the dialog either way.
        Me.Hide()
        Me.Close()
    End Sub
    ' ************************************************************************************************************************
    Private Sub RegistrarDomicilioDeEntregaPED()
        ' This is the order counterpart of RegistrarDomicilioDeEntrega. It builds the same trimmed
        ' or DBNull values but writes them against pIdPedidoE through oMantPedidos.
        Dim OleDbR As OleDb.OleDbDataReader = Nothing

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

        If tbDomicilio.Text.Trim.Length > 0 Then
            pDomicilio = tbDomicilio.Text.Trim
        Else
            pDomicilio = DBNull.Value
        End If
        If tbEntreCalles.Text.Trim.Length > 0 Then
            pEntreCalles = tbEntreCalles.Text.Trim
        Else
            pEntreCalles = DBNull.Value
        End If
        If tbColonia.Text.Trim.Length > 0 Then
            pColonia = tbColonia.Text.Trim
        Else
            pColonia = DBNull.Value
        End If
        If tbMunicipio.Text.Trim.Length > 0 Then
            pMunicipio = tbMunicipio.Text.Trim
        Else
            pMunicipio = DBNull.Value
        End If
        If tbEstado.Text.Trim.Length > 0 Then
            pEstado = tbEstado.Text.Trim
        Else
            pEstado = DBNull.Value
        End If
        If tbReferencia.Text.Trim.Length > 0 Then
            pReferencia = tbReferencia.Text.Trim
        Else
            pReferencia = DBNull.Value
        End If
        If tbRecibe.Text.Trim.Length > 0 Then
            pRecibe = tbRecibe.Text.Trim
        Else
            pRecibe = DBNull.Value
        End If
        If tbTelefono.Text.Trim.Length > 0 Then
            pTelefono = tbTelefono.Text.Trim
        Else
            pTelefono = DBNull.Value
        End If
        If tbCelular.Text.Trim.Length > 0 Then
            pCelular = tbCelular.Text.Trim
        Else
            pCelular = DBNull.Value
        End If
        If tbObservaciones.Text.Trim.Length > 0 Then
            pObservaciones = tbObservaciones.Text.Trim
        Else
            pObservaciones = DBNull.Value
        End If


        ' Uses the same argument order as the sales-note call, with the order id in place of the
        ' sale id.
        OleDbR = oMantPedidos.RegrabarDomicilioDeEntregaPED(pBDD, pSVR, pIdPedidoE, _
                                                            pDomicilio, pEntreCalles, pColonia, pMunicipio, _
                                                            pEstado, pReferencia, pRecibe, pTelefono, _
                                                            pCelular, pObservaciones)


        ' As on the sales-note path, only "NOK" counts as failure, and the form is hidden
        ' afterwards regardless of the result.
        If OleDbR.HasRows Then
            OleDbR.Read()

            If OleDbR.Item("Resultado") = "NOK" Then
                MsgBox("No se actualizó el domicilio de entrega. Notifique a su Administrador de sistemas.")
            End If
        End If
        OleDbR.Close()

        Me.Hide()
        Me.Close()
    End Sub

    ' ************************************************************************************************************************
    ' NOMBRE:           BorrarDomicilioDeEntrega
    ' DESCRIPCION:      Elimina el domicilio de entrega de una nota
    ' PARAMETROS:       NA
    ' RETORNA:          NA
    ' FECHA:            Jueves, 24 de diciembre de 2020
    Private Sub BorrarDomicilioDeEntrega()
        Dim OleDbR As OleDb.OleDbDataReader = Nothing

        ' DefaultButton2 makes "No" the default answer, so pressing Enter at the prompt does not
        ' delete the address.
        If MsgBox("Desea eliminar el domicilio de entrega de ésta nota?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "ELIMINAR DOMICILIO DE ENTREGA") = MsgBoxResult.Yes Then
            ' Runs only after a "Yes" answer and deletes the stored address for pIdVentaE.
            OleDbR = oMantOpCaja.BorrarDomicilioDeEntrega(pBDD, pSVR, pIdVentaE)

            If OleDbR.HasRows Then
                OleDbR.Read()

                ' Only an explicit "NOK" is reported. An empty result passes silently.
                If OleDbR.Item("Resultado") = "NOK" Then
                    MsgBox("No se eliminó el domicilio de entrega. Notifique a su Administrador de sistemas.")
                End If
            End If
            OleDbR.Close()
        End If

        ' Runs whether the user answered Yes or No, so declining also closes the dialog.
        Me.Hide()
        Me.Close()
    End Sub
    ' ************************************************************************************************************************
    Private Sub BorrarDomicilioDeEntregaPED()
        Dim OleDbR As OleDb.OleDbDataReader = Nothing

        ' The order version of the prompt refers to a "documento" and also defaults to No.
        If MsgBox("Desea eliminar el domicilio de entrega de éste documento?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "ELIMINAR DOMICILIO DE ENTREGA") = MsgBoxResult.Yes Then
            ' Deletes the stored address for pIdPedidoE through the order business object.
            OleDbR = oMantPedidos.BorrarDomicilioDeEntregaPED(pBDD, pSVR, pIdPedidoE)

            If OleDbR.HasRows Then
                OleDbR.Read()

                If OleDbR.Item("Resultado") = "NOK" Then
                    MsgBox("No se eliminó el domicilio de entrega. Notifique a su Administrador de sistemas.")
                End If
            End If
            OleDbR.Close()
        End If

        ' As with the sales note, the form is hidden after either answer and after any result.
        Me.Hide()
        Me.Close()
    End Sub

#End Region
End Class
