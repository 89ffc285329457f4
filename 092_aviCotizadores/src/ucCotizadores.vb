Imports clsAVI7N
''' <summary>
''' Settings panel for one quoting station. A host sets the write-only properties, calls
''' InicializarControl and listens for CerrarElControl to remove the panel. pProcesoDeOperacion
''' decides what the Aceptar button does: look up, add, update, delete or just close. Values read
''' from the station record that the panel never shows are kept in fields, so an update can send
''' them back unchanged.
''' </summary>
Public Class ucCotizadores

    ''' <summary>
    ''' Raised whenever the panel's work is finished or cannot start: after a successful add, update
    ''' or delete, on Aceptar in view mode, and when no T headers or footers exist yet.
    ''' </summary>
    Public Event CerrarElControl()

    ''' <summary>
    ''' True while combo data sources are being bound, so CombosMyL_TextChanged ignores the
    ''' TextChanged events that binding fires.
    ''' </summary>
    Private Cargando As Boolean = False
    Private pServidor As String = ""
    Private pBaseDeDatos As String = ""
    Private pNombreDeUsuario As String = ""
    Private pAlmacen As Integer = 0
    Private pAlmacenNombre As String = Nothing
    Private pRegistro As Integer = 0
    ''' <summary>
    ''' Current mode, one of the constants below. Some routines switch it to EnEspera for a moment
    ''' so btnAceptarClick runs its lookup branch, then restore it.
    ''' </summary>
    Private pProcesoDeOperacion As Integer = 0
    ''' <summary>
    ''' EnEspera is 0, the value btnAceptarClick tests literally for the lookup branch.
    ''' </summary>
    Private Const EnEspera As Integer = 0
    Private Const BuscandoRegistro As Integer = 1
    Private Const AgregandoRegistro As Integer = 2
    Private Const ModificandoRegistro As Integer = 3
    Private Const BorrandoRegistro As Integer = 4
    Private Const ConsultandoRegistro As Integer = 7
    Private Const MascaraFechaAMD As String = "yyyy-MM-dd"
    Private FolioCotizacion As Integer = 0
    ''' <summary>
    ''' From here to HandShake: printer, paper-width, scale and serial settings plus
    ''' FolioCotizacion. MoverDatosRsAlFormulario fills them and RegrabarRegistro passes them back.
    ''' An update without a prior lookup would send these initial values instead.
    ''' </summary>
    Private ImpresoraTermicaTickets = Nothing
    Private TipoDeImpresoraTT = Nothing
    Private DescripcionITT = Nothing
    Private EspecificarAnchoITT As Boolean = False
    Private ITT48 As Boolean = False
    Private ITT58 As Boolean = False
    Private ITT80 As Boolean = False
    Private ITTMAC = Nothing
    Private ImpresoraMatrizTickets = Nothing
    Private TipoDeImpresoraMT = Nothing
    Private DescripcionIMT = Nothing
    Private EspecificarAnchoIMT As Boolean = False
    Private IMT48 As Boolean = False
    Private IMT58 As Boolean = False
    Private IMT80 As Boolean = False
    Private IMTMAC = Nothing
    Private ImpresoraDocumentos = Nothing
    Private TipoDeImpresoraD = Nothing
    Private DescripcionD = Nothing
    Private IDMAC = False
    Private UsarBascula As Boolean = False
    Private Puerto = Nothing
    Private BaudRate As Integer = Nothing
    Private Datos = Nothing
    Private Paridad = Nothing
    Private HandShake = Nothing
    Private oProcGenerales As New clsProcGenerales.clsProcGenerales
    Private oMantAlmacenes As New clsMantAlmacenes
    Private oCotizadores As New clsCotizadores
    Private oCajas As New clsALVIVIO.clsCajas
    Private oMantMembretes As New clsMantMembretes
    Private oMantLeyendas As New clsMantLeyendas
    Private oMantImpresoras As New clsMantImpresoras
    Private Const fg_Numero As Integer = 0
    Private Const fg_Descripcion As Integer = 1
    Private Const fg_Columnas As Integer = 2
    Private AlmacenPoliticas As String = ""

    ''' <summary>
    ''' Column indexes of dgvImpresoras, in the order its columns are added in the designer;
    ''' reordering the columns there requires changing these.
    ''' </summary>
    Private Const gi_Almacen As Integer = 0
    Private Const gi_Cotizador As Integer = 1
    Private Const gi_ImpresoraTermicaTickets = 2
    Private Const gi_ImpresoraMatrizTickets = 3
    Private Const gi_ImpresoraDocumentos = 4
    Private Const gi_Columnas = 5

    ''' <summary>
    ''' Write-only connection and context values. They must be set before InicializarControl, which
    ''' uses them for every query.
    ''' </summary>
    Public WriteOnly Property Servidor As String
        Set(value As String)
            pServidor = value
        End Set
    End Property

    Public WriteOnly Property BaseDeDatos As String
        Set(value As String)
            pBaseDeDatos = value
        End Set
    End Property

    Public WriteOnly Property Almacen As Integer
        Set(value As Integer)
            pAlmacen = value
        End Set
    End Property
    Public WriteOnly Property AlmacenNombre As String
        Set(value As String)
            pAlmacenNombre = value
        End Set
    End Property

    ''' <summary>
    ''' Number of the station to load in modify, view or delete modes; InicializarControl copies it
    ''' into tbCotizador.
    ''' </summary>
    Public WriteOnly Property Registro As Integer
        Set(value As Integer)
            pRegistro = value
        End Set
    End Property

    ''' <summary>
    ''' Expected values are EnEspera, AgregandoRegistro, ModificandoRegistro, BorrandoRegistro or
    ''' ConsultandoRegistro. With any other value Aceptar does nothing and InicializarControl skips
    ''' the mode-specific setup.
    ''' </summary>
    Public WriteOnly Property ProcesoDeOperacion As Integer
        Set(value As Integer)
            pProcesoDeOperacion = value
        End Set
    End Property

    Public WriteOnly Property NombreDeUsuario As String
        Set(value As String)
            pNombreDeUsuario = value
        End Set
    End Property

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        btnAceptarClick()
    End Sub

    ''' <summary>
    ''' Turns on the grid's new-row placeholder, which becomes the last row, makes its description
    ''' cell (column 1) writable and scrolls it into view.
    ''' </summary>
    Private Sub btnAgregarRM_Click(sender As Object, e As EventArgs)
        dgvMembreteT.AllowUserToAddRows = True
        dgvMembreteT.Item(1, dgvMembreteT.Rows.Count - 1).ReadOnly = False
        dgvMembreteT.FirstDisplayedScrollingRowIndex = dgvMembreteT.Rows.Count - 1

    End Sub

    ''' <summary>
    ''' Same as btnAgregarRM_Click, but for dgvLeyendaT.
    ''' </summary>
    Private Sub btnAgregarRL_Click(sender As Object, e As EventArgs)
        dgvLeyendaT.AllowUserToAddRows = True
        dgvLeyendaT.Item(1, dgvLeyendaT.Rows.Count - 1).ReadOnly = False
        dgvLeyendaT.FirstDisplayedScrollingRowIndex = dgvLeyendaT.Rows.Count - 1
    End Sub

    ''' <summary>
    ''' Clearing the selection empties the combo text, so CombosMyL_TextChanged does not reload the
    ''' grid and the grid keeps its rows. A save then sends Nothing for this footer.
    ''' </summary>
    Private Sub btnBorrarLeyendaM_Click(sender As Object, e As EventArgs) Handles btnBorrarLeyendaM.Click
        cboLeyendaM.SelectedIndex = -1
    End Sub

    Private Sub btnBorrarMembreteM_Click(sender As Object, e As EventArgs) Handles btnBorrarMembreteM.Click
        cboMembreteM.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' Opens the help video through clsVideoTutorial; the object is released right after the call.
    ''' </summary>
    Private Sub pbVideoTutorial_Click(sender As Object, e As EventArgs) Handles pbVideoTutorial.Click
        Dim oVideoTutorial As New clsVideoTutorial.clsVideoTutorial

        oVideoTutorial.Video = "https://www.youtube.com/watch?v=YL7NPtZTOtM"
        oVideoTutorial.VideoTutorial()
        oVideoTutorial = Nothing

    End Sub

    ''' <summary>
    ''' Checked means the M printer prints labels, so its header and footer selections and grids are
    ''' cleared and locked. Clearing a selection empties the combo text, so no grid reload is
    ''' triggered. Unchecking re-enables them only in add or modify modes. sender is late-bound, so
    ''' this works for any control with CheckState and Text.
    ''' </summary>
    Private Sub chbImprimirEtiquetas_CheckedChanged(sender As Object, e As EventArgs) Handles chbImprimirEtiquetas.CheckedChanged
        If sender.CheckState = CheckState.Checked Then
            sender.Text = "Si"
            cboMembreteM.SelectedIndex = -1
            cboLeyendaM.SelectedIndex = -1
            cboMembreteM.Enabled = False
            btnBorrarMembreteM.Enabled = False
            cboLeyendaM.Enabled = False
            btnBorrarLeyendaM.Enabled = False
            dgvMembreteM.DataSource = Nothing
            dgvMembreteM.Rows.Clear()
            dgvLeyendaM.DataSource = Nothing
            dgvLeyendaM.Rows.Clear()
        Else
            sender.Text = "No"
            If pProcesoDeOperacion = AgregandoRegistro Or pProcesoDeOperacion = ModificandoRegistro Then
                cboMembreteM.Enabled = True
                btnBorrarMembreteM.Enabled = True
                cboLeyendaM.Enabled = True
                btnBorrarLeyendaM.Enabled = True

            Else
                cboMembreteM.Enabled = False
                btnBorrarMembreteM.Enabled = False
                cboLeyendaM.Enabled = False
                btnBorrarLeyendaM.Enabled = False

            End If
        End If

    End Sub

    ''' <summary>
    ''' Shows the state on the button-style check box as Si or No.
    ''' </summary>
    Private Sub chkMostrarCodigo_CheckedChanged(sender As Object, e As EventArgs) Handles chbMostrarCodigo.CheckedChanged
        If sender.CheckState = CheckState.Checked Then
            sender.Text = "Si"
        Else
            sender.Text = "No"
        End If
    End Sub

    ''' <summary>
    ''' Indeterminate also shows as Si. ControlesAgregaModifica and ControlesBorrar both disable
    ''' this box, so in those modes it only shows the stored value.
    ''' </summary>
    Private Sub chbUsarCG_CheckedChanged(sender As Object, e As EventArgs) Handles chbUsarCG.CheckedChanged
        Select Case chbUsarCG.CheckState
            Case CheckState.Checked, CheckState.Indeterminate
                chbUsarCG.Text = "Si"
            Case Else
                chbUsarCG.Text = "No"
        End Select
    End Sub

    ''' <summary>
    ''' Copies the warehouse into the header boxes. pAlmacenNombre starts as Nothing, so if the host
    ''' never sets AlmacenNombre the Trim throws and the empty Catch leaves the name box blank.
    ''' </summary>
    Private Sub ucCotizadors_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            tbAlmacen.Text = pAlmacen
            tbAlmacenNombre.Text = pAlmacenNombre.Trim

        Catch ex As Exception

        End Try
        Cargando = False
    End Sub

    ''' <summary>
    ''' Resizes the dgvImpresoras columns each time the tab at index 2 becomes selected.
    ''' </summary>
    Private Sub tabConfiguraciones_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tabConfiguraciones.SelectedIndexChanged
        If tabConfiguraciones.SelectedIndex = 2 Then dgvImpresoras.AutoResizeColumns()
    End Sub

    ''' <summary>
    ''' Rebuilds the description from warehouse and station, each zero-padded to three digits.
    ''' Warehouse 5 with text "12" gives "COTIZADOR 005-012". Non-numeric text counts as 0, giving
    ''' "COTIZADOR 005-000".
    ''' </summary>
    Private Sub tbCotizador_TextChanged(sender As Object, e As EventArgs) Handles tbCotizador.TextChanged
        Dim c As Integer = 0

        If IsNumeric(tbCotizador.Text) Then c = tbCotizador.Text
        tbDescripcion.Text = "COTIZADOR " & Format(pAlmacen, "000") & "-" & Format(c, "000")
    End Sub

    ''' <summary>
    ''' One handler serves all four header/footer combos and dispatches on the control Name, so the
    ''' names here must match the designer. It skips while Cargando is set or when the text is empty
    ''' after a selection is cleared. Otherwise it reloads the matching grid from the selected id.
    ''' </summary>
    Private Sub CombosMyL_TextChanged(sender As Object, e As EventArgs) Handles cboMembreteT.TextChanged, cboLeyendaT.TextChanged, cboMembreteM.TextChanged, cboLeyendaM.TextChanged
        If Not Cargando Then
            If sender.text > "" Then
                Select Case sender.name
                    Case "cboMembreteT"
                        BuscarLosDatosDelMembreteSeleccionado(dgvMembreteT, CInt(sender.Selectedvalue))

                    Case "cboLeyendaT"
                        BuscarLosDatosDeLaLeyendaSeleccionada(dgvLeyendaT, CInt(sender.Selectedvalue))

                    Case "cboMembreteM"
                        BuscarLosDatosDelMembreteSeleccionado(dgvMembreteM, CInt(sender.Selectedvalue))

                    Case "cboLeyendaM"
                        BuscarLosDatosDeLaLeyendaSeleccionada(dgvLeyendaM, CInt(sender.Selectedvalue))

                End Select
            End If
        End If

    End Sub

    ''' <summary>
    ''' Deletes the displayed station. Returns 0 when the reader has no row or its Resultado is not
    ''' "NOK", otherwise the row's "Codigo de error". btnBorrarClick treats 0 as success.
    ''' </summary>
    Private Function BorrarRegistro() As Long
        Dim rsData As System.Data.OleDb.OleDbDataReader = Nothing
        Dim Resultado As Long = 0

        rsData = oCotizadores.BorrarCotizador(pBaseDeDatos, pServidor,
                                            pAlmacen, CInt(tbCotizador.Text))

        If rsData.HasRows Then
            rsData.Read()

            If rsData("Resultado") = "NOK" Then
                Resultado = rsData("Codigo de error")

            End If

        End If
        rsData.Close()

        Return Resultado
    End Function


    ''' <summary>
    ''' Scans the items for the first one whose text equals the trimmed title. On a match it returns
    ''' the combo's current SelectedValue; with no match, or when Titulo is DBNull, it returns -1.
    ''' </summary>
    Private Function BuscarElIndiceDelTitulo(ByVal Combo As ComboBox, ByVal Titulo As Object) As Integer
        Dim n As Integer
        Dim c As Integer = -1
        Dim CB As System.Windows.Forms.ComboBox

        CB = Combo

        If Not IsDBNull(Titulo) Then
            For n = 0 To CB.Items.Count - 1
                If CB.Items.Item(n).ToString = Titulo.ToString.Trim Then
                    c = CB.SelectedValue
                    Exit For

                End If

            Next

        End If

        Return c

    End Function

    ''' <summary>
    ''' Inserts the station with both printers' header and footer ids and the three flags, stamped
    ''' with the user and today's date as yyyy-MM-dd. On "OK" the returned "Llave" replaces the
    ''' typed number and 1 is returned; otherwise, or when no row comes back, 0.
    ''' </summary>
    Private Function GrabarRegistro() As Integer
        Dim rsData As System.Data.OleDb.OleDbDataReader = Nothing
        Dim Resultado As Integer = 0
        Dim c As Integer = 0

        ' Non-numeric text is sent as 0; ValidarInformacionIntroducida rejects 0 before this
        ' point.
        If IsNumeric(tbCotizador.Text) Then c = tbCotizador.Text
        rsData = oCotizadores.GrabarDatosCotizador(pBaseDeDatos, pServidor,
                                            pAlmacen, c, chbMostrarCodigo.Checked, chbUsarCG.Checked, chbImprimirEtiquetas.Checked,
                                            cboMembreteT.SelectedValue, cboLeyendaT.SelectedValue,
                                            cboMembreteM.SelectedValue, cboLeyendaM.SelectedValue,
                                            pNombreDeUsuario.Trim, Format(Now, MascaraFechaAMD))

        If rsData.HasRows Then
            rsData.Read()

            If rsData("Resultado") = "OK" Then
                tbCotizador.Text = rsData("Llave")
                MsgBox("El registro se grabo con el numero [" & tbCotizador.Text & "]",
                        MsgBoxStyle.Information, "REGISTRO GRABADO")
                Resultado = 1
            Else
                MsgBox("Error al registrar el cotizador [" & tbCotizador.Text & "] " &
                       rsData("MSGError").ToString.Trim, MsgBoxStyle.Information, "REGISTRO GRABADO")
                Resultado = 0

            End If

        End If
        rsData.Close()

        Return Resultado

    End Function

    ''' <summary>
    ''' Updates the station. Besides the visible choices it passes back every field cached by
    ''' MoverDatosRsAlFormulario, so those settings survive the update unchanged. Returns 0 on "NOK"
    ''' or when no row comes back, and 1 for any other Resultado.
    ''' </summary>
    Private Function RegrabarRegistro() As Integer
        Dim rsData As System.Data.OleDb.OleDbDataReader = Nothing
        Dim Resultado As Integer = 0
        Dim c As Integer = 0

        If IsNumeric(tbCotizador.Text) Then c = tbCotizador.Text
        rsData = oCotizadores.RegrabarDatosCotizador(pBaseDeDatos, pServidor,
                                            pAlmacen, c, chbMostrarCodigo.Checked, FolioCotizacion, chbUsarCG.Checked, ImpresoraTermicaTickets, TipoDeImpresoraTT, cboMembreteT.SelectedValue,
                                            cboLeyendaT.SelectedValue, EspecificarAnchoITT, ITT48, ITT58, ITT80, ITTMAC, ImpresoraMatrizTickets, TipoDeImpresoraMT,
                                            cboMembreteM.SelectedValue, cboLeyendaM.SelectedValue, chbImprimirEtiquetas.Checked, EspecificarAnchoIMT, IMT48, IMT58, IMT80, IMTMAC,
                                            ImpresoraDocumentos, TipoDeImpresoraD, IDMAC, UsarBascula, Puerto, BaudRate, Datos, Paridad, HandShake,
                                            pNombreDeUsuario.Trim, Format(Now, MascaraFechaAMD))

        If rsData.HasRows Then
            rsData.Read()

            If rsData("Resultado") = "NOK" Then
                MsgBox("El registro no se actualizo correctamente. Notifique a su adiministrador de sistema.",
                        MsgBoxStyle.Information, "ERROR AL ACTUALIZAR")
                Resultado = 0
            Else
                Resultado = 1

            End If

        End If
        rsData.Close()

        Return Resultado

    End Function

    ''' <summary>
    ''' Requires a nonzero station number and a T printer header; the T footer and both M selections
    ''' may be empty. On the first failure it shows a message, focuses the offending control and
    ''' returns False.
    ''' </summary>
    Private Function ValidarInformacionIntroducida() As Boolean
        Dim Valido As Boolean = True
        Dim c As Integer = 0

        If IsNumeric(tbCotizador.Text) Then c = tbCotizador.Text

        If c = 0 Then
            MsgBox("Debe especificar el número de cotizador a registrar.", MsgBoxStyle.Exclamation, "COTIZADOR")
            Valido = False
            tbCotizador.Focus()
            Return Valido

        ElseIf cboMembreteT.Text = "" Then
            MsgBox("Debe Seleccionar un membrete para el ticket.", MsgBoxStyle.Exclamation, "TICKETS")
            Valido = False
            cboMembreteT.Focus()
            Return Valido

        ElseIf Valido AndAlso Not chbImprimirEtiquetas.Checked AndAlso cboMembreteT.Text = "" Then
            MsgBox("Debe Seleccionar un membrete para el ticket.", MsgBoxStyle.Exclamation, "TICKETS")
            Valido = False
            cboMembreteT.Focus()
            Return Valido

        Else
            Return Valido

        End If

    End Function

    ''' <summary>
    ''' Dispatches Aceptar by mode. Mode 0 looks up the station and fills the printers grid and the
    ''' form. Add and modify validate, save, and close on success. View just closes, and delete goes
    ''' to btnBorrarClick.
    ''' </summary>
    Private Sub btnAceptarClick()
        Dim rsData As System.Data.OleDb.OleDbDataReader = Nothing
        Dim Cotizador As Integer = 0

        If IsNumeric(tbCotizador.Text) Then Cotizador = tbCotizador.Text

        ' Mode 0 is EnEspera. InicializarControl switches to it for a moment to reuse this lookup
        ' for modify, view and delete.
        If pProcesoDeOperacion = 0 Then
            rsData = oCotizadores.ConsultaDatosCotizador(pBaseDeDatos, pServidor, pAlmacen, Cotizador)

            If rsData.HasRows Then
                ' The printers grid is filled by its own query before the station row is read from
                ' rsData.
                LlenarGridDeImpresoras()

                MoverDatosRsAlFormulario(rsData)

            Else
                MsgBox("No se ha encontrado el cotizador solicitado.", MsgBoxStyle.Exclamation, "COTIZADOR NO ENCONTRADO")
                tbCotizador.Focus()
            End If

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
    ''' Asks for confirmation, with No as the default. On Yes, a result of -2147217900 from
    ''' BorrarRegistro shows the related-records message and locks the form. A result of 0 reports
    ''' success, resets the form and closes; any other code shows an error message. On No the station is read
    ''' again and shown locked, and the mode returns to EnEspera.
    ''' </summary>
    Private Sub btnBorrarClick()
        Dim rsData As System.Data.OleDb.OleDbDataReader = Nothing
        Dim Resultado As Long = 0

        If MsgBox("El registro será eliminado de la base de datos" & vbCrLf & vbCrLf &
                  "Esto podría llevarse algo de tiempo" & vbCrLf &
                  "desea continuar con la operación...?", vbYesNo + vbQuestion + vbDefaultButton2, "BORRAR REGISTRO") = vbYes Then

            ' ProcesoDeOperacion is the write-only property over pProcesoDeOperacion, so this sets
            ' the same mode field.
            ProcesoDeOperacion = BorrandoRegistro

            Resultado = BorrarRegistro()

            If Resultado = -2147217900 Then
                MsgBox("El registro tiene relacion con otras tablas." & vbCrLf &
                           "Debe borrar primero los registros relacionados", MsgBoxStyle.Critical, "BORRAR REGISTRO")
                ControlesEnOperacion()
                ProcesoDeOperacion = EnEspera

            ElseIf Resultado = 0 Then
                MsgBox("El registro ha sido borrado", MsgBoxStyle.Information, "REGISTRO BORRADO")
                ProcesoDeOperacion = EnEspera
                ControlesInicioOperacion(False)
                RaiseEvent CerrarElControl()

            Else
                MsgBox("El registro no se pudo borrar. Codigo de error [" & Resultado & "]", MsgBoxStyle.Critical, "BORRAR REGISTRO")

            End If

        Else
            ' tbCotizador.Text is passed as the station number here, relying on implicit
            ' conversion.
            rsData = oCotizadores.ConsultaDatosCotizador(pBaseDeDatos, pServidor, pAlmacen, tbCotizador.Text)

            If rsData.HasRows Then
                MoverDatosRsAlFormulario(rsData)

                ControlesEnOperacion()
                ProcesoDeOperacion = EnEspera


            End If
            rsData.Close()

        End If

    End Sub

    ''' <summary>
    ''' Closes the panel without saving.
    ''' </summary>
    Private Sub btnCancelarClick()
        RaiseEvent CerrarElControl()
    End Sub

    ''' <summary>
    ''' Prepares the controls for add or modify. The station number is editable only when adding,
    ''' the M printer's header and footer follow the label check box, and chbUsarCG is always
    ''' disabled. When adding, every selection and grid is also cleared.
    ''' </summary>
    Private Sub ControlesAgregaModifica()

        If pProcesoDeOperacion = AgregandoRegistro Then
            tbCotizador.ReadOnly = False
            tbCotizador.TabStop = True
        Else
            tbCotizador.ReadOnly = True
            tbCotizador.TabStop = False

        End If
        chbMostrarCodigo.Enabled = True
        chbUsarCG.Enabled = False
        chbImprimirEtiquetas.Enabled = True
        cboMembreteT.Enabled = True
        cboLeyendaT.Enabled = True
        If chbImprimirEtiquetas.Checked Then
            cboMembreteM.Enabled = False
            btnBorrarMembreteM.Enabled = False
            cboLeyendaM.Enabled = False
            btnBorrarLeyendaM.Enabled = False
        Else
            cboMembreteM.Enabled = True
            btnBorrarMembreteM.Enabled = True
            cboLeyendaM.Enabled = True
            btnBorrarLeyendaM.Enabled = True
        End If

        If pProcesoDeOperacion = AgregandoRegistro Then
            chbMostrarCodigo.CheckState = CheckState.Unchecked
            chbUsarCG.Checked = False
            cboMembreteT.SelectedIndex = -1
            dgvMembreteT.DataSource = Nothing
            dgvMembreteT.Rows.Clear()
            cboLeyendaT.SelectedIndex = -1
            dgvLeyendaT.DataSource = Nothing
            dgvLeyendaT.Rows.Clear()
            cboMembreteM.SelectedIndex = -1
            dgvMembreteM.DataSource = Nothing
            dgvMembreteM.Rows.Clear()
            cboLeyendaM.SelectedIndex = -1
            dgvLeyendaM.DataSource = Nothing
            dgvLeyendaM.Rows.Clear()
        End If
        btnAceptar.Enabled = True

    End Sub

    ''' <summary>
    ''' Locks every option for view and delete modes and leaves only Aceptar active, which then
    ''' closes or deletes.
    ''' </summary>
    Private Sub ControlesBorrar()
        chbMostrarCodigo.Enabled = False
        chbUsarCG.Enabled = False
        chbImprimirEtiquetas.Enabled = False
        cboMembreteT.Enabled = False
        cboLeyendaT.Enabled = False
        cboMembreteM.Enabled = False
        btnBorrarMembreteM.Enabled = False
        cboLeyendaM.Enabled = False
        btnBorrarLeyendaM.Enabled = False
        btnAceptar.Enabled = True
    End Sub

    ''' <summary>
    ''' Same locking as ControlesBorrar, used after a delete is cancelled or refused.
    ''' </summary>
    Private Sub ControlesEnOperacion()
        chbMostrarCodigo.Enabled = False
        chbUsarCG.Enabled = False
        chbImprimirEtiquetas.Enabled = False
        cboMembreteT.Enabled = False
        cboLeyendaT.Enabled = False
        cboMembreteM.Enabled = False
        btnBorrarMembreteM.Enabled = False
        cboLeyendaM.Enabled = False
        btnBorrarLeyendaM.Enabled = False
        btnAceptar.Enabled = True
    End Sub

    ''' <summary>
    ''' Parameterless overload with the same locking; the calls in this file pass a Boolean and so
    ''' reach the other overload.
    ''' </summary>
    Private Sub ControlesInicioOperacion()
        chbMostrarCodigo.Enabled = False
        chbUsarCG.Enabled = False
        chbImprimirEtiquetas.Enabled = False
        cboMembreteT.Enabled = False
        cboLeyendaT.Enabled = False
        cboMembreteM.Enabled = False
        btnBorrarMembreteM.Enabled = False
        cboLeyendaM.Enabled = False
        btnBorrarLeyendaM.Enabled = False
        btnAceptar.Enabled = True
    End Sub

    ''' <summary>
    ''' Entry point the host calls after setting the properties. It binds the combos, and closes the
    ''' panel if no T header or T footer exists; otherwise it prepares the controls for the mode.
    ''' For modify, view and delete it loads pRegistro by switching to EnEspera, running the lookup
    ''' in btnAceptarClick, setting the controls, then restoring the mode.
    ''' </summary>
    Sub InicializarControl()
        LlenarCombosDeMembretes()
        LlenarCombosDeLeyendas()

        ' The combos stay empty when their query returns no rows, so either count being 0 stops
        ' here.
        If cboMembreteT.Items.Count > 0 And cboLeyendaT.Items.Count > 0 Then
            ControlesInicioOperacion(True)
        Else
            ControlesInicioOperacion(False)
            MsgBox("Aun no se tiene registrado algun registro de membrete y/o leyenda. Utilice primero esas opciones antes de intentarlo con la Cotizador. Gracias.")
            RaiseEvent CerrarElControl()

            Exit Sub
        End If

        If pProcesoDeOperacion = EnEspera Then

        ElseIf pProcesoDeOperacion = AgregandoRegistro Then
            ControlesAgregaModifica()

        ElseIf pProcesoDeOperacion = ModificandoRegistro Then
            ' ControlesAgregaModifica runs while the mode is still EnEspera, so the station number
            ' stays read-only and the selections just loaded are kept.
            tbCotizador.Text = pRegistro
            pProcesoDeOperacion = EnEspera
            btnAceptarClick()

            ControlesAgregaModifica()
            pProcesoDeOperacion = ModificandoRegistro

        ElseIf pProcesoDeOperacion = ConsultandoRegistro Then
            tbCotizador.Text = pRegistro
            pProcesoDeOperacion = EnEspera
            ' View mode runs the same lookup, locks all options and restores the mode, so Aceptar
            ' just closes.
            btnAceptarClick()

            ControlesBorrar()
            pProcesoDeOperacion = ConsultandoRegistro

        ElseIf pProcesoDeOperacion = BorrandoRegistro Then
            tbCotizador.Text = pRegistro
            pProcesoDeOperacion = EnEspera
            ' Delete mode runs the lookup to show the station and locks the options; restoring
            ' BorrandoRegistro makes Aceptar ask for confirmation.
            btnAceptarClick()

            ControlesBorrar()
            pProcesoDeOperacion = BorrandoRegistro

        End If

    End Sub

    ''' <summary>
    ''' Binds both header combos. The table is copied as MembretesM so each combo has its own
    ''' DataTable and therefore its own binding position; bound to one table, choosing in one combo
    ''' would move the other. Cargando is set around the binding so the TextChanged events it fires
    ''' load no grids. If the table is missing or empty, the combos stay unbound and
    ''' InicializarControl closes the panel.
    ''' </summary>
    Private Sub LlenarCombosDeMembretes()
        Dim oDataSet As DataSet = Nothing

        Cargando = True
        oDataSet = oMantMembretes.ConsultaMembretesPorNombreDS(pBaseDeDatos, pServidor)

        If oDataSet.Tables.Contains("Membretes") AndAlso oDataSet.Tables("Membretes").Rows.Count > 0 Then
            Dim dt As DataTable = oDataSet.Tables("Membretes").Copy
            dt.TableName = "MembretesM"
            oDataSet.Tables.Add(dt)

            cboMembreteT.DataSource = oDataSet.Tables("Membretes")
            cboMembreteT.DisplayMember = "Descripcion"
            cboMembreteT.ValueMember = "Membrete"

            cboMembreteM.DataSource = oDataSet.Tables("MembretesM")
            cboMembreteM.DisplayMember = "Descripcion"
            cboMembreteM.ValueMember = "Membrete"

        End If

        Cargando = False

    End Sub

    ''' <summary>
    ''' Same as LlenarCombosDeMembretes, but for footers. The 0 argument is passed unchanged to the
    ''' query, and an empty result also makes InicializarControl close the panel.
    ''' </summary>
    Private Sub LlenarCombosDeLeyendas()
        Dim oDataSet As DataSet = Nothing

        Cargando = True
        oDataSet = oMantLeyendas.ConsultaLeyendasPorNombreDS(pBaseDeDatos, pServidor, 0)

        If oDataSet.Tables.Contains("Leyendas") AndAlso oDataSet.Tables("Leyendas").Rows.Count > 0 Then
            Dim dt As DataTable = oDataSet.Tables("Leyendas").Copy
            dt.TableName = "LeyendasM"
            oDataSet.Tables.Add(dt)

            cboLeyendaT.DataSource = oDataSet.Tables("Leyendas")
            cboLeyendaT.DisplayMember = "Descripcion"
            cboLeyendaT.ValueMember = "Leyenda"

            cboLeyendaM.DataSource = oDataSet.Tables("LeyendasM")
            cboLeyendaM.DisplayMember = "Descripcion"
            cboLeyendaM.ValueMember = "Leyenda"

        End If

        Cargando = False

    End Sub

    ''' <summary>
    ''' Lists the printers assigned to this warehouse and station, one grid row per reader row.
    ''' Warehouse and station come from the form and the three printer names are trimmed.
    ''' ImpresoraTickets1 fills the thermal column and ImpresoraTickets2 the matrix column. DoEvents
    ''' lets the grid repaint before the lookup continues.
    ''' </summary>
    Private Sub LlenarGridDeImpresoras()
        Dim rsData As System.Data.OleDb.OleDbDataReader = Nothing
        Dim Cotizador As Integer = 0
        Dim vResgistro(gi_Columnas) As String

        If IsNumeric(tbCotizador.Text) Then Cotizador = tbCotizador.Text

        rsData = oMantImpresoras.ListaDeImpresorasAsignadasCotizador(pBaseDeDatos, pServidor, pAlmacen, Cotizador)

        dgvImpresoras.Rows.Clear()
        If rsData.HasRows Then
            Do While rsData.Read
                ' Each new row starts from an array of empty values; its cells are then set by
                ' column index on the last row.
                dgvImpresoras.Rows.Add(vResgistro)
                dgvImpresoras.Item(gi_Almacen, dgvImpresoras.Rows.Count - 1).Value = pAlmacen
                dgvImpresoras.Item(gi_Cotizador, dgvImpresoras.Rows.Count - 1).Value = Cotizador
                dgvImpresoras.Item(gi_ImpresoraTermicaTickets, dgvImpresoras.Rows.Count - 1).Value = rsData("ImpresoraTickets1").ToString.Trim
                dgvImpresoras.Item(gi_ImpresoraMatrizTickets, dgvImpresoras.Rows.Count - 1).Value = rsData("ImpresoraTickets2").ToString.Trim
                dgvImpresoras.Item(gi_ImpresoraDocumentos, dgvImpresoras.Rows.Count - 1).Value = rsData("ImpresoraDocumentos").ToString.Trim

            Loop

        End If
        rsData.Close()

        dgvImpresoras.AutoResizeColumns()
        dgvImpresoras.Refresh()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Expects an unread reader: it calls Read once and uses only the first row. Visible options
    ''' are set on the controls and everything else is cached in fields for RegrabarRegistro.
    ''' Boolean columns become check states through IIf.
    ''' </summary>
    Private Sub MoverDatosRsAlFormulario(rsData As OleDb.OleDbDataReader)
        rsData.Read()

        tbDescripcion.Text = rsData("Descripcion").ToString.Trim

        chbMostrarCodigo.CheckState = IIf(rsData("MostrarCodigoDeProducto") = True, CheckState.Checked, CheckState.Unchecked)

        ' FolioCotizacion is an Integer, so the trimmed text is converted implicitly.
        FolioCotizacion = rsData("FolioCotizacion").ToString.Trim()

        chbUsarCG.CheckState = IIf(rsData("UsarConsecutivoGeneral") = True, CheckState.Checked, CheckState.Unchecked)

        ImpresoraTermicaTickets = rsData("ImpresoraTickets1").ToString.Trim

        TipoDeImpresoraTT = rsData("TipoDeImpresoraTT").ToString.Trim
        DescripcionITT = rsData("DescripcionITT").ToString.Trim
        ' Setting SelectedValue selects the matching combo item. Its TextChanged can already
        ' reload the grid through CombosMyL_TextChanged, and the explicit call below runs when
        ' SelectedText is not empty.
        cboMembreteT.SelectedValue = rsData("MembreteTT")
        If (cboMembreteT.SelectedText > "") Then
            BuscarLosDatosDelMembreteSeleccionado(dgvMembreteT, cboMembreteT.SelectedValue)
        End If
        cboLeyendaT.SelectedValue = rsData("LeyendaTT")
        If (cboLeyendaT.SelectedText > "") Then
            BuscarLosDatosDeLaLeyendaSeleccionada(dgvLeyendaT, cboLeyendaT.SelectedValue)
        End If


        EspecificarAnchoITT = rsData("EspecificarAnchoITT").ToString.Trim
        ITT48 = rsData("ITT48")
        ITT58 = rsData("ITT58")
        ITT80 = rsData("ITT80")
        ITTMAC = rsData("ITTMAC").ToString.Trim

        ImpresoraMatrizTickets = rsData("ImpresoraTickets2").ToString.Trim

        TipoDeImpresoraMT = rsData("TipoDeImpresoraMT").ToString.Trim
        DescripcionIMT = rsData("DescripcionIMT").ToString.Trim
        cboMembreteM.SelectedValue = rsData("MembreteMT")
        If (cboMembreteM.SelectedText > "") Then
            BuscarLosDatosDelMembreteSeleccionado(dgvMembreteM, cboMembreteM.SelectedValue)
        End If
        cboLeyendaM.SelectedValue = rsData("LeyendaMT")
        If (cboLeyendaM.SelectedText > "") Then
            BuscarLosDatosDeLaLeyendaSeleccionada(dgvLeyendaM, cboLeyendaM.SelectedValue)
        End If
        ' Set after the M header and footer are loaded; if this changes the box to checked, its
        ' CheckedChanged handler clears and locks them again.
        chbImprimirEtiquetas.CheckState = IIf(rsData("ImprimirEtiquetasIMT") = True, CheckState.Checked, CheckState.Unchecked)

        EspecificarAnchoIMT = rsData("EspecificarAnchoIMT").ToString.Trim
        IMT48 = rsData("IMT48")
        IMT58 = rsData("IMT58")
        IMT80 = rsData("IMT80")
        IMTMAC = rsData("IMTMAC").ToString.Trim


        ImpresoraDocumentos = rsData("ImpresoraDocumentos").ToString.Trim

        TipoDeImpresoraD = rsData("TipoDeImpresoraD").ToString.Trim
        DescripcionD = rsData("DescripcionD").ToString.Trim
        IDMAC = rsData("IDMAC").ToString.Trim

        UsarBascula = rsData("UsarBascula")
        Puerto = rsData("Puerto").ToString.Trim
        BaudRate = rsData("BaudRate")
        Datos = rsData("Datos").ToString.Trim
        Paridad = rsData("Paridad").ToString.Trim
        HandShake = rsData("HandShake").ToString.Trim


        Cargando = False
    End Sub

    ''' <summary>
    ''' Replaces the grid's rows with the header's lines: Renglon in column 0 and the trimmed
    ''' description, centered, in column 1. Errors while styling or resizing are swallowed. The grid
    ''' ends with row deletion allowed even when no lines were found.
    ''' </summary>
    Private Sub BuscarLosDatosDelMembreteSeleccionado(ByRef dgv As DataGridView, ByVal Membrete As Integer)
        Dim vMembrete(2) As Object
        Dim rsMembrete As System.Data.OleDb.OleDbDataReader = Nothing

        dgv.DataSource = Nothing
        dgv.Rows.Clear()
        dgv.AllowUserToAddRows = False
        dgv.AllowUserToDeleteRows = False

        rsMembrete = oMantMembretes.ConsultaDatosMembretes(pBaseDeDatos, pServidor, Membrete)

        If rsMembrete.HasRows Then
            Do While rsMembrete.Read
                dgv.Rows.Add(vMembrete)
                dgv.Item(0, dgv.Rows.Count - 1).Value = rsMembrete("Renglon")
                dgv.Item(1, dgv.Rows.Count - 1).Value = rsMembrete("DescripcionMembrete").ToString.Trim

            Loop
            Try
                dgv.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgv.AutoResizeColumns()

            Catch ex As Exception

            End Try

        End If
        rsMembrete.Close()
        dgv.AllowUserToDeleteRows = True

    End Sub

    ''' <summary>
    ''' Same as the header version, but for a footer's lines, and row deletion is allowed again only
    ''' when lines were found.
    ''' </summary>
    Private Sub BuscarLosDatosDeLaLeyendaSeleccionada(ByRef dgv As DataGridView, ByVal Leyenda As Integer)
        Dim vLeyenda(2) As Object
        Dim rsLeyenda As System.Data.OleDb.OleDbDataReader = Nothing

        dgv.DataSource = Nothing
        dgv.Rows.Clear()
        dgv.AllowUserToAddRows = False
        dgv.AllowUserToDeleteRows = False

        rsLeyenda = oMantLeyendas.ConsultaDatosLeyendas(pBaseDeDatos, pServidor, Leyenda)

        If rsLeyenda.HasRows Then
            Do While rsLeyenda.Read

                dgv.Rows.Add(vLeyenda)
                dgv.Item(0, dgv.Rows.Count - 1).Value = rsLeyenda("Renglon")
                dgv.Item(1, dgv.Rows.Count - 1).Value = rsLeyenda("DescripcionLeyenda").ToString.Trim

            Loop

            Try
                dgv.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgv.AutoResizeColumns()

            Catch ex As Exception

            End Try
            dgv.AllowUserToDeleteRows = True

        End If
        rsLeyenda.Close()

    End Sub

    ''' <summary>
    ''' Resets the form to a blank station: number 0, which fires tbCotizador_TextChanged; the check
    ''' box off; all four combos cleared and enabled per Habilitar; and the grids emptied. chbUsarCG
    ''' and chbImprimirEtiquetas are left untouched.
    ''' </summary>
    Private Sub ControlesInicioOperacion(ByVal Habilitar As Boolean)
        tbCotizador.Text = 0
        ' Overwrites the text tbCotizador_TextChanged just produced: for warehouse 5, "COTIZADOR
        ' 005-000" becomes "Cotizador 005-".
        tbDescripcion.Text = "Cotizador " & Format(pAlmacen, "000") & "-"
        chbMostrarCodigo.Enabled = Habilitar
        chbMostrarCodigo.CheckState = CheckState.Unchecked
        cboMembreteT.Enabled = Habilitar
        cboMembreteT.SelectedIndex = -1
        cboLeyendaT.Enabled = Habilitar
        cboLeyendaT.SelectedIndex = -1
        dgvMembreteT.DataSource = Nothing
        dgvMembreteT.Rows.Clear()
        dgvLeyendaT.DataSource = Nothing
        dgvLeyendaT.Rows.Clear()
        cboMembreteM.Enabled = Habilitar
        cboMembreteM.SelectedIndex = -1
        btnBorrarMembreteM.Enabled = Habilitar
        cboLeyendaM.Enabled = Habilitar
        cboLeyendaM.SelectedIndex = -1
        btnBorrarLeyendaM.Enabled = Habilitar
        dgvMembreteM.DataSource = Nothing
        dgvMembreteM.Rows.Clear()
        dgvLeyendaM.DataSource = Nothing
        dgvLeyendaM.Rows.Clear()
    End Sub

End Class
