' Looks up, creates, updates, shows and deletes "leyendas": multi-line texts for desktop
' ("Escritorio") or portable ("Portatil") ticket printers. Each one has a description, a printer
' type, a paper width, and grid lines with bold and double-size flags. The host sets the
' connection, user, record number and mode properties and then calls InicializarControl. For
' modify, consult and delete, InicializarControl loads the record through btnAceptarClick while
' the mode is briefly set to EnEspera. Lines are typed in tbLinea and then either appended to
' dgvDescripciones or written over the row being edited, which pModificaLinea decides. Accept
' validates the entry and writes the header and each line through clsMantLeyendas, reading a
' "Resultado" column from every reader it gets back, and raises CerrarElControl when the save,
' delete or consult is done.
Imports clsAVI7N
Public Class ucLeyendas
    '============================================================================================================================
    '============================================================================================================================
    Public Event CerrarElControl()
    ''' <summary>
    ''' Connection values are only stored here. Every clsMantLeyendas call passes them as
    ''' (pBaseDeDatos, pServidor), so both must be set before InicializarControl or any Accept.
    ''' </summary>
    Public WriteOnly Property Servidor() As String
        Set(ByVal Value As String)
            pServidor = Value
        End Set
    End Property
    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal Value As String)
            pBaseDeDatos = Value
        End Set
    End Property
    ''' <summary>
    ''' Sent as the user on every save and update. It stays "" if the host never sets it.
    ''' </summary>
    Public WriteOnly Property NombreDeUsuario() As String
        Set(ByVal Value As String)
            pNombreDeUsuario = Value
        End Set
    End Property
    ''' <summary>
    ''' Record number loaded by InicializarControl in modify, consult and delete modes. It is not
    ''' read in add or wait mode.
    ''' </summary>
    Public WriteOnly Property Registro() As Integer
        Set(ByVal Value As Integer)
            pRegistro = Value
        End Set
    End Property
    ''' <summary>
    ''' Holds one of the mode codes declared below. InicializarControl, btnAceptarClick and the grid
    ''' click handler all branch on it; the grid handler allows line edits and removals only for 2
    ''' (add) and 3 (modify).
    ''' </summary>
    Public WriteOnly Property ProcesoDeOperacion() As Integer
        Set(ByVal Value As Integer)
            pProcesoDeOperacion = Value
        End Set
    End Property
    ''' <summary>
    ''' Setting True sizes the grid columns to fit the content already loaded. Setting False only
    ''' stores the flag.
    ''' </summary>
    Public WriteOnly Property Shown() As Boolean
        Set(ByVal Value As Boolean)
            pShown = Value
            If pShown Then
                dgvDescripciones.AutoResizeColumns
            End If
        End Set
    End Property
    '============================================================================================================================
    '============================================================================================================================
    Private pServidor As String
    Private pBaseDeDatos As String
    Private pNombreDeUsuario As String = ""
    Private pRegistro As Integer = 0
    Private pProcesoDeOperacion As Integer = 0
    Private pShown As Boolean = False

    ''' <summary>
    ''' Mode codes kept in pProcesoDeOperacion; BorrandoRegistro is also set by btnBorrarClick just
    ''' before the delete call.
    ''' </summary>
    Const EnEspera As Integer = 0
    Const BuscandoRegistro As Integer = 1
    Const AgregandoRegistro As Integer = 2
    Const ModificandoRegistro As Integer = 3
    Const BorrandoRegistro As Integer = 4
    Const ConsultandoRegistro As Integer = 7
    ''' <summary>
    ''' Update date sent to the database as four-digit year, month and day joined by hyphens.
    ''' </summary>
    Const MascaraFechaAMD As String = "yyyy-MM-dd"

    ''' <summary>
    ''' True while a grid row is being edited in tbLinea. While it is True the grid is disabled, and
    ''' Enter or the add button replace row pRenglon instead of appending. SustituirLinea or Escape
    ''' clears it.
    ''' </summary>
    Dim pModificaLinea As Boolean = False

    ''' <summary>
    ''' Grid column indexes. Some code reads columns by the literals 1, 2 and 3, so these values
    ''' must stay in step with those reads. gr_Columnas is used as a VB array upper bound, so Dim
    ''' x(gr_Columnas) makes gr_Columnas + 1 entries, all Nothing.
    ''' </summary>
    Const gr_Numero As Integer = 0
    Const gr_Descripcion As Integer = 1
    Const gr_Bold As Integer = 2
    Const gr_DoubleSize As Integer = 3
    Const gr_Modificar As Integer = 4
    Const gr_Borrar As Integer = 5
    Const gr_Columnas As Integer = 6

    ''' <summary>
    ''' Characters per line by paper width: the "A" values apply to Portatil and the "B" values to
    ''' Escritorio. For example, Escritorio on 80 mm paper allows 75 characters, while Portatil on
    ''' 80 mm allows 53.
    ''' </summary>
    Const cpl_Ticket48A As Integer = 32
    Const cpl_Ticket48B As Integer = 45
    Const cpl_Ticket58A As Integer = 38
    Const cpl_Ticket58B As Integer = 54
    Const cpl_Ticket80A As Integer = 53
    Const cpl_Ticket80B As Integer = 75
    ''' <summary>
    ''' Paper width codes stored with the record. They map to cmbAnchoDelPapel indexes 0, 1 and 2
    ''' when saving and loading.
    ''' </summary>
    Const adp_48 As Integer = 48
    Const adp_58 As Integer = 58
    Const adp_80 As Integer = 80

    ''' <summary>
    ''' Last grid cell entered, kept up to date by CellEnter and RowEnter. pRenglon is the row that
    ''' the edit click and SustituirLinea work on.
    ''' </summary>
    Dim pRenglon As Integer = 0
    Dim pColumna As Integer = 0
    Dim pADPSeleccionado As Integer = 0

    Dim oMantLeyendas As New clsAVI7N.clsMantLeyendas()
    Dim oProcGrales As New clsProcGenerales.clsProcGenerales()
    ''' <summary>
    ''' Reader for the lookup in btnAceptarClick. It is opened by ConsultaDatosLeyendas and closed
    ''' in the same method whether or not rows came back.
    ''' </summary>
    Dim rsMembretes As OleDb.OleDbDataReader = Nothing
    '============================================================================================================================
    '============================================================================================================================
    Private Sub dgvDescripciones_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDescripciones.CellClick
        ' Header and row-header clicks report index -1 and are ignored.
        If (e.RowIndex >= 0 And e.ColumnIndex >= 0) Then
            If dgvDescripciones.Columns(e.ColumnIndex).Name = "dgvBorrar" Then
                ' Only add and modify modes let lines be removed. In consult and delete modes the
                ' click does nothing.
                If (pProcesoDeOperacion = 2 Or pProcesoDeOperacion = 3) Then
                    If MsgBox("Desea eliminar el registro seleccionado.?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "BORRAR LINEA") = MsgBoxResult.Yes Then
                        ' Removes the row from the grid only. The database is unchanged until
                        ' Accept writes the lines again.
                        dgvDescripciones.Rows.RemoveAt(e.RowIndex)
                        tbLinea.Focus()
                    End If
                End If
            ElseIf dgvDescripciones.Columns(e.ColumnIndex).Name = "dgvModificar" Then
                If (pProcesoDeOperacion = 2 Or pProcesoDeOperacion = 3) Then
                    ' Copies the row's text into tbLinea, cut to the characters per line for the
                    ' current printer and width. For example, Portatil with width index 1 keeps
                    ' the first 38 characters. If neither combo matches a case, tbLinea is left as
                    ' it was. The row read is pRenglon, not e.RowIndex.
                    Select Case cmbTipoDeImpresora.SelectedItem
                        Case "Escritorio"
                            Select Case cmbAnchoDelPapel.SelectedIndex
                                Case 0
                                    tbLinea.Text = Mid(dgvDescripciones.Item(1, pRenglon).Value.ToString.Trim, 1, cpl_Ticket48B)
                                Case 1
                                    tbLinea.Text = Mid(dgvDescripciones.Item(1, pRenglon).Value.ToString.Trim, 1, cpl_Ticket58B)
                                Case 2
                                    tbLinea.Text = Mid(dgvDescripciones.Item(1, pRenglon).Value.ToString.Trim, 1, cpl_Ticket80B)
                            End Select
                        Case "Portatil"
                            Select Case cmbAnchoDelPapel.SelectedIndex
                                Case 0
                                    tbLinea.Text = Mid(dgvDescripciones.Item(1, pRenglon).Value.ToString.Trim, 1, cpl_Ticket48A)
                                Case 1
                                    tbLinea.Text = Mid(dgvDescripciones.Item(1, pRenglon).Value.ToString.Trim, 1, cpl_Ticket58A)
                                Case 2
                                    tbLinea.Text = Mid(dgvDescripciones.Item(1, pRenglon).Value.ToString.Trim, 1, cpl_Ticket80A)
                            End Select
                    End Select

                    ' The flags may be held as text such as "True" or "False" (rows loaded from
                    ' the database) or as Boolean (rows added here). VB's implicit conversion
                    ' turns either into the check state.
                    chbBold.Checked = dgvDescripciones.Item(2, pRenglon).Value.ToString.Trim
                    chbDoubleSize.Checked = dgvDescripciones.Item(3, pRenglon).Value.ToString.Trim
                    ' Disabling the grid stops pRenglon from moving to another row until
                    ' SustituirLinea or Escape ends the edit.
                    pModificaLinea = True
                    dgvDescripciones.Enabled = False
                    tbLinea.Select
                    tbLinea.Focus
                End If
            End If
        End If
    End Sub
    '============================================================================================================================
    '============================================================================================================================
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        btnAceptarClick()
    End Sub
    '============================================================================================================================
    '============================================================================================================================
    Private Sub btnAgregarLinea_Click(sender As Object, e As EventArgs) Handles btnAgregarLinea.Click
        ' Same choice as Enter in tbLinea: replace the row being edited, or append a new one.
        If pModificaLinea Then
            SustituirLinea()
        Else
            btnAgregarLineaClick()
        End If
    End Sub
    '============================================================================================================================
    '============================================================================================================================
    Private Sub pbVideoTutorial_Click(sender As Object, e As EventArgs) Handles pbVideoTutorial.Click
        ' Hands the help video address to clsVideoTutorial, which shows it.
        Dim lVideoTutorial = New clsVideoTutorial.clsVideoTutorial With {.Video = "https://www.youtube.com/embed/JHdTniGqtTA"}
        lVideoTutorial.VideoTutorial()
    End Sub
    '============================================================================================================================
    '============================================================================================================================
    Private Sub dgvDescripciones_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDescripciones.CellEnter
        ' Tracks the current cell so the edit click and SustituirLinea know which row to use.
        pRenglon = e.RowIndex
        pColumna = e.ColumnIndex
    End Sub
    '============================================================================================================================
    '============================================================================================================================
    Private Sub CamposAlfanumericos_GotFocus(sender As Object, e As EventArgs) Handles tbDescripcion.GotFocus, tbLinea.GotFocus
        ' Highlights the focused text box. The LostFocus handler puts SystemColors.Window back.
        oProcGrales.PintaFondoDelObjeto(sender, Color.Yellow)
    End Sub
    '============================================================================================================================
    '============================================================================================================================
    Private Sub tbNumero_GotFocus(sender As Object, e As EventArgs) Handles tbNumero.GotFocus
        oProcGrales.PintaFondoDelObjeto(sender, Color.Yellow)
    End Sub
    '============================================================================================================================
    '============================================================================================================================
    Private Sub tbNumero_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbNumero.KeyPress
        Dim lTeclaPresionada As Short
        '=========================================================================================
        lTeclaPresionada = Asc(UCase(e.KeyChar))
        '=========================================================================================
        If lTeclaPresionada = 13 Then
            ' Enter in the number box runs the same path as the Accept button, so in wait mode it
            ' looks up the typed number.
            btnAceptarClick()
        Else
            ' SoloNumeros returns 0 for a key it rejects, and setting e.Handled keeps that
            ' character out of the box.
            lTeclaPresionada = oProcGrales.SoloNumeros(lTeclaPresionada, True)
            If lTeclaPresionada = 0 Then
                e.Handled = True
            End If
        End If
    End Sub
    '============================================================================================================================
    '============================================================================================================================
    Private Sub tbLinea_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbLinea.KeyPress
        Dim lTeclaPresionada As Short
        '=========================================================================================
        lTeclaPresionada = Asc(UCase(e.KeyChar))
        '=========================================================================================
        If lTeclaPresionada = 13 Then
            If pModificaLinea Then
                SustituirLinea()
            Else
                btnAgregarLineaClick()
            End If
        Else
            ' 27 is Escape. During an edit it discards the typed text and re-enables the grid
            ' without changing the row. Outside an edit it does nothing here.
            If lTeclaPresionada = 27 Then
                If pModificaLinea Then
                    dgvDescripciones.Enabled = True
                    tbLinea.Text = ""
                    pModificaLinea = False
                End If
            End If
        End If
    End Sub
    '============================================================================================================================
    '============================================================================================================================
    Private Sub CamposAlfanumericos_LostFocus(sender As Object, e As EventArgs) Handles tbDescripcion.LostFocus, tbLinea.LostFocus
        oProcGrales.PintaFondoDelObjeto(sender, SystemColors.Window)
    End Sub
    '============================================================================================================================
    '============================================================================================================================
    Private Sub tbNumero_LostFocus(sender As Object, e As EventArgs) Handles tbNumero.LostFocus
        ' Passes the box to ValidaQueElTextoNoQuedeVacio when focus leaves it.
        oProcGrales.ValidaQueElTextoNoQuedeVacio(sender)
    End Sub
    '============================================================================================================================
    '============================================================================================================================
    Private Sub dgvDescripciones_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDescripciones.RowEnter
        pRenglon = e.RowIndex
        pColumna = e.ColumnIndex
    End Sub
    '============================================================================================================================
    '============================================================================================================================
    Private Sub cmbAnchoDelPapel_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbAnchoDelPapel.SelectedIndexChanged
        ' Sets the line length limit and the CPL display from the printer type currently selected
        ' plus the new width index. For example, Escritorio with index 0 gives pADPSeleccionado 48
        ' and a limit of 45 characters. A printer item other than the two cases leaves all three
        ' unchanged.
        Select Case cmbTipoDeImpresora.SelectedItem
            Case "Escritorio"
                Select Case cmbAnchoDelPapel.SelectedIndex
                    Case 0
                        pADPSeleccionado = adp_48
                        tbLinea.MaxLength = cpl_Ticket48B
                        tbCPL.Text = cpl_Ticket48B
                    Case 1
                        pADPSeleccionado = adp_58
                        tbCPL.Text = cpl_Ticket58B
                        tbLinea.MaxLength = cpl_Ticket58B
                    Case 2
                        pADPSeleccionado = adp_80
                        tbCPL.Text = cpl_Ticket80B
                        tbLinea.MaxLength = cpl_Ticket80B
                End Select
            Case "Portatil"
                Select Case cmbAnchoDelPapel.SelectedIndex
                    Case 0
                        pADPSeleccionado = adp_48
                        tbLinea.MaxLength = cpl_Ticket48A
                        tbCPL.Text = cpl_Ticket48A
                    Case 1
                        pADPSeleccionado = adp_58
                        tbCPL.Text = cpl_Ticket58A
                        tbLinea.MaxLength = cpl_Ticket58A
                    Case 2
                        pADPSeleccionado = adp_80
                        tbCPL.Text = cpl_Ticket80A
                        tbLinea.MaxLength = cpl_Ticket80A
                End Select
        End Select
    End Sub
    '============================================================================================================================
    '============================================================================================================================
    Private Sub tbLinea_TextChanged(sender As Object, e As EventArgs) Handles tbLinea.TextChanged
        ' Shows the trimmed length of the line being typed. For example, "  ABC " shows 3.
        tbDALRIVIK.Text = tbLinea.Text.Trim.Length
    End Sub
    '============================================================================================================================
    '============================================================================================================================
    Private Function BorrarRegistro() As Integer
        Dim lResultado As Integer = 0
        Dim rsData As OleDb.OleDbDataReader = Nothing
        '=====================================================================================================
        rsData = oMantLeyendas.BorrarDatosLeyenda(pBaseDeDatos, pServidor, tbNumero.Text)
        If rsData.HasRows Then
            rsData.Read()
            If rsData.Item("Resultado") = "OK" Then
                lResultado = 0
            Else
                lResultado = 1
            End If
        Else
            lResultado = 1
        End If
        rsData.Close()
        Return lResultado
    End Function
    '============================================================================================================================
    '============================================================================================================================
    Private Function GrabarRegistro() As Boolean
        Dim lSalida As Boolean = True
        Dim lLlaveMaestro As Integer = 0
        Dim lDescripcionLinea As Object = Nothing
        Dim lTipoDeImpresora As String = Nothing
        Dim lAnchoDePapel As Integer = 0
        Dim lNegritas As Boolean = False
        Dim lDobleTamaño As Boolean = False
        Dim rsData As OleDb.OleDbDataReader = Nothing

        ' Printer code: index 0 saves "E" and any other index saves "P". MoverDatosRsAFormulario
        ' maps these back when loading.
        If cmbTipoDeImpresora.SelectedIndex = 0 Then
            lTipoDeImpresora = "E"
        Else
            lTipoDeImpresora = "P"
        End If
        ' Width index 0, 1 or 2 becomes 48, 58 or 80. Any other index leaves 0.
        Select Case cmbAnchoDelPapel.SelectedIndex
            Case 0
                lAnchoDePapel = adp_48
            Case 1
                lAnchoDePapel = adp_58
            Case 2
                lAnchoDePapel = adp_80
        End Select

        ' The description is trimmed, and the date is today's local date in the yyyy-MM-dd format.
        rsData = oMantLeyendas.GrabarLeyenda(pBaseDeDatos, pServidor, Trim(tbDescripcion.Text), lTipoDeImpresora, lAnchoDePapel, pNombreDeUsuario, Format(Now, MascaraFechaAMD))
        If rsData.HasRows Then
            rsData.Read()
            If rsData.Item("Resultado") = "OK" Then
                ' The key must be read before the reader is closed, because rsData is reused for
                ' each line call.
                lLlaveMaestro = rsData.Item("Llave")
                rsData.Close()
                For NReng As Integer = 0 To dgvDescripciones.Rows.Count - 1
                    lDescripcionLinea = dgvDescripciones.Item(1, NReng).Value
                    ' Grid cells may hold Boolean or text such as "True"; either converts
                    ' implicitly to Boolean here.
                    lNegritas = dgvDescripciones.Item(2, NReng).Value
                    lDobleTamaño = dgvDescripciones.Item(3, NReng).Value
                    rsData = oMantLeyendas.ActualizarDatosLeyenda(pBaseDeDatos, pServidor, lLlaveMaestro, 0, lDescripcionLinea.ToString.Trim, lNegritas, lDobleTamaño)
                    If rsData.HasRows Then
                        rsData.Read()
                        ' Only an explicit "NOK" counts as a failure. A line call that returns no
                        ' rows is passed over without a message.
                        If rsData.Item("Resultado") = "NOK" Then
                            MsgBox("Error al registrar la descripcion de la leyenda. Linea numero: " & dgvDescripciones.Item(0, NReng).Value & ". Notifique a su administrador de sistema")
                            lSalida = False
                        End If
                    End If
                    rsData.Close()
                Next
                If lSalida Then
                    MsgBox("El registro se grabo con el numero: " & lLlaveMaestro & " correctamente.", MsgBoxStyle.Information, "REGISTRO GRABADO")
                End If
            Else
                MsgBox("Ha ocurrido un error al grabar la leyenda. Notifique a su administrador del sistema.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR DOCUMENTO")
                lSalida = False
            End If
        Else
            MsgBox("Ha ocurrido un error al grabar el documento. Notifique a su administrador del sistema.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR DOCUMENTO")
            lSalida = False
        End If
        ' Closes the reader left open on the header failure paths. After the line loop, or with an
        ' empty grid, it is already closed.
        If Not rsData.IsClosed Then rsData.Close()
        Return lSalida
    End Function
    '============================================================================================================================
    '============================================================================================================================
    '============================================================================================================================
    '============================================================================================================================
    Private Function RegrabarRegistro() As Boolean
        Dim lSalida As Boolean = True
        Dim lDescripcionLinea As Object = Nothing
        Dim lTipoDeImpresora As String = Nothing
        Dim lAnchoDePapel As Integer = 0
        Dim lNegritas As Boolean = False
        Dim lDobleTamaño As Boolean = False
        Dim rsData As OleDb.OleDbDataReader = Nothing

        ' Same printer and width mapping as GrabarRegistro, so a saved record reloads into the
        ' same combo indexes.
        If cmbTipoDeImpresora.SelectedIndex = 0 Then
            lTipoDeImpresora = "E"
        Else
            lTipoDeImpresora = "P"
        End If
        Select Case cmbAnchoDelPapel.SelectedIndex
            Case 0
                lAnchoDePapel = adp_48
            Case 1
                lAnchoDePapel = adp_58
            Case 2
                lAnchoDePapel = adp_80
        End Select

        rsData = oMantLeyendas.RegrabarLeyenda(pBaseDeDatos, pServidor, tbNumero.Text, tbDescripcion.Text.Trim, lTipoDeImpresora, lAnchoDePapel, pNombreDeUsuario, Format(Now, MascaraFechaAMD))
        If rsData.HasRows Then
            rsData.Read()
            ' On "OK" the header reader is closed at once so rsData can be reused for the line
            ' calls below.
            If rsData.Item("Resultado") = "OK" Then
                rsData.Close()
                For NReng As Integer = 0 To dgvDescripciones.Rows.Count - 1
                    lDescripcionLinea = dgvDescripciones.Item(1, NReng).Value
                    lNegritas = dgvDescripciones.Item(2, NReng).Value
                    lDobleTamaño = dgvDescripciones.Item(3, NReng).Value
                    rsData = oMantLeyendas.ActualizarDatosLeyenda(pBaseDeDatos, pServidor, tbNumero.Text, 0, lDescripcionLinea.ToString.Trim, lNegritas, lDobleTamaño)
                    If rsData.HasRows Then
                        rsData.Read()
                        If rsData.Item("Resultado") = "NOK" Then
                            MsgBox("Error al registrar la descripcion del membrete. Linea numero: " & dgvDescripciones.Item(0, NReng).Value & ". Notifique a su administrador de sistema")
                            lSalida = False
                        End If
                    End If
                    rsData.Close()
                Next
                ' The success message appears only if no line came back "NOK"; the method still
                ' returns False in that case.
                If lSalida Then
                    MsgBox("El membrete [" & tbNumero.Text.Trim & "] se actualizo correctamente.", MsgBoxStyle.Information, "REGISTRO ACTUALIZADO")
                End If
            Else
                MsgBox("Ha ocurrido un error al actualizar el documento. Notifique a su administrador del sistema.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR DOCUMENTO")
                lSalida = False
            End If
        Else
            MsgBox("Ha ocurrido un error al actualizar el documento. Notifique a su administrador del sistema.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR DOCUMENTO")
            lSalida = False
        End If
        If Not rsData.IsClosed Then rsData.Close()
        Return lSalida
    End Function
    '============================================================================================================================
    '============================================================================================================================
    Private Function ValidarInformacionIntroducida() As Boolean
        Dim lSalida As Boolean = True
        '==============================================================
        If Len(tbDescripcion.Text) = 0 Then
            MsgBox("Debe especificar un documento", MsgBoxStyle.Exclamation, "DESCRIPCION DE DOCUMENTO")
            lSalida = False
        End If
        Return lSalida
    End Function

    '============================================================================================================================
    '============================================================================================================================
    Private Sub btnAceptarClick()
        If pProcesoDeOperacion = EnEspera Then
            ' Val reads the leading digits, so "12abc" looks up 12, while "" or "0" gives 0 and
            ' asks for a code.
            If Val(tbNumero.Text) > 0 Then
                rsMembretes = oMantLeyendas.ConsultaDatosLeyendas(pBaseDeDatos, pServidor, tbNumero.Text)
                If rsMembretes.HasRows() Then
                    ' After the load, editing is locked. InicializarControl re-enables the
                    ' controls for the mode it was called with.
                    MoverDatosRsAFormulario(rsMembretes)
                    ControlesEnOperacion()
                Else
                    MsgBox("El registro no existe.", MsgBoxStyle.Exclamation, "REGISTRO NO ENCONTRADO")
                End If
                ' Closed on both branches so the next lookup can open a new reader.
                rsMembretes.Close()
            Else
                MsgBox("Debe digitar un código de documento", MsgBoxStyle.Exclamation, "CÓDIGO DE DOCUMENTO")
                tbNumero.Focus()
            End If
        Else
            If pProcesoDeOperacion = AgregandoRegistro Then
                If ValidarInformacionIntroducida() Then
                    If GrabarRegistro() Then
                        RaiseEvent CerrarElControl()
                    End If
                End If
            Else
                If pProcesoDeOperacion = ModificandoRegistro Then
                    If ValidarInformacionIntroducida() Then
                        If RegrabarRegistro() Then
                            RaiseEvent CerrarElControl()
                        End If
                    End If
                ElseIf pProcesoDeOperacion = ConsultandoRegistro Then
                    RaiseEvent CerrarElControl()
                ElseIf pProcesoDeOperacion = BorrandoRegistro Then
                    btnBorrarClick()
                End If
            End If
        End If
    End Sub
    '=============================================================================================================================
    '=============================================================================================================================
    Private Sub btnAgregarLineaClick()
        ' Adds an empty row and fills it from tbLinea and the check boxes. The number column
        ' differs by mode. For example, with two rows already present, add mode numbers the new
        ' row 3, while other modes number it 2.
        Dim lRegistroVacio(gr_Columnas) As Object
        '======================================================================================================================
        dgvDescripciones.Rows.Add(lRegistroVacio)
        If pProcesoDeOperacion = AgregandoRegistro Then
            dgvDescripciones.Item(0, dgvDescripciones.Rows.Count - 1).Value = dgvDescripciones.Rows.Count
        Else
            dgvDescripciones.Item(0, dgvDescripciones.Rows.Count - 1).Value = dgvDescripciones.Rows.Count - 1
        End If
        dgvDescripciones.Item(gr_Descripcion, dgvDescripciones.Rows.Count - 1).Value = tbLinea.Text.Trim
        dgvDescripciones.Item(gr_Bold, dgvDescripciones.Rows.Count - 1).Value = chbBold.Checked
        dgvDescripciones.Item(gr_DoubleSize, dgvDescripciones.Rows.Count - 1).Value = chbDoubleSize.Checked
        ' Rows loaded by MoverDatosRsAFormulario do not get this value in gr_Borrar; only rows
        ' added here do.
        dgvDescripciones.Item(gr_Borrar, dgvDescripciones.Rows.Count - 1).Value = "..."
        dgvDescripciones.AutoResizeColumns
        tbLinea.Text = ""
        tbLinea.Focus()
    End Sub
    '=============================================================================================================================
    '=============================================================================================================================
    Private Sub btnBorrarClick()
        Dim lResultado As Long = 0
        ' The default button is No, so pressing Enter cancels the delete.
        If CStr(MsgBox("El registro será eliminado de la base de datos" & vbCrLf & vbCrLf & "Esto podría llevarse algo de tiempo" & vbCrLf & "desea continuar con la operación...?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "BORRAR REGISTRO")) = MsgBoxResult.Yes Then
            ' Sets delete mode before calling BorrarRegistro.
            pProcesoDeOperacion = BorrandoRegistro
            lResultado = BorrarRegistro()
            ' This branch resets the controls and returns the control to wait mode. The success
            ' branch closes the control; any other result only shows an error message.
            If lResultado = -2147217900 Then
                MsgBox("El registro tiene relacion con otras tablas." & vbCrLf & "Debe borrar primero los registros relacionados", MsgBoxStyle.Critical, "BORRAR REGISTRO")
                ControlesEnOperacion()  'Despues de borrar hay que regresar los controles a E.E.
                pProcesoDeOperacion = EnEspera
            ElseIf lResultado = 0 Then
                MsgBox("El registro ha sido borrado", MsgBoxStyle.Information, "REGISTRO BORRADO")
                RaiseEvent CerrarElControl()
            Else
                MsgBox("Ha ocurrido un error al borrar el registro. Notifique al administrador del sistema.", MsgBoxStyle.Critical, "BORRAR REGISTRO")
            End If
        End If
    End Sub
    '=============================================================================================================================
    '=============================================================================================================================
    Private Sub ControlesAgregaModifica()
        tbDescripcion.Enabled = True
        tbLinea.Enabled = True
        chbBold.Enabled = True
        chbDoubleSize.Enabled = True
        btnAgregarLinea.Enabled = True
        btnAceptar.Enabled = True
    End Sub
    '=============================================================================================================================
    '=============================================================================================================================
    Private Sub ControlesBorrar()
        tbDescripcion.Enabled = False
        tbLinea.Enabled = False
        chbBold.Enabled = False
        chbDoubleSize.Enabled = False
        btnAgregarLinea.Enabled = False
        btnAceptar.Enabled = True
    End Sub
    '=============================================================================================================================
    '=============================================================================================================================
    Private Sub ControlesEnOperacion()
        tbDescripcion.Enabled = False
        tbLinea.Enabled = False
        chbBold.Enabled = False
        chbDoubleSize.Enabled = False
        btnAgregarLinea.Enabled = False
        btnAceptar.Enabled = False
    End Sub
    '=============================================================================================================================
    '=============================================================================================================================
    Private Sub ControlesInicioOperacion()
        tbNumero.Text = 0
        tbDescripcion.Enabled = False
        tbDescripcion.Text = ""
        cmbTipoDeImpresora.SelectedIndex = 0
        cmbAnchoDelPapel.SelectedIndex = 0
        dgvDescripciones.Rows.Clear()
        tbLinea.Enabled = False
        tbLinea.Text = ""
        chbBold.Enabled = False
        chbBold.Checked = False
        chbDoubleSize.Enabled = False
        chbDoubleSize.Checked = False
        btnAgregarLinea.Enabled = False
        btnAceptar.Enabled = True
        lblUsuario.Text = ""
        lblFecha.Text = ""
    End Sub
    '=============================================================================================================================
    '=============================================================================================================================
    Public Sub InicializarControl()
        ControlesInicioOperacion()
        If pProcesoDeOperacion = EnEspera Then
            Exit Sub
        ElseIf pProcesoDeOperacion = AgregandoRegistro Then
            ControlesAgregaModifica()
            tbNumero.Text = 0
            tbDescripcion.Focus()
        ElseIf pProcesoDeOperacion = ModificandoRegistro Then
            tbNumero.Text = pRegistro
            ' Switching to EnEspera makes btnAceptarClick take the lookup branch. The real mode is
            ' restored afterward so the next Accept saves. ControlesAgregaModifica must run after
            ' the lookup, because the lookup disables every control.
            pProcesoDeOperacion = EnEspera
            btnAceptarClick()
            ControlesAgregaModifica()
            pProcesoDeOperacion = ModificandoRegistro
        ElseIf pProcesoDeOperacion = ConsultandoRegistro Then
            tbNumero.Text = pRegistro
            pProcesoDeOperacion = EnEspera
            btnAceptarClick()
            ' Consult and delete both load the record and then keep only Accept enabled.
            ControlesBorrar()
            pProcesoDeOperacion = ConsultandoRegistro
        ElseIf pProcesoDeOperacion = BorrandoRegistro Then
            tbNumero.Text = pRegistro
            pProcesoDeOperacion = EnEspera
            btnAceptarClick()
            ControlesBorrar()
            pProcesoDeOperacion = BorrandoRegistro
        End If
    End Sub
    '=============================================================================================================================
    '=============================================================================================================================
    Private Sub MoverDatosRsAFormulario(ByVal rsData As OleDb.OleDbDataReader)
        Dim lPrimera As Boolean = True
        Dim lRegistroVacio(gr_Columnas) As Object
        '====================================================================================================================
        dgvDescripciones.Rows.Clear()
        If rsData.HasRows() Then
            While rsData.Read()
                If lPrimera Then
                    tbDescripcion.Text = Trim(rsData.Item("Descripcion"))
                    If rsData.Item("TipoDeImpresora") = "E" Then
                        cmbTipoDeImpresora.SelectedIndex = 0
                    ElseIf rsData.Item("TipoDeImpresora") = "P" Then
                        cmbTipoDeImpresora.SelectedIndex = 1
                    End If
                    ' A width other than 48, 58 or 80 leaves the combo on its current index.
                    If rsData.Item("AnchoDePapel") = adp_48 Then
                        cmbAnchoDelPapel.SelectedIndex = 0
                    ElseIf rsData.Item("AnchoDePapel") = adp_58 Then
                        cmbAnchoDelPapel.SelectedIndex = 1
                    ElseIf rsData.Item("AnchoDePapel") = adp_80 Then
                        cmbAnchoDelPapel.SelectedIndex = 2
                    End If
                    If IsDBNull(rsData.Item("Usuario")) = False Then
                        lblUsuario.Text = rsData.Item("Usuario")
                    Else
                        lblUsuario.Text = ""
                    End If
                    If IsDBNull(rsData.Item("Fecha de actualizacion")) = False Then
                        ' Shows the update date as day/month/year.
                        lblFecha.Text = Format(CType(rsData.Item("Fecha de actualizacion"), Date), "dd/MM/yyyy")
                    Else
                        lblFecha.Text = ""
                    End If
                    lPrimera = False
                End If
                If IsDBNull(rsData.Item("Renglon")) = False Then
                    dgvDescripciones.Rows.Add(lRegistroVacio)
                    dgvDescripciones.Item(gr_Numero, dgvDescripciones.Rows.Count - 1).Value = rsData.Item("Renglon")
                    dgvDescripciones.Item(gr_Descripcion, dgvDescripciones.Rows.Count - 1).Value = rsData.Item("DescripcionLeyenda").ToString.Trim
                    ' Flags are stored as trimmed text such as "True". SustituirLinea and
                    ' btnAgregarLineaClick store Boolean instead; the edit click and the save
                    ' loops accept both forms.
                    dgvDescripciones.Item(gr_Bold, dgvDescripciones.Rows.Count - 1).Value = rsData.Item("Negritas").ToString.Trim
                    dgvDescripciones.Item(gr_DoubleSize, dgvDescripciones.Rows.Count - 1).Value = rsData.Item("DobleTamaño").ToString.Trim
                End If
            End While
            dgvDescripciones.AutoResizeColumns
        End If
    End Sub
    '=============================================================================================================================
    '=============================================================================================================================
    Private Sub SustituirLinea()
            dgvDescripciones.Item(gr_Descripcion, pRenglon).Value = tbLinea.Text.Trim
            dgvDescripciones.Item(gr_Bold, pRenglon).Value = chbBold.Checked
            dgvDescripciones.Item(gr_DoubleSize, pRenglon).Value = chbDoubleSize.Checked
            dgvDescripciones.AutoResizeColumns
            pModificaLinea = False
            dgvDescripciones.Enabled = True
            tbLinea.Text = ""
            tbLinea.Focus
    End Sub
    '============================================================================================================================
    '============================================================================================================================
End Class
