Imports System.Data.OleDb
Imports clsAVI7N.clsMantPoliticas
Imports clsProcGenerales.clsProcGenerales
''' <summary>
''' Panel that works in one of several modes held in pProcesoDeOperacion. The host sets Servidor,
''' BaseDeDatos, IdPoliticaE and ProcesoDeOperacion first, then calls InicializarControl, which lays
''' out the controls and, for existing records, loads the row. The Aceptar button then runs the
''' action for the current mode, and CerrarElControl tells the host to close the panel.
''' </summary>
Public Class ucPolitica
    Private Cargando As Boolean = True

    'EVENTOS DEL CONTROL
    Public Event CerrarElControl()

    ''' <summary>
    ''' Every clsMantPoliticas call takes the database name (pBDD) first and the server (pSVR)
    ''' second.
    ''' </summary>
    Private pSVR As String
    Private pBDD As String
    Private pUsuario As String = ""
    ''' <summary>
    ''' Key of the policy to load, change or delete. The lookup in btnAceptarClick queries by this
    ''' field, not by the text in tbIdPoliticaE.
    ''' </summary>
    Private pIdPoliticaE As Integer = 0
    ''' <summary>
    ''' Compared against the constants below. The value 5 is also handled, although no constant
    ''' names it.
    ''' </summary>
    Private pProcesoDeOperacion As Integer = 0

    ''' <summary>
    ''' A mode of 1 (BuscandoRegistro) matches no branch in btnAceptarClick or InicializarControl,
    ''' so Aceptar does nothing in that mode.
    ''' </summary>
    Const EnEspera As Integer = 0
    Const BuscandoRegistro As Integer = 1
    Const AgregandoRegistro As Integer = 2
    Const ModificandoRegistro As Integer = 3
    Const BorrandoRegistro As Integer = 4

    Private oProcGenerales As New clsProcGenerales.clsProcGenerales
    Private oMantPoliticas As New clsALVIVIO.clsMantPoliticas

    'PROPIEDAD WRITE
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

    Public WriteOnly Property Usuario() As String
        Set(ByVal Value As String)
            pUsuario = Value
        End Set
    End Property

    Public WriteOnly Property IdPoliticaE() As Integer
        Set(ByVal Value As Integer)
            pIdPoliticaE = Value
        End Set
    End Property

    ''' <summary>
    ''' Must be set before InicializarControl, which branches on it and temporarily overwrites it.
    ''' </summary>
    Public WriteOnly Property ProcesoDeOperacion() As Integer
        Set(ByVal Value As Integer)
            pProcesoDeOperacion = Value
        End Set
    End Property


    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        btnAceptarClick()
    End Sub

    Private Sub tbCamposAlfanumericos_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles tbDescripcion.GotFocus
        'PINTA EL FONDO DEL OBJETO DE AMARILLO
        oProcGenerales.PintaFondoDelObjeto(sender, Color.Yellow, False)
    End Sub

    Private Sub tbCamposAlfanumericos_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles tbDescripcion.LostFocus
        'PINTA EL FONDO DEL OBJETO DE BLANCO
        oProcGenerales.PintaFondoDelObjeto(sender, Color.White, False)
    End Sub

    Private Sub ucPolitica_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' The width is the panel width less 155 fixed pixels, and the button sits 65 pixels in
        ' from the right and bottom edges. At the designed size of 831x113 this gives a
        ' description 676 wide and the button at (766, 48).
        tbDescripcion.Width = Me.Width - (30 + 30 + 30 + 5 + 60)
        btnAceptar.Left = Me.Width - 65
        btnAceptar.Top = Me.Height - 65
    End Sub

    ''' <summary>
    ''' Inserts a new policy and reads back one row with Resultado and the new IdPoliticaE. Every
    ''' path returns 0, so btnAceptarClick raises CerrarElControl after either the success message
    ''' or the error message.
    ''' </summary>
    Private Function GrabarRegistro() As Integer
        Const iExito As Integer = 0
        Dim rsOleDb As OleDbDataReader
        Dim iIdPoliticaE As Integer = 0
        Dim sDescripcion As Object = Nothing

        ' A blank or all-space description is passed as Nothing rather than as an empty string.
        If tbDescripcion.Text.Trim.Length > 0 Then
            sDescripcion = tbDescripcion.Text.Trim
        End If
        rsOleDb = oMantPoliticas.GrabarPoliticaE(pBDD, pSVR, sDescripcion)

        If rsOleDb.HasRows = True Then
            rsOleDb.Read()
            If rsOleDb.Item("Resultado") = "OK" Then
                iIdPoliticaE = rsOleDb.Item("IdPoliticaE")
                ' Shows the assigned key in the read-only id box before the success message.
                tbIdPoliticaE.Text = iIdPoliticaE
                MsgBox("El registro se grabo con el numero " & iIdPoliticaE, vbInformation + vbOKOnly,
                            "REGISTRO GRABADO")
                rsOleDb.Close()
                Return iExito
            Else
                MsgBox("Ha ocurrido un error al grabar la política de devolución. Notifique a su administrador del sistema.",
                         MsgBoxStyle.Critical, "ERROR AL REGISTRAR POLITICA")
                rsOleDb.Close()
                Return iExito
            End If 'If rsOleDb.Item("Resultado") = "OK" Then
        Else
            MsgBox("Ha ocurrido un error al grabar la política de devolución. Notifique a su administrador del sistema.",
                                MsgBoxStyle.Critical, "ERROR AL REGISTRAR POLITICA")
            rsOleDb.Close()
            Return iExito
        End If 'If rsOleDb.HasRows = True Then
    End Function

    ''' <summary>
    ''' Updates the description and Vigente of the policy whose key is in tbIdPoliticaE. If that
    ''' text is not numeric, the Exit Function returns the default 0.
    ''' </summary>
    Private Function RegrabarRegistro() As Integer
        Const iExito As Integer = 0
        Dim rsOleDb As OleDbDataReader
        Dim iIdPoliticaE As Integer = 0
        Dim sDescripcion As Object = Nothing
        Dim bVigente As Boolean

        If Not IsNumeric(tbIdPoliticaE.Text) Then Exit Function
        iIdPoliticaE = tbIdPoliticaE.Text
        sDescripcion = tbDescripcion.Text.Trim
        ' CheckState converts as Unchecked (0) to False, and as Checked (1) or Indeterminate (2)
        ' to True.
        bVigente = CBool(chbVigente.CheckState)

        rsOleDb = oMantPoliticas.RegrabarPoliticaE(pBDD, pSVR, iIdPoliticaE,
                                                                sDescripcion, bVigente)
        If rsOleDb.HasRows = True Then
            rsOleDb.Read()
            ' Only a row whose Resultado is not OK produces a message. An empty result passes
            ' silently, and the caller still closes.
            If rsOleDb.Item("Resultado") <> "OK" Then
                MsgBox("Ha ocurrido un error al regrabar la politica. Notifique a su administrador de sistemas.",
                             vbOKOnly, "ERROR")
                rsOleDb.Close()
                Return 1
            End If 'If rsOleDb.Item("Resultado") <> "OK" Then
        End If 'If rsOleDb.HasRows = True Then
        rsOleDb.Close()

        Return iExito
    End Function

    ''' <summary>
    ''' Rejects only a zero-length description. Len counts spaces, so "   " passes here and is later
    ''' trimmed before saving.
    ''' </summary>
    Private Function ValidarInformacionIntroducida() As Boolean
        Dim bRetVal As Boolean = True

        'VALIDAR EL NOMBRE
        If Len(tbDescripcion.Text) = 0 Then
            MsgBox("Debe especificar una descripcion del grupo de politicas", vbOKOnly + vbExclamation, "POLITICAS")
            bRetVal = False
        End If

        Return bRetVal
    End Function

    ''' <summary>
    ''' Dispatches on pProcesoDeOperacion. The EnEspera branch doubles as the record lookup that
    ''' InicializarControl reuses by setting the mode to 0 for one call.
    ''' </summary>
    Private Sub btnAceptarClick()
        Dim rsOleDb As OleDbDataReader

        If pProcesoDeOperacion = EnEspera Then
            'BUSCAR EL REGISTRO
            If Val(tbIdPoliticaE.Text) <= 0 Then
                MsgBox("Debe digitar un Id de política", vbOKOnly + vbExclamation, "ID POLITICA")
                tbIdPoliticaE.Focus()
            Else
                rsOleDb = oMantPoliticas.ConsultaDatosPoliticas(pBDD, pSVR, pIdPoliticaE)
                If rsOleDb.HasRows = True Then
                    ' MoverDatosRsAFormulario advances the reader itself. ControlesEnOperacion
                    ' then hides Aceptar, so callers that need the button must re-enable it
                    ' afterwards.
                    Call MoverDatosRsAFormulario(rsOleDb)
                    Call ControlesEnOperacion()
                Else
                    MsgBox("El registro no existe.", MsgBoxStyle.Exclamation + vbOKOnly, "REGISTRO NO ENCONTRADO")
                    tbIdPoliticaE.Focus()
                End If
                rsOleDb.Close()
            End If 'If CDbl(tbIdPoliticaE.Text) <= 0 Then
            Exit Sub
        End If 'If pProcesoDeOperacion = EnEspera Then

        If pProcesoDeOperacion = AgregandoRegistro Then
            If Me.ValidarInformacionIntroducida() = False Then Exit Sub
            'REGISTRAR LA POLITICA
            If Me.GrabarRegistro() <> 0 Then Exit Sub
            RaiseEvent CerrarElControl()
            Exit Sub
        End If 'If pProcesoDeOperacion = AgregandoRegistro Then

        If pProcesoDeOperacion = ModificandoRegistro Then
            If Me.ValidarInformacionIntroducida() = False Then Exit Sub
            'RE-GRABAR
            If Me.RegrabarRegistro() <> 0 Then Exit Sub
            RaiseEvent CerrarElControl()
            Exit Sub
        End If 'If pProcesoDeOperacion = ModificandoRegistro Then

        ' Mode 5 only shows the loaded record, and Aceptar just closes the panel.
        If pProcesoDeOperacion = 5 Then RaiseEvent CerrarElControl() : Exit Sub
        If pProcesoDeOperacion = BorrandoRegistro Then Me.btnBorrarClick() : Exit Sub
    End Sub

    Private Sub btnBorrarClick()
        Dim rsOleDb As OleDbDataReader = Nothing

        ' vbDefaultButton2 makes No the default, so pressing Enter does not delete.
        If MsgBox("El registro será eliminado de la base de datos, con todo y sus registros detalle." &
                                   vbCrLf & vbCrLf & "Esto podría llevarse algo de tiempo" & vbCrLf &
                                   "desea continuar con la operación...?", MsgBoxStyle.Question + vbDefaultButton2 + vbYesNo,
                                    "BORRAR REGISTRO") = vbYes Then
            rsOleDb = oMantPoliticas.BorrarPoliticaE(pBDD, pSVR, pIdPoliticaE)
            ' If nothing comes back, no message is shown and the panel stays open. On failure, the
            ' MsgError text from the result is appended to the message.
            If rsOleDb.HasRows = True Then
                rsOleDb.Read()
                If rsOleDb.Item("Resultado") = "OK" Then
                    MsgBox("El registro ha sido borrado", MsgBoxStyle.OkOnly + vbInformation, "REGISTRO BORRADO")
                    RaiseEvent CerrarElControl()
                Else
                    MsgBox("Ha ocurrido un error al borrar el registro. Notifique al administrador del sistema. " &
                                rsOleDb.Item("MsgError").ToString.Trim, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "BORRAR REGISTRO")
                End If 'If rsOleDb.Item("Resultado") = "OK" Then
            End If 'If rsOleDb.HasRows = True Then
            rsOleDb.Close()
        End If 'If MsgBox...
    End Sub

    ''' <summary>
    ''' Blank, locked layout that every mode starts from. Aceptar stays usable so the EnEspera
    ''' lookup can be triggered.
    ''' </summary>
    Private Sub ControlesInicioOperacion()
        tbDescripcion.Enabled = False
        tbDescripcion.Text = ""
        tbCreacion.Text = ""

        chbVigente.Enabled = False
        chbVigente.Checked = False
        btnAceptar.Enabled = True
        btnAceptar.Visible = True
    End Sub

    ''' <summary>
    ''' Read-only view after a lookup, with Aceptar hidden.
    ''' </summary>
    Private Sub ControlesEnOperacion()
        tbDescripcion.Enabled = False

        chbVigente.Enabled = False
        btnAceptar.Enabled = False
        btnAceptar.Visible = False
    End Sub

    ''' <summary>
    ''' A new policy is always saved as current: Vigente is forced on and locked. Only modification
    ''' lets the user change it.
    ''' </summary>
    Private Sub ControlesAgregaModifica()
        'HABILITAR
        tbDescripcion.Enabled = True

        If pProcesoDeOperacion = AgregandoRegistro Then
            chbVigente.Checked = True
            chbVigente.Enabled = False
        ElseIf pProcesoDeOperacion = ModificandoRegistro Then
            chbVigente.Enabled = True
        End If

        btnAceptar.Enabled = True
        btnAceptar.Visible = True
    End Sub

    ''' <summary>
    ''' Same read-only view as after a lookup, but Aceptar is shown again so the user can confirm a
    ''' delete or close.
    ''' </summary>
    Private Sub ControlesBorrar()
        Call ControlesEnOperacion()
        btnAceptar.Enabled = True
        btnAceptar.Visible = True
    End Sub

    ''' <summary>
    ''' Resets the controls, then prepares the mode. For modes 3, 4 and 5 it loads the record
    ''' through the EnEspera branch of btnAceptarClick, applies that mode's layout and restores the
    ''' mode, so the next Aceptar click performs the real action.
    ''' </summary>
    Public Sub InicializarControl()
        'CONTROLES EN FORMATO INICIAL
        Call ControlesInicioOperacion()

        If pProcesoDeOperacion = EnEspera Then Exit Sub

        If pProcesoDeOperacion = AgregandoRegistro Then
            Call ControlesAgregaModifica()
            ' EnEspera is 0, so the id box shows "0" until GrabarRegistro writes the new key.
            tbIdPoliticaE.Text = EnEspera
            tbDescripcion.Select()
            tbDescripcion.Focus()
            Exit Sub
        End If 'If pProcesoDeOperacion = AgregandoRegistro Then

        If pProcesoDeOperacion = ModificandoRegistro Then
            tbIdPoliticaE.Text = pIdPoliticaE
            ' Switching to 0 makes btnAceptarClick do the lookup. The layout is applied after the
            ' lookup because the lookup hides Aceptar.
            pProcesoDeOperacion = 0
            Call btnAceptarClick()
            Call ControlesAgregaModifica()
            ' Restores the mode so Aceptar now saves instead of looking up again.
            pProcesoDeOperacion = ModificandoRegistro
            Exit Sub
        End If 'If pProcesoDeOperacion = ModificandoRegistro Then

        If pProcesoDeOperacion = BorrandoRegistro Then
            tbIdPoliticaE.Text = pIdPoliticaE
            pProcesoDeOperacion = 0
            Call btnAceptarClick()
            Call Me.ControlesBorrar()
            ' Restoring the mode makes the next Aceptar click go to btnBorrarClick.
            pProcesoDeOperacion = BorrandoRegistro
            Exit Sub
        End If 'If pProcesoDeOperacion = BorrandoRegistro Then

        If pProcesoDeOperacion = 5 Then
            tbIdPoliticaE.Text = pIdPoliticaE
            pProcesoDeOperacion = 0
            Call btnAceptarClick()
            Call Me.ControlesBorrar()
            pProcesoDeOperacion = 5
        End If 'If pProcesoDeOperacion = 5 Then
    End Sub

    ''' <summary>
    ''' Calls Read itself, so the caller must pass a reader that has not been advanced yet. Blank
    ''' descriptions become empty text, and a null or blank FechaActualizacion leaves the creation
    ''' box empty.
    ''' </summary>
    Private Sub MoverDatosRsAFormulario(ByVal rsData As OleDbDataReader)
        rsData.Read()
        tbDescripcion.Text = IIf(Len(rsData.Item("Descripcion").ToString.Trim) = 0, "",
                                            rsData.Item("Descripcion").ToString.Trim)

        If IsDBNull(rsData.Item("FechaActualizacion")) Then
            tbCreacion.Text = ""
        Else
            tbCreacion.Text = IIf(Len(rsData.Item("FechaActualizacion").ToString.Trim) = 0, "",
                                            Format(rsData.Item("FechaActualizacion"), "yyyy-MM-dd"))
        End If

        ' A true Vigente value checks the box, and anything false unchecks it.
        chbVigente.CheckState = IIf(rsData.Item("Vigente"), CheckState.Checked, CheckState.Unchecked)
    End Sub
End Class
