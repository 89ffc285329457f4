' Maintains the configuration of one cash box (caja) in a warehouse: its print mode, letterhead
' and legend, serial letters and consecutive numbers per document type, and its assigned printers.
' The host sets the write-only properties and then calls InicializarControl, which fills the
' letterhead and legend combos and, for modify, consult or delete, loads the box by briefly
' switching to EnEspera and running the Accept logic. btnAceptarClick dispatches on
' pProcesoDeOperacion to query, insert, update or delete through the clsAVI7N objects, each of
' which returns an OleDbDataReader whose "Resultado" column is checked for OK or NOK. On success,
' or when the control cannot start, it raises CerrarElControl so the host can remove it. The
' shared Cargando flag stops combo text changes from reloading the grids while combos are being
' bound.
Imports System.Data.OleDb
Imports clsVideoTutorial

Public Class ucCajas
    ''' <summary>
    ''' Raised whenever the control is finished: after a successful save or update, a successful
    ''' delete, on Accept in consult mode, or when InicializarControl finds no letterheads or
    ''' legends. The control never closes itself, so the host must handle this event.
    ''' </summary>
    Public Delegate Sub CerrarElControlEventHandler()
    Public Event CerrarElControl As CerrarElControlEventHandler

    ''' <summary>
    ''' True while a combo is being bound, so CombosMyL_TextChanged skips reloading a grid on each
    ''' intermediate text change. It is reset to False in Load, after each combo fill, and at the
    ''' end of MoverDatosRsAlFormulario.
    ''' </summary>
    Dim Cargando As Boolean = False

    ''' <summary>
    ''' Server and database are passed to every clsAVI7N call, so they must be set before
    ''' InicializarControl, which queries them at once.
    ''' </summary>
    Private pServidor As String = ""
    Private pBaseDeDatos As String = ""
    Private pNombreDeUsuario As String = ""

    WriteOnly Property Servidor() As String
        Set(ByVal value As String)
            pServidor = value
        End Set
    End Property
    WriteOnly Property BaseDeDatos() As String
        Set(ByVal value As String)
            pBaseDeDatos = value
        End Set
    End Property

    ''' <summary>
    ''' Warehouse key that scopes every box query, save, delete and printer call. It is also shown
    ''' in tbAlmacen and used in the default description.
    ''' </summary>
    Private pAlmacen As Integer = 0
    WriteOnly Property Almacen() As Integer
        Set(ByVal value As Integer)
            pAlmacen = value
        End Set
    End Property
    ''' <summary>
    ''' Starts as Nothing. Load trims it inside a Try, so if the host never sets it, the name box is
    ''' simply left unchanged.
    ''' </summary>
    Private pAlmacenNombre As String = Nothing
    WriteOnly Property AlmacenNombre() As String
        Set(ByVal value As String)
            pAlmacenNombre = value
        End Set
    End Property

    ''' <summary>
    ''' Box number that InicializarControl copies into tbCaja for the modify, consult and delete
    ''' modes before loading that box.
    ''' </summary>
    Private pRegistro As Integer = 0
    WriteOnly Property Registro() As Integer
        Set(ByVal value As Integer)
            pRegistro = value
        End Set
    End Property

    ''' <summary>
    ''' Current mode, holding one of the constants below. It decides what InicializarControl
    ''' prepares, what Accept does, and whether printer cells react to clicks.
    ''' </summary>
    Private pProcesoDeOperacion As Integer = 0
    WriteOnly Property ProcesoDeOperacion() As Integer
        Set(ByVal value As Integer)
            pProcesoDeOperacion = value
        End Set
    End Property

    ''' <summary>
    ''' Mode values stored in pProcesoDeOperacion. The host picks one through ProcesoDeOperacion,
    ''' and InicializarControl and btnBorrarClick move between them.
    ''' </summary>
    Private Const EnEspera As Integer = 0
    Private Const BuscandoRegistro As Integer = 1
    Private Const AgregandoRegistro As Integer = 2
    Private Const ModificandoRegistro As Integer = 3
    Private Const BorrandoRegistro As Integer = 4
    Private Const ConsultandoRegistro As Integer = 7

    ''' <summary>
    ''' Year-month-day pattern with zero padding, used to format the current date sent with each
    ''' insert and update together with the user name.
    ''' </summary>
    Private Const MascaraFechaAMD = "yyyy-MM-dd"

    WriteOnly Property NombreDeUsuario() As String
        Set(ByVal value As String)
            pNombreDeUsuario = value
        End Set
    End Property

    ''' <summary>
    ''' Shared helper used here for filtering numeric keystrokes and for the check applied when a
    ''' consecutive field loses focus.
    ''' </summary>
    Dim oProcGenerales As New clsProcGenerales.clsProcGenerales

    Dim oMantAlmacenes As New clsAVI7N.clsMantAlmacenes
    Dim oMantCajas As New clsAVI7N.clsCajas
    Dim oMantMembretes As New clsAVI7N.clsMantMembretes
    Dim oMantLeyendas As New clsAVI7N.clsMantLeyendas
    Dim oMantImpresoras As New clsAVI7N.clsMantImpresoras

    Const fg_Numero = 0
    Const fg_Descripcion = 1
    Const fg_Columnas = 2

    Dim AlmacenPoliticas As String = ""

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        btnAceptarClick()
    End Sub

    ''' <summary>
    ''' Setting AllowUserToAddRows makes the grid show its new-row placeholder as the last row.
    ''' Rows.Count - 1 therefore points at that placeholder: its text column (1) is unlocked and
    ''' scrolled into view. dgvMembreteT_CellEndEdit locks it again and hides the placeholder.
    ''' </summary>
    Private Sub btnAgregarRM_Click(sender As Object, e As EventArgs) Handles btnAgregarRM.Click
        dgvMembreteT.AllowUserToAddRows = True
        dgvMembreteT.Item(1, dgvMembreteT.Rows.Count - 1).ReadOnly = False
        dgvMembreteT.FirstDisplayedScrollingRowIndex = dgvMembreteT.Rows.Count - 1
    End Sub

    ''' <summary>
    ''' Same add-row sequence as the letterhead grid, applied to the legend grid and undone by
    ''' dgvLeyendaT_CellEndEdit.
    ''' </summary>
    Private Sub btnAgregarRL_Click(sender As Object, e As EventArgs) Handles btnAgregarRL.Click
        dgvLeyendaT.AllowUserToAddRows = True
        dgvLeyendaT.Item(1, dgvLeyendaT.Rows.Count - 1).ReadOnly = False
        dgvLeyendaT.FirstDisplayedScrollingRowIndex = dgvLeyendaT.Rows.Count - 1
    End Sub

    Private Sub pbVideoTutorial_Click(sender As Object, e As EventArgs) Handles pbVideoTutorial.Click
        Dim oVideoTutorial As New clsVideoTutorial.clsVideoTutorial

        oVideoTutorial.Video = "https://www.youtube.com/embed/oD47v4GfEl8"
        oVideoTutorial.VideoTutorial()
    End Sub

    Private Sub dgvMembreteT_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles dgvMembreteT.CellBeginEdit
    End Sub

    Private Sub dgvLeyendaT_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles dgvLeyendaT.CellBeginEdit
    End Sub

    ''' <summary>
    ''' Printer grid columns are 2 thermal tickets, 3 matrix tickets and 4 documents, matching the
    ''' gi_ constants. A picked printer changes only the grid; RegrabarRegistro later saves row 0.
    ''' Removal, by contrast, goes to the server immediately.
    ''' </summary>
    Private Sub dgvImpresoras_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvImpresoras.CellClick
        Dim oSeleccionarImpresora As frmBuscarImpresora

        ' Printer cells react only while adding or modifying. A negative column index means the
        ' row header was clicked, and a negative row index means the column header was clicked.
        If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 AndAlso (pProcesoDeOperacion = AgregandoRegistro Or pProcesoDeOperacion = ModificandoRegistro) Then
            '--------------------------------------------------------------------------
            ' Buscar impresora termica tickets
            '--------------------------------------------------------------------------
            If dgvImpresoras.Columns(e.ColumnIndex).Name = "dgvImpresoraTermicaTickets" Then
                ' Each picker column opens its own modal frmBuscarImpresora. It is disposed once
                ' its Impresora value has been read, because ShowDialog does not dispose the form
                ' when it closes.
                oSeleccionarImpresora = New frmBuscarImpresora

                oSeleccionarImpresora.StartPosition = FormStartPosition.CenterParent

                oSeleccionarImpresora.ShowDialog(Me)

                ' If no printer was chosen, Impresora stays Nothing and the cell keeps its
                ' previous value.
                If Not oSeleccionarImpresora.Impresora = Nothing Then
                    dgvImpresoras.Item(2, e.RowIndex).Value = oSeleccionarImpresora.Impresora.ToString.Trim
                End If

                oSeleccionarImpresora.Dispose()
                dgvImpresoras.AutoResizeColumns()

                Exit Sub
            End If

            '--------------------------------------------------------------------------
            ' Buscar impresora matriz tickets
            '--------------------------------------------------------------------------
            If dgvImpresoras.Columns(e.ColumnIndex).Name = "dgvImpresoraMatrizTickets" Then
                oSeleccionarImpresora = New frmBuscarImpresora

                oSeleccionarImpresora.StartPosition = FormStartPosition.CenterParent

                oSeleccionarImpresora.ShowDialog(Me)

                If Not oSeleccionarImpresora.Impresora = Nothing Then
                    dgvImpresoras.Item(3, e.RowIndex).Value = oSeleccionarImpresora.Impresora.ToString.Trim
                End If

                oSeleccionarImpresora.Dispose()
                dgvImpresoras.AutoResizeColumns()

                Exit Sub
            End If

            '--------------------------------------------------------------------------
            ' Buscar impresora documentos
            '--------------------------------------------------------------------------
            If dgvImpresoras.Columns(e.ColumnIndex).Name = "dgvImpresoraDocumentos" Then
                oSeleccionarImpresora = New frmBuscarImpresora

                oSeleccionarImpresora.StartPosition = FormStartPosition.CenterParent

                oSeleccionarImpresora.ShowDialog(Me)

                If Not oSeleccionarImpresora.Impresora = Nothing Then
                    dgvImpresoras.Item(4, e.RowIndex).Value = oSeleccionarImpresora.Impresora.ToString.Trim
                End If

                oSeleccionarImpresora.Dispose()
                dgvImpresoras.AutoResizeColumns()

                Exit Sub
            End If

            ' The remove column asks for confirmation, with No as the default button, before
            ' calling DesasignarImpresora with the clicked grid row index.
            If dgvImpresoras.Columns(e.ColumnIndex).Name = "dgvQuitarImpresora" Then
                If MsgBox("Se quitarán las impresoras asignadas. Desea continuar?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Critical, "QUITAR IMPRESORAS") = MsgBoxResult.Yes Then
                    DesasignarImpresora(e.RowIndex)
                End If

                dgvImpresoras.AutoResizeColumns()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reverses btnAgregarRM_Click once an edit ends: the text cell is locked again and the
    ''' placeholder row disappears. Each further line must be started with the add button.
    ''' </summary>
    Private Sub dgvMembreteT_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvMembreteT.CellEndEdit
        dgvMembreteT.Item(1, e.RowIndex).ReadOnly = True

        dgvMembreteT.AllowUserToAddRows = False
    End Sub

    Private Sub dgvLeyendaT_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvLeyendaT.CellEndEdit
        dgvLeyendaT.Item(1, e.RowIndex).ReadOnly = True

        dgvLeyendaT.AllowUserToAddRows = False
    End Sub

    ''' <summary>
    ''' Shows the check state on the checkbox itself as "Si" or "No". sender is late-bound, so this
    ''' handler only works for controls that expose CheckState and Text.
    ''' </summary>
    Private Sub chkMostrarCodigo_CheckedChanged(sender As Object, e As EventArgs) Handles chkMostrarCodigo.CheckedChanged
        If sender.CheckState = CheckState.Checked Then
            sender.Text = "Si"
        Else
            sender.Text = "No"
        End If
    End Sub

    ''' <summary>
    ''' Checking general consecutives disables the local group, and its EnabledChanged handler
    ''' cascades to the ten text boxes. Unchecking re-enables the group and resets the fields to
    ''' blank series and consecutive "0", so any values shown before are discarded.
    ''' </summary>
    Private Sub chbUsarCG_CheckedChanged(sender As Object, e As EventArgs) Handles chbUsarCG.CheckedChanged
        Select Case chbUsarCG.CheckState
            Case Windows.Forms.CheckState.Unchecked
                chbUsarCG.Text = "No"
                gbConsecutivosLocales.Enabled = True
                LimpiarCamposConsecutivos()
            Case Else
                chbUsarCG.Text = "Si"
                gbConsecutivosLocales.Enabled = False
        End Select
    End Sub

    ''' <summary>
    ''' Makes the cell editor type uppercase. The setting is applied each time the editing TextBox
    ''' is shown, which covers every cell edited in this grid.
    ''' </summary>
    Private Sub dgvMembreteT_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgvMembreteT.EditingControlShowing
        Dim tb As TextBox

        If TypeOf e.Control Is TextBox Then
            tb = CType(e.Control, TextBox)

            tb.CharacterCasing = CharacterCasing.Upper
        End If
    End Sub

    Private Sub dgvLeyendaT_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgvLeyendaT.EditingControlShowing
        Dim tb As TextBox

        If TypeOf e.Control Is TextBox Then
            tb = CType(e.Control, TextBox)

            tb.CharacterCasing = CharacterCasing.Upper
        End If
    End Sub

    ''' <summary>
    ''' Highlights the focused series field in yellow and selects its text. The late-bound calls sit
    ''' in a Try, so a sender without these members is ignored; the LostFocus handler restores the
    ''' normal color.
    ''' </summary>
    Private Sub CamposAlfanumericos_GotFocus(sender As Object, e As EventArgs) Handles tbSerieFacturas.GotFocus, tbSerieNDC.GotFocus, tbSerieCDP.GotFocus, tbSerieTraslados.GotFocus, tbSerieRetenciones.GotFocus
        Try
            sender.backcolor = Color.Yellow
            sender.selectall()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same highlight for consecutive fields. Their LostFocus goes to the shared helper instead of
    ''' restoring the color here.
    ''' </summary>
    Private Sub CamposNumericos_GotFocus(sender As Object, e As EventArgs) Handles tbConsecutivoFacturas.GotFocus, tbConsecutivoNDC.GotFocus, tbConsecutivoCDP.GotFocus, tbConsecutivoTraslados.GotFocus, tbConsecutivoRetenciones.GotFocus
        Try
            sender.backcolor = Color.Yellow
            sender.selectall()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tbNumero_KeyDown(sender As Object, e As KeyEventArgs)
        Select Case e.KeyCode
            Case 46
        End Select
    End Sub

    ''' <summary>
    ''' Enter (13) passes through untouched. Every other key, uppercased first, goes through
    ''' SoloNumeros, and a returned 0 marks the key as handled so it never reaches the text box.
    ''' </summary>
    Private Sub CamposNumericos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbConsecutivoFacturas.KeyPress, tbConsecutivoNDC.KeyPress, tbConsecutivoCDP.KeyPress, tbConsecutivoTraslados.KeyPress, tbConsecutivoRetenciones.KeyPress
        Dim KeyAscii As Short = Asc(UCase(e.KeyChar))

        If KeyAscii = 13 Then
            ' Si se presiona la tecla "enter", se finalizará
        Else
            KeyAscii = oProcGenerales.SoloNumeros(KeyAscii, True)

            If KeyAscii = 0 Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Displays the warehouse supplied by the host. The Try absorbs the Trim on a name that was
    ''' never set.
    ''' </summary>
    Private Sub ucCajas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            tbAlmacen.Text = pAlmacen
            tbAlmacenNombre.Text = pAlmacenNombre.Trim
        Catch ex As Exception

        End Try

        Cargando = False
    End Sub

    Private Sub CamposAlfanumericos_LostFocus(sender As Object, e As EventArgs) Handles tbSerieFacturas.LostFocus, tbSerieNDC.LostFocus, tbSerieCDP.LostFocus, tbSerieTraslados.LostFocus, tbSerieRetenciones.LostFocus
        Try
            sender.backcolor = System.Drawing.SystemColors.Control
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CamposNumericos_LostFocus(sender As Object, e As EventArgs) Handles tbConsecutivoFacturas.LostFocus, tbConsecutivoNDC.LostFocus, tbConsecutivoCDP.LostFocus, tbConsecutivoTraslados.LostFocus, tbConsecutivoRetenciones.LostFocus
        oProcGenerales.ValidaQueElTextoNoQuedeVacio(sender)
    End Sub

    ''' <summary>
    ''' Any row added, including rows added by the fill routines, re-enables the add and remove
    ''' buttons. Callers that want them disabled must therefore set their control state after the
    ''' grid is filled.
    ''' </summary>
    Private Sub dgvMembreteT_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgvMembreteT.RowsAdded
        btnAgregarRM.Enabled = True
        btnEliminarRM.Enabled = True
    End Sub

    Private Sub dgvLeyendaT_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgvLeyendaT.RowsAdded
        btnAgregarRL.Enabled = True
        btnEliminarRL.Enabled = True
    End Sub

    ''' <summary>
    ''' Tab index 2 holds the printer grid, whose columns are re-fitted each time that tab is
    ''' selected.
    ''' </summary>
    Private Sub tabConfiguraciones_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tabConfiguraciones.SelectedIndexChanged
        If tabConfiguraciones.SelectedIndex = 2 Then
            dgvImpresoras.AutoResizeColumns()
        End If
    End Sub

    ''' <summary>
    ''' Outside a loading phase, any non-empty combo text reloads that combo's lines into its grid.
    ''' The string comparison &gt; "" is true for any non-empty text, and the combo is picked by
    ''' control name. SelectedValue is passed to an Integer parameter.
    ''' </summary>
    Private Sub CombosMyL_TextChanged(sender As Object, e As EventArgs) Handles cboMembreteT.TextChanged, cboLeyendaT.TextChanged
        If Not Cargando Then
            If sender.text > "" Then
                Select Case sender.Name
                    Case "cboMembreteT"
                        BuscarLosDatosDelMembreteSeleccionado(dgvMembreteT, sender.Selectedvalue)
                    Case "cboLeyendaT"
                        BuscarLosDatosDeLaLeyendaSeleccionada(dgvLeyendaT, sender.Selectedvalue)
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns 0 when the reader is empty or the result is anything but NOK. On NOK it returns the
    ''' server's "Codigo de error" column, which btnBorrarClick maps to a message.
    ''' </summary>
    Private Function BorrarRegistro() As Long
        Dim ln_Resultado As Long = 0
        Dim rsData As OleDbDataReader = Nothing

        rsData = oMantCajas.BorrarCaja(pBaseDeDatos, pServidor, pAlmacen, tbCaja.Text)

        If rsData.HasRows Then
            rsData.Read()
            If rsData("Resultado") = "NOK" Then
                ln_Resultado = rsData("Codigo de error")
            End If
        End If

        rsData.Close()

        Return ln_Resultado
    End Function

    Private Function BuscarElIndiceDelTitulo(Combo As ComboBox, Titulo As Object) As Integer
        Dim lnIndice = -1
        Dim loCombo As ComboBox = Combo

        If Not IsDBNull(Titulo) Then
            For i As Integer = 0 To loCombo.Items.Count - 1
                If loCombo.Items.Item(i).ToString = Titulo.ToString.Trim Then
                    lnIndice = loCombo.SelectedValue
                    Exit For
                End If
            Next
        End If

        Return lnIndice
    End Function

    ''' <summary>
    ''' Inserts a new box, sending 0 as its number, and copies the server-assigned key from "Llave"
    ''' into tbCaja. Print mode is 1 for ticket and otherwise 2. Returns 1 only when the server
    ''' answers OK, and shows the new number in that case.
    ''' </summary>
    Private Function GrabarRegistro() As Integer
        Dim ln_Resultado As Integer = 0
        Dim rsData As OleDbDataReader = Nothing

        Dim ls_SerieFacturas As Object = Nothing
        Dim ln_ConsecutivoFacturas As Integer = 0
        Dim ls_SerieCDP As Object = Nothing
        Dim ln_ConsecutivoCDP As Integer = 0
        Dim ls_SerieNDC As Object = Nothing
        Dim ln_ConsecutivoNDC As Integer = 0
        Dim ls_SerieTraslados As Object = Nothing
        Dim ln_ConsecutivoTraslados As Integer = 0
        Dim ls_SerieRetenciones As Object = Nothing
        Dim ln_ConsecutivoRetenciones As Integer = 0

        ' A blank series stays Nothing, and a non-numeric consecutive stays 0. For example, series
        ' "A" with consecutive "abc" is sent as "A" and 0.
        If tbSerieFacturas.Text.Trim.Length > 0 Then ls_SerieFacturas = tbSerieFacturas.Text
        If IsNumeric(tbConsecutivoFacturas.Text) Then ln_ConsecutivoFacturas = tbConsecutivoFacturas.Text

        If tbSerieCDP.Text.Trim.Length > 0 Then ls_SerieCDP = tbSerieCDP.Text
        If IsNumeric(tbConsecutivoCDP.Text) Then ln_ConsecutivoCDP = tbConsecutivoCDP.Text

        If tbSerieNDC.Text.Trim.Length > 0 Then ls_SerieNDC = tbSerieNDC.Text
        If IsNumeric(tbConsecutivoNDC.Text) Then ln_ConsecutivoNDC = tbConsecutivoNDC.Text

        If tbSerieTraslados.Text.Trim.Length > 0 Then ls_SerieTraslados = tbSerieTraslados.Text
        If IsNumeric(tbConsecutivoTraslados.Text) Then ln_ConsecutivoTraslados = tbConsecutivoTraslados.Text

        If tbSerieRetenciones.Text.Trim.Length > 0 Then ls_SerieRetenciones = tbSerieRetenciones.Text
        If IsNumeric(tbConsecutivoRetenciones.Text) Then ln_ConsecutivoRetenciones = tbConsecutivoRetenciones.Text

        rsData = oMantCajas.GrabarDatosCaja(pBaseDeDatos, pServidor, pAlmacen, 0, IIf(rbTicket.Checked, 1, 2), cboMembreteT.SelectedValue, cboLeyendaT.SelectedValue, IIf(chkMostrarCodigo.CheckState = CheckState.Checked, True, False), chbUsarCG.Checked, ls_SerieFacturas, ln_ConsecutivoFacturas, ls_SerieCDP, ln_ConsecutivoCDP, ls_SerieNDC, ln_ConsecutivoNDC, ls_SerieTraslados, ln_ConsecutivoTraslados, ls_SerieRetenciones, ln_ConsecutivoRetenciones, pNombreDeUsuario.Trim, Format(Now, MascaraFechaAMD))

        If rsData.HasRows Then
            rsData.Read()
            If rsData("Resultado") = "OK" Then
                tbCaja.Text = rsData("Llave")

                MsgBox("El registro se grabo con el numero [" & tbCaja.Text & "]", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "REGISTRO GRABADO")

                ln_Resultado = 1
            End If
        End If

        rsData.Close()

        Return ln_Resultado
    End Function

    ''' <summary>
    ''' Updates the box whose number is in tbCaja, using 0 when that text is not numeric. Print mode
    ''' is 1 for ticket, 2 for note, and 0 if neither radio is checked. Returns 1 whenever the main
    ''' update is not NOK, even if the printer update that follows reports NOK, which only shows a
    ''' message.
    ''' </summary>
    Private Function RegrabarRegistro() As Integer
        Dim rsData As OleDbDataReader = Nothing
        Dim ln_Resultado As Integer = 0
        Dim Caja As Integer = 0
        Dim ImprimirTicket As Integer = 0

        Dim ls_SerieFacturas As Object = Nothing
        Dim ln_ConsecutivoFacturas As Integer = 0
        Dim ls_SerieCDP As Object = Nothing
        Dim ln_ConsecutivoCDP As Integer = 0
        Dim ls_SerieNDC As Object = Nothing
        Dim ln_ConsecutivoNDC As Integer = 0
        Dim ls_SerieTraslados As Object = Nothing
        Dim ln_ConsecutivoTraslados As Integer = 0
        Dim ls_SerieRetenciones As Object = Nothing
        Dim ln_ConsecutivoRetenciones As Integer = 0

        If IsNumeric(tbCaja.Text) Then Caja = tbCaja.Text

        If rbTicket.Checked Then
            ImprimirTicket = 1
        ElseIf rbNota.Checked Then
            ImprimirTicket = 2
        End If

        If tbSerieFacturas.Text.Trim.Length > 0 Then ls_SerieFacturas = tbSerieFacturas.Text
        If IsNumeric(tbConsecutivoFacturas.Text) Then ln_ConsecutivoFacturas = tbConsecutivoFacturas.Text

        If tbSerieCDP.Text.Trim.Length > 0 Then ls_SerieCDP = tbSerieCDP.Text
        If IsNumeric(tbConsecutivoCDP.Text) Then ln_ConsecutivoCDP = tbConsecutivoCDP.Text

        If tbSerieNDC.Text.Trim.Length > 0 Then ls_SerieNDC = tbSerieNDC.Text
        If IsNumeric(tbConsecutivoNDC.Text) Then ln_ConsecutivoNDC = tbConsecutivoNDC.Text

        If tbSerieTraslados.Text.Trim.Length > 0 Then ls_SerieTraslados = tbSerieTraslados.Text
        If IsNumeric(tbConsecutivoTraslados.Text) Then ln_ConsecutivoTraslados = tbConsecutivoTraslados.Text

        If tbSerieRetenciones.Text.Trim.Length > 0 Then ls_SerieRetenciones = tbSerieRetenciones.Text
        If IsNumeric(tbConsecutivoRetenciones.Text) Then ln_ConsecutivoRetenciones = tbConsecutivoRetenciones.Text

        rsData = oMantCajas.RegrabarDatosCaja(pBaseDeDatos, pServidor, pAlmacen, Caja, ImprimirTicket, cboMembreteT.SelectedValue, cboLeyendaT.SelectedValue, chkMostrarCodigo.Checked, chbUsarCG.Checked, ls_SerieFacturas, ln_ConsecutivoFacturas, ls_SerieCDP, ln_ConsecutivoCDP, ls_SerieNDC, ln_ConsecutivoNDC, ls_SerieTraslados, ln_ConsecutivoTraslados, ls_SerieRetenciones, ln_ConsecutivoRetenciones, pNombreDeUsuario.Trim, Format(Now, MascaraFechaAMD))
        If rsData.HasRows Then
            rsData.Read()
            If rsData("Resultado") = "NOK" Then
                MsgBox("El registro no se actualizo correctamente. Notifique a su adiministrador de sistema.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "ERROR AL ACTUALIZAR")
            Else
                '-- Actualiza las impresoras
                If dgvImpresoras.Rows.Count > 0 AndAlso dgvImpresoras.Item(2, 0).Value.ToString.Trim.Length > 0 Then
                    ' The first reader is closed before the variable is reassigned, so it is not
                    ' left open. The Close at the end then closes whichever reader is current.
                    rsData.Close()

                    rsData = oMantCajas.RegrabarDispositivoDeImpresion(pBaseDeDatos, pServidor, pAlmacen, Caja, dgvImpresoras.Item(2, 0).Value, dgvImpresoras.Item(3, 0).Value, dgvImpresoras.Item(4, 0).Value)

                    If rsData.HasRows Then
                        rsData.Read()
                        If rsData("Resultado") = "NOK" Then
                            MsgBox("El registro de impresora no se actualizo correctamente. Notifique a su adiministrador de sistema.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "ERROR AL ACTUALIZAR IMPRESORA")
                        End If
                    End If
                End If

                ln_Resultado = 1
            End If
        End If

        rsData.Close()

        Return ln_Resultado
    End Function

    ''' <summary>
    ''' The only requirement enforced is a selected letterhead. On failure a warning is shown, focus
    ''' moves to the combo, and False is returned so nothing is saved.
    ''' </summary>
    Private Function ValidarInformacionIntroducida() As Boolean
        Dim Continuar As Boolean = True

        If cboMembreteT.Text = "" Then
            MsgBox("Debe Seleccionar un membrete para el ticket.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "TICKETS")

            Continuar = False

            cboMembreteT.Focus()

            Return Continuar
        End If

        If Continuar AndAlso cboMembreteT.Text = "" Then
            MsgBox("Debe Seleccionar un membrete para el ticket.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "TICKETS")

            Continuar = False

            cboMembreteT.Focus()

            Return Continuar
        End If

        Return Continuar
    End Function

    ''' <summary>
    ''' Central action for the Accept button, chosen by mode. EnEspera loads the box whose number is
    ''' in tbCaja, using 0 when it is not numeric. Add and Modify validate, then save or update, and
    ''' raise CerrarElControl only when that succeeds, so a failure leaves the form open. Consult
    ''' just closes. Delete goes through btnBorrarClick.
    ''' </summary>
    Private Sub btnAceptarClick()
        Dim rsData As OleDbDataReader = Nothing
        Dim Caja As Integer = 0

        If IsNumeric(tbCaja.Text) Then
            Caja = tbCaja.Text
        End If

        If pProcesoDeOperacion = EnEspera Then
            ' Proceso de consulta de la caja
            rsData = oMantCajas.ConsultaDatosCaja(pBaseDeDatos, pServidor, pAlmacen, Caja)

            If rsData.HasRows Then
                ' The printer grid is filled from tbCaja with its own reader before
                ' MoverDatosRsAlFormulario reads the first row of this one.
                LlenarGridDeImpresoras()

                MoverDatosRsAlFormulario(rsData)
            Else
                MsgBox("No se ha encontrado la caja solicitada.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "CAJA NO ENCONTRADA")

                tbCaja.Focus()
            End If

            rsData.Close()
        ElseIf pProcesoDeOperacion = AgregandoRegistro Then
            If ValidarInformacionIntroducida() Then
                If GrabarRegistro() > 0 Then
                    RaiseEvent CerrarElControl()

                    Exit Sub
                End If
            End If
        ElseIf pProcesoDeOperacion = ModificandoRegistro Then
            If ValidarInformacionIntroducida() Then
                If RegrabarRegistro() > 0 Then
                    RaiseEvent CerrarElControl()

                    Exit Sub
                End If
            End If
        ElseIf pProcesoDeOperacion = ConsultandoRegistro Then
            RaiseEvent CerrarElControl()

            Exit Sub
        ElseIf pProcesoDeOperacion = BorrandoRegistro Then
            btnBorrarClick()
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation, with No as the default. Yes deletes the box and maps the result: the
    ''' specific code compared below gives the related-records message, 0 means success and closes
    ''' the control, and any other value gives a failure message. Every path ends in EnEspera. No
    ''' reloads the box and returns to EnEspera.
    ''' </summary>
    Private Sub btnBorrarClick()
        Dim rsData As OleDbDataReader = Nothing

        If CStr(MsgBox("El registro será eliminado de la base de datos" & vbNewLine & vbNewLine _
                       & "Esto podría llevarse algo de tiempo" & vbNewLine _
                       & "desea continuar con la operación...?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo + MsgBoxStyle.Question, "BORRAR REGISTRO")) = vbYes Then
            ProcesoDeOperacion = BorrandoRegistro

            Dim ln_Resultado As Long = BorrarRegistro()

            ' This particular result code is the one answered with the related-records message.
            ' The form is then made read-only and the control stays open.
            If ln_Resultado = vbObjectError + 3604 Then
                MsgBox("El registro tiene relacion con otras tablas." & vbNewLine _
                       & "Debe borrar primero los registros relacionados", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "BORRAR REGISTRO")

                ControlesEnOperacion()

                ProcesoDeOperacion = EnEspera

                Exit Sub
            ElseIf ln_Resultado = 0 Then
                MsgBox("El registro ha sido borrado", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "REGISTRO BORRADO")

                ' The mode returns to EnEspera before ControlesInicioOperacion(False) resets the
                ' form to box 0 with disabled controls, and only then is the close event raised.
                ProcesoDeOperacion = EnEspera

                ControlesInicioOperacion(False)

                RaiseEvent CerrarElControl()
            Else
                MsgBox("El registro no se pudo borrar. Notifique a su administrador de sistema.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "BORRAR REGISTRO")

                ControlesEnOperacion()

                ProcesoDeOperacion = EnEspera
            End If
        Else
            ' Proceso de consulta de la caja
            rsData = oMantCajas.ConsultaDatosCaja(pBaseDeDatos, pServidor, pAlmacen, tbCaja.Text)

            If rsData.HasRows Then
                MoverDatosRsAlFormulario(rsData)

                ControlesEnOperacion()

                ProcesoDeOperacion = EnEspera
            End If

            rsData.Close()
        End If
    End Sub

    Private Sub btnCancelarClick()
        RaiseEvent CerrarElControl()
    End Sub

    ''' <summary>
    ''' Unlocks editing. The local consecutive group follows the inverse of chbUsarCG. In add mode
    ''' it also sets defaults: ticket print, product code hidden, general consecutive off, no
    ''' letterhead or legend, and empty grids. Setting chbUsarCG.Checked to False fires its handler,
    ''' which clears the consecutive fields when the state actually changes.
    ''' </summary>
    Private Sub ControlesAgregaModifica()
        ' Datos generales
        rbTicket.Enabled = True
        rbNota.Enabled = True

        chkMostrarCodigo.Enabled = True
        chbUsarCG.Enabled = True

        gbConsecutivosLocales.Enabled = Not chbUsarCG.Checked

        ' Membrete
        cboMembreteT.Enabled = True
        dgvMembreteT.Enabled = True
        btnAgregarRM.Enabled = True
        btnEliminarRM.Enabled = True

        ' Leyenda
        cboLeyendaT.Enabled = True
        dgvLeyendaT.Enabled = True
        btnAgregarRL.Enabled = True
        btnEliminarRL.Enabled = True

        If pProcesoDeOperacion = AgregandoRegistro Then
            rbTicket.Checked = True

            chkMostrarCodigo.CheckState = CheckState.Unchecked
            chbUsarCG.Checked = False

            ' Membrete
            cboMembreteT.SelectedIndex = -1
            dgvMembreteT.DataSource = Nothing
            dgvMembreteT.Rows.Clear()

            ' Leyenda
            cboLeyendaT.SelectedIndex = -1
            dgvLeyendaT.DataSource = Nothing
            dgvLeyendaT.Rows.Clear()
        End If

        btnAceptar.Enabled = True
    End Sub

    ''' <summary>
    ''' Makes every field read-only and leaves only Accept enabled. ControlesEnOperacion and the
    ''' parameterless ControlesInicioOperacion set the same state.
    ''' </summary>
    Private Sub ControlesBorrar()
        ' Datos generales
        rbTicket.Enabled = False
        rbNota.Enabled = False

        chkMostrarCodigo.Enabled = False
        chbUsarCG.Enabled = False
        gbConsecutivosLocales.Enabled = False

        ' Membrete
        cboMembreteT.Enabled = False
        dgvMembreteT.Enabled = False
        btnAgregarRM.Enabled = False
        btnEliminarRM.Enabled = False

        ' Leyenda
        cboLeyendaT.Enabled = False
        dgvLeyendaT.Enabled = False
        btnAgregarRL.Enabled = False
        btnEliminarRL.Enabled = False

        btnAceptar.Enabled = True
    End Sub

    Private Sub ControlesEnOperacion()
        ' Datos generales
        rbTicket.Enabled = False
        rbNota.Enabled = False

        chkMostrarCodigo.Enabled = False
        chbUsarCG.Enabled = False
        gbConsecutivosLocales.Enabled = False

        ' Membrete
        cboMembreteT.Enabled = False
        dgvMembreteT.Enabled = False
        btnAgregarRM.Enabled = False
        btnEliminarRM.Enabled = False

        ' Leyenda
        cboLeyendaT.Enabled = False
        dgvLeyendaT.Enabled = False
        btnAgregarRL.Enabled = False
        btnEliminarRL.Enabled = False

        btnAceptar.Enabled = True
    End Sub

    Private Sub ControlesInicioOperacion()
        ' Datos generales
        rbTicket.Enabled = False
        rbNota.Enabled = False

        chkMostrarCodigo.Enabled = False
        chbUsarCG.Enabled = False
        gbConsecutivosLocales.Enabled = False

        ' Membrete
        cboMembreteT.Enabled = False
        dgvMembreteT.Enabled = False
        btnAgregarRM.Enabled = False
        btnEliminarRM.Enabled = False

        ' Leyenda
        cboLeyendaT.Enabled = False
        dgvLeyendaT.Enabled = False
        btnAgregarRL.Enabled = False
        btnEliminarRL.Enabled = False

        btnAceptar.Enabled = True
    End Sub

    ''' <summary>
    ''' Impresora is the grid row index, sent to the server as index plus one. Only on a result
    ''' other than NOK are the row's three printer cells blanked. DoEvents lets the grid repaint
    ''' before returning.
    ''' </summary>
    Private Sub DesasignarImpresora(Impresora As Integer)
        Dim rsData As OleDbDataReader = Nothing
        Dim ln_Registro As Integer = 0

        If IsNumeric(tbCaja.Text) Then
            ln_Registro = tbCaja.Text
        End If

        rsData = oMantImpresoras.DesasignarImpresora(pBaseDeDatos, pServidor, pAlmacen, ln_Registro, Impresora + 1)

        If rsData.HasRows Then
            rsData.Read()
            If rsData("Resultado") = "NOK" Then
                MsgBox("Ocurrio un error al desasignar la impresora. Notifique a su Administrador de sistemas.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ERROR AL DESASIGNAR IMPRESORA")
            Else
                dgvImpresoras.Item(2, Impresora).Value = ""
                dgvImpresoras.Item(3, Impresora).Value = ""
                dgvImpresoras.Item(4, Impresora).Value = ""
            End If
        End If

        rsData.Close()

        dgvImpresoras.AutoResizeColumns()

        dgvImpresoras.Refresh()

        Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Entry point the host calls once the properties are set. Both combos must end up with items,
    ''' otherwise the form is reset with disabled controls, a warning is shown and the close event
    ''' is raised. For modify, consult and delete, pRegistro goes into tbCaja, the mode is switched
    ''' to EnEspera so btnAceptarClick runs its query branch, the control state is applied, and the
    ''' real mode is restored. For example, modifying box 7 sets tbCaja to "7", loads it, unlocks
    ''' editing and returns the mode to 3.
    ''' </summary>
    Sub InicializarControl()
        LlenarCombosDeMembretes()
        LlenarCombosDeLeyendas()

        If cboMembreteT.Items.Count > 0 And cboLeyendaT.Items.Count > 0 Then
            ControlesInicioOperacion(True)
        Else
            ControlesInicioOperacion(False)

            MsgBox("Aun no se tiene registrado algun registro de membrete y/o leyenda. Utilice primero esas opciones antes de intentarlo con la caja. Gracias.")

            RaiseEvent CerrarElControl()

            Exit Sub
        End If

        If pProcesoDeOperacion <> EnEspera Then
            If pProcesoDeOperacion = AgregandoRegistro Then
                ControlesAgregaModifica()
            ElseIf pProcesoDeOperacion = ModificandoRegistro Then
                tbCaja.Text = pRegistro

                pProcesoDeOperacion = EnEspera

                btnAceptarClick()

                ControlesAgregaModifica()

                pProcesoDeOperacion = ModificandoRegistro
            ElseIf pProcesoDeOperacion = ConsultandoRegistro Then
                tbCaja.Text = pRegistro

                pProcesoDeOperacion = EnEspera

                btnAceptarClick()

                ' The read-only state is applied after the load, because filling the grids fires
                ' RowsAdded, which re-enables the row buttons.
                ControlesBorrar()

                pProcesoDeOperacion = ConsultandoRegistro
            ElseIf pProcesoDeOperacion = BorrandoRegistro Then
                tbCaja.Text = pRegistro

                pProcesoDeOperacion = EnEspera

                btnAceptarClick()

                ControlesBorrar()

                pProcesoDeOperacion = BorrandoRegistro
            Else
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resets the ten consecutive fields to blank series and "0" numbers. It runs when general
    ''' consecutives are unchecked.
    ''' </summary>
    Private Sub LimpiarCamposConsecutivos()
        tbSerieFacturas.Text = ""
        tbSerieNDC.Text = ""
        tbSerieCDP.Text = ""
        tbSerieTraslados.Text = ""
        tbSerieRetenciones.Text = ""

        tbConsecutivoFacturas.Text = "0"
        tbConsecutivoNDC.Text = "0"
        tbConsecutivoCDP.Text = "0"
        tbConsecutivoTraslados.Text = "0"
        tbConsecutivoRetenciones.Text = "0"
    End Sub

    ''' <summary>
    ''' Binding the DataSource changes the combo text, which fires CombosMyL_TextChanged, and
    ''' Cargando keeps that handler from querying lines meanwhile. If the "Membretes" table is
    ''' missing or empty, the combo is left unbound, and InicializarControl then refuses to start
    ''' when it finds no items.
    ''' </summary>
    Private Sub LlenarCombosDeMembretes()
        Dim ds As DataSet = Nothing

        Cargando = True

        ds = oMantMembretes.ConsultaMembretesPorNombreDS(pBaseDeDatos, pServidor)

        If ds.Tables.Contains("Membretes") Then
            If ds.Tables("Membretes").Rows.Count > 0 Then
                cboMembreteT.DataSource = ds.Tables("Membretes")
                cboMembreteT.DisplayMember = "Descripcion"
                cboMembreteT.ValueMember = "Membrete"
            End If
        End If

        Cargando = False
    End Sub

    ''' <summary>
    ''' Same binding sequence for legends, reading the "Leyendas" table with the Leyenda column as
    ''' value and Descripcion as text.
    ''' </summary>
    Private Sub LlenarCombosDeLeyendas()
        Dim ds As DataSet = Nothing

        Cargando = True

        ds = oMantLeyendas.ConsultaLeyendasPorNombreDS(pBaseDeDatos, pServidor, 0)

        If ds.Tables.Contains("Leyendas") Then
            If ds.Tables("Leyendas").Rows.Count > 0 Then
                cboLeyendaT.DataSource = ds.Tables("Leyendas")
                cboLeyendaT.DisplayMember = "Descripcion"
                cboLeyendaT.ValueMember = "Leyenda"
            End If
        End If

        Cargando = False
    End Sub

    ''' <summary>
    ''' Column positions in dgvImpresoras. They match the literal indexes 0 to 4 used throughout
    ''' this control, with gi_Columnas as the count.
    ''' </summary>
    Const gi_Almacen = 0
    Const gi_Caja = 1
    Const gi_ImpresoraTermicaTickets = 2
    Const gi_ImpresoraMatrizTickets = 3
    Const gi_ImpresoraDocumentos = 4
    Const gi_Columnas = 5

    ''' <summary>
    ''' Rebuilds the printer grid for the box in tbCaja, using 0 when it is not numeric. Each reader
    ''' row adds a blank row from the six-slot array, which is then filled by column index with
    ''' trimmed printer names.
    ''' </summary>
    Private Sub LlenarGridDeImpresoras()
        Dim rsData As OleDbDataReader = Nothing
        Dim row(5) As String
        Dim ln_Caja As Integer = 0

        If IsNumeric(tbCaja.Text) Then
            ln_Caja = tbCaja.Text
        End If

        dgvImpresoras.Rows.Clear()

        rsData = oMantImpresoras.ListaDeImpresorasAsignadasCaja(pBaseDeDatos, pServidor, pAlmacen, ln_Caja)

        If rsData.HasRows Then
            Do While rsData.Read
                dgvImpresoras.Rows.Add(row)

                dgvImpresoras.Item(0, dgvImpresoras.Rows.Count - 1).Value = rsData("Almacen")
                dgvImpresoras.Item(1, dgvImpresoras.Rows.Count - 1).Value = rsData("Caja")
                dgvImpresoras.Item(2, dgvImpresoras.Rows.Count - 1).Value = rsData("ImpresoraTermicaTickets").ToString.Trim
                dgvImpresoras.Item(3, dgvImpresoras.Rows.Count - 1).Value = rsData("ImpresoraMatrizTickets").ToString.Trim
                dgvImpresoras.Item(4, dgvImpresoras.Rows.Count - 1).Value = rsData("ImpresoraDocumentos").ToString.Trim
            Loop
        End If

        rsData.Close()

        dgvImpresoras.AutoResizeColumns()

        dgvImpresoras.Refresh()

        Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Reads the first row only, since callers have already checked HasRows. Imprimir Ticket 0
    ''' clears both radios, 1 selects ticket, 2 selects note, and any other value leaves them
    ''' unchanged. chbUsarCG is set before the consecutive fields are filled, so the clearing its
    ''' handler performs on uncheck cannot wipe the loaded values.
    ''' </summary>
    Private Sub MoverDatosRsAlFormulario(rsData As OleDbDataReader)
        rsData.Read()

        tbDescripcion.Text = rsData("DescripcionCaja").ToString.Trim

        If rsData("Imprimir Ticket") = 0 Then
            rbTicket.Checked = False
            rbNota.Checked = False
        ElseIf rsData("Imprimir Ticket") = 1 Then
            rbTicket.Checked = True
            rbNota.Checked = False
        ElseIf rsData("Imprimir Ticket") = 2 Then
            rbTicket.Checked = False
            rbNota.Checked = True
        End If

        chkMostrarCodigo.CheckState = IIf(rsData("Mostrar codigo de producto") = True, CheckState.Checked, CheckState.Unchecked)

        If rsData("Usar consecutivo general") = True Then
            chbUsarCG.Checked = True
        Else
            chbUsarCG.Checked = False
        End If

        tbSerieFacturas.Text = rsData("Letra de facturas").ToString.Trim
        tbConsecutivoFacturas.Text = rsData("Consecutivo de facturas")
        tbSerieCDP.Text = rsData("Letra de complementos de pago").ToString.Trim
        tbConsecutivoCDP.Text = rsData("Consecutivo de complementos de pago")
        tbSerieNDC.Text = rsData("Letra de notas de credito").ToString.Trim
        tbConsecutivoNDC.Text = rsData("Consecutivo de notas de credito")
        tbSerieTraslados.Text = rsData("Letra de traslados").ToString.Trim
        tbConsecutivoTraslados.Text = rsData("Consecutivo de traslados")
        tbSerieRetenciones.Text = rsData("Letra de retenciones").ToString.Trim
        tbConsecutivoRetenciones.Text = rsData("Consecutivo de retenciones")

        '-- Membrete(S)
        cboMembreteT.SelectedValue = rsData("Membrete")

        If cboMembreteT.SelectedText > "" Then
            BuscarLosDatosDelMembreteSeleccionado(dgvMembreteT, cboMembreteT.SelectedValue)
        End If

        '-- Leyenda(S)
        cboLeyendaT.SelectedValue = rsData("Leyenda")

        If cboLeyendaT.SelectedText > "" Then
            BuscarLosDatosDeLaLeyendaSeleccionada(dgvLeyendaT, cboLeyendaT.SelectedValue)
        End If

        ' Ends any loading phase, so later combo text changes reload their grids again.
        Cargando = False
    End Sub

    ''' <summary>
    ''' Empties the grid and refills it with the letterhead's lines: column 0 gets the line number
    ''' and column 1 the trimmed text, centered. Adding and deleting are blocked during the fill,
    ''' and deleting is re-enabled afterwards even when no lines were found.
    ''' </summary>
    Private Sub BuscarLosDatosDelMembreteSeleccionado(ByRef dgv As System.Windows.Forms.DataGridView, Membrete As Integer)
        Dim row() As Object = New Object(2) {}
        Dim rsData As OleDbDataReader = Nothing

        dgv.DataSource = Nothing
        dgv.Rows.Clear()
        dgv.AllowUserToAddRows = False
        dgv.AllowUserToDeleteRows = False

        ' Consulta todos los renglones del membrete
        rsData = oMantMembretes.ConsultaDatosMembretes(pBaseDeDatos, pServidor, Membrete)

        If rsData.HasRows Then
            Do While rsData.Read
                dgv.Rows.Add(row)

                dgv.Item(0, dgv.Rows.Count - 1).Value = rsData("Renglon")
                dgv.Item(1, dgv.Rows.Count - 1).Value = rsData("DescripcionMembrete").ToString.Trim
            Loop

            Try
                dgv.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgv.AutoResizeColumns()
            Catch ex As Exception

            End Try

        End If

        rsData.Close()

        dgv.AllowUserToDeleteRows = True
    End Sub

    ''' <summary>
    ''' Same refill for legend lines. Here deleting is re-enabled only when the legend returned
    ''' rows.
    ''' </summary>
    Private Sub BuscarLosDatosDeLaLeyendaSeleccionada(ByRef dgv As System.Windows.Forms.DataGridView, Leyenda As Integer)
        Dim row() As Object = New Object(2) {}
        Dim rsData As OleDbDataReader = Nothing

        dgv.DataSource = Nothing
        dgv.Rows.Clear()
        dgv.AllowUserToAddRows = False
        dgv.AllowUserToDeleteRows = False

        ' Consulta todos los renglones de la leyenda
        rsData = oMantLeyendas.ConsultaDatosLeyendas(pBaseDeDatos, pServidor, Leyenda)

        If rsData.HasRows Then
            Do While rsData.Read
                dgv.Rows.Add(row)

                dgv.Item(0, dgv.Rows.Count - 1).Value = rsData("Renglon")
                dgv.Item(1, dgv.Rows.Count - 1).Value = rsData("DescripcionLeyenda").ToString.Trim
            Loop

            Try
                dgv.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgv.AutoResizeColumns()
            Catch ex As Exception
            End Try

            dgv.AllowUserToDeleteRows = True
        End If

        rsData.Close()
    End Sub

    ''' <summary>
    ''' Resets the form to box 0 with the description prefix "Caja " plus the warehouse padded to
    ''' three digits, so warehouse 5 gives "Caja 005-". Habilitar sets both the enabled state and
    ''' the checked state of the two radios. The combos and grids are always cleared.
    ''' </summary>
    Private Sub ControlesInicioOperacion(Habilitar As Boolean)
        tbCaja.Text = 0
        tbDescripcion.Text = "Caja " & Format(pAlmacen, "000") & "-"

        rbTicket.Enabled = Habilitar
        rbTicket.Checked = Habilitar
        rbNota.Enabled = Habilitar
        rbNota.Checked = Habilitar

        chkMostrarCodigo.Enabled = Habilitar
        chkMostrarCodigo.CheckState = CheckState.Unchecked

        cboMembreteT.Enabled = Habilitar
        cboMembreteT.SelectedIndex = -1
        cboLeyendaT.Enabled = Habilitar
        cboLeyendaT.SelectedIndex = -1

        dgvMembreteT.DataSource = Nothing
        dgvMembreteT.Rows.Clear()

        dgvLeyendaT.DataSource = Nothing
        dgvLeyendaT.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Copies the group's enabled state to each of the ten series and consecutive boxes. Every
    ''' change made by chbUsarCG or the control-state routines reaches them through this handler.
    ''' </summary>
    Private Sub gbConsecutivosLocales_EnabledChanged(sender As Object, e As EventArgs) Handles gbConsecutivosLocales.EnabledChanged
        tbSerieFacturas.Enabled = gbConsecutivosLocales.Enabled
        tbSerieNDC.Enabled = gbConsecutivosLocales.Enabled
        tbSerieCDP.Enabled = gbConsecutivosLocales.Enabled
        tbSerieTraslados.Enabled = gbConsecutivosLocales.Enabled
        tbSerieRetenciones.Enabled = gbConsecutivosLocales.Enabled

        tbConsecutivoFacturas.Enabled = gbConsecutivosLocales.Enabled
        tbConsecutivoNDC.Enabled = gbConsecutivosLocales.Enabled
        tbConsecutivoCDP.Enabled = gbConsecutivosLocales.Enabled
        tbConsecutivoTraslados.Enabled = gbConsecutivosLocales.Enabled
        tbConsecutivoRetenciones.Enabled = gbConsecutivosLocales.Enabled
    End Sub

End Class
