''' <summary>
''' Edits the configuration of one cotizador for a single almacen: the print mode (ticket or nota),
''' the membrete and leyenda it uses, two flags, and its assigned printers. The host sets the
''' write-only properties and then calls InicializarControl. That method binds the two combos and,
''' for modify, consult and delete modes, briefly switches to the waiting mode so that
''' btnAceptarClick loads the record before the mode is restored. Afterwards, btnAceptarClick
''' dispatches on pProcesoDeOperacion to query, insert, update or delete through the clsAVI7N
''' objects, whose write calls return a reader with a Resultado column of OK or NOK. The Cargando
''' flag keeps the combo handlers from loading grids while data sources are being bound. The control
''' never closes itself; it raises CerrarElControl for the host.
''' </summary>
Public Class ucCotizadores
    ''' <summary>
    ''' Connection values handed to every data-layer call; the host must set them before
    ''' InicializarControl, since the combos are filled from them there.
    ''' </summary>
    Private pServidor As String = ""
    Private pBaseDeDatos As String = ""
    Private pNombreDeUsuario As String = ""
    ''' <summary>
    ''' Almacen code sent with every cotizador and printer call and formatted into the default
    ''' description, so it must be set before InicializarControl.
    ''' </summary>
    Private pAlmacen As Integer = 0
    Private pAlmacenNombre As String = Nothing
    ''' <summary>
    ''' Number of the cotizador to load when the control starts in modify, consult or delete mode;
    ''' it is copied into tbCotizador.
    ''' </summary>
    Private pRegistro As Integer = 0
    ''' <summary>
    ''' Current mode, one of the constants below; btnAceptarClick branches on it and dgvImpresoras
    ''' only accepts clicks when it is AgregandoRegistro or ModificandoRegistro.
    ''' </summary>
    Private pProcesoDeOperacion As Integer = 0
    ''' <summary>
    ''' Mode codes; they must match the numbers the host assigns through ProcesoDeOperacion, and
    ''' EnEspera (0) doubles as the query branch in btnAceptarClick.
    ''' </summary>
    Private Const EnEspera As Integer = 0
    Private Const BuscandoRegistro As Integer = 1
    Private Const AgregandoRegistro As Integer = 2
    Private Const ModificandoRegistro As Integer = 3
    Private Const BorrandoRegistro As Integer = 4
    Private Const ConsultandoRegistro As Integer = 7
    ''' <summary>
    ''' Date mask sent with the user name on insert and update, so the current day is passed as
    ''' four-digit year, month and day joined by hyphens.
    ''' </summary>
    Private Const MascaraFechaAMD = "yyyy-MM-dd"
    'Declaracion de objetos
    Private oProcGenerales As New clsProcGenerales.clsProcGenerales
    ''' <summary>
    ''' Data-access objects; each call below returns either an OleDbDataReader or a DataSet built
    ''' from pBaseDeDatos and pServidor.
    ''' </summary>
    Private oMantAlmacenes As New clsAVI7N.clsMantAlmacenes
    Private oCotizadores As New clsAVI7N.clsCotizadores
    Private oCajas As New clsAVI7N.clsCajas
    Private oMantMembretes As New clsAVI7N.clsMantMembretes
    Private oMantLeyendas As New clsAVI7N.clsMantLeyendas
    Private oMantImpresoras As New clsAVI7N.clsMantImpresoras

    'Declaracion de eventos para el uso del formulario
    Public Event CerrarElControl()
    ''' <summary>
    ''' True only while a combo's DataSource is being assigned; CombosMyL_TextChanged checks it so
    ''' transient selections during binding do not trigger grid loads.
    ''' </summary>
    Private Cargando As Boolean = False
    Private AlmacenPoliticas As String = ""
    Private Const fg_Numero = 0
    Private Const fg_Descripcion = 1
    Private Const fg_Columnas = 2

    'Grid de Impresoras
    Private Const gi_Almacen = 0
    ''' <summary>
    ''' Column positions in dgvImpresoras; several methods use the literals 2, 3 and 4 for the same
    ''' printer columns, so reordering the grid means changing both.
    ''' </summary>
    Private Const gi_Cotizador = 1
    Private Const gi_ImpresoraTermicaTickets = 2
    Private Const gi_ImpresoraMatrizTickets = 3
    Private Const gi_ImpresoraDocumentos = 4
    Private Const gi_Columnas = 5

    ''' <summary>
    ''' Write-only inputs from the host; none of them is validated here, and they are read only when
    ''' InicializarControl, Load or Aceptar run.
    ''' </summary>
    WriteOnly Property Servidor As String
        Set(ByVal value As String)
            pServidor = value
        End Set
    End Property
    WriteOnly Property BaseDeDatos As String
        Set(ByVal value As String)
            pBaseDeDatos = value
        End Set
    End Property
    WriteOnly Property Almacen As Integer
        Set(ByVal value As Integer)
            pAlmacen = value
        End Set
    End Property
    WriteOnly Property AlmacenNombre As String
        Set(ByVal value As String)
            pAlmacenNombre = value
        End Set
    End Property
    WriteOnly Property Registro As Integer
        Set(ByVal value As Integer)
            pRegistro = value
        End Set
    End Property
    ''' <summary>
    ''' The same field is also rewritten internally, for example by btnBorrarClick and by
    ''' InicializarControl's temporary switch to EnEspera.
    ''' </summary>
    WriteOnly Property ProcesoDeOperacion As Integer
        Set(ByVal value As Integer)
            pProcesoDeOperacion = value
        End Set
    End Property
    WriteOnly Property NombreDeUsuario As String
        Set(ByVal value As String)
            pNombreDeUsuario = value
        End Set
    End Property
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        btnAceptarClick()
    End Sub
    ''' <summary>
    ''' Turning on AllowUserToAddRows appends the blank new-row placeholder, so Rows.Count - 1 now
    ''' addresses that row; its text column is unlocked and scrolled into view, and CellEndEdit
    ''' locks it and turns adding off again.
    ''' </summary>
    Private Sub btnAgregarRM_Click(sender As Object, e As EventArgs) Handles btnAgregarRM.Click
        dgvMembreteT.AllowUserToAddRows = True
        dgvMembreteT(1, dgvMembreteT.Rows.Count - 1).ReadOnly = False
        dgvMembreteT.FirstDisplayedScrollingRowIndex = dgvMembreteT.Rows.Count - 1
    End Sub
    ''' <summary>
    ''' Same sequence as the membrete button, applied to the leyenda grid.
    ''' </summary>
    Private Sub btnAgregarRL_Click(sender As Object, e As EventArgs) Handles btnAgregarRL.Click
        dgvLeyendaT.AllowUserToAddRows = True
        dgvLeyendaT(1, dgvLeyendaT.Rows.Count - 1).ReadOnly = False
        dgvLeyendaT.FirstDisplayedScrollingRowIndex = dgvLeyendaT.Rows.Count - 1
    End Sub
    Private Sub pbVideoTutorial_Click(sender As Object, e As EventArgs) Handles pbVideoTutorial.Click

        Dim oVideoTutorial As New clsVideoTutorial.clsVideoTutorial
        oVideoTutorial.Video = "https://www.youtube.com/embed/YL7NPtZTOtM"
        oVideoTutorial.VideoTutorial()

    End Sub
    Private Sub dgvMembreteT_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles dgvMembreteT.CellBeginEdit
    End Sub
    Private Sub dgvLeyendaT_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles dgvLeyendaT.CellBeginEdit
    End Sub
    ''' <summary>
    ''' Header clicks report index -1, so only real cells in add or modify mode react. Each printer
    ''' column opens frmBuscarImpresora modally and writes the trimmed choice into its own column.
    ''' These choices stay in the grid until RegrabarRegistro saves them. The quitar column, by
    ''' contrast, goes to the database at once through DesasignarImpresora.
    ''' </summary>
    Private Sub dgvImpresoras_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvImpresoras.CellClick
        Dim ofrmBuscarImpresora As frmBuscarImpresora
        'Asginamos impresora
        If e.ColumnIndex >= 0 And e.RowIndex >= 0 And (pProcesoDeOperacion = AgregandoRegistro Or pProcesoDeOperacion = ModificandoRegistro) Then
            If dgvImpresoras.Columns(e.ColumnIndex).Name = "dgvImpresoraTermicaTickets" Then
                ofrmBuscarImpresora = New frmBuscarImpresora
                ofrmBuscarImpresora.StartPosition = FormStartPosition.CenterParent
                ofrmBuscarImpresora.ShowDialog(Me)
                ' Closing the dialog without a choice leaves Impresora empty, so the cell keeps
                ' its previous value.
                If ofrmBuscarImpresora.Impresora <> vbNullString Then
                    dgvImpresoras(2, e.RowIndex).Value = ofrmBuscarImpresora.Impresora.ToString.Trim
                End If
                ofrmBuscarImpresora.Dispose()
                ofrmBuscarImpresora = Nothing
                dgvImpresoras.AutoResizeColumns()
            ElseIf dgvImpresoras.Columns(e.ColumnIndex).Name = "dgvImpresoraMatrizTickets" Then
                ofrmBuscarImpresora = New frmBuscarImpresora
                ofrmBuscarImpresora.StartPosition = FormStartPosition.CenterParent
                ofrmBuscarImpresora.ShowDialog(Me)
                If ofrmBuscarImpresora.Impresora <> vbNullString Then
                    dgvImpresoras(3, e.RowIndex).Value = ofrmBuscarImpresora.Impresora.ToString.Trim
                End If
                ofrmBuscarImpresora.Dispose()
                ofrmBuscarImpresora = Nothing
                dgvImpresoras.AutoResizeColumns()
            ElseIf dgvImpresoras.Columns(e.ColumnIndex).Name = "dgvImpresoraDocumentos" Then
                ofrmBuscarImpresora = New frmBuscarImpresora
                ofrmBuscarImpresora.StartPosition = FormStartPosition.CenterParent
                ofrmBuscarImpresora.ShowDialog(Me)
                If ofrmBuscarImpresora.Impresora <> vbNullString Then
                    dgvImpresoras(4, e.RowIndex).Value = ofrmBuscarImpresora.Impresora.ToString.Trim
                End If
                ofrmBuscarImpresora.Dispose()
                ofrmBuscarImpresora = Nothing
                dgvImpresoras.AutoResizeColumns()
            ElseIf dgvImpresoras.Columns(e.ColumnIndex).Name = "dgvQuitarImpresora" Then
                'Borramos laasignacion de impresora
                Dim res As Integer = MsgBox("Se quitarán las impresoras asignadas. Desea continuar?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.DefaultButton2, "QUITAR IMPRESORAS")
                If res = MsgBoxResult.Yes Then
                    'se quitan las impresoras asignadas
                    DesasignarImpresora(e.RowIndex)
                End If
                dgvImpresoras.AutoResizeColumns()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Counterpart of btnAgregarRM_Click: after one edit the text cell is read-only again and no
    ''' further placeholder row is offered.
    ''' </summary>
    Private Sub dgvMembreteT_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvMembreteT.CellEndEdit
        dgvMembreteT(1, e.RowIndex).ReadOnly = True
        dgvMembreteT.AllowUserToAddRows = False
    End Sub
    Private Sub dgvLeyendaT_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvLeyendaT.CellEndEdit
        dgvLeyendaT(1, e.RowIndex).ReadOnly = True
        dgvLeyendaT.AllowUserToAddRows = False
    End Sub
    Private Sub chkMostrarCodigo_CheckedChanged(sender As Object, e As EventArgs) Handles chkMostrarCodigo.CheckedChanged
        ' sender is late-bound here, so this relies on the project allowing late binding; the
        ' caption mirrors the check state as Si or No.
        If sender.CheckState = CheckState.Checked Then
            sender.Text = "Si"
        Else
            sender.Text = "No"
        End If

    End Sub
    Private Sub chbUsarCG_CheckedChanged(sender As Object, e As EventArgs) Handles chbUsarCG.CheckedChanged
        ' CheckState converts to Boolean, so Unchecked (0) shows No and both Checked and
        ' Indeterminate show Si.
        If chbUsarCG.CheckState Then
            chbUsarCG.Text = "Si"
        Else
            chbUsarCG.Text = "No"
        End If
    End Sub
    Private Sub dgvMembreteT_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgvMembreteT.EditingControlShowing
        ' Forces letterhead text to upper case as it is typed, which affects only the editing
        ' TextBox and not values already in the grid.
        If TypeOf e.Control Is TextBox Then '¿Es un TextBox?
            Dim obj As TextBox
            obj = e.Control
            obj.CharacterCasing = CharacterCasing.Upper
        End If
    End Sub
    Private Sub dgvLeyendaT_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgvLeyendaT.EditingControlShowing
        If TypeOf e.Control Is TextBox Then '¿Es un TextBox?
            Dim obj As TextBox
            obj = e.Control
            obj.CharacterCasing = CharacterCasing.Upper
        End If
    End Sub
    Private Sub tbNumero_KeyDown(sender As Object, e As KeyEventArgs)
        Select Case e.KeyCode
            Case 13
        End Select
    End Sub
    ''' <summary>
    ''' tbAlmacen is filled first; if AlmacenNombre was never set, Trim on Nothing throws, the empty
    ''' catch swallows it and the name box keeps its design-time text.
    ''' </summary>
    Private Sub ucCotizadors_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            'Llenar datos del almacen actual
            tbAlmacen.Text = pAlmacen
            tbAlmacenNombre.Text = pAlmacenNombre.Trim
        Catch ex As Exception

        End Try
        Cargando = False
    End Sub
    ''' <summary>
    ''' Any row addition, including those made by BuscarLosDatosDelMembreteSeleccionado, re-enables
    ''' these buttons; that is why InicializarControl applies ControlesBorrar only after loading the
    ''' record.
    ''' </summary>
    Private Sub dgvMembreteT_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgvMembreteT.RowsAdded
        btnAgregarRM.Enabled = True
        btnEliminarRM.Enabled = True
    End Sub
    Private Sub dgvLeyendaT_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgvLeyendaT.RowsAdded
        btnAgregarRL.Enabled = True
        btnEliminarRL.Enabled = True
    End Sub
    Private Sub tabConfiguraciones_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tabConfiguraciones.SelectedIndexChanged
        ' Index 2 is taken to be the printers tab; columns are refitted each time it is shown.
        If tabConfiguraciones.SelectedIndex = 2 Then
            dgvImpresoras.AutoResizeColumns()
        End If
    End Sub
    ''' <summary>
    ''' Shared by both combos and distinguished by control name. It is ignored while Cargando is
    ''' set, and the string comparison with "" is true for any non-empty text. The combo's
    ''' SelectedValue is then passed to the matching loader, which rebuilds that grid from the
    ''' database.
    ''' </summary>
    Private Sub CombosMyL_TextChanged(sender As Object, e As EventArgs) Handles cboMembreteT.TextChanged, cboLeyendaT.TextChanged
        If Not Cargando Then
            If sender.text > "" Then
                Select Case sender.name
                    Case "cboMembreteT"
                        BuscarLosDatosDelMembreteSeleccionado(dgvMembreteT, sender.Selectedvalue)
                    Case "cboLeyendaT"
                        BuscarLosDatosDeLaLeyendaSeleccionada(dgvLeyendaT, sender.Selectedvalue)
                End Select
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns 0 when the store reports success or returns no row; on NOK it returns the Codigo de
    ''' error column, which btnBorrarClick inspects. tbCotizador.Text is passed unconverted.
    ''' </summary>
    Private Function BorrarRegistro() As Long
        Dim vRes As Long = 0
        Dim rsData As OleDb.OleDbDataReader = Nothing
        rsData = oCotizadores.BorrarCotizador(pBaseDeDatos, pServidor, pAlmacen, tbCotizador.Text)
        If rsData.HasRows Then
            rsData.Read()
            If rsData("Resultado") = "NOK" Then
                vRes = rsData("Codigo de error")
            End If
        End If
        Return vRes
    End Function
    ''' <summary>
    ''' Returns -1 for a DBNull title or when no item's text equals the trimmed title; on a match it
    ''' returns the combo's current SelectedValue rather than the loop position.
    ''' </summary>
    Private Function BuscarElIndiceDelTitulo(Combo As ComboBox, Titulo As Object) As Integer
        Dim vRes As Integer = -1
        Dim obj As ComboBox = Combo
        If Not IsDBNull(Titulo) Then
            For x As Integer = 0 To obj.Items.Count - 1
                If obj.Items(x).ToString = Titulo.ToString.Trim Then
                    vRes = obj.SelectedValue
                    Exit For
                End If
            Next
        End If
        Return vRes
    End Function
    ''' <summary>
    ''' Sends 0 as the cotizador number; on OK the store's Llave becomes the new number shown in
    ''' tbCotizador. Print mode is 1 for ticket and 2 otherwise. The result is 1 only on OK, and no
    ''' message is shown on failure. Printer assignments are not written here.
    ''' </summary>
    Private Function GrabarRegistro() As Integer
        Dim vRes As Integer = 0
        Dim rsData As OleDb.OleDbDataReader = Nothing
        rsData = oCotizadores.GrabarDatosCotizador(pBaseDeDatos, pServidor, pAlmacen, 0, IIf(rbTicket.Checked, 1, 2), cboMembreteT.SelectedValue, cboLeyendaT.SelectedValue, IIf(chkMostrarCodigo.CheckState = CheckState.Checked, True, False), chbUsarCG.Checked, pNombreDeUsuario.Trim, Format(Now, MascaraFechaAMD))
        If rsData.HasRows Then
            rsData.Read()
            If rsData("Resultado") = "OK" Then
                tbCotizador.Text = rsData("Llave")
                MsgBox("El registro se grabo con el numero [" & tbCotizador.Text & "]", MsgBoxStyle.Information, "REGISTRO GRABADO")
                vRes = 1
            End If
        End If
        Return vRes
    End Function
    ''' <summary>
    ''' Returns 1 once the main update succeeds, even if the later printer update reports NOK, so
    ''' the host still closes the control after that message. A non-numeric number becomes 0, and
    ''' print mode is 0 when neither radio is checked.
    ''' </summary>
    Private Function RegrabarRegistro() As Integer
        Dim rsData As OleDb.OleDbDataReader = Nothing
        Dim vRes As Integer = 0
        Dim vImprimir As Integer = 0
        Dim vCotizador As Integer = 0
        If IsNumeric(tbCotizador.Text) Then
            vCotizador = tbCotizador.Text
        End If
        If rbTicket.Checked Then
            vImprimir = 1
        ElseIf rbNota.Checked Then
            vImprimir = 2
        End If
        rsData = oCotizadores.RegrabarDatosCotizador(pBaseDeDatos, pServidor, pAlmacen, vCotizador, vImprimir, cboMembreteT.SelectedValue, cboLeyendaT.SelectedValue, chkMostrarCodigo.Checked, chbUsarCG.Checked, pNombreDeUsuario.Trim, Format(Now, MascaraFechaAMD))
        If rsData.HasRows Then
            rsData.Read()
            If rsData("Resultado") = "NOK" Then
                MsgBox("El registro no se actualizo correctamente. Notifique a su adiministrador de sistema.", MsgBoxStyle.Information, "ERROR AL ACTUALIZAR")
            Else
                'Actualizacion de impresoras
                If dgvImpresoras.Rows.Count > 0 Then
                    ' Only the first grid row is saved, and only when its thermal ticket column is
                    ' non-empty; the matrix and document printers are sent along from the same
                    ' row.
                    If dgvImpresoras(gi_ImpresoraTermicaTickets, 0).Value.ToString.Trim.Length > 0 Then
                        rsData = oCotizadores.RegrabarDispositivoDeImpresion(pBaseDeDatos, pServidor, pAlmacen, vCotizador, dgvImpresoras(2, 0).Value, dgvImpresoras(3, 0).Value, dgvImpresoras(4, 0).Value)
                        If rsData.HasRows Then
                            rsData.Read()
                            If rsData("Resultado") = "NOK" Then
                                MsgBox("El registro de impresora no se actualizo correctamente. Notifique a su adiministrador de sistema.", MsgBoxStyle.Information, "ERROR AL ACTUALIZAR IMPRESORA")
                            End If
                        End If
                    End If
                End If
                vRes = 1
            End If
        End If
        Return vRes
    End Function
    ''' <summary>
    ''' Only the membrete combo is checked, and the first failure focuses it and returns False; the
    ''' leyenda combo is not validated here.
    ''' </summary>
    Private Function ValidarInformacionIntroducida() As Boolean
        Dim vRes As Boolean = True

        If cboMembreteT.Text = "" Then
            MsgBox("Debe Seleccionar un membrete para el ticket.", vbOKOnly + vbExclamation, "TICKETS")
            vRes = False
            cboMembreteT.Focus()
            Return vRes

        End If
        If vRes Then
            If cboMembreteT.Text = "" Then
                MsgBox("Debe Seleccionar un membrete para el ticket.", vbOKOnly + vbExclamation, "TICKETS")
                vRes = False
                cboMembreteT.Focus()
            End If
        End If

        Return vRes
    End Function
    ''' <summary>
    ''' Mode 0 is the query path: it loads printers and fields for the number in tbCotizador.
    ''' InicializarControl sets EnEspera temporarily to reuse it. Add and modify raise
    ''' CerrarElControl only after validation and a successful write, consult simply closes, and
    ''' delete defers to btnBorrarClick.
    ''' </summary>
    Private Sub btnAceptarClick()
        Dim rsData As OleDb.OleDbDataReader = Nothing
        Dim vCotizador As Integer = 0
        If IsNumeric(tbCotizador.Text) Then
            vCotizador = tbCotizador.Text
        End If

        If pProcesoDeOperacion = 0 Then
            'Consultar datos 
            rsData = oCotizadores.ConsultaDatosCotizador(pBaseDeDatos, pServidor, pAlmacen, vCotizador)
            If rsData.HasRows Then
                ' The printer grid is read through its own reader before MoverDatosRsAlFormulario
                ' consumes the first row of this one.
                LlenarGridDeImpresoras()
                MoverDatosRsAlFormulario(rsData)
            Else
                MsgBox("No se ha encontrado el cotizador solicitado.", vbOKOnly + vbExclamation, "COTIZADOR NO ENCONTRADO")
                tbCotizador.Focus()
            End If
            ' Only the query branch closes its reader; the write paths leave theirs to the data
            ' layer.
            rsData.Close()

        ElseIf pProcesoDeOperacion = AgregandoRegistro Then
            If ValidarInformacionIntroducida() Then
                If GrabarRegistro() > 0 Then
                    RaiseEvent CerrarElControl()
                End If
            End If
        ElseIf pProcesoDeOperacion = ModificandoRegistro Then
            If ValidarInformacionIntroducida() Then
                If RegrabarRegistro() > 0 Then
                    RaiseEvent CerrarElControl()
                End If
            End If
        ElseIf pProcesoDeOperacion = ConsultandoRegistro Then
            RaiseEvent CerrarElControl()
        ElseIf pProcesoDeOperacion = BorrandoRegistro Then
            btnBorrarClick()
        End If
    End Sub
    ''' <summary>
    ''' The result is 0 on success; -2147217900 is the one value this method reports as a
    ''' related-records conflict, resetting to EnEspera. Any other nonzero code shows nothing and
    ''' leaves the mode at BorrandoRegistro. Answering No reloads the record into the form and
    ''' returns to EnEspera.
    ''' </summary>
    Private Sub btnBorrarClick()
        Dim rsData As OleDb.OleDbDataReader = Nothing
        Dim vRes As Long = 0

        Dim res As Double = CInt(MsgBox("El registro será eliminado de la base de datos" & vbCrLf & vbCrLf & "Esto podría llevarse algo de tiempo" & vbCrLf & "desea continuar con la operación...?", vbQuestion + vbYesNo + vbDefaultButton2, "BORRAR REGISTRO"))
        Select Case res
            Case vbYes
                ' Written through the property, which sets the same field that btnAceptarClick
                ' reads.
                ProcesoDeOperacion = BorrandoRegistro
                vRes = BorrarRegistro()
                If vRes <> -2147217900 Then
                    If vRes = 0 Then
                        MsgBox("El registro ha sido borrado", vbOKOnly + vbInformation, "REGISTRO BORRADO")
                        ProcesoDeOperacion = EnEspera 'Estamos en espera de busqueda
                        ' The form is emptied and disabled before CerrarElControl, so nothing of
                        ' the deleted record remains visible if the host keeps the control.
                        ControlesInicioOperacion(False)
                        RaiseEvent CerrarElControl()
                    End If
                Else
                    MsgBox("El registro tiene relacion con otras tablas." & vbCrLf & "Debe borrar primero los registros relacionados", vbOKOnly + vbCritical, "BORRAR REGISTRO")
                    ControlesEnOperacion()
                    ProcesoDeOperacion = EnEspera 'Estamos en espera de busqueda
                    Exit Sub
                End If
            Case Else
                ' The text is converted implicitly to the query's number argument, so a
                ' non-numeric value is left to the conversion.
                rsData = oCotizadores.ConsultaDatosCotizador(pBaseDeDatos, pServidor, pAlmacen, tbCotizador.Text)
                If rsData.HasRows Then
                    MoverDatosRsAlFormulario(rsData)
                    ControlesEnOperacion()
                    ProcesoDeOperacion = EnEspera 'Estamos en espera de busqueda
                End If
        End Select
    End Sub
    Private Sub btnCancelarClick()
        RaiseEvent CerrarElControl()
    End Sub
    ''' <summary>
    ''' Enables every editable control. Only in add mode are values also reset: ticket selected,
    ''' flags off, no selection and empty grids. In modify mode the values just loaded by
    ''' btnAceptarClick are kept.
    ''' </summary>
    Private Sub ControlesAgregaModifica()
        rbTicket.Enabled = True
        rbNota.Enabled = True
        chkMostrarCodigo.Enabled = True
        chbUsarCG.Enabled = True
        cboMembreteT.Enabled = True
        dgvMembreteT.Enabled = True
        btnAgregarRM.Enabled = True
        btnEliminarRM.Enabled = True
        cboLeyendaT.Enabled = True
        dgvLeyendaT.Enabled = True
        btnAgregarRL.Enabled = True
        btnEliminarRL.Enabled = True
        If pProcesoDeOperacion = AgregandoRegistro Then
            rbTicket.Checked = True
            chkMostrarCodigo.CheckState = CheckState.Unchecked
            chbUsarCG.Checked = False
            cboMembreteT.SelectedIndex = -1
            dgvMembreteT.DataSource = Nothing
            dgvMembreteT.Rows.Clear()
            cboLeyendaT.SelectedIndex = -1
            dgvLeyendaT.DataSource = Nothing
            dgvLeyendaT.Rows.Clear()
        End If
        btnAceptar.Enabled = True
    End Sub
    ''' <summary>
    ''' Locks every editable control but keeps Aceptar on, so consult can close and delete can ask
    ''' for confirmation; ControlesEnOperacion and the parameterless ControlesInicioOperacion apply
    ''' the same settings.
    ''' </summary>
    Private Sub ControlesBorrar()
        rbTicket.Enabled = False
        rbNota.Enabled = False
        chkMostrarCodigo.Enabled = False
        chbUsarCG.Enabled = False
        cboMembreteT.Enabled = False
        dgvMembreteT.Enabled = False
        btnAgregarRM.Enabled = False
        btnEliminarRM.Enabled = False
        cboLeyendaT.Enabled = False
        dgvLeyendaT.Enabled = False
        btnAgregarRL.Enabled = False
        btnEliminarRL.Enabled = False
        btnAceptar.Enabled = True
    End Sub
    Private Sub ControlesEnOperacion()
        rbTicket.Enabled = False
        rbNota.Enabled = False
        chkMostrarCodigo.Enabled = False
        chbUsarCG.Enabled = False
        cboMembreteT.Enabled = False
        dgvMembreteT.Enabled = False
        btnAgregarRM.Enabled = False
        btnEliminarRM.Enabled = False
        cboLeyendaT.Enabled = False
        dgvLeyendaT.Enabled = False
        btnAgregarRL.Enabled = False
        btnEliminarRL.Enabled = False
        btnAceptar.Enabled = True
    End Sub
    Private Sub ControlesInicioOperacion()
        rbTicket.Enabled = False
        rbNota.Enabled = False
        chkMostrarCodigo.Enabled = False
        chbUsarCG.Enabled = False
        cboMembreteT.Enabled = False
        dgvMembreteT.Enabled = False
        btnAgregarRM.Enabled = False
        btnEliminarRM.Enabled = False
        cboLeyendaT.Enabled = False
        dgvLeyendaT.Enabled = False
        btnAgregarRL.Enabled = False
        btnEliminarRL.Enabled = False
        btnAceptar.Enabled = True

    End Sub
    ''' <summary>
    ''' Impresora is the grid row index and is sent to the data layer plus one, so row 0 goes as 1.
    ''' The three printer cells are blanked only when the result is not NOK, and an empty reader
    ''' leaves them as they are. DoEvents lets the repaint show before returning.
    ''' </summary>
    Private Sub DesasignarImpresora(Impresora As Integer)
        Dim rsData As OleDb.OleDbDataReader = Nothing
        Dim vCotizador As Integer = 0
        If IsNumeric(tbCotizador.Text) Then
            vCotizador = tbCotizador.Text
        End If
        rsData = oMantImpresoras.DesasignarImpresora(pBaseDeDatos, pServidor, pAlmacen, vCotizador, Impresora + 1)
        If rsData.HasRows Then
            rsData.Read()
            If rsData("Resultado") = "NOK" Then
                MsgBox("Ocurrio un error al desasignar la impresora. Notifique a su Administrador de sistemas.", MsgBoxStyle.Critical, "ERROR AL DESASIGNAR IMPRESORA")
            Else
                dgvImpresoras(2, Impresora).Value = ""
                dgvImpresoras(3, Impresora).Value = ""
                dgvImpresoras(4, Impresora).Value = ""
            End If
        End If
        dgvImpresoras.AutoResizeColumns()
        dgvImpresoras.Refresh()
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Inicializa los valores del formulario cuando se inicia
    ''' </summary>
    Public Sub InicializarControl()
        ' Both combos must end up with items; otherwise the form is reset disabled, the user is
        ' told to register membretes or leyendas first, and the host is asked to close.
        LlenarCombosDeMembretes()
        LlenarCombosDeLeyendas()
        ' And evaluates both counts, and an unbound combo has zero items, so an empty or missing
        ' table in either DataSet takes the Else branch.
        If cboMembreteT.Items.Count > 0 And cboLeyendaT.Items.Count > 0 Then
            ControlesInicioOperacion(True)
        Else
            ControlesInicioOperacion(False)
            MsgBox("Aun no se tiene registrado algun registro de membrete y/o leyenda. Utilice primero esas opciones antes de intentarlo con la Cotizador. Gracias.")
            RaiseEvent CerrarElControl()
            Exit Sub
        End If

        ' Waiting mode keeps the controls from ControlesInicioOperacion(True), ready for the user
        ' to type a number and press Aceptar.
        If pProcesoDeOperacion = EnEspera Then
            'Estos controles se dejan preparados para la consulta
        ElseIf pProcesoDeOperacion = AgregandoRegistro Then
            ControlesAgregaModifica()
        ElseIf pProcesoDeOperacion = ModificandoRegistro Then
            ' The temporary EnEspera makes btnAceptarClick run its query for pRegistro; the real
            ' mode is restored afterwards so the next Aceptar performs the update.
            tbCotizador.Text = pRegistro
            pProcesoDeOperacion = EnEspera
            btnAceptarClick()
            ControlesAgregaModifica()
            pProcesoDeOperacion = ModificandoRegistro
        ElseIf pProcesoDeOperacion = ConsultandoRegistro Then
            tbCotizador.Text = pRegistro
            pProcesoDeOperacion = EnEspera
            btnAceptarClick()
            ' Applied after the load because rows added to the grids re-enable their buttons;
            ' ControlesBorrar then locks them again.
            ControlesBorrar()
            pProcesoDeOperacion = ConsultandoRegistro
        ElseIf pProcesoDeOperacion = BorrandoRegistro Then
            tbCotizador.Text = pRegistro
            pProcesoDeOperacion = EnEspera
            btnAceptarClick()
            ControlesBorrar()
            pProcesoDeOperacion = BorrandoRegistro
        End If
    End Sub
    Private Sub LlenarCombosDeMembretes()
        Dim rsData As DataSet = Nothing
        ' Assigning DataSource fires the combo's TextChanged, so Cargando is raised first; with no
        ' rows the combo stays unbound and empty.
        Cargando = True
        rsData = oMantMembretes.ConsultaMembretesPorNombreDS(pBaseDeDatos, pServidor)
        If rsData.Tables.Contains("Membretes") Then
            If rsData.Tables("Membretes").Rows.Count > 0 Then
                cboMembreteT.DataSource = rsData.Tables("Membretes")
                cboMembreteT.DisplayMember = "Descripcion"
                cboMembreteT.ValueMember = "Membrete"
            End If
        End If
        Cargando = False
    End Sub
    Private Sub LlenarCombosDeLeyendas()
        Dim rsData As DataSet = Nothing
        Cargando = True
        ' Same binding pattern for leyendas, read from a table named Leyendas with Leyenda as the
        ' value column.
        rsData = oMantLeyendas.ConsultaLeyendasPorNombreDS(pBaseDeDatos, pServidor, 0)
        If rsData.Tables.Contains("Leyendas") Then
            If rsData.Tables("Leyendas").Rows.Count > 0 Then
                cboLeyendaT.DataSource = rsData.Tables("Leyendas")
                cboLeyendaT.DisplayMember = "Descripcion"
                cboLeyendaT.ValueMember = "Leyenda"
            End If
        End If
        Cargando = False
    End Sub
    ''' <summary>
    ''' Adds one row per assigned-printer record, using a blank string array as placeholder values
    ''' that are overwritten at once. The almacen and cotizador columns come from the form's current
    ''' values, not from the reader.
    ''' </summary>
    Private Sub LlenarGridDeImpresoras()
        Dim rs As OleDb.OleDbDataReader = Nothing
        Dim vCotizador As Integer = 0
        Dim vRen As String() = New String(5) {}
        If IsNumeric(tbCotizador.Text) Then
            vCotizador = tbCotizador.Text
        End If
        rs = oMantImpresoras.ListaDeImpresorasAsignadasCotizador(pBaseDeDatos, pServidor, pAlmacen, vCotizador)
        If rs.HasRows Then
            Do While rs.Read
                dgvImpresoras.Rows.Add(vRen)
                dgvImpresoras(gi_Almacen, dgvImpresoras.Rows.Count - 1).Value = pAlmacen
                dgvImpresoras(gi_Cotizador, dgvImpresoras.Rows.Count - 1).Value = vCotizador
                dgvImpresoras(gi_ImpresoraTermicaTickets, dgvImpresoras.Rows.Count - 1).Value = rs("ImpresoraTickets1").ToString.Trim
                dgvImpresoras(gi_ImpresoraMatrizTickets, dgvImpresoras.Rows.Count - 1).Value = rs("ImpresoraTickets2").ToString.Trim
                dgvImpresoras(gi_ImpresoraDocumentos, dgvImpresoras.Rows.Count - 1).Value = rs("ImpresoraDocumentos").ToString.Trim
            Loop
        End If
        dgvImpresoras.AutoResizeColumns()
        dgvImpresoras.Refresh()
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Consumes the first row only. Imprimir Ticket maps 0 to neither radio, 1 to ticket and 2 to
    ''' nota; any other value leaves the radios as they were. The flags follow the two Boolean
    ''' columns, and the combos are positioned by value. Each grid is loaded here only when the
    ''' combo's SelectedText is non-empty.
    ''' </summary>
    Private Sub MoverDatosRsAlFormulario(ByVal rsData As OleDb.OleDbDataReader)
        rsData.Read()
        tbDescripcion.Text = rsData("DescripcionCotizador").ToString.Trim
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
        cboMembreteT.SelectedValue = rsData("Membrete")
        If cboMembreteT.SelectedText > "" Then
            BuscarLosDatosDelMembreteSeleccionado(dgvMembreteT, cboMembreteT.SelectedValue)
        End If
        cboLeyendaT.SelectedValue = rsData("Leyenda")
        If cboLeyendaT.SelectedText > "" Then
            BuscarLosDatosDeLaLeyendaSeleccionada(dgvLeyendaT, cboLeyendaT.SelectedValue)
        End If

        Cargando = False

    End Sub
    ''' <summary>
    ''' Clears the grid and blocks adding and deleting while it is filled. Each reader row adds a
    ''' line, with Renglon in column 0 and the trimmed text in column 1. Formatting errors are
    ''' swallowed, and deleting is always re-enabled at the end, even when the membrete has no
    ''' lines.
    ''' </summary>
    Private Sub BuscarLosDatosDelMembreteSeleccionado(ByRef dgv As DataGridView, Membrete As Integer)
        Dim vDatos(2) As Object
        Dim rsData As OleDb.OleDbDataReader = Nothing
        dgv.DataSource = Nothing
        dgv.Rows.Clear()
        dgv.AllowUserToAddRows = False
        dgv.AllowUserToDeleteRows = False
        rsData = oMantMembretes.ConsultaDatosMembretes(pBaseDeDatos, pServidor, Membrete)
        If rsData.HasRows Then
            Do While rsData.Read()
                dgv.Rows.Add(vDatos)
                dgv(0, dgv.Rows.Count - 1).Value = rsData("Renglon")
                dgv(1, dgv.Rows.Count - 1).Value = rsData("DescripcionMembrete").ToString.Trim
            Loop
            Try
                dgv.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgv.AutoResizeColumns()
            Catch ex As Exception

            End Try
        End If
        dgv.AllowUserToDeleteRows = True
    End Sub
    ''' <summary>
    ''' Same fill as the membrete version, except deleting is re-enabled only when the leyenda
    ''' returned rows.
    ''' </summary>
    Private Sub BuscarLosDatosDeLaLeyendaSeleccionada(ByRef dgv As DataGridView, Leyenda As Integer)

        Dim vDatos(2) As Object
        Dim rsData As OleDb.OleDbDataReader = Nothing
        dgv.DataSource = Nothing
        dgv.Rows.Clear()
        dgv.AllowUserToAddRows = False
        dgv.AllowUserToDeleteRows = False
        rsData = oMantLeyendas.ConsultaDatosLeyendas(pBaseDeDatos, pServidor, Leyenda)
        If rsData.HasRows Then
            Do While rsData.Read()
                dgv.Rows.Add(vDatos)
                dgv(0, dgv.Rows.Count - 1).Value = rsData("Renglon")
                dgv(1, dgv.Rows.Count - 1).Value = rsData("DescripcionLeyenda").ToString.Trim
            Loop
            Try
                dgv.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgv.AutoResizeColumns()
            Catch ex As Exception

            End Try
            dgv.AllowUserToDeleteRows = True
        End If
    End Sub
    ''' <summary>
    ''' Resets the form to a blank record: number 0 and a description built from the almacen padded
    ''' to three digits, so almacen 7 gives Cotizador 007-. Habilitar sets both the enabled state
    ''' and the Checked value of each radio. chbUsarCG is not touched.
    ''' </summary>
    Private Sub ControlesInicioOperacion(Habilitar As Boolean)
        tbCotizador.Text = 0
        tbDescripcion.Text = "Cotizador " + Format(pAlmacen, "000") + "-"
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
End Class
