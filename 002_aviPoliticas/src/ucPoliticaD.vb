Imports clsAVI7N


''' <summary>
''' Edits one detail line of a policy group according to a mode number that the host sets, together
''' with server, database and ids, through write-only properties before calling InicializarControl.
''' Mode 2 adds a line, 3 edits one, 4 deletes one and 5 only closes on Aceptar. For modes 3, 4 and
''' 5 the initializer briefly switches to mode 0 so that BotonAceptarClick loads the record, then
''' restores the mode and decides which controls are usable. Every database step goes through
''' clsMantPoliticas, which answers with a data reader. CerrarElControl tells the host to close the
''' panel when a step succeeds.
''' </summary>
Public Class ucPoliticaD
    ''' <summary>
    ''' Raised after a successful add, update or delete, and by Aceptar in mode 5; the panel never
    ''' removes itself, so the host must handle it.
    ''' </summary>
    Public Event CerrarElControl()
    Dim Cargando As Boolean = True
    ''' <summary>
    ''' Server and database names, handed to every clsMantPoliticas call in database-then-server
    ''' order.
    ''' </summary>
    Private pSVR As String
    Private pBDD As String
    Private pUsuario As String = ""
    ''' <summary>
    ''' Parent group id and its description; the header boxes are filled from these fields, not from
    ''' the database row.
    ''' </summary>
    Private pIdPoliticaE As Integer = 0
    Private ptbPoliticaE As String = ""
    ''' <summary>
    ''' Detail id used by the lookup and by the delete; the update instead reads the id back from
    ''' tbIdPoliticaD.
    ''' </summary>
    Private pIdPoliticaD As Integer = 0
    ''' <summary>
    ''' 0 lookup, 2 add, 3 edit, 4 delete, 5 close only; BotonAceptarClick and InicializarControl
    ''' compare against these literal numbers.
    ''' </summary>
    Private pProcesoDeOperacion As Integer = 0
    Private Const EnEspera As Integer = 0
    Private Const BuscandoRegistro As Integer = 1
    Private Const AgregandoRegistro As Integer = 2
    Private Const ModificandoRegistro As Integer = 3
    Private Const BorrandoRegistro As Integer = 4
    Private oProcGenerales As New clsProcGenerales.clsProcGenerales
    Private oMantPoliticas As New clsALVIVIO.clsMantPoliticas
    Public WriteOnly Property Servidor As String
        Set(value As String)
            pSVR = value
        End Set
    End Property
    Public WriteOnly Property BaseDeDatos As String
        Set(value As String)
            pBDD = value
        End Set
    End Property
    Public WriteOnly Property Usuario As String
        Set(value As String)
            pUsuario = value
        End Set
    End Property
    Public WriteOnly Property IdPoliticaE As Integer
        Set(value As Integer)
            pIdPoliticaE = value
        End Set
    End Property
    Public WriteOnly Property tbPoliticaE As String
        Set(value As String)
            ptbPoliticaE = value
        End Set
    End Property
    Public WriteOnly Property IdPoliticaD As Integer
        Set(value As Integer)
            pIdPoliticaD = value
        End Set
    End Property
    Public WriteOnly Property ProcesoDeOperacion As Integer
        Set(value As Integer)
            pProcesoDeOperacion = value
        End Set
    End Property
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click

        BotonAceptarClick()

    End Sub
    ''' <summary>
    ''' Hands a fixed video address to clsVideoTutorial and lets it show the tutorial.
    ''' </summary>
    Private Sub pbVideoTutorial_Click(sender As Object, e As EventArgs) Handles pbVideoTutorial.Click

        Dim objVideoTutorial As New clsVideoTutorial.clsVideoTutorial
        objVideoTutorial.Video = "https://www.youtube.com/watch?v=G2_O9i5CJpg"

        objVideoTutorial.VideoTutorial()

    End Sub
    ''' <summary>
    ''' Also fires when code sets Checked or CheckState, so a cleared or loaded record shows the
    ''' matching Si/No caption.
    ''' </summary>
    Private Sub chbBold_CheckedChanged(sender As Object, e As EventArgs) Handles chbBold.CheckedChanged

        If chbBold.Checked = True Then
            chbBold.Text = "Si"
        Else
            chbBold.Text = "No"
        End If

    End Sub
    Private Sub chbUnderline_CheckedChanged(sender As Object, e As EventArgs) Handles chbUnderline.CheckedChanged

        If chbUnderline.Checked = True Then
            chbUnderline.Text = "Si"
        Else
            chbUnderline.Text = "No"
        End If

    End Sub
    ''' <summary>
    ''' Paints the description box light yellow while it has focus; LostFocus paints it white again.
    ''' </summary>
    Private Sub tbCamposAlfanumericos_GotFocus(sender As Object, e As EventArgs) Handles tbDescripcion.GotFocus

        oProcGenerales.PintaFondoDelObjeto(sender, Color.LightYellow)

    End Sub
    Private Sub tbCamposAlfanumericos_LostFocus(sender As Object, e As EventArgs) Handles tbDescripcion.LostFocus

        oProcGenerales.PintaFondoDelObjeto(sender, Color.White)

    End Sub
    ''' <summary>
    ''' Keeps fixed margins from the panel's edges; at 623 by 288 the description box is 548 wide
    ''' and 168 high and Aceptar sits at left 558, top 223.
    ''' </summary>
    Private Sub ucPolitica_Resize(sender As Object, e As EventArgs) Handles Me.Resize

        tbPoliticaDescripcion.Width = Me.Width - 160

        pbVideoTutorial.Left = Me.Width - 30

        tbDescripcion.Width = Me.Width - 75
        tbDescripcion.Height = Me.Height - 120

        lblNegritas.Top = Me.Height - 60
        chbBold.Top = Me.Height - 60

        lblUnderline.Top = Me.Height - 60
        chbUnderline.Top = Me.Height - 60

        lblFechaActualizacion.Top = Me.Height - 60

        tbFechaActualizacion.Top = Me.Height - 65

        btnAceptar.Top = Me.Height - 65
        btnAceptar.Left = Me.Width - 65

    End Sub

    ''' <summary>
    ''' Acts on the current mode; each branch exits, so only one action runs per click.
    ''' </summary>
    Private Sub BotonAceptarClick()

        If pProcesoDeOperacion = 0 Then

            ' The box only gates the lookup; the query itself uses pIdPoliticaD, which
            ' InicializarControl has just copied into the box, so id 7 gives "7" and a query for
            ' 7.
            If Val(tbIdPoliticaD.Text) > 0 Then

                Dim rsData As OleDb.OleDbDataReader
                rsData = oMantPoliticas.ConsultarPoliticaD(pBDD, pSVR, pIdPoliticaE, pIdPoliticaD)
                If rsData.HasRows = True Then
                    rsData.Read()
                    ' Fields are filled first and then locked, which also hides Aceptar after a
                    ' plain lookup.
                    MoverDatosRsAFormulario(rsData)
                    ControlesEnOperacion()
                Else
                    MsgBox("El registro no existe.", vbExclamation, "REGISTRO NO ENCONTRADO")
                    tbIdPoliticaE.Focus()
                End If
                rsData.Close()
            Else
                MsgBox("Debe digitar un código de cliente", vbExclamation, "CÓDIGO DE CLIENTE")
                tbIdPoliticaE.Focus()
            End If
            Exit Sub
        End If

        ' For add and edit, validation runs first and the panel closes only when the save returns
        ' 0.
        If pProcesoDeOperacion = 2 Then
            If ValidarInformacionIntroducida() = True Then
                If GrabarRegistro() = 0 Then
                    RaiseEvent CerrarElControl()
                End If
            End If
            Exit Sub
        End If

        If pProcesoDeOperacion = 3 Then
            If ValidarInformacionIntroducida() = True Then
                If RegrabarRegistro() = 0 Then
                    RaiseEvent CerrarElControl()
                End If
            End If
            Exit Sub
        End If

        If pProcesoDeOperacion = 5 Then
            RaiseEvent CerrarElControl()
            Exit Sub
        End If

        ' BorrarRegistro returns 0 only when the delete is confirmed and not reported as failed,
        ' so the panel stays open otherwise.
        If pProcesoDeOperacion = 4 Then
            If BorrarRegistro() = 0 Then
                RaiseEvent CerrarElControl()
            End If
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' Clears and locks the editable fields; unchecking the boxes also resets their captions to No.
    ''' </summary>
    Private Sub ControlesInicioOperacion()

        tbDescripcion.Enabled = False
        tbDescripcion.Text = ""
        tbFechaActualizacion.Text = ""
        chbBold.Enabled = False
        chbBold.Checked = False
        chbUnderline.Enabled = False
        chbUnderline.Checked = False

        btnAceptar.Enabled = True
        btnAceptar.Visible = True

    End Sub
    Private Sub ControlesEnOperacion()

        tbDescripcion.Enabled = False
        chbBold.Enabled = False
        chbUnderline.Enabled = False

        btnAceptar.Enabled = False
        btnAceptar.Visible = False

    End Sub
    ''' <summary>
    ''' Add mode starts with both flags cleared; edit mode keeps the flags loaded from the record.
    ''' </summary>
    Private Sub ControlesAgregaModifica()

        tbDescripcion.Enabled = True
        If pProcesoDeOperacion = 2 Then
            chbBold.Checked = False
            chbBold.Enabled = True
            chbUnderline.Checked = False
            chbUnderline.Enabled = True
        ElseIf pProcesoDeOperacion = 3 Then
            chbBold.Enabled = True
            chbUnderline.Enabled = True
        End If

        btnAceptar.Enabled = True
        btnAceptar.Visible = True

    End Sub
    ''' <summary>
    ''' Fields stay read-only so the record can only be viewed, but Aceptar is shown again to
    ''' confirm the delete or close the panel.
    ''' </summary>
    Private Sub ControlesBorrar()

        ControlesEnOperacion()
        btnAceptar.Enabled = True
        btnAceptar.Visible = True

    End Sub
    ''' <summary>
    ''' Must be called after the properties are set; with mode 0 it only clears and locks the
    ''' fields.
    ''' </summary>
    Public Sub InicializarControl()

        ControlesInicioOperacion()

        If pProcesoDeOperacion <> 0 AndAlso pProcesoDeOperacion = 2 Then
            ControlesAgregaModifica()
            tbIdPoliticaE.Text = pIdPoliticaE
            tbPoliticaDescripcion.Text = ptbPoliticaE
            tbIdPoliticaD.Text = 0
            tbDescripcion.Focus()
            Exit Sub
        End If

        ' Mode is set to 0 so that BotonAceptarClick takes its lookup branch and loads the record
        ' into the fields.
        If pProcesoDeOperacion = 3 Then
            tbIdPoliticaD.Text = pIdPoliticaD
            pProcesoDeOperacion = 0
            BotonAceptarClick()
            ' The mode is restored before ControlesAgregaModifica because that routine checks for
            ' 3 to keep the loaded flags.
            pProcesoDeOperacion = 3
            ControlesAgregaModifica()
            Exit Sub
        End If

        If pProcesoDeOperacion = 4 Then
            tbIdPoliticaD.Text = pIdPoliticaD
            pProcesoDeOperacion = 0
            BotonAceptarClick()
            pProcesoDeOperacion = 4
            ControlesBorrar()
            Exit Sub
        End If

        If pProcesoDeOperacion = 5 Then
            tbIdPoliticaD.Text = pIdPoliticaD
            pProcesoDeOperacion = 0
            BotonAceptarClick()
            pProcesoDeOperacion = 5
            ControlesBorrar()
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Only an empty description fails; "   " has length 3 and passes, and the save routines then
    ''' send Nothing for it.
    ''' </summary>
    Private Function ValidarInformacionIntroducida() As Boolean

        Dim blnRetorno As Boolean = True

        If Len(tbDescripcion.Text) = 0 Then
            MsgBox("Debe especificar una descripcion del grupo de politicas", vbExclamation, "POLITICAS")
            blnRetorno = False
        End If

        Return blnRetorno

    End Function
    Private Function BorrarRegistro() As Integer

        Dim intRetorno As Integer = 0

        Dim titulo As String = "BORRAR POLITICA"

        ' vbDefaultButton2 makes No the default answer, so pressing Enter does not delete.
        If MsgBox("Desea borrar la politica con Id:[" & pIdPoliticaD & "]...?", vbYesNo + vbDefaultButton2, titulo) = vbYes Then

            Dim rsData As OleDb.OleDbDataReader
            Dim intIdPoliticaE As Integer = 0
            Dim intIdPoliticaD As Integer = 0

            intIdPoliticaE = pIdPoliticaE
            intIdPoliticaD = pIdPoliticaD

            rsData = oMantPoliticas.BorrarPoliticaD(pBDD, pSVR, intIdPoliticaE, intIdPoliticaD)
            If rsData.HasRows = True Then
                rsData.Read()
                ' Only a "NOK" result is reported; any other result is taken as success without a
                ' message.
                If rsData("Resultado") = "NOK" Then
                    MsgBox("Ocurrio un error al borrar el registro de politica detalle " & tbIdPoliticaD.Text, vbInformation, "REGISTRO NO BORRADO")
                    intRetorno = 1
                End If
            End If
            rsData.Close()

        Else
            intRetorno = 1
        End If

        Return intRetorno

    End Function
    ''' <summary>
    ''' Sends 0 as the detail id; the number to show comes back in the IdPoliticaD column of the
    ''' returned row.
    ''' </summary>
    Private Function GrabarRegistro() As Integer

        Dim intRetorno As Integer = 0

        Dim intIdPoliticaE As Integer = 0
        Dim intIdPoliticaD As Integer = 0

        Dim strDescripcion As Object = Nothing
        Dim blnBold As Boolean = False
        Dim blnUnderline As Boolean = False
        Dim rsData As OleDb.OleDbDataReader

        intIdPoliticaE = pIdPoliticaE
        intIdPoliticaD = 0
        ' A blank or whitespace-only description is sent as Nothing rather than an empty string.
        If tbDescripcion.Text.Trim.Length > 0 Then strDescripcion = tbDescripcion.Text.Trim
        blnBold = chbBold.Checked
        blnUnderline = chbUnderline.Checked

        rsData = oMantPoliticas.GrabarPoliticaD(pBDD, pSVR, intIdPoliticaE, intIdPoliticaD, strDescripcion, blnBold, blnUnderline)
        If rsData.HasRows = True Then
            rsData.Read()
            ' The new id replaces the 0 placed in the box by InicializarControl, and the message
            ' repeats it.
            tbIdPoliticaD.Text = rsData("IdPoliticaD")
            MsgBox("El registro se grabo con el numero " & tbIdPoliticaD.Text, vbInformation, "REGISTRO GRABADO")
            rsData.Close()
        Else
            intRetorno = 1
            rsData.Close()
        End If

        Return intRetorno

    End Function
    ''' <summary>
    ''' Returns 0 on success and 1 when the server reports a failure, so the panel stays open on
    ''' failure.
    ''' </summary>
    Private Function RegrabarRegistro() As Integer

        Dim intRetorno As Integer = 0

        Dim intIdPoliticaE As Integer = 0
        Dim intIdPoliticaD As Integer = 0

        Dim strDescripcion As Object = Nothing
        Dim blnBold As Boolean = False
        Dim blnUnderline As Boolean = False
        Dim rsData As OleDb.OleDbDataReader

        ' Ids come from the text boxes; non-numeric text leaves 0, and then nothing is sent and 0
        ' is returned.
        If IsNumeric(tbIdPoliticaE.Text) Then intIdPoliticaE = CInt(tbIdPoliticaE.Text)
        If IsNumeric(tbIdPoliticaD.Text) Then intIdPoliticaD = CInt(tbIdPoliticaD.Text)
        If tbDescripcion.Text.Trim.Length > 0 Then strDescripcion = tbDescripcion.Text.Trim
        blnBold = chbBold.Checked
        blnUnderline = chbUnderline.Checked

        If intIdPoliticaE > 0 And intIdPoliticaD > 0 Then

            rsData = oMantPoliticas.RegrabarPoliticaD(pBDD, pSVR, intIdPoliticaE, intIdPoliticaD, strDescripcion, blnBold, blnUnderline)
            If rsData.HasRows = True Then
                rsData.Read()
                ' Any result other than exactly "OK" counts as failure.
                If rsData("Resultado") <> "OK" Then
                    MsgBox("Ha ocurrido un error al regrabar la politica. Notifique a su administrador de sistemas.", , "ERROR")
                    intRetorno = 1
                End If
            End If
            rsData.Close()

        End If

        Return intRetorno

    End Function
    ''' <summary>
    ''' Expects a reader already positioned on a row by Read.
    ''' </summary>
    Private Sub MoverDatosRsAFormulario(ByVal rsData As OleDb.OleDbDataReader)

        tbIdPoliticaE.Text = pIdPoliticaE
        tbPoliticaDescripcion.Text = ptbPoliticaE.Trim

        tbIdPoliticaD.Text = rsData("IdPoliticaD")

        tbDescripcion.Text = IIf(Len(rsData("Descripcion").ToString.Trim) = 0, "", rsData("Descripcion").ToString.Trim)
        chbBold.CheckState = IIf(CBool(rsData("Bold")) = True, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)
        chbUnderline.CheckState = IIf(CBool(rsData("Underline")) = True, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)

        ' An empty date shows as a blank box; otherwise it is shown as year-month-day, for example
        ' 2020-01-31.
        tbFechaActualizacion.Text = IIf(Len(rsData("FechaActualizacion").ToString.Trim) = 0, "", Format(rsData("FechaActualizacion"), "yyyy-MM-dd"))

    End Sub

End Class
