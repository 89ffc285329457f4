' Maintains a stored set of text lines for ticket printing: a header with a description, a printer
' type and a paper width, plus an ordered list of lines, each flagged bold and double size. The
' host sets the connection properties, the record number and the operating mode, then calls
' InicializarControl, which loads the record through btnAceptarClick when the mode needs one.
' Lines are typed in tbLinea and pushed into the dgvDescripciones grid, from which they can be
' pulled back for editing or removed. Accepting dispatches on pProcesoDeOperacion to save, update,
' delete or close. Every database call goes through clsMantMembretes and is judged by a Resultado
' column, and CerrarElControl is raised when the host should close the control.
Imports System.Data.OleDb
Imports clsAVI7N
Imports clsProcGenerales
Imports clsVideoTutorial

''' <summary>
''' Two flags drive the behaviour. pProcesoDeOperacion decides what Accept does and which inputs are
''' enabled, and pModificaLinea decides whether committing a line appends it or replaces the one
''' being edited.
''' </summary>
Public Class ucMembretes

    '------------------------ Declaracion de Eventos --------------------------
    Public Event CerrarElControl()

    '----------------- Declaracion de propiedades publicas ---------------------
    Public WriteOnly Property Servidor As String
        Set(value As String)
            ' Server and database names are only stored here. Each clsMantMembretes call receives
            ' them, so they must be set before InicializarControl runs.
            pServidor = value
        End Set
    End Property
    Public WriteOnly Property BaseDeDatos As String
        Set(value As String)
            pBaseDeDatos = value
        End Set
    End Property

    Public WriteOnly Property NombreDeUsuario As String
        Set(value As String)
            ' Sent with every save and update as the user stamped on the header; it stays empty
            ' unless the host sets it.
            pNombreDeUsuario = value
        End Set
    End Property

    Public WriteOnly Property Registro As Integer
        Set(value As Integer)
            ' Record number that InicializarControl loads in the modify, consult and delete modes;
            ' the add and waiting modes ignore it.
            pRegistro = value
        End Set
    End Property

    Public WriteOnly Property ProcesoDeOperacion As Integer
        Set(value As Integer)
            ' Takes one of the mode constants below. InicializarControl reads it to prepare the
            ' control, and btnAceptarClick dispatches on it, so it must be set before
            ' initializing.
            pProcesoDeOperacion = value
        End Set
    End Property

    Public WriteOnly Property Shown As Boolean
        Set(value As Boolean)
            ' Columns are auto-sized only once the host reports the control as shown, so widths
            ' are measured against the lines already loaded.
            pShown = value
            If pShown Then
                dgvDescripciones.AutoResizeColumns()
            End If
        End Set
    End Property

    '------------------ Declaracion de variables generales --------------------
    Private pServidor As String
    Private pBaseDeDatos As String
    Private pNombreDeUsuario As String = ""
    Private pRegistro As Integer = 0
    Private pProcesoDeOperacion As Integer = 0
    Private pShown As Boolean = False

    '--------------------- Definicion de Constantes ---------------------------

    '----------------------------- Modos de operacion del control ----------------------------------------
    Private Const EnEspera As Integer = 0
    ''' <summary>
    ''' Mode values match those the host passes in ProcesoDeOperacion. EnEspera makes Accept search
    ''' by the number in tbNumero, and 7 is the read-only consult mode.
    ''' </summary>
    Private Const BuscandoRegistro As Integer = 1
    Private Const AgregandoRegistro As Integer = 2
    Private Const ModificandoRegistro As Integer = 3
    Private Const BorrandoRegistro As Integer = 4
    Private Const ConsultandoRegistro As Integer = 7
    ''' <summary>
    ''' Year-month-day pattern used to format the current date sent with each save and update.
    ''' </summary>
    Private Const MascaraFechaAMD As String = "yyyy-MM-dd"

    '-----------------------------------------------------------------------------------------------------
    Private pModificaLinea As Boolean = False

    '--------------------------------- Estructura de la Grilla -------------------------------------------
    Private Const gr_Numero = 0                 'A
    ''' <summary>
    ''' Grid column indexes. The save and load routines use the literals 0 to 3 and 5, which match
    ''' these positions.
    ''' </summary>
    Private Const gr_Descripcion = 1            'B
    Private Const gr_Bold = 2                   'C
    Private Const gr_DoubleSize = 3             'D
    Private Const gr_Modificar = 4              'E
    Private Const gr_Borrar = 5                 'F
    Private Const gr_Columnas = 6               'G

    ''' <summary>
    ''' Maximum characters per line for each paper width. The A values apply when the printer type
    ''' is Portatil and the B values when it is Escritorio; for example, Escritorio with width 58
    ''' allows 54 characters.
    ''' </summary>
    Private Const cpl_Ticket48A As Integer = 32
    Private Const cpl_Ticket48B As Integer = 45
    Private Const cpl_Ticket58A As Integer = 38
    Private Const cpl_Ticket58B As Integer = 54
    Private Const cpl_Ticket80A As Integer = 53
    Private Const cpl_Ticket80B As Integer = 75
    ''' <summary>
    ''' Paper width codes stored in AnchoDePapel. Combo indexes 0, 1 and 2 map to 48, 58 and 80 both
    ''' on save and on load.
    ''' </summary>
    Private Const adp_48 As Integer = 48            'Ancho del papel
    Private Const adp_58 As Integer = 58            'Ancho del papel
    Private Const adp_80 As Integer = 80            'Ancho del papel
    ''' <summary>
    ''' Current grid row and column, kept up to date by the CellEnter and RowEnter handlers. The
    ''' line edit and SustituirLinea both use this row rather than the event's row index.
    ''' </summary>
    Private pRenglon As Integer = 0
    Private pColumna As Integer = 0
    ''' <summary>
    ''' Paper width code chosen in cmbAnchoDelPapel, set alongside the line length limit.
    ''' </summary>
    Private pADPSeleccionado As Integer = 0
    
    '----------------------- Declaracion de objetos --------------------------
    Private oMantMembretes As New clsMantMembretes
    ''' <summary>
    ''' Shared helpers for background colouring, numeric key filtering and empty-text checks on the
    ''' input boxes.
    ''' </summary>
    Private oProcGrales As New clsProcGenerales.clsProcGenerales
    ''' <summary>
    ''' Reader for the search by number, opened and closed inside btnAceptarClick.
    ''' </summary>
    Private rsMembretes As OleDbDataReader = Nothing

    Private Sub dgvDescripciones_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDescripciones.CellClick
        ' Clicks on header cells report index -1 and are ignored. The grid's delete and modify
        ' buttons act only in the add and modify modes.
        If e.RowIndex >= 0 And e.ColumnIndex >= 0 Then
            If dgvDescripciones.Columns(e.ColumnIndex).Name = "dgvBorrar" Then
                'Se da click en el boton de borrar el trabajo
                If pProcesoDeOperacion = AgregandoRegistro Or pProcesoDeOperacion = ModificandoRegistro Then
                    'Pregunto antes de borrar el registro.
                    If MsgBox("Desea eliminar el registro seleccionado.?", CType(MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, MsgBoxStyle), "BORRAR LINEA") = MsgBoxResult.Yes Then
                        ' The line is removed from the grid only; database writes happen later in
                        ' the save routines, which walk whatever rows remain.
                        dgvDescripciones.Rows.RemoveAt(e.RowIndex)
                        tbLinea.Focus()
                    End If
                End If
            ElseIf dgvDescripciones.Columns(e.ColumnIndex).Name = "dgvModificar" Then
                'se da click en el boton de modificar el registro
                If pProcesoDeOperacion = AgregandoRegistro Or pProcesoDeOperacion = ModificandoRegistro Then
                    'Inicio la modificacion de la linea
                    Select Case cmbTipoDeImpresora.SelectedItem
                        ' The stored text is cut to the current line limit so it fits tbLinea. For
                        ' example, Portatil with index 1 keeps the first 38 characters of the
                        ' trimmed description.
                        Case "Escritorio"
                            Select Case cmbAnchoDelPapel.SelectedIndex
                                Case 0
                                    tbLinea.Text = Mid(Me.dgvDescripciones.Item(gr_Descripcion, pRenglon).Value.ToString.Trim, 1, cpl_Ticket48B)
                                Case 1
                                    tbLinea.Text = Mid(Me.dgvDescripciones.Item(gr_Descripcion, pRenglon).Value.ToString.Trim, 1, cpl_Ticket58B)
                                Case 2
                                    tbLinea.Text = Mid(Me.dgvDescripciones.Item(gr_Descripcion, pRenglon).Value.ToString.Trim, 1, cpl_Ticket80B)
                            End Select
                        Case "Portatil"
                            Select Case cmbAnchoDelPapel.SelectedIndex
                                Case 0
                                    tbLinea.Text = Mid(Me.dgvDescripciones.Item(gr_Descripcion, pRenglon).Value.ToString.Trim, 1, cpl_Ticket48A)
                                Case 1
                                    tbLinea.Text = Mid(Me.dgvDescripciones.Item(gr_Descripcion, pRenglon).Value.ToString.Trim, 1, cpl_Ticket58A)
                                Case 2
                                    tbLinea.Text = Mid(Me.dgvDescripciones.Item(gr_Descripcion, pRenglon).Value.ToString.Trim, 1, cpl_Ticket80A)
                            End Select
                    End Select
                    ' The cell holds text, which VB converts implicitly to Boolean, so the bold
                    ' and double size cells must contain text convertible to Boolean.
                    chbBold.Checked = CStr(Me.dgvDescripciones.Item(gr_Bold, pRenglon).Value.ToString.Trim)
                    chbDoubleSize.Checked = CStr(Me.dgvDescripciones.Item(gr_DoubleSize, pRenglon).Value.ToString.Trim)
                    ' Disabling the grid keeps pRenglon on the row being edited until
                    ' SustituirLinea commits the change or Esc cancels it.
                    pModificaLinea = True
                    dgvDescripciones.Enabled = False
                    tbLinea.Select()
                    tbLinea.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        btnAceptarClick()
    End Sub

    Private Sub btnAgregarLinea_Click(sender As Object, e As EventArgs) Handles btnAgregarLinea.Click
        ' The same button either commits an edited line or appends a new one, depending on
        ' pModificaLinea.
        If pModificaLinea Then
            SustituirLinea()
        Else
            btnAgregarLineaClick()
        End If
    End Sub

    Private Sub pbVideoTutorial_Click(sender As Object, e As EventArgs) Handles pbVideoTutorial.Click
        ' Opens the help video through clsVideoTutorial.
        Dim oVideoTutorial As New clsVideoTutorial.clsVideoTutorial

        oVideoTutorial.Video = "https://www.youtube.com/embed/1S-fGcwz434"
        oVideoTutorial.VideoTutorial()
    End Sub

    Private Sub dgvDescripciones_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDescripciones.CellEnter
        ' Tracks the current cell so the line edit and the replace step know which row to use.
        pRenglon = e.RowIndex
        pColumna = e.ColumnIndex
    End Sub

    Private Sub CamposAlfanumericos_GotFocus(sender As Object, e As EventArgs) Handles tbDescripcion.GotFocus, tbLinea.GotFocus
        ' Highlights the focused text box; the LostFocus handler below restores the window colour.
        oProcGrales.PintaFondoDelObjeto(sender, Color.Yellow)
    End Sub

    Private Sub tbNumero_GotFocus(sender As Object, e As EventArgs) Handles tbNumero.GotFocus
        oProcGrales.PintaFondoDelObjeto(sender, Color.Yellow)
    End Sub

    Private Sub tbNumero_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbNumero.KeyPress
        Dim ascii As Short

        'Aqui empiezan las validaciones
        ascii = Asc(UCase(e.KeyChar))
        'Condiciona para la tecla Enter
        If ascii = 13 Then
            btnAceptarClick()
        Else
            'Condiciona en caso de que se trate de caracteres numericos
            ascii = oProcGrales.SoloNumeros(ascii, True)
            ' SoloNumeros returns 0 for a rejected key, and marking the event handled stops that
            ' character from reaching the box.
            If ascii = 0 Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub tbLinea_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbLinea.KeyPress
        Dim ascii As Short

        'Aqui empiezan las validaciones
        ascii = Asc(UCase(e.KeyChar))
        'Condiciona para la tecla Enter
        If ascii = 13 Then
            ' Enter commits the line, either replacing the row being edited or appending a new
            ' one.
            If pModificaLinea Then
                SustituirLinea()
            Else
                btnAgregarLineaClick()
            End If
        ElseIf ascii = Keys.Escape Then
            'Esc
            If pModificaLinea Then
                ' Esc leaves edit mode without touching the grid row, so the stored line stays as
                ' it was.
                dgvDescripciones.Enabled = True
                tbLinea.Text = ""
                pModificaLinea = False
            End If
        End If
    End Sub

    Private Sub CamposAlfanumericos_LostFocus(sender As Object, e As EventArgs) Handles tbDescripcion.LostFocus, tbLinea.LostFocus
        oProcGrales.PintaFondoDelObjeto(sender, SystemColors.Window)
    End Sub

    Private Sub tbNumero_LostFocus(sender As Object, e As EventArgs) Handles tbNumero.LostFocus
        ' Runs the shared empty-text check on the number box each time it loses focus.
        oProcGrales.ValidaQueElTextoNoQuedeVacio(sender)
    End Sub

    Private Sub dgvDescripciones_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDescripciones.RowEnter
        pRenglon = e.RowIndex
        pColumna = e.ColumnIndex
    End Sub

    Private Sub cmbAnchoDelPapel_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbAnchoDelPapel.SelectedIndexChanged
        ' The printer type is read as it stands when the paper width changes, and it selects
        ' between the A and B limits. The chosen limit caps typing in tbLinea and is shown in
        ' tbCPL.
        Select Case cmbTipoDeImpresora.SelectedItem
            Case "Escritorio"
                Select Case cmbAnchoDelPapel.SelectedIndex
                    Case 0
                        pADPSeleccionado = adp_48
                        ' For example, Escritorio with index 0 lets tbLinea accept at most 45
                        ' characters and shows 45 in tbCPL.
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

    Private Sub tbLinea_TextChanged(sender As Object, e As EventArgs) Handles tbLinea.TextChanged
        ' Shows the trimmed length of the line being typed, for comparison with the limit in
        ' tbCPL.
        tbDALRIVIK.Text = tbLinea.Text.Trim.Length
    End Sub

    ''' <summary>
    ''' Deletes the record numbered in tbNumero. It returns 0 when the first result row says OK, and
    ''' 1 when no rows come back or Resultado has any other value.
    ''' </summary>
    Private Function BorrarRegistro() As Integer
        Dim rsResultado As Integer = 0
        Dim rsArchivo As OleDbDataReader = Nothing

        rsArchivo = oMantMembretes.BorrarDatosMembrete(pBaseDeDatos, pServidor, tbNumero.Text)
        If rsArchivo.HasRows Then
            rsArchivo.Read()
            If rsArchivo.Item("Resultado") = "OK" Then
                rsResultado = 0
            Else
                rsResultado = 1
            End If
        Else
            rsResultado = 1
        End If
        ' The reader is closed on every path before the result is returned.
        rsArchivo.Close()
        Return rsResultado
    End Function

    ''' <summary>
    ''' Graba los datos del membrete y sus lineas
    ''' </summary>
    ''' <returns>True si pudo grabar</returns>
    Private Function GrabarRegistro() As Boolean
        Dim pSigueAdelante As Boolean = True
        Dim Llave As Integer = 0
        Dim Renglon As Integer = 0
        Dim Descripcion As Object = Nothing
        Dim TipoDeImpresora As String = Nothing
        Dim AnchoDePapel As Integer = 0
        Dim Bold As Boolean = False
        Dim DobleTamaño As Boolean = False
        Dim oRsMembretes As OleDbDataReader = Nothing

        ' Combo index 0 is stored as E and any other index as P; on load, MoverDatosRsAFormulario
        ' maps them back to indexes 0 and 1.
        If cmbTipoDeImpresora.SelectedIndex = 0 Then
            TipoDeImpresora = "E"
        Else
            TipoDeImpresora = "P"
        End If

        ' If the combo index is outside 0 to 2, AnchoDePapel stays 0.
        Select Case cmbAnchoDelPapel.SelectedIndex
            Case 0
                AnchoDePapel = adp_48
            Case 1
                AnchoDePapel = adp_58
            Case 2
                AnchoDePapel = adp_80
        End Select

        ' Creates the header first. Its Llave result is the new record number, and each line is
        ' written under it.
        oRsMembretes = oMantMembretes.GrabarMembrete(pBaseDeDatos, pServidor, Trim(tbDescripcion.Text), TipoDeImpresora, AnchoDePapel, pNombreDeUsuario, Format(Now, MascaraFechaAMD))
        If oRsMembretes.HasRows Then
            oRsMembretes.Read()
            If oRsMembretes.Item("Resultado") = "OK" Then
                Llave = oRsMembretes.Item("Llave")
                'Registramos las lineas del membrete
                For idx As Integer = 0 To dgvDescripciones.Rows.Count - 1
                    ' Each line is written with the number shown in grid column 0, so new records
                    ' keep the 1-based numbering that btnAgregarLineaClick assigns.
                    Renglon = CInt(dgvDescripciones.Item(0, idx).Value)
                    Descripcion = dgvDescripciones.Item(1, idx).Value
                    Bold = CBool(dgvDescripciones.Item(2, idx).Value)
                    DobleTamaño = CBool(dgvDescripciones.Item(3, idx).Value)
                    ' The previous reader is closed before each line call, so only one reader is
                    ' open at a time.
                    oRsMembretes.Close()
                    oRsMembretes = oMantMembretes.ActualizarDatosMembrete(pBaseDeDatos, pServidor, Llave, Renglon, Descripcion.ToString.Trim, Bold, DobleTamaño)
                    If oRsMembretes.HasRows Then
                        oRsMembretes.Read()
                        ' A NOK on one line shows a message and makes the function return False,
                        ' but the loop still writes the remaining lines. A line call that returns
                        ' no rows is not counted as a failure.
                        If oRsMembretes.Item("Resultado") = "NOK" Then
                            MsgBox("Error al registrar la descripcion del membrete. Linea numero: " & dgvDescripciones.Item(0, idx).Value & ". Notifique a su administrador de sistema")
                            pSigueAdelante = False
                        End If
                    End If
                Next
                If pSigueAdelante Then
                    MsgBox("El registro se grabo con el numero: " & Llave & " correctamente.", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "REGISTRO GRABADO")
                End If
            Else
                MsgBox("Ha ocurrido un error al grabar el documento. Notifique a su administrador del sistema.", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "ERROR AL REGISTRAR DOCUMENTO")
                pSigueAdelante = False
            End If
        Else
            MsgBox("Ha ocurrido un error al grabar el documento. Notifique a su administrador del sistema.", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "ERROR AL REGISTRAR DOCUMENTO")
            pSigueAdelante = False
        End If

        ' After the loop the reader may still be open from the last line call, so it is closed
        ' here only if needed.
        If Not oRsMembretes.IsClosed Then oRsMembretes.Close()
        Return pSigueAdelante
    End Function

    ''' <summary>
    ''' Updates the existing header numbered in tbNumero, then rewrites each grid line the same way
    ''' GrabarRegistro does. It returns False if the header update fails or any line reports NOK.
    ''' </summary>
    Private Function RegrabarRegistro() As Boolean
        Dim pSigueAdelante As Boolean = True
        Dim Renglon As Integer = 0
        Dim Descripcion As Object = Nothing
        Dim TipoDeImpresora As String = Nothing
        Dim AnchoDePapel As Integer = 0
        Dim Bold As Boolean = False
        Dim DobleTamaño As Boolean = False
        Dim oRsMembretes As OleDbDataReader = Nothing

        If cmbTipoDeImpresora.SelectedIndex = 0 Then
            TipoDeImpresora = "E"
        Else
            TipoDeImpresora = "P"
        End If

        Select Case cmbAnchoDelPapel.SelectedIndex
            Case 0
                AnchoDePapel = adp_48
            Case 1
                AnchoDePapel = adp_58
            Case 2
                AnchoDePapel = adp_80
        End Select

        ' The key comes from tbNumero, which was filled when the record was loaded, rather than
        ' from a returned Llave.
        oRsMembretes = oMantMembretes.RegrabarMembrete(pBaseDeDatos, pServidor, tbNumero.Text, tbDescripcion.Text.Trim, TipoDeImpresora, AnchoDePapel, pNombreDeUsuario, Format(Now, MascaraFechaAMD))
        If oRsMembretes.HasRows Then
            oRsMembretes.Read()
            If oRsMembretes.Item("Resultado") = "OK" Then
                'Registramos las lineas del membrete
                For idx As Integer = 0 To dgvDescripciones.Rows.Count - 1
                    Renglon = dgvDescripciones.Item(0, idx).Value
                    Descripcion = dgvDescripciones.Item(1, idx).Value
                    Bold = CBool(dgvDescripciones.Item(2, idx).Value)
                    DobleTamaño = CBool(dgvDescripciones.Item(3, idx).Value)
                    oRsMembretes.Close()
                    ' Each line is sent with the header number from tbNumero and a line number of
                    ' 0, together with its trimmed text and flags.
                    oRsMembretes = oMantMembretes.ActualizarDatosMembrete(pBaseDeDatos, pServidor, tbNumero.Text, 0, Descripcion.ToString.Trim, Bold, DobleTamaño)
                    If oRsMembretes.HasRows Then
                        oRsMembretes.Read()
                        If oRsMembretes.Item("Resultado") = "NOK" Then
                            MsgBox("Error al registrar la descripcion del membrete. Linea numero: " & dgvDescripciones.Item(0, idx).Value & ". Notifique a su administrador de sistema")
                            pSigueAdelante = False
                        End If
                    End If
                Next
                If pSigueAdelante Then
                    MsgBox("El membrete [" & tbNumero.Text.Trim & "] se actualizo correctamente.", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "REGISTRO ACTUALIZADO")
                End If
            Else
                MsgBox("Ha ocurrido un error al actualizar el documento. Notifique a su administrador del sistema.", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "ERROR AL REGISTRAR DOCUMENTO")
                pSigueAdelante = False
            End If
        Else
            MsgBox("Ha ocurrido un error al actualizar el documento. Notifique a su administrador del sistema.", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "ERROR AL REGISTRAR DOCUMENTO")
            pSigueAdelante = False
        End If

        If Not oRsMembretes.IsClosed Then oRsMembretes.Close()
        Return pSigueAdelante
    End Function

    ''' <summary>
    ''' Revisa que todos los datos necesarios esten informados previo a registrar el documento a la base de datos.
    ''' </summary>
    Private Function ValidarInformacionIntroducida() As Boolean
        Dim ResGen As Boolean = True

        ' Only the description is required. Len is taken without trimming, so a description of
        ' spaces passes this check.
        If Len(tbDescripcion.Text) = 0 Then
            MsgBox("Debe especificar un documento", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "DESCRIPCION DE DOCUMENTO")
            ResGen = False
        End If

        Return ResGen
    End Function

    Private Sub btnAceptarClick()
        If pProcesoDeOperacion = EnEspera Then
            'Se esta buscando un registro
            If tbNumero.Text > 0 Then
                ' The text is compared numerically, so 0 means no number was entered. The reader
                ' returns header and line rows together for MoverDatosRsAFormulario.
                rsMembretes = oMantMembretes.ConsultaDatosMembretes(pBaseDeDatos, pServidor, tbNumero.Text)
                If rsMembretes.HasRows Then
                    'Se encontro el registro
                    MoverDatosRsAFormulario(rsMembretes)
                    ' After a successful search every input is disabled. InicializarControl then
                    ' re-enables the inputs its mode needs.
                    ControlesEnOperacion()
                Else
                    'No se encontro el registro
                    MsgBox("El registro no existe.", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "REGISTRO NO ENCONTRADO")
                End If
                ' Closed on both the found and not-found paths; only the number-check branch opens
                ' no reader.
                rsMembretes.Close()
            Else
                'El usuario no introdujo ningun codigo de documento
                MsgBox("Debe digitar un código de documento", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "CÓDIGO DE DOCUMENTO")
                tbNumero.Focus()
            End If
        ElseIf pProcesoDeOperacion = AgregandoRegistro Then
            'Se esta agregando un nuevo registro
            If ValidarInformacionIntroducida() Then
                ' The control is closed only when the save fully succeeds. On failure it stays
                ' open with its data, so the user can retry.
                If GrabarRegistro() Then
                    RaiseEvent CerrarElControl()
                End If
            End If
        ElseIf pProcesoDeOperacion = ModificandoRegistro Then
            'Estamos modificando un registro
            If ValidarInformacionIntroducida() Then
                If RegrabarRegistro() Then
                    RaiseEvent CerrarElControl()
                End If
            End If
        ElseIf pProcesoDeOperacion = ConsultandoRegistro Then
            'Estamos consultando un registro
            RaiseEvent CerrarElControl()
        ElseIf pProcesoDeOperacion = BorrandoRegistro Then
            ' In delete mode, Accept asks for confirmation and performs the delete.
            btnBorrarClick()
        End If
    End Sub

    ''' <summary>
    ''' Appends the line typed in tbLinea to the grid with its two flags, then clears the box for
    ''' the next line.
    ''' </summary>
    Private Sub btnAgregarLineaClick()
        'En esta subrutina pasamos la informacion de la descripcion de la linea 
        'A la grilla que contiene las lineas.
        Dim Renglon(6) As Object

        ' The array supplies empty values for the new row's cells; the code below fills the
        ' columns it needs.
        dgvDescripciones.Rows.Add(Renglon)
        If pProcesoDeOperacion = AgregandoRegistro Then
            ' In add mode the number is the new row count, so the first line is 1. In other modes
            ' it is the count minus one, so a line added after three existing rows gets 3.
            dgvDescripciones.Item(0, dgvDescripciones.Rows.Count - 1).Value = (dgvDescripciones.Rows.Count)
        Else
            dgvDescripciones.Item(0, dgvDescripciones.Rows.Count - 1).Value = (dgvDescripciones.Rows.Count - 1)
        End If
        dgvDescripciones.Item(1, dgvDescripciones.Rows.Count - 1).Value = tbLinea.Text.Trim
        dgvDescripciones.Item(2, dgvDescripciones.Rows.Count - 1).Value = chbBold.Checked
        dgvDescripciones.Item(3, dgvDescripciones.Rows.Count - 1).Value = chbDoubleSize.Checked
        ' Column 5 holds the delete button text; column 4 is left as the row was created.
        dgvDescripciones.Item(5, dgvDescripciones.Rows.Count - 1).Value = "..."
        dgvDescripciones.AutoResizeColumns()
        tbLinea.Text = ""
        tbLinea.Focus()
    End Sub

    ''' <summary>
    ''' Asks for confirmation, deletes through BorrarRegistro and reports the outcome. Only a
    ''' successful delete raises CerrarElControl.
    ''' </summary>
    Private Sub btnBorrarClick()
        'Este procedimiento sirve para borrar el documento

        'Si el operador confirma que desea borrar eliminamos este registro
        If MsgBox("El registro será eliminado de la base de datos" & vbCrLf & vbCrLf & _
        "Esto podría llevarse algo de tiempo" & vbCrLf & _
        "desea continuar con la operación...?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, _
        "BORRAR REGISTRO") = MsgBoxResult.Yes Then
            Dim rsResultado As Integer = 0

            ' The mode is set to delete before the call, so the control is in that mode regardless
            ' of how it was reached.
            pProcesoDeOperacion = BorrandoRegistro
            rsResultado = BorrarRegistro()
            If rsResultado = 0 Then
                MsgBox("El registro ha sido borrado", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, "REGISTRO BORRADO")
                ' The host is told to close the control after a successful delete.
                RaiseEvent CerrarElControl()
            ElseIf rsResultado = -2147217900 Then
                MsgBox("El registro tiene relacion con otras tablas." & vbCrLf & "Debe borrar primero los registros relacionados", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "BORRAR REGISTRO")
                ControlesEnOperacion()
                pProcesoDeOperacion = EnEspera
            Else
                MsgBox("Ha ocurrido un error al borrar el registro. Notifique al administrador del sistema.", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "BORRAR REGISTRO")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Editing state for the add and modify modes; the grid and tbNumero are not changed here.
    ''' </summary>
    Private Sub ControlesAgregaModifica()
        tbDescripcion.Enabled = True
        tbLinea.Enabled = True
        chbBold.Enabled = True
        chbDoubleSize.Enabled = True
        btnAgregarLinea.Enabled = True
        btnAceptar.Enabled = True
    End Sub

    ''' <summary>
    ''' Read-only state for the consult and delete modes. Accept stays enabled so it can close the
    ''' control or confirm the delete.
    ''' </summary>
    Private Sub ControlesBorrar()
        tbDescripcion.Enabled = False
        tbLinea.Enabled = False
        chbBold.Enabled = False
        chbDoubleSize.Enabled = False
        btnAgregarLinea.Enabled = False
        btnAceptar.Enabled = True
    End Sub

    ''' <summary>
    ''' Disables every input including Accept. btnAceptarClick applies this after a successful
    ''' search.
    ''' </summary>
    Private Sub ControlesEnOperacion()
        'Controles inactivos
        tbDescripcion.Enabled = False
        tbLinea.Enabled = False
        chbBold.Enabled = False
        chbDoubleSize.Enabled = False
        btnAgregarLinea.Enabled = False
        btnAceptar.Enabled = False
    End Sub

    ''' <summary>
    ''' Resets every field before a mode is applied, so no data from an earlier use of the control
    ''' remains.
    ''' </summary>
    Private Sub ControlesInicioOperacion()
        tbNumero.Text = 0
        'Controles inactivos
        tbDescripcion.Enabled = False
        tbDescripcion.Text = ""
        ' Setting the printer type before the paper width lets the width handler pick its limit
        ' from the reset type. The handler runs only if the index actually changes.
        cmbTipoDeImpresora.SelectedIndex = 0
        cmbAnchoDelPapel.SelectedIndex = 0
        ' Clearing the grid also drops any line numbering from a previous record.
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

    ''' <summary>
    ''' Entry point for the host. Connection data, Registro and ProcesoDeOperacion must be set
    ''' first, because every mode resets the fields and the last three modes load the record.
    ''' </summary>
    Public Sub InicializarControl()
        'Controles de inicio
        ControlesInicioOperacion()
        Select Case pProcesoDeOperacion
            Case EnEspera
                'El operador desea buscar o generar un documento
            Case AgregandoRegistro
                'El operador desea generar un documento
                'Controles en modo de inicio de operacion
                ControlesAgregaModifica()
                ' A new record shows 0 in tbNumero until GrabarRegistro returns the real number.
                tbNumero.Text = 0
                tbDescripcion.Focus()

            Case ModificandoRegistro
                'El operador desea modificar el documento
                'Buscamos el registro

                tbNumero.Text = pRegistro
                ' The mode is switched to EnEspera so btnAceptarClick runs its search branch and
                ' loads pRegistro instead of saving.
                pProcesoDeOperacion = EnEspera
                ' The search ends by disabling everything, so the editing state has to be applied
                ' after this call, not before it.
                btnAceptarClick()
                'Controles en modo de modificacion de un registro
                ControlesAgregaModifica()
                'Ponemos la variable otra vez en modo modificacion
                pProcesoDeOperacion = ModificandoRegistro
            Case ConsultandoRegistro
                'Estamos en consulta de informacion
                'Buscamos el registro
                tbNumero.Text = pRegistro
                ' Same load sequence as in modify mode, followed by the read-only control state.
                pProcesoDeOperacion = EnEspera
                btnAceptarClick()
                'Controles de borrado de registro
                ControlesBorrar()
                'Ponemos la variable otra vez en modo consulta
                pProcesoDeOperacion = ConsultandoRegistro

            Case BorrandoRegistro
                'El operador desea borrar el documento
                'Buscamos el registro
                tbNumero.Text = pRegistro
                ' Same load sequence, after which Accept confirms the delete through
                ' btnBorrarClick.
                pProcesoDeOperacion = EnEspera
                btnAceptarClick()
                'Controles de borrado de registro
                ControlesBorrar()
                'Ponemos la variable otra vez en modo borrado
                pProcesoDeOperacion = BorrandoRegistro

        End Select
    End Sub

    ''' <summary>
    ''' Fills the form from a reader whose rows join the header with its lines. Header fields are
    ''' read from the first row only, and each row adds one grid line.
    ''' </summary>
    Private Sub MoverDatosRsAFormulario(rsData As OleDbDataReader)
        Dim pPrimerRegistro As Boolean = True
        Dim Renglon(6) As Object

        'Eliminamos cualquier registro que haya quedado en el grid
        dgvDescripciones.Rows.Clear()
        If rsData.HasRows Then
            'Leemos los datos que nos mando el recordset
            Do While rsData.Read()
                'Actualizamos los controles de la pantalla con los datos del recordset
                If pPrimerRegistro Then

                    ' Only the first row supplies the header fields, since every row repeats them.
                    tbDescripcion.Text = Trim(rsData.Item("Descripcion"))
                    ' Values other than E and P leave the printer type combo unchanged. The same
                    ' holds for unknown paper widths below.
                    If rsData.Item("TipoDeImpresora") = "E" Then
                        cmbTipoDeImpresora.SelectedIndex = 0
                    ElseIf rsData.Item("TipoDeImpresora") = "P" Then
                        cmbTipoDeImpresora.SelectedIndex = 1
                    End If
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
                        ' The update date is shown as day/month/year, and a null date leaves the
                        ' label empty.
                        lblFecha.Text = Format(CDate(rsData.Item("Fecha de actualizacion")), "dd/MM/yyyy")
                    Else
                        lblFecha.Text = ""
                    End If

                    pPrimerRegistro = False
                End If

                'Cargamos los conceptos de que esta constituido el membrete
                If Not IsDBNull(rsData.Item("Renglon")) Then
                    ' Rows with a null Renglon add no line, so a header with no lines leaves the
                    ' grid empty.
                    dgvDescripciones.Rows.Add(Renglon)
                    dgvDescripciones.Item(0, dgvDescripciones.Rows.Count - 1).Value = rsData.Item("Renglon")
                    dgvDescripciones.Item(1, dgvDescripciones.Rows.Count - 1).Value = rsData.Item("DescripcionMembrete").ToString.Trim
                    ' The flags are stored as trimmed text; the line edit converts them back to
                    ' Boolean.
                    dgvDescripciones.Item(2, dgvDescripciones.Rows.Count - 1).Value = rsData.Item("Negritas").ToString.Trim
                    dgvDescripciones.Item(3, dgvDescripciones.Rows.Count - 1).Value = rsData.Item("DobleTamaño").ToString.Trim
                End If
            Loop
        End If
    End Sub

    ''' <summary>
    ''' Writes the edited text and flags back into the row at pRenglon. That row cannot change while
    ''' editing, because the grid stays disabled until this runs.
    ''' </summary>
    Private Sub SustituirLinea()
        dgvDescripciones.Item(1, pRenglon).Value = tbLinea.Text.Trim
        dgvDescripciones.Item(2, pRenglon).Value = chbBold.Checked
        dgvDescripciones.Item(3, pRenglon).Value = chbDoubleSize.Checked
        dgvDescripciones.AutoResizeColumns()
        ' Leaves edit mode, so the next Enter appends a new line again.
        pModificaLinea = False
        dgvDescripciones.Enabled = True
        tbLinea.Text = ""
        tbLinea.Focus()
    End Sub
End Class
