Imports clsVideoTutorial

''' <summary>
''' A user control whose behaviour depends on pProcesoDeOperacion. The host sets the connection
''' values, note id, user and mode through write-only properties and then calls InicializarControl,
''' which loads the note and enables the reason box only in cancel mode. After that, the Aceptar
''' button or Enter in the reason box either raises CerrarElControl (view mode) or runs the
''' cancellation (cancel mode).
''' </summary>
Public Class ucCancelarNDC

    ''' <summary>
    ''' pBDD and pSRV are passed unchanged to every oMantNDCC call, so they must be set before
    ''' InicializarControl runs.
    ''' </summary>
    Private pBDD As String = ""
    Private pSRV As String = ""
    Private pAlmacen As Integer = 0

    ''' <summary>
    ''' The note to load; InicializarControl copies it into btnIdNDCE, and CancelarNotaDeCredito
    ''' later reads the id back from there.
    ''' </summary>
    Private pIdNDC As Integer = 0
    ''' <summary>
    ''' Holds one of the constants below; the default 0 equals EnEspera, so a control used without a
    ''' mode only loads data on Aceptar.
    ''' </summary>
    Private pProcesoDeOperacion As Integer = 0
    Private pUsuario As String = ""
    Private Const EnEspera As Integer = 0
    Private Const BuscandoRegistro As Integer = 1
    Private Const AgregandoRegistro As Integer = 2
    Private Const ModificandoRegistro As Integer = 3
    Private Const BorrandoRegistro As Integer = 4
    ''' <summary>
    ''' Values 5 to 7 have no constant, so passing them makes every branch below do nothing.
    ''' </summary>
    Private Const ConsultandoRegistro As Integer = 8
    Private Const CancelandoRegistro As Integer = 9

    ''' <summary>
    ''' Raised when a viewed note is accepted and after a successful cancellation.
    ''' </summary>
    Public Event CerrarElControl()
    Public WriteOnly Property SRV As String
        Set(Value As String)
            pSRV = Value
        End Set
    End Property
    Public WriteOnly Property BDD As String
        Set(Value As String)
            pBDD = Value
        End Set
    End Property

    Public WriteOnly Property Almacen As Integer
        Set(Value As Integer)
            pAlmacen = Value
        End Set
    End Property

    Public WriteOnly Property IdNDC As Integer
        Set(Value As Integer)
            pIdNDC = Value
        End Set
    End Property

    Public WriteOnly Property ProcesoDeOperacion As Integer
        Set(Value As Integer)
            pProcesoDeOperacion = Value
        End Set
    End Property

    Public WriteOnly Property Usuario As String
        Set(value As String)
            pUsuario = value
        End Set
    End Property
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        btnAceptarClick()
    End Sub

    Private Sub pbVideoTutorial_Click(sender As Object, e As EventArgs) Handles pbVideoTutorial.Click
        Dim oVideoTutorial As New clsVideoTutorial.clsVideoTutorial

        oVideoTutorial.Video = "https://www.youtube.com/watch?v=B_njx1GvrXE"
        oVideoTutorial.VideoTutorial()
    End Sub

    Private Sub tbMotivo_GotFocus(sender As Object, e As EventArgs) Handles tbMotivo.GotFocus
        oProcGrales.PintaFondoDelObjeto(sender, Color.Yellow, False)
    End Sub

    Private Sub tbMotivo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbMotivo.KeyPress
        ' UCase runs before Asc, so the filter below always receives uppercase codes.
        Dim KeyAscii As Short = Asc(UCase(e.KeyChar))

        ' Si presionaron la tecla Enter ejecuta Aceptar
        If KeyAscii = 13 Then

            ' Enter runs Aceptar and returns before the filter, so the key is never passed to
            ' SoloLetrasYNumeros.
            btnAceptarClick()

            Return

        End If

        ' Valida teclas presionadas.
        KeyAscii = oProcGrales.SoloLetrasYNumeros(KeyAscii, True, False, False, False)
        ' A zero from the filter means the key is rejected; marking the event handled keeps the
        ' character out of the box.
        If KeyAscii = 0 Then e.Handled = True

    End Sub

    Private Sub ucCancelarNDC_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub tbMotivo_LostFocus(sender As Object, e As EventArgs) Handles tbMotivo.LostFocus
        oProcGrales.PintaFondoDelObjeto(sender, SystemColors.Control, False)
    End Sub
    ''' <summary>
    ''' Dispatches on the current mode. The add, modify and delete branches perform no action.
    ''' </summary>
    Private Sub btnAceptarClick()

        If pProcesoDeOperacion = EnEspera Then

            ' Loads the note only when the button holds a number greater than zero.
            If btnIdNDCE.Text > 0 Then

                ObtenerInformacionNDC()

            End If

        ElseIf pProcesoDeOperacion = AgregandoRegistro OrElse pProcesoDeOperacion = ModificandoRegistro Then


        ElseIf pProcesoDeOperacion = ConsultandoRegistro Then

            RaiseEvent CerrarElControl()

        ElseIf pProcesoDeOperacion = BorrandoRegistro Then


        ElseIf pProcesoDeOperacion = CancelandoRegistro Then

            CancelarNotaDeCredito()

        End If

    End Sub

    ''' <summary>
    ''' Sends the id from btnIdNDCE, the trimmed reason, the trimmed user and the current local time
    ''' as the cancellation timestamp. It expects a reader with a Resultado column.
    ''' </summary>
    Private Sub CancelarNotaDeCredito()

        Dim oData As OleDb.OleDbDataReader = Nothing
        Dim iIdNDC As Integer = 0
        Dim oMotivo As Object = Nothing
        Dim oUsuario As Object = Nothing

        iIdNDC = btnIdNDCE.Text.Trim
        oMotivo = tbMotivo.Text.Trim
        oUsuario = pUsuario.Trim

        Dim poHoy As Date = Now
        oData = oMantNDCC.CancelarNDC(pBDD, pSRV, iIdNDC, oMotivo, oUsuario, poHoy)

        ' With no rows returned, no message appears and the control stays open.
        If oData.HasRows Then

            oData.Read()

            ' Only the exact value "NOK" counts as failure; any other Resultado shows success and
            ' closes the control.
            If oData.Item("Resultado") = "NOK" Then

                MsgBox("Error al Cancelar Nota de Credito. Notifique a su administrador de sistemas.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "CANCELAR NDC")

            Else

                MsgBox("Nota de crédito cancelada correctamente.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "CANCELACION OK")
                RaiseEvent CerrarElControl()

            End If

        End If

        oData.Close()

    End Sub

    Private Sub HabilitarControles(ByVal Habilitar As Boolean)

        ' Only the reason box is toggled; every other field stays read-only or disabled as set in
        ' the designer.
        tbMotivo.Enabled = Habilitar

    End Sub

    ''' <summary>
    ''' Blanks every field so that values from a previously shown note cannot remain when the next
    ''' one has empty flags.
    ''' </summary>
    Private Sub LimpiarControles()

        btnIdNDCE.Text = ""
        chbIdVentaE.Checked = False
        btnIdVentaE.Text = ""
        chbNotaPorSobrante.Checked = False
        btnIdNDCEO.Text = ""
        tbDescripcion.Text = ""
        tbFecha.Text = ""
        tbHora.Text = ""
        tbMoneda.Text = ""
        tbTDC.Text = ""
        btnCliente.Text = ""
        tbClienteNombre.Text = ""
        tbUUID.Text = ""
        chbNotaCancelada.Checked = False

        tbMotivo.Text = ""
        tbFechaCancelacion.Text = ""
        tbHoraCancelacion.Text = ""
        tbUsuario.Text = ""

    End Sub

    Private Sub MoverInformacionAPantalla(ByVal DS As DataSet)

        ' Uses only the first row of table NDC; ObtenerInformacionNDC calls this only after
        ' checking that a row exists.
        Dim dRowNDC As DataRow = DS.Tables("NDC").Rows(0)

        LimpiarControles()

        btnIdNDCE.Text = dRowNDC.Item("IdNDCE").ToString
        ' Any non-blank NotaAplicada counts as applied; otherwise the sale fields keep the blanks
        ' from LimpiarControles.
        If dRowNDC.Item("NotaAplicada").ToString.Trim > "" Then
            chbIdVentaE.Checked = True
            btnIdVentaE.Text = dRowNDC.Item("IdVentaE")
        End If
        ' Boolean.Parse needs the text "True" or "False" and throws on anything else, including an
        ' empty string.
        If Boolean.Parse(dRowNDC.Item("NotaPorSobrante")) Then

            chbNotaPorSobrante.Checked = True
            btnIdNDCEO.Text = dRowNDC.Item("IdNDCEO").ToString

        End If
        tbDescripcion.Text = dRowNDC.Item("DescripcionNDC").ToString.Trim
        tbFecha.Text = dRowNDC.Item("FechaNDC")
        tbHora.Text = dRowNDC.Item("HoraNDC")
        tbMoneda.Text = dRowNDC.Item("Moneda")
        tbTDC.Text = dRowNDC.Item("TipoCambio")
        btnCliente.Text = dRowNDC.Item("Cliente").ToString.Trim
        tbClienteNombre.Text = dRowNDC.Item("Nombre").ToString.Trim
        tbUUID.Text = dRowNDC.Item("UUID").ToString.Trim
        ' The cancellation fields are filled only for an already cancelled note, so in cancel mode
        ' the reason box starts empty.
        If dRowNDC.Item("NotaCancelada") = True Then
            chbNotaCancelada.Checked = True
            tbMotivo.Text = dRowNDC.Item("MotivoCancelacion")
            tbFechaCancelacion.Text = dRowNDC.Item("FechaCacelacion")
            tbHoraCancelacion.Text = dRowNDC.Item("HoraCancelacion")
        End If


        tbUsuario.Text = dRowNDC.Item("Usuario").ToString.Trim

    End Sub

    ''' <summary>
    ''' For view and cancel modes, the mode is switched to EnEspera so that btnAceptarClick loads
    ''' the note instead of closing or cancelling, and is then restored. Example: mode 9 becomes 0,
    ''' the note loads, the reason box is enabled and the mode returns to 9, so the next Aceptar
    ''' cancels.
    ''' </summary>
    Public Sub InicializarControl()

        If pProcesoDeOperacion = EnEspera Then


        ElseIf pProcesoDeOperacion = BuscandoRegistro Then


        ElseIf pProcesoDeOperacion = AgregandoRegistro Then


        ElseIf pProcesoDeOperacion = ModificandoRegistro Then

        ElseIf pProcesoDeOperacion = BorrandoRegistro Then

        ElseIf pProcesoDeOperacion = ConsultandoRegistro Then

            btnIdNDCE.Text = pIdNDC
            pProcesoDeOperacion = EnEspera
            btnAceptarClick()
            HabilitarControles(False)
            pProcesoDeOperacion = ConsultandoRegistro

        ElseIf pProcesoDeOperacion = CancelandoRegistro Then

            btnIdNDCE.Text = pIdNDC
            pProcesoDeOperacion = EnEspera
            btnAceptarClick()
            HabilitarControles(True)
            pProcesoDeOperacion = CancelandoRegistro

        End If

    End Sub
    ''' <summary>
    ''' Looks up the note by pIdNDC. If the NDC table is missing or empty, the fields are left
    ''' unchanged.
    ''' </summary>
    Private Sub ObtenerInformacionNDC()

        Dim oDSNDC As New DataSet

        oDSNDC = oMantNDCC.DSObtenerInformacionNDC(pBDD, pSRV, pIdNDC)

        If oDSNDC.Tables.Contains("NDC") Then
            If oDSNDC.Tables("NDC").Rows.Count > 0 Then

                MoverInformacionAPantalla(oDSNDC)

            End If
        End If

    End Sub
End Class
