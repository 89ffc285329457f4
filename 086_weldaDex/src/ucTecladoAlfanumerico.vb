''' <summary>
''' On-screen keyboard whose buttons write into whatever TextBox is held in CampoDestino. Character
''' keys all go through Agregar, Backspace edits the text directly, and Enter and Tab forward real
''' keystrokes with SendKeys. Letter case comes from CapsLockActivo Xor ShiftActivo, and
''' ActualizarTeclas repaints the letter labels whenever either flag changes, so the labels match
''' what the next press will insert.
''' </summary>
Public Class ucTecladoAlfanumerico

    '=========================================================================
    '      Identifica para adaptar comportamiento de la aplicación
    Private _CampoDestino As TextBox
    Private _tecladoSELLERIA As Boolean = False

    '=========================================================================
    '      Estado de mayusculas y caracteres especiales
    Private CapsLockActivo As Boolean = False
    ''' <summary>
    ''' One-shot shift: btnShift toggles it, and the next letter press clears it after inserting its
    ''' letter. Digit, symbol, Backspace, Enter and Tab presses leave it set. Combined with
    ''' CapsLockActivo, it gives uppercase only when exactly one of the two is True.
    ''' </summary>
    Private ShiftActivo As Boolean = False

    '*************************************************************************
    'PROPIEDAD Campo de texto destino donde se ingresa el caracter

    Property CampoDestino() As TextBox
        Get
            Return _CampoDestino
        End Get
        Set(value As TextBox)
            ' Nothing is accepted here, and while it is unset every key press does nothing,
            ' because each handler tests CampoDestino first. Changing it only redirects later
            ' presses; text already typed stays in the previous box.
            _CampoDestino = value
        End Set
    End Property

    '*************************************************************************
    'PROPIEDAD Indicador para adaptar el comportamiento del teclado

    Property TecladoANEP() As Boolean
        Get
            Return _tecladoSELLERIA
        End Get
        Set(value As Boolean)
            _tecladoSELLERIA = value
        End Set
    End Property

    ''' <summary>
    ''' Every digit, letter and symbol key inserts its character through this routine, with c
    ''' holding one character. It does not insert at the caret. With no selection, c is appended to
    ''' the end of Text. With any non-empty selection, only the selected text is replaced by c, so 'AB' with
    ''' everything selected becomes '5' after pressing 5.
    ''' </summary>
    Private Sub Agregar(c As String)
        ' Without a target box the key press is silently dropped.
        If CampoDestino IsNot Nothing Then
            If CampoDestino.SelectedText.Length > 0 Then
                CampoDestino.SelectedText = c
            Else
                ' Appending ignores where the caret is, so characters always land at the end even
                ' if the user tapped into the middle of the text.
                CampoDestino.Text &= c
            End If
            ' Clicking a keyboard button moves focus onto that button, so focus is handed back to
            ' the text box to keep the caret and any physical typing there.
            CampoDestino.Focus()
            ' Assigning Text resets the caret to the start, so it is moved to the end: after 'ab'
            ' gets 'c', SelectionStart becomes 3.
            CampoDestino.SelectionStart = CampoDestino.Text.Length
        End If
    End Sub

    '--- NÚMEROS ---
    Private Sub btn0_Click(sender As Object, e As EventArgs) Handles btn0.Click
        ' Digit keys insert their literal character and ignore both case flags, so a pending shift
        ' stays active for the next letter.
        Agregar("0")
    End Sub

    Private Sub btn1_Click(sender As Object, e As EventArgs) Handles btn1.Click
        Agregar("1")
    End Sub

    Private Sub btn2_Click(sender As Object, e As EventArgs) Handles btn2.Click
        Agregar("2")
    End Sub

    Private Sub btn3_Click(sender As Object, e As EventArgs) Handles btn3.Click
        Agregar("3")
    End Sub

    Private Sub btn4_Click(sender As Object, e As EventArgs) Handles btn4.Click
        Agregar("4")
    End Sub

    Private Sub btn5_Click(sender As Object, e As EventArgs) Handles btn5.Click
        Agregar("5")
    End Sub

    Private Sub btn6_Click(sender As Object, e As EventArgs) Handles btn6.Click
        Agregar("6")
    End Sub

    Private Sub btn7_Click(sender As Object, e As EventArgs) Handles btn7.Click
        Agregar("7")
    End Sub

    Private Sub btn8_Click(sender As Object, e As EventArgs) Handles btn8.Click
        Agregar("8")
    End Sub

    Private Sub btn9_Click(sender As Object, e As EventArgs) Handles btn9.Click
        Agregar("9")
    End Sub

    '--- LETRAS ---
    Private Sub btnA_Click(sender As Object, e As EventArgs) Handles btnA.Click
        ' Xor picks the case. Caps off with shift on, or caps on with shift off, gives 'A'; both
        ' off or both on gives 'a'. The inserted letter comes from these literals, not from the
        ' button's label.
        Dim letra As String = If(CapsLockActivo Xor ShiftActivo, "A", "a")
        Agregar(letra)
        ' Shift lasts for one letter only. After the letter is inserted, shift is switched off,
        ' its highlight is removed and the labels are repainted. With caps on, this turns the
        ' labels from lowercase back to uppercase.
        If ShiftActivo Then
            ShiftActivo = False
            btnShift.BackColor = SystemColors.Control
            ActualizarTeclas()
        End If
    End Sub

    Private Sub btnB_Click(sender As Object, e As EventArgs) Handles btnB.Click
        Dim letra As String = If(CapsLockActivo Xor ShiftActivo, "B", "b")
        Agregar(letra)
        If ShiftActivo Then
            ShiftActivo = False
            btnShift.BackColor = SystemColors.Control
            ActualizarTeclas()
        End If
    End Sub

    Private Sub btnC_Click(sender As Object, e As EventArgs) Handles btnC.Click
        Dim letra As String = If(CapsLockActivo Xor ShiftActivo, "C", "c")
        Agregar(letra)
        If ShiftActivo Then
            ShiftActivo = False
            btnShift.BackColor = SystemColors.Control
            ActualizarTeclas()
        End If
    End Sub

    Private Sub btnD_Click(sender As Object, e As EventArgs) Handles btnD.Click
        Dim letra As String = If(CapsLockActivo Xor ShiftActivo, "D", "d")
        Agregar(letra)
        If ShiftActivo Then
            ShiftActivo = False
            btnShift.BackColor = SystemColors.Control
            ActualizarTeclas()
        End If
    End Sub

    Private Sub btnE_Click(sender As Object, e As EventArgs) Handles btnE.Click
        Dim letra As String = If(CapsLockActivo Xor ShiftActivo, "E", "e")
        Agregar(letra)
        If ShiftActivo Then
            ShiftActivo = False
            btnShift.BackColor = SystemColors.Control
            ActualizarTeclas()
        End If
    End Sub

    Private Sub btnF_Click(sender As Object, e As EventArgs) Handles btnF.Click
        Dim letra As String = If(CapsLockActivo Xor ShiftActivo, "F", "f")
        Agregar(letra)
        If ShiftActivo Then
            ShiftActivo = False
            btnShift.BackColor = SystemColors.Control
            ActualizarTeclas()
        End If
    End Sub

    Private Sub btnG_Click(sender As Object, e As EventArgs) Handles btnG.Click
        Dim letra As String = If(CapsLockActivo Xor ShiftActivo, "G", "g")
        Agregar(letra)
        If ShiftActivo Then
            ShiftActivo = False
            btnShift.BackColor = SystemColors.Control
            ActualizarTeclas()
        End If
    End Sub

    Private Sub btnH_Click(sender As Object, e As EventArgs) Handles btnH.Click
        Dim letra As String = If(CapsLockActivo Xor ShiftActivo, "H", "h")
        Agregar(letra)
        If ShiftActivo Then
            ShiftActivo = False
            btnShift.BackColor = SystemColors.Control
            ActualizarTeclas()
        End If
    End Sub

    Private Sub btnI_Click(sender As Object, e As EventArgs) Handles btnI.Click
        Dim letra As String = If(CapsLockActivo Xor ShiftActivo, "I", "i")
        Agregar(letra)
        If ShiftActivo Then
            ShiftActivo = False
            btnShift.BackColor = SystemColors.Control
            ActualizarTeclas()
        End If
    End Sub

    Private Sub btnJ_Click(sender As Object, e As EventArgs) Handles btnJ.Click
        Dim letra As String = If(CapsLockActivo Xor ShiftActivo, "J", "j")
        Agregar(letra)
        If ShiftActivo Then
            ShiftActivo = False
            btnShift.BackColor = SystemColors.Control
            ActualizarTeclas()
        End If
    End Sub

    Private Sub btnK_Click(sender As Object, e As EventArgs) Handles btnK.Click
        Dim letra As String = If(CapsLockActivo Xor ShiftActivo, "K", "k")
        Agregar(letra)
        If ShiftActivo Then
            ShiftActivo = False
            btnShift.BackColor = SystemColors.Control
            ActualizarTeclas()
        End If
    End Sub

    Private Sub btnL_Click(sender As Object, e As EventArgs) Handles btnL.Click
        Dim letra As String = If(CapsLockActivo Xor ShiftActivo, "L", "l")
        Agregar(letra)
        If ShiftActivo Then
            ShiftActivo = False
            btnShift.BackColor = SystemColors.Control
            ActualizarTeclas()
        End If
    End Sub

    Private Sub btnM_Click(sender As Object, e As EventArgs) Handles btnM.Click
        Dim letra As String = If(CapsLockActivo Xor ShiftActivo, "M", "m")
        Agregar(letra)
        If ShiftActivo Then
            ShiftActivo = False
            btnShift.BackColor = SystemColors.Control
            ActualizarTeclas()
        End If
    End Sub

    Private Sub btnN_Click(sender As Object, e As EventArgs) Handles btnN.Click
        Dim letra As String = If(CapsLockActivo Xor ShiftActivo, "N", "n")
        Agregar(letra)
        If ShiftActivo Then
            ShiftActivo = False
            btnShift.BackColor = SystemColors.Control
            ActualizarTeclas()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the other letters. The Ñ/ñ pair is written as literals, and ToUpper/ToLower
    ''' in ActualizarTeclas also switch this label between the two cases.
    ''' </summary>
    Private Sub btnÑ_Click(sender As Object, e As EventArgs) Handles btnÑ.Click
        Dim letra As String = If(CapsLockActivo Xor ShiftActivo, "Ñ", "ñ")
        Agregar(letra)
        If ShiftActivo Then
            ShiftActivo = False
            btnShift.BackColor = SystemColors.Control
            ActualizarTeclas()
        End If
    End Sub

    Private Sub btnO_Click(sender As Object, e As EventArgs) Handles btnO.Click
        Dim letra As String = If(CapsLockActivo Xor ShiftActivo, "O", "o")
        Agregar(letra)
        If ShiftActivo Then
            ShiftActivo = False
            btnShift.BackColor = SystemColors.Control
            ActualizarTeclas()
        End If
    End Sub

    Private Sub btnP_Click(sender As Object, e As EventArgs) Handles btnP.Click
        Dim letra As String = If(CapsLockActivo Xor ShiftActivo, "P", "p")
        Agregar(letra)
        If ShiftActivo Then
            ShiftActivo = False
            btnShift.BackColor = SystemColors.Control
            ActualizarTeclas()
        End If
    End Sub

    Private Sub btnQ_Click(sender As Object, e As EventArgs) Handles btnQ.Click
        Dim letra As String = If(CapsLockActivo Xor ShiftActivo, "Q", "q")
        Agregar(letra)
        If ShiftActivo Then
            ShiftActivo = False
            btnShift.BackColor = SystemColors.Control
            ActualizarTeclas()
        End If
    End Sub

    Private Sub btnR_Click(sender As Object, e As EventArgs) Handles btnR.Click
        Dim letra As String = If(CapsLockActivo Xor ShiftActivo, "R", "r")
        Agregar(letra)
        If ShiftActivo Then
            ShiftActivo = False
            btnShift.BackColor = SystemColors.Control
            ActualizarTeclas()
        End If
    End Sub

    Private Sub btnS_Click(sender As Object, e As EventArgs) Handles btnS.Click
        Dim letra As String = If(CapsLockActivo Xor ShiftActivo, "S", "s")
        Agregar(letra)
        If ShiftActivo Then
            ShiftActivo = False
            btnShift.BackColor = SystemColors.Control
            ActualizarTeclas()
        End If
    End Sub

    Private Sub btnT_Click(sender As Object, e As EventArgs) Handles btnT.Click
        Dim letra As String = If(CapsLockActivo Xor ShiftActivo, "T", "t")
        Agregar(letra)
        If ShiftActivo Then
            ShiftActivo = False
            btnShift.BackColor = SystemColors.Control
            ActualizarTeclas()
        End If
    End Sub

    Private Sub btnU_Click(sender As Object, e As EventArgs) Handles btnU.Click
        Dim letra As String = If(CapsLockActivo Xor ShiftActivo, "U", "u")
        Agregar(letra)
        If ShiftActivo Then
            ShiftActivo = False
            btnShift.BackColor = SystemColors.Control
            ActualizarTeclas()
        End If
    End Sub

    Private Sub btnV_Click(sender As Object, e As EventArgs) Handles btnV.Click
        Dim letra As String = If(CapsLockActivo Xor ShiftActivo, "V", "v")
        Agregar(letra)
        If ShiftActivo Then
            ShiftActivo = False
            btnShift.BackColor = SystemColors.Control
            ActualizarTeclas()
        End If
    End Sub

    Private Sub btnW_Click(sender As Object, e As EventArgs) Handles btnW.Click
        Dim letra As String = If(CapsLockActivo Xor ShiftActivo, "W", "w")
        Agregar(letra)
        If ShiftActivo Then
            ShiftActivo = False
            btnShift.BackColor = SystemColors.Control
            ActualizarTeclas()
        End If
    End Sub

    Private Sub btnX_Click(sender As Object, e As EventArgs) Handles btnX.Click
        Dim letra As String = If(CapsLockActivo Xor ShiftActivo, "X", "x")
        Agregar(letra)
        If ShiftActivo Then
            ShiftActivo = False
            btnShift.BackColor = SystemColors.Control
            ActualizarTeclas()
        End If
    End Sub

    Private Sub btnY_Click(sender As Object, e As EventArgs) Handles btnY.Click
        Dim letra As String = If(CapsLockActivo Xor ShiftActivo, "Y", "y")
        Agregar(letra)
        If ShiftActivo Then
            ShiftActivo = False
            btnShift.BackColor = SystemColors.Control
            ActualizarTeclas()
        End If
    End Sub

    Private Sub btnZ_Click(sender As Object, e As EventArgs) Handles btnZ.Click
        Dim letra As String = If(CapsLockActivo Xor ShiftActivo, "Z", "z")
        Agregar(letra)
        If ShiftActivo Then
            ShiftActivo = False
            btnShift.BackColor = SystemColors.Control
            ActualizarTeclas()
        End If
    End Sub

    ''' <summary>
    ''' Symbol keys insert a fixed character. Caps and shift have no effect on them, and a pending
    ''' shift remains set.
    ''' </summary>
    Private Sub btnDiagonal_Click(sender As Object, e As EventArgs) Handles btnDiagonal.Click
        Agregar("/")
    End Sub

    Private Sub btnAsterisco_Click(sender As Object, e As EventArgs) Handles btnAsterisco.Click
        Agregar("*")
    End Sub

    Private Sub btnGuion_Click(sender As Object, e As EventArgs) Handles btnGuion.Click
        Agregar("-")
    End Sub

    Private Sub btnSuma_Click(sender As Object, e As EventArgs) Handles btnSuma.Click
        Agregar("+")
    End Sub

    Private Sub btnPunto_Click(sender As Object, e As EventArgs) Handles btnPunto.Click
        Agregar(".")
    End Sub

    Private Sub btnDosPuntos_Click(sender As Object, e As EventArgs) Handles btnDosPuntos.Click
        Agregar(":")
    End Sub

    ''' <summary>
    ''' Despite its name, this handler is wired to btnComa and inserts a comma.
    ''' </summary>
    Private Sub btnDosComa_Click(sender As Object, e As EventArgs) Handles btnComa.Click
        Agregar(",")
    End Sub

    Private Sub btnPuntoYComa_Click(sender As Object, e As EventArgs) Handles btnPuntoYComa.Click
        Agregar(";")
    End Sub

    Private Sub btnMoneda_Click(sender As Object, e As EventArgs) Handles btnMoneda.Click
        Agregar("$")
    End Sub

    Private Sub btnPorcentaje_Click(sender As Object, e As EventArgs) Handles btnPorcentaje.Click
        Agregar("%")
    End Sub

    Private Sub btnGato_Click(sender As Object, e As EventArgs) Handles btnGato.Click
        Agregar("#")
    End Sub

    Private Sub btnAmpersand_Click(sender As Object, e As EventArgs) Handles btnAmpersand.Click
        ' The button label is '&&' because a single ampersand in Button text marks a mnemonic. The
        ' text box still receives just one '&'.
        Agregar("&")
    End Sub

    Private Sub btnGuionBajo_Click(sender As Object, e As EventArgs) Handles btnGuionBajo.Click
        Agregar("_")
    End Sub

    Private Sub btnMenorQue_Click(sender As Object, e As EventArgs) Handles btnMenorQue.Click
        Agregar("<")
    End Sub

    Private Sub btnMayorQue_Click(sender As Object, e As EventArgs) Handles btnMayorQue.Click
        Agregar(">")
    End Sub

    Private Sub btnArroba_Click(sender As Object, e As EventArgs) Handles btnArroba.Click
        Agregar("@")
    End Sub

    '--- RETROCESO ---
    Private Sub btnRetroceso_Click(sender As Object, e As EventArgs) Handles btnRetroceso.Click
        ' Always removes the last character of Text, regardless of caret or selection. An empty
        ' box, or no target, makes the key do nothing, which also keeps Substring from receiving a
        ' length of -1.
        If CampoDestino IsNot Nothing AndAlso CampoDestino.Text.Length > 0 Then
            CampoDestino.Text = CampoDestino.Text.Substring(0, CampoDestino.Text.Length - 1)
            ' Replacing Text moves the caret to the start, so it is put back at the end. Unlike
            ' Agregar, this does not return focus to the box.
            CampoDestino.SelectionStart = CampoDestino.Text.Length
        End If
    End Sub

    Private Sub btnEnter_Click(sender As Object, e As EventArgs) Handles btnEnter.Click
        If CampoDestino IsNot Nothing Then
            'Colocar el foco dentro del campo y enviar el Enter
            CampoDestino.Focus()
            ' Focus has to be given to the box first, because SendKeys.Send delivers the keystroke
            ' to whichever control has focus, and after the click that is the Enter button. What
            ' Enter then does depends on the text box and its form.
            SendKeys.Send("{ENTER}")
        End If
    End Sub

    Private Sub btnTab_Click(sender As Object, e As EventArgs) Handles btnTab.Click
        If CampoDestino IsNot Nothing Then
            'Colocar el foco dentro del campo y enviar el Tab
            CampoDestino.Focus()
            ' The Tab keystroke reaches the focused text box, so the form's own tab order decides
            ' where focus moves next; the keyboard plays no part in choosing the destination.
            SendKeys.Send("{TAB}")
        End If
    End Sub
    '*************************************************************************
    '    Eventos para Mayusculas y Mayusculas temporal
    Private Sub btnCapsLock_Click(sender As Object, e As EventArgs) Handles btnCapsLock.Click
        ' Caps lock stays on until pressed again, and the light blue back colour shows that it is
        ' on.
        CapsLockActivo = Not CapsLockActivo
        btnCapsLock.BackColor = If(CapsLockActivo, Color.LightBlue, SystemColors.Control)
        ' Repainting right away keeps the labels in step with what the next letter press will
        ' insert.
        ActualizarTeclas()
    End Sub

    Private Sub btnShift_Click(sender As Object, e As EventArgs) Handles btnShift.Click
        ' Pressing shift twice cancels it without typing anything; otherwise the next letter key
        ' clears it.
        ShiftActivo = Not ShiftActivo
        btnShift.BackColor = If(ShiftActivo, Color.LightBlue, SystemColors.Control)
        ActualizarTeclas()
    End Sub

    '====================================================================================================
    '        CARGA DEL TECLADO
    Private Sub ucTecladoAlfanumerico_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Mostrar las letras segun el estado de mayusculas
        ActualizarTeclas()

    End Sub


    '===================================================================================================================
    '********************************************************************************************************************
    '           FUNCIONALIDAD DEL TECLADO

    'Cuando Clickean fuera del teclado, se oculta
    Private Sub ucTecladoAlfanumerico_LostFocus(sender As Object, e As EventArgs) Handles MyBase.LostFocus
        ' LostFocus can fire when focus only moves between the control and one of its own buttons.
        ' In that case ContainsFocus is still True, so the keyboard hides only once focus has gone
        ' to a control outside it. Nothing in this class sets Visible back to True.
        If Not Me.ContainsFocus Then
            Me.Visible = False
        End If
    End Sub


    '====================================================================================================
    '        ACTUALIZACION DE LAS TECLAS
    Private Sub ActualizarTeclas()
        ' ACTIVAR EL VERDADERO O FALSO CUANDO SON DOS PARÁMETROS DIFERENTES
        ' ES DECIR, USANDO UN OR EXCLUSIVO
        Dim mayusculas As Boolean = CapsLockActivo Xor ShiftActivo
        ' Also runs on Load. With both flags False at that point, the designer's uppercase labels
        ' become lowercase. Only direct children of the control are visited, and only buttons
        ' tagged 'Letra', so digits, symbols and the Tab, caps and shift keys keep their labels.
        For Each ctl As Control In Me.Controls
            If TypeOf ctl Is Button AndAlso ctl.Tag = "Letra" Then
                ' Converting to uppercase first lets the same code work whatever case the label
                ' currently shows: 'q' becomes 'Q', then either stays 'Q' or turns back to 'q'.
                Dim letra = ctl.Text.ToUpper()
                ctl.Text = If(mayusculas, letra, letra.ToLower())
            End If
        Next
    End Sub

End Class
