Imports System.Data.OleDb
Public Class ucCajas

#Region "Declaraciones...."

    ''' <summary>
    ''' Raised whenever the panel has finished its work. That happens after a successful save,
    ''' update or delete, when Aceptar is pressed in consult mode, and when InicializarControl finds
    ''' no header or footer to choose from. The host closes the control when it hears this event.
    ''' </summary>
    Public Event CerrarElControl()
    ''' <summary>
    ''' Set to True while a combo is being bound to its table. While it is True,
    ''' CombosMyL_TextChanged ignores the TextChanged events that binding fires, so no lines are
    ''' queried for a selection that is only half bound.
    ''' </summary>
    Dim Cargando As Boolean = False

#Region "Parametros generales...."
    ''' <summary>
    ''' Connection settings handed to every oMant... call. Set them through the write-only
    ''' properties before InicializarControl, because the combos are filled from the database there.
    ''' </summary>
    Private pServidor As String = ""
    Private pBaseDeDatos As String = ""
    Private pNombreDeUsuario As String = ""

    ''' <summary>
    ''' Store number of the register. It is part of every register key sent to the database and
    ''' supplies the first part of the description; for example, 5 formats as "005".
    ''' </summary>
    Private pAlmacen As Integer = 0
    ''' <summary>
    ''' Stays Nothing unless the host sets AlmacenNombre. ucCajas_Load trims it inside a Try, so an
    ''' unset name just leaves tbAlmacenNombre empty.
    ''' </summary>
    Private pAlmacenNombre As String = Nothing

    WriteOnly Property Servidor() As String
        Set(ByVal Value As String)
            pServidor = Value
        End Set
    End Property

    WriteOnly Property BaseDeDatos() As String
        Set(ByVal Value As String)
            pBaseDeDatos = Value
        End Set
    End Property

    WriteOnly Property Almacen() As Integer
        Set(ByVal Value As Integer)
            pAlmacen = Value
        End Set
    End Property

    WriteOnly Property AlmacenNombre() As String
        Set(ByVal Value As String)
            pAlmacenNombre = Value
        End Set
    End Property
#End Region
#End Region

#Region "Parametros de los Articulos...."
    ''' <summary>
    ''' Register number to open in modes 3, 4 and 7. InicializarControl copies it into tbCaja before
    ''' the register is looked up.
    ''' </summary>
    Private pRegistro As Integer = 0
    ''' <summary>
    ''' Current mode, compared with the constants below. btnAceptarClick dispatches on it.
    ''' InicializarControl sets it to EnEspera for a moment so it can reuse the lookup branch, then
    ''' puts the real mode back.
    ''' </summary>
    Private pProcesoDeOperacion As Integer = 0
    Const EnEspera As Integer = 0
    Const BuscandoRegistro As Integer = 1
    Const AgregandoRegistro As Integer = 2
    Const ModificandoRegistro As Integer = 3
    Const BorrandoRegistro As Integer = 4
    ''' <summary>
    ''' InicializarControl matches the literal values 0, 2, 3, 4 and 7 rather than these names, so
    ''' any renumbering must change both places.
    ''' </summary>
    Const ConsultandoRegistro As Integer = 7

    WriteOnly Property Registro() As Integer
        Set(ByVal Value As Integer)
            pRegistro = Value
        End Set
    End Property

    WriteOnly Property ProcesoDeOperacion() As Integer
        Set(ByVal Value As Integer)
            pProcesoDeOperacion = Value
        End Set
    End Property

    WriteOnly Property NombreDeUsuario() As String
        Set(ByVal Value As String)
            pNombreDeUsuario = Value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Format turns Now into a date-only string and CDate parses it back. The saved date is
    ''' therefore midnight of the current day, with no time part.
    ''' </summary>
    Const MascaraFechaAMD As String = "yyyy-MM-dd"


    Private FolioVenta As Integer = 0
    Private FolioPagos As Integer = 0
    ''' <summary>
    ''' These fields hold the register's printer and scale settings exactly as
    ''' MoverDatosRsAlFormulario read them. RegrabarRegistro sends them back unchanged, then saves
    ''' the printers picked in dgvImpresoras (dgvImpresoras_CellClick) over them. The fields declared
    ''' without a type are Object and take whatever the reader returns.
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
    Private VendorId As Integer = 0
    Private ProductId As Integer = 0
    Private BaudRate As Integer = 0
    Private Datos = Nothing
    Private nStopBits As Integer = 0
    Private Paridad = Nothing
    Private HandShake = Nothing
    Private oProcGenerales As New clsProcGenerales.clsProcGenerales
    Private oMantAlmacenes As New clsAVI7N.clsMantAlmacenes
    Private oMantCajas As New clsALVIVIO.clsCajas
    Private oMantMembretes As New clsAVI7N.clsMantMembretes
    Private oMantLeyendas As New clsAVI7N.clsMantLeyendas
    Private oMantPoliticas As New clsALVIVIO.clsMantPoliticas
    Private oMantImpresoras As New clsAVI7N.clsMantImpresoras
    ''' <summary>
    ''' Column indexes shared by the header, footer and policy grids: column 0 holds the line number
    ''' and column 1 holds its text.
    ''' </summary>
    Private Const fg_Numero As Integer = 0
    Private Const fg_Descripcion As Integer = 1
    Private Const fg_Columnas As Integer = 2
    Private AlmacenPoliticas As String = ""
    ''' <summary>
    ''' Column indexes of dgvImpresoras, in the same order as the columns added in the designer.
    ''' </summary>
    Private Const gi_Almacen As Integer = 0
    Private Const gi_Caja As Integer = 1
    Private Const gi_ImpresoraTermicaTickets As Integer = 2
    Private Const gi_ImpresoraMatrizTickets As Integer = 3
    Private Const gi_ImpresoraDocumentos As Integer = 4
    Private Const gi_Columnas As Integer = 5

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        btnAceptarClick()
    End Sub

    Private Sub btnAgregarRM_Click(sender As Object, e As EventArgs)
        dgvMembreteT.AllowUserToAddRows = True
        dgvMembreteT.Item(1, dgvMembreteT.Rows.Count - 1).ReadOnly = False

        dgvMembreteT.FirstDisplayedScrollingRowIndex = dgvMembreteT.Rows.Count - 1
    End Sub

    Private Sub btnAgregarRL_Click(sender As Object, e As EventArgs)
        dgvLeyendaT.AllowUserToAddRows = True
        dgvLeyendaT.Item(1, dgvLeyendaT.Rows.Count - 1).ReadOnly = False

        dgvLeyendaT.FirstDisplayedScrollingRowIndex = dgvLeyendaT.Rows.Count - 1
    End Sub

    Private Sub btnAgregarP_Click(sender As Object, e As EventArgs)
        dgvPoliticas.AllowUserToAddRows = True
        dgvPoliticas.Item(1, dgvPoliticas.Rows.Count - 1).ReadOnly = False

        dgvPoliticas.FirstDisplayedScrollingRowIndex = dgvPoliticas.Rows.Count - 1
    End Sub

    ''' <summary>
    ''' Leaves the M footer with no selection, which GrabarRegistro saves as DBNull. The grid below
    ''' keeps whatever lines it already shows.
    ''' </summary>
    Private Sub btnBorrarLeyendaM_Click(sender As Object, e As EventArgs) Handles btnBorrarLeyendaM.Click
        cboLeyendaM.SelectedIndex = -1
    End Sub

    Private Sub btnBorrarMembreteM_Click(sender As Object, e As EventArgs) Handles btnBorrarMembreteM.Click
        cboMembreteM.SelectedIndex = -1
    End Sub

    Private Sub pbVideoTutorial_Click(sender As Object, e As EventArgs) Handles pbVideoTutorial.Click
        Dim VideoTutorial = New clsVideoTutorial.clsVideoTutorial
        VideoTutorial.Video = "https://videos.example/tutorial-cajas"
        VideoTutorial.VideoTutorial()
    End Sub

    ''' <summary>
    ''' Checking "print labels" removes the M header and footer. Both selections go to -1, both
    ''' grids are emptied and the controls are disabled, so a save sends no M header or footer.
    ''' Unchecking re-enables the controls only when the mode is add (2) or modify (3) at that
    ''' moment; the cleared selections are not restored.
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
            If pProcesoDeOperacion = 2 Or pProcesoDeOperacion = 3 Then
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

    Private Sub chkMostrarCodigo_CheckedChanged(sender As Object, e As EventArgs) Handles chkMostrarCodigo.CheckedChanged
        ' The box uses button appearance, so its caption "Si"/"No" is the only sign of its state.
        If sender.CheckState = CheckState.Checked Then
            sender.Text = "Si"
        Else
            sender.Text = "No"
        End If
    End Sub

    Private Sub chbUsarCG_CheckedChanged(sender As Object, e As EventArgs) Handles chbUsarCG.CheckedChanged
        ' Any state other than Unchecked means the general counter is used, and the local series
        ' group is disabled. Unchecking enables the group and clears every series to empty and
        ' every counter to "0". Switching back therefore never keeps old local values.
        Select Case chbUsarCG.CheckState
            Case Is <> CheckState.Unchecked
                chbUsarCG.Text = "Si"
                gbConsecutivosLocales.Enabled = False
            Case Else
                chbUsarCG.Text = "No"
                gbConsecutivosLocales.Enabled = True
                LimpiarCamposConsecutivos() : GoTo FinDeChbUsarCG_CheckedChanger
        End Select
FinDeChbUsarCG_CheckedChanger:
    End Sub

    Private Sub CamposAlfanumericos_GotFocus(ByVal sender As Object, ByVal e As EventArgs) _
    Handles tbSerieFacturas.GotFocus, tbSerieNDC.GotFocus,
            tbSerieCDP.GotFocus, tbSerieTraslados.GotFocus,
            tbSerieRetenciones.GotFocus
        Try
            ' Highlights the focused box and selects its text, so typing replaces it. The Try
            ' absorbs any failure of these late-bound calls.
            sender.backcolor = Color.Yellow
            sender.selectall()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CamposNumericos_GotFocus(ByVal sender As Object, ByVal e As EventArgs) _
    Handles tbConsecutivoFacturas.GotFocus, tbConsecutivoNDC.GotFocus,
            tbConsecutivoCDP.GotFocus, tbConsecutivoTraslados.GotFocus,
            tbConsecutivoRetenciones.GotFocus
        Try
            sender.backcolor = Color.Yellow
            sender.selectall()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub tbNumero_KeyDown(sender As Object, e As KeyEventArgs)
        Select Case e.KeyCode
        End Select
    End Sub

    Private Sub CamposNumericos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
    Handles tbConsecutivoFacturas.KeyPress, tbConsecutivoNDC.KeyPress,
            tbConsecutivoCDP.KeyPress, tbConsecutivoTraslados.KeyPress,
            tbConsecutivoRetenciones.KeyPress
        Dim Tecla As Short
        With e
            ' Asc of the upper-cased key gives its code. Enter (13) always gets through. Every
            ' other key goes to SoloNumeros; a zero return marks the key as handled, so it never
            ' reaches the text box.
            Tecla = Asc(UCase(.KeyChar))
            If Tecla = 13 Then
                'La tecla Enter (13) se deja pasar siempre.
            Else
                Tecla = oProcGenerales.SoloNumeros(Tecla, True)
                If Tecla = 0 Then
                    .Handled = True
                End If
            End If
        End With
    End Sub

    Private Sub ucCajas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The properties must already be set when the control loads. If pAlmacenNombre is
            ' still Nothing, Trim fails and the Try leaves the name box empty.
            tbAlmacen.Text = pAlmacen
            tbAlmacenNombre.Text = pAlmacenNombre.Trim()
        Catch ex As Exception
        End Try
        Cargando = False

    End Sub

    Private Sub CamposAlfanumericos_LostFocus(ByVal sender As Object, ByVal e As EventArgs) _
    Handles tbSerieFacturas.LostFocus, tbSerieNDC.LostFocus,
            tbSerieCDP.LostFocus, tbSerieTraslados.LostFocus,
            tbSerieRetenciones.LostFocus
        Try
            sender.backcolor = System.Drawing.SystemColors.Control
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CamposNumericos_LostFocus(ByVal sender As Object, ByVal e As EventArgs) _
    Handles tbConsecutivoFacturas.LostFocus, tbConsecutivoNDC.LostFocus,
            tbConsecutivoCDP.LostFocus, tbConsecutivoTraslados.LostFocus,
            tbConsecutivoRetenciones.LostFocus
        oProcGenerales.ValidaQueElTextoNoQuedeVacio(sender)
    End Sub

    Private Sub tabConfiguraciones_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tabConfiguraciones.SelectedIndexChanged
        ' Columns are resized each time the printers tab is brought forward, so their widths
        ' follow whatever LlenarGridDeImpresoras put in them.
        If tabConfiguraciones.SelectedTab Is tpImpresoras Then
            dgvImpresoras.AutoResizeColumns()
        End If
    End Sub

    Private Sub tbCaja_TextChanged(sender As Object, e As EventArgs) Handles tbCaja.TextChanged
        Dim Codigo As Integer = 0
        ' Non-numeric text counts as register 0. For example, store 3 with tbCaja "12" gives "CAJA
        ' 003-012", and an empty box gives "CAJA 003-000".
        If IsNumeric(tbCaja.Text) Then
            Codigo = tbCaja.Text
        End If
        tbDescripcion.Text = "CAJA " & Format(pAlmacen, "000") & "-" & Format(Codigo, "000")
    End Sub

    Private Sub CombosMyL_TextChanged(sender As Object, e As EventArgs) Handles cboMembreteT.TextChanged,
                                                                                cboLeyendaT.TextChanged,
                                                                                 cboPoliticas.TextChanged
        ' sender.text > "" is a string comparison that is true for any non-empty text. The grid to
        ' fill is chosen by the control's Name, and SelectedValue is converted to the Integer
        ' parameter. Only the T header, the T footer and the policy combos use this handler; the M
        ' grids are filled only by MoverDatosRsAlFormulario.
        If Not Cargando Then
            If sender.text > "" Then
                Select Case sender.name
                    Case "cboMembreteT" : BuscarLosDatosDelMembreteSeleccionado(dgvMembreteT, sender.Selectedvalue)
                    Case "cboLeyendaT" : BuscarLosDatosDeLaLeyendaSeleccionada(dgvLeyendaT, sender.Selectedvalue)
                    Case "cboPoliticas" : BuscarLosDatosDeLaPoliticaSeleccionada(dgvPoliticas, sender.Selectedvalue)
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns 0 unless the first row's Resultado is "NOK", in which case it returns that row's
    ''' error code. An empty reader also yields 0, and btnBorrarClick reports 0 as a completed
    ''' delete.
    ''' </summary>
    Private Function BorrarRegistro() As Long
        BorrarRegistro = 0
        Dim rs As OleDbDataReader = Nothing

        rs = oMantCajas.BorrarCaja(pBaseDeDatos, pServidor, pAlmacen, tbCaja.Text)

        If rs.HasRows Then
            rs.Read()
            If rs("Resultado") = "NOK" Then
                BorrarRegistro = rs("Codigo de error")
            End If
        End If
        rs.Close()
    End Function

    Private Function BuscarElIndiceDelTitulo(ByVal Combo As ComboBox, ByVal Titulo As Object) As Integer
        BuscarElIndiceDelTitulo = -1
        With Combo
            If Not IsDBNull(Titulo) Then
                For Elemento As Integer = 0 To .Items.Count - 1
                    If .Items(Elemento).ToString = Titulo.ToString.Trim Then
                        BuscarElIndiceDelTitulo = .SelectedValue : Exit For
                    End If
                Next
            End If
        End With
    End Function

    ''' <summary>
    ''' Inserts a new register and returns 1 on success or 0 otherwise. The database assigns the
    ''' key, which then replaces tbCaja so the message shows the number actually stored.
    ''' </summary>
    Private Function GrabarRegistro() As Integer
        GrabarRegistro = 0
        Dim rs As OleDbDataReader = Nothing

        Dim Caja As Integer = 0

        ' These untyped locals are Object. Each header, footer or policy id becomes DBNull when
        ' nothing is selected. Each series stays Nothing when its box is blank or only spaces.
        Dim IDMCT
        Dim IDLCT

        Dim IDMCM
        Dim IDLCM
        Dim IDPCE

        Dim SerieFacturas
        Dim ConsecutivoFacturas As Integer = 0
        Dim SerieComplementosDepago
        Dim ConsecutivoComplementosDePago As Integer = 0
        Dim SerieNotasDeCredito
        Dim ConsecutivoNotasDeCredito As Integer = 0
        Dim SerieTraslados
        Dim ConsecutivoTraslados As Integer = 0
        Dim SerieRetenciones
        Dim ConsecutivoRetenciones As Integer = 0

        ' A non-numeric register or counter box is sent as 0 rather than rejected here.
        ' ValidarInformacionIntroducida has already refused a register of 0.
        If IsNumeric(tbCaja.Text) Then Caja = tbCaja.Text

        If cboMembreteT.SelectedIndex = -1 Then
            IDMCT = DBNull.Value
        Else
            IDMCT = cboMembreteT.SelectedValue
        End If

        If cboLeyendaT.SelectedIndex = -1 Then
            IDLCT = DBNull.Value
        Else
            IDLCT = cboLeyendaT.SelectedValue
        End If

        If cboMembreteM.SelectedIndex = -1 Then
            IDMCM = DBNull.Value
        Else
            IDMCM = cboMembreteM.SelectedValue
        End If

        If cboLeyendaM.SelectedIndex = -1 Then
            IDLCM = DBNull.Value
        Else
            IDLCM = cboLeyendaM.SelectedValue
        End If

        If cboPoliticas.SelectedIndex = -1 Then
            IDPCE = DBNull.Value
        Else
            IDPCE = cboPoliticas.SelectedValue
        End If

        If tbSerieFacturas.Text.Trim.Length > 0 Then SerieFacturas = tbSerieFacturas.Text
        If IsNumeric(tbConsecutivoFacturas.Text) Then ConsecutivoFacturas = tbConsecutivoFacturas.Text

        If tbSerieCDP.Text.Trim.Length > 0 Then SerieComplementosDepago = tbSerieCDP.Text
        If IsNumeric(tbConsecutivoCDP.Text) Then ConsecutivoComplementosDePago = tbConsecutivoCDP.Text

        If tbSerieNDC.Text.Trim.Length > 0 Then SerieNotasDeCredito = tbSerieNDC.Text
        If IsNumeric(tbConsecutivoNDC.Text) Then ConsecutivoNotasDeCredito = tbConsecutivoNDC.Text

        If tbSerieTraslados.Text.Trim.Length > 0 Then SerieTraslados = tbSerieTraslados.Text
        If IsNumeric(tbConsecutivoTraslados.Text) Then ConsecutivoTraslados = tbConsecutivoTraslados.Text

        If tbSerieRetenciones.Text.Trim.Length > 0 Then SerieRetenciones = tbSerieRetenciones.Text
        If IsNumeric(tbConsecutivoRetenciones.Text) Then ConsecutivoRetenciones = tbConsecutivoRetenciones.Text

        rs = oMantCajas.GrabarDatosCaja(pBaseDeDatos, pServidor,
                                        pAlmacen, Caja,
                                        IDMCT, IDLCT, IDMCM, IDLCM, IDPCE,
                                        chkMostrarCodigo.Checked, chbUsarCG.Checked,
                                        SerieFacturas, ConsecutivoFacturas,
                                        SerieComplementosDepago, ConsecutivoComplementosDePago,
                                        SerieNotasDeCredito, ConsecutivoNotasDeCredito,
                                        SerieTraslados, ConsecutivoTraslados,
                                        SerieRetenciones, ConsecutivoRetenciones,
                                        pNombreDeUsuario.Trim,
                                        CDate(Format(Now(), MascaraFechaAMD)))

        ' An empty reader leaves the result at 0 and shows no message, so the caller keeps the
        ' panel open.
        If rs.HasRows Then
            rs.Read()
            If rs("Resultado") = "OK" Then
                tbCaja.Text = rs("Llave")
                MsgBox("El registro se grabo con el numero [" & tbCaja.Text & "]", MsgBoxStyle.Information, "REGISTRO GRABADO")
                GrabarRegistro = 1
            Else
                MsgBox("Error al registrar la caja [" & tbCaja.Text & "] " & rs("MSGError").ToString.Trim, MsgBoxStyle.Information, "REGISTRO GRABADO")
                GrabarRegistro = 0
            End If
        End If
        rs.Close()
    End Function

    ''' <summary>
    ''' Updates the existing register and returns 1 unless the database answers "NOK". The header,
    ''' footer and policy ids are passed as the combos' SelectedValue directly, without the DBNull
    ''' mapping GrabarRegistro uses. The printer and scale fields go back exactly as they were
    ''' loaded.
    ''' </summary>
    Private Function RegrabarRegistro() As Integer
        Dim rs As OleDbDataReader = Nothing
        RegrabarRegistro = 0

        Dim Caja As Integer = 0
        Dim SerieFacturas = Nothing
        Dim ConsecutivoFacturas As Integer = 0
        Dim SerieComplementosDePago = Nothing
        Dim ConsecutivoComplementosDePago As Integer = 0
        Dim SerieNotasDeCredito = Nothing
        Dim ConsecutivoNotasDeCredito As Integer = 0
        Dim SerieTraslados = Nothing
        Dim ConsecutivoTraslados As Integer = 0
        Dim SerieRetenciones = Nothing
        Dim ConsecutivoRetenciones As Integer = 0
        If IsNumeric(tbCaja.Text) Then Caja = tbCaja.Text

        If tbSerieFacturas.Text.Trim.Length > 0 Then SerieFacturas = tbSerieFacturas.Text
        If IsNumeric(tbConsecutivoFacturas.Text) Then ConsecutivoFacturas = tbConsecutivoFacturas.Text

        If tbSerieCDP.Text.Trim.Length > 0 Then SerieComplementosDePago = tbSerieCDP.Text
        If IsNumeric(tbConsecutivoCDP.Text) Then ConsecutivoComplementosDePago = tbConsecutivoCDP.Text

        If tbSerieNDC.Text.Trim.Length > 0 Then SerieNotasDeCredito = tbSerieNDC.Text
        If IsNumeric(tbConsecutivoNDC.Text) Then ConsecutivoNotasDeCredito = tbConsecutivoNDC.Text

        If tbSerieTraslados.Text.Trim.Length > 0 Then SerieTraslados = tbSerieTraslados.Text
        If IsNumeric(tbConsecutivoTraslados.Text) Then ConsecutivoTraslados = tbConsecutivoTraslados.Text

        If tbSerieRetenciones.Text.Trim.Length > 0 Then SerieRetenciones = tbSerieRetenciones.Text
        If IsNumeric(tbConsecutivoRetenciones.Text) Then ConsecutivoRetenciones = tbConsecutivoRetenciones.Text

        rs = oMantCajas.RegrabarDatosCaja(pBaseDeDatos, pServidor,
                                        pAlmacen, Caja,
                                        chkMostrarCodigo.Checked, chbUsarCG.Checked,
                                        FolioVenta, FolioPagos,
                                        cboPoliticas.SelectedValue,
                                        SerieFacturas, ConsecutivoFacturas,
                                        SerieComplementosDePago, ConsecutivoComplementosDePago,
                                        SerieNotasDeCredito, ConsecutivoNotasDeCredito,
                                        SerieTraslados, ConsecutivoTraslados,
                                        SerieRetenciones, ConsecutivoRetenciones,
                                        ImpresoraTermicaTickets, TipoDeImpresoraTT, cboMembreteT.SelectedValue, cboLeyendaT.SelectedValue,
                                        EspecificarAnchoITT, ITT48, ITT58, ITT80, ITTMAC,
                                        ImpresoraMatrizTickets, TipoDeImpresoraMT, cboMembreteM.SelectedValue, cboLeyendaM.SelectedValue,
                                        chbImprimirEtiquetas.Checked, EspecificarAnchoIMT, IMT48, IMT58, IMT80, IMTMAC,
                                        ImpresoraDocumentos, TipoDeImpresoraD, IDMAC,
                                        UsarBascula, Puerto, VendorId, ProductId, BaudRate, Datos, nStopBits, Paridad, HandShake,
                                        pNombreDeUsuario.Trim,
                                        CDate(Format(Now, MascaraFechaAMD)))

        If rs.HasRows Then
            rs.Read()
            ' Any Resultado other than "NOK" counts as success. An empty reader returns 0 with no
            ' message.
            If rs("Resultado") = "NOK" Then
                MsgBox("El registro no se actualizo correctamente. Notifique a su adiministrador de sistema.", MsgBoxStyle.Information, "ERROR AL ACTUALIZAR")
            Else
                '-- Actualiza las impresoras elegidas en dgvImpresoras
                If dgvImpresoras.Rows.Count > 0 AndAlso dgvImpresoras.Item(2, 0).Value.ToString.Trim.Length > 0 Then
                    rs.Close()
                    rs = oMantCajas.RegrabarDispositivoDeImpresion(pBaseDeDatos, pServidor, pAlmacen, Caja, dgvImpresoras.Item(2, 0).Value, dgvImpresoras.Item(3, 0).Value, dgvImpresoras.Item(4, 0).Value)

                    If rs.HasRows Then
                        rs.Read()
                        If rs("Resultado") = "NOK" Then
                            MsgBox("El registro de impresora no se actualizo correctamente. Notifique a su adiministrador de sistema.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "ERROR AL ACTUALIZAR IMPRESORA")
                        End If
                    End If
                End If

                ' The register update alone decides the result. A failed printer update only shows
                ' a message.
                RegrabarRegistro = 1
            End If
        End If
        rs.Close()
    End Function

    ''' <summary>
    ''' Checks the fields in order: register number, then T header, then T footer. The first failure
    ''' shows a message, focuses the offending control and returns False. For example, tbCaja "0" or
    ''' "abc" gives Clave 0 and stops at the first check.
    ''' </summary>
    Private Function ValidarInformacionIntroducida() As Boolean
        Dim Resultado As Boolean = True
        Dim Clave As Integer = 0
        If IsNumeric(tbCaja.Text) Then
            Clave = tbCaja.Text
        End If
        If Clave = 0 Then
            MsgBox("Debe especificar el número de la caja a registrar.", MsgBoxStyle.Exclamation, "CAJA")
            Resultado = False
            tbCaja.Focus() : GoTo FinDeValidacion
        End If

        ' The combos are DropDownList, so their Text is empty exactly when nothing is selected.
        If (cboMembreteT.Text = "") Then
            MsgBox("Debe Seleccionar un membrete para el ticket.", MsgBoxStyle.Exclamation, "TICKETS")
            Resultado = False
            cboMembreteT.Focus() : GoTo FinDeValidacion
        End If

        If Resultado Then
            If cboLeyendaT.Text = "" Then
                MsgBox("Debe Seleccionar una leyenda para el ticket.", MsgBoxStyle.Exclamation, "TICKETS")
                Resultado = False
                cboLeyendaT.Focus() : GoTo FinDeValidacion
            End If
        End If

FinDeValidacion:
        ValidarInformacionIntroducida = Resultado
    End Function

    Private Sub btnAceptarClick()
        Dim rsData As OleDbDataReader = Nothing
        Dim Caja As Integer = 0
        If IsNumeric(tbCaja.Text) Then
            Caja = tbCaja.Text
        End If

        Select Case pProcesoDeOperacion
            Case EnEspera
                ' The printer grid is filled before MoverDatosRsAlFormulario, which performs the
                ' reader's single Read itself. The reader is closed afterwards on both the found
                ' and not-found paths.
                rsData = oMantCajas.ConsultaDatosCaja(pBaseDeDatos, pServidor, pAlmacen, Caja)
                If rsData.HasRows Then
                    LlenarGridDeImpresoras()
                    MoverDatosRsAlFormulario(rsData)
                Else
                    MsgBox("No se ha encontrado la caja solicitada.", MsgBoxStyle.Exclamation, "CAJA NO ENCONTRADA")
                    tbCaja.Focus()
                End If
                rsData.Close()
            Case AgregandoRegistro
                ' Add and modify share the same validation. The panel closes only when the save
                ' returns a positive result; otherwise it stays open with the user's input intact.
                If ValidarInformacionIntroducida() Then
                    If GrabarRegistro() > 0 Then
                        RaiseEvent CerrarElControl()
                    End If
                End If
            Case ModificandoRegistro
                If ValidarInformacionIntroducida() Then
                    If RegrabarRegistro() > 0 Then
                        RaiseEvent CerrarElControl()
                    End If
                End If
            Case ConsultandoRegistro
                RaiseEvent CerrarElControl()
            Case BorrandoRegistro
                ' Delete mode asks for confirmation first. Pressing Aceptar does not delete
                ' straight away.
                btnBorrarClick()
        End Select
    End Sub

    Private Sub btnBorrarClick()
        Dim rsData As OleDbDataReader = Nothing
        Dim Respuesta As String
        Dim lBorrado As Long

        ' DefaultButton2 makes No the default answer, so pressing Enter does not delete the
        ' register.
        Respuesta = MsgBox("El registro será eliminado de la base de datos" & vbCrLf &
                           vbCrLf &
                           "Esto podría llevarse algo de tiempo" & vbCrLf &
                           "desea continuar con la operación...?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "BORRAR REGISTRO")
        Select Case Respuesta
            Case vbYes
                pProcesoDeOperacion = BorrandoRegistro
                lBorrado = BorrarRegistro()
                Select Case lBorrado
                    ' One specific error code gets the related-records message. The form is then
                    ' locked and the mode drops to 0, so the next Aceptar does a lookup instead of
                    ' another delete. Any other nonzero code tells that the delete failed, and
                    ' locks the form the same way.
                    Case Is = -2147217900
                        MsgBox("El registro tiene relacion con otras tablas." & vbCrLf & "Debe borrar primero los registros relacionados", MsgBoxStyle.Critical, "BORRAR REGISTRO")
                        ControlesEnOperacion()
                        pProcesoDeOperacion = 0
                    Case Is = 0
                        MsgBox("El registro ha sido borrado", MsgBoxStyle.Information, "REGISTRO BORRADO")
                        pProcesoDeOperacion = EnEspera
                        ControlesInicioOperacion(False)
                        RaiseEvent CerrarElControl()
                    Case Else
                        MsgBox("El registro no se pudo borrar. Notifique a su administrador de sistema.", MsgBoxStyle.Critical, "BORRAR REGISTRO")
                        ControlesEnOperacion()
                        pProcesoDeOperacion = 0
                End Select
            Case Else
                ' On No, the register is read again so the form shows the stored values. Editing
                ' is then locked and the mode returns to 0.
                rsData = oMantCajas.ConsultaDatosCaja(pBaseDeDatos, pServidor, pAlmacen, tbCaja.Text)
                If rsData.HasRows Then
                    MoverDatosRsAlFormulario(rsData)
                    ControlesEnOperacion()
                    pProcesoDeOperacion = 0
                End If
                rsData.Close()
        End Select
    End Sub

    Private Sub btnCancelarClick()
        RaiseEvent CerrarElControl()
    End Sub

    ''' <summary>
    ''' The register number can be edited only while adding; in modify mode the key stays fixed.
    ''' </summary>
    Private Sub ControlesAgregaModifica()
        If pProcesoDeOperacion = AgregandoRegistro Then
            tbCaja.ReadOnly = False
            tbCaja.TabStop = True
        Else
            tbCaja.ReadOnly = True
            tbCaja.TabStop = False
        End If
        chkMostrarCodigo.Enabled = True
        chbUsarCG.Enabled = True
        ' The series group follows the general-counter checkbox, so local series can be edited
        ' only when the general counter is off.
        gbConsecutivosLocales.Enabled = Not chbUsarCG.Checked
        cboMembreteT.Enabled = True
        dgvMembreteT.Enabled = True
        cboLeyendaT.Enabled = True
        dgvLeyendaT.Enabled = True
        ' Adding starts from a blank configuration: no flags, no selections and empty line grids.
        If pProcesoDeOperacion = AgregandoRegistro Then
            chkMostrarCodigo.CheckState = 0
            chbUsarCG.Checked = False
            cboMembreteT.SelectedIndex = -1
            dgvMembreteT.DataSource = Nothing
            dgvMembreteT.Rows.Clear()
            cboLeyendaT.SelectedIndex = -1
            dgvLeyendaT.DataSource = Nothing
            dgvLeyendaT.Rows.Clear()
            cboPoliticas.SelectedIndex = -1
            dgvPoliticas.DataSource = Nothing
            dgvPoliticas.Rows.Clear()

        End If

        btnAceptar.Enabled = True
    End Sub

    Private Sub ControlesBorrar()
        ' Locks every editable control but keeps Aceptar enabled. In delete mode Aceptar confirms
        ' the delete; in consult mode it closes the panel.
        chkMostrarCodigo.Enabled = False
        chbUsarCG.Enabled = False
        gbConsecutivosLocales.Enabled = False
        cboMembreteT.Enabled = False
        dgvMembreteT.Enabled = False
        cboLeyendaT.Enabled = False
        dgvLeyendaT.Enabled = False
        cboPoliticas.Enabled = False
        dgvPoliticas.Enabled = False
        btnAceptar.Enabled = True
    End Sub

    Private Sub ControlesEnOperacion()
        chkMostrarCodigo.Enabled = False
        chbUsarCG.Enabled = False
        gbConsecutivosLocales.Enabled = False
        cboMembreteT.Enabled = False
        dgvMembreteT.Enabled = False
        cboLeyendaT.Enabled = False
        dgvLeyendaT.Enabled = False
        cboPoliticas.Enabled = False
        dgvPoliticas.Enabled = False
        btnAceptar.Enabled = True
    End Sub

    Private Sub ControlesInicioOperacion()
        chkMostrarCodigo.Enabled = False
        chbUsarCG.Enabled = False
        gbConsecutivosLocales.Enabled = False
        cboMembreteT.Enabled = False
        dgvMembreteT.Enabled = False
        cboLeyendaT.Enabled = False
        dgvLeyendaT.Enabled = False
        cboPoliticas.Enabled = False
        dgvPoliticas.Enabled = False
        btnAceptar.Enabled = True
    End Sub

    ''' <summary>
    ''' The host calls this after setting the connection, store, register and mode properties. It
    ''' fills the combos first and then prepares the controls for the mode.
    ''' </summary>
    Public Sub InicializarControl()
        LlenarCombosDeMembretes()
        LlenarCombosDeLeyendas()
        LlenarCombosDePoliticas()
        ' At least one T header and one T footer must exist. Without them the panel cannot pass
        ' validation, so it announces the problem and asks the host to close it. Policies are not
        ' checked here.
        If cboMembreteT.Items.Count > 0 And
           cboLeyendaT.Items.Count > 0 Then
            ' Besides enabling or disabling the controls, this resets tbCaja to 0 and clears every
            ' selection and grid before the mode is applied.
            ControlesInicioOperacion(True)
        Else
            ControlesInicioOperacion(False)
            MsgBox("Aun no se tiene registrado algun registro de membrete y/o leyenda. " & _
                   "Utilice primero esas opciones antes de intentarlo con la caja. Gracias.")
            RaiseEvent CerrarElControl()
            GoTo Fin_InicializarControl
        End If

        Select Case pProcesoDeOperacion
            Case Is = 0
            Case Is = 2
                ControlesAgregaModifica()
            Case Is = 3
                tbCaja.Text = pRegistro
                ' btnAceptarClick dispatches on the mode, so the mode is set to EnEspera to run
                ' its lookup branch for pRegistro. The real mode is restored afterwards so the
                ' next Aceptar saves, closes or deletes. Modes 7 and 4 below use the same
                ' sequence.
                pProcesoDeOperacion = 0
                btnAceptarClick()
                ControlesAgregaModifica()
                pProcesoDeOperacion = 3
            Case Is = 7
                tbCaja.Text = pRegistro
                pProcesoDeOperacion = 0
                btnAceptarClick()
                ControlesBorrar()
                pProcesoDeOperacion = 7
            Case Is = 4
                tbCaja.Text = pRegistro
                pProcesoDeOperacion = 0
                btnAceptarClick()
                ControlesBorrar()
                pProcesoDeOperacion = 4
        End Select
Fin_InicializarControl:
    End Sub

    ''' <summary>
    ''' Resets series to empty and counters to "0", the same values the designer gives them.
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

    Private Sub LlenarCombosDeMembretes()
        Dim Membretes As DataSet = Nothing
        ' Binds only when the "Membretes" table exists and has rows. Otherwise the combo stays
        ' empty, which InicializarControl detects through Items.Count. Cargando guards the
        ' TextChanged events that binding fires.
        Cargando = True
        Membretes = oMantMembretes.ConsultaMembretesPorNombreDS(pBaseDeDatos, pServidor)
        If Membretes.Tables.Contains("Membretes") Then
            If Membretes.Tables("Membretes").Rows.Count > 0 Then
                cboMembreteT.DataSource = Membretes.Tables("Membretes")
                cboMembreteT.DisplayMember = "Descripcion"
                cboMembreteT.ValueMember = "Membrete"
            End If
        End If
        Cargando = False
    End Sub

    Private Sub LlenarCombosDeLeyendas()
        Dim Leyendas As DataSet = Nothing
        Cargando = True
        Leyendas = oMantLeyendas.ConsultaLeyendasPorNombreDS(pBaseDeDatos, pServidor, 0)
        If Leyendas.Tables.Contains("Leyendas") Then
            If Leyendas.Tables("Leyendas").Rows.Count > 0 Then
                cboLeyendaT.DataSource = Leyendas.Tables("Leyendas")
                cboLeyendaT.DisplayMember = "Descripcion"
                cboLeyendaT.ValueMember = "Leyenda"
            End If
        End If
        Cargando = False
    End Sub

    Private Sub LlenarCombosDePoliticas()
        Dim Politicas As DataSet = Nothing
        Cargando = True
        ' Same pattern as the headers, but the value member is "IdPoliticaE". An empty result
        ' leaves cboPoliticas unbound.
        Politicas = oMantPoliticas.ConsultaPoliticasPorNombreDS(pBaseDeDatos, pServidor, 0)

        If Politicas.Tables.Contains("Politicas") Then
            If Politicas.Tables("Politicas").Rows.Count > 0 Then
                cboPoliticas.DataSource = Politicas.Tables("Politicas")
                cboPoliticas.DisplayMember = "Descripcion"
                cboPoliticas.ValueMember = "IdPoliticaE"
            End If
        End If
        Cargando = False
    End Sub

    Private Sub LlenarGridDeImpresoras()
        Dim rsData As OleDbDataReader = Nothing
        Dim Caja As Integer = 0

        ' The array only gives Rows.Add a blank row to append. Each cell of the new last row is
        ' then set by its gi_ index: store and register from this panel, and the three printer
        ' names from the reader.
        Dim Renglones(5) As String
        If IsNumeric(tbCaja.Text) Then Caja = tbCaja.Text

        dgvImpresoras.Rows.Clear()
        rsData = oMantImpresoras.ListaDeImpresorasAsignadasCaja(pBaseDeDatos, pServidor, pAlmacen, Caja)
        If rsData.HasRows Then
            While rsData.Read
                dgvImpresoras.Rows.Add(Renglones)
                dgvImpresoras(gi_Almacen, dgvImpresoras.Rows.Count - 1).Value = pAlmacen
                dgvImpresoras(gi_Caja, dgvImpresoras.Rows.Count - 1).Value = Caja
                dgvImpresoras(gi_ImpresoraTermicaTickets, dgvImpresoras.Rows.Count - 1).Value = rsData("ImpresoraTickets1").ToString.Trim
                dgvImpresoras(gi_ImpresoraMatrizTickets, dgvImpresoras.Rows.Count - 1).Value = rsData("ImpresoraTickets2").ToString.Trim
                dgvImpresoras(gi_ImpresoraDocumentos, dgvImpresoras.Rows.Count - 1).Value = rsData("ImpresoraDocumentos").ToString.Trim
            End While
        End If
        rsData.Close()
        dgvImpresoras.AutoResizeColumns()
        dgvImpresoras.Refresh()
        ' DoEvents lets the grid repaint before the caller continues loading the record.
        Application.DoEvents()
    End Sub
    Private Sub MoverDatosRsAlFormulario(ByVal rsData As OleDbDataReader)
        ' Reads exactly one row, so the caller must already have checked HasRows. Each series is
        ' trimmed, and each counter is copied as the reader returns it.
        rsData.Read()
        tbDescripcion.Text = rsData("Descripcion").ToString.Trim
        chkMostrarCodigo.CheckState = IIf(rsData("MostrarCodigoDeProducto") = True, CheckState.Checked, CheckState.Unchecked)
        ' The general-counter flag is set before the series and counters are copied. If it changes
        ' to False here, its handler clears the counter boxes; the loaded values written just
        ' after then survive. Moving this below the counters would wipe them.
        If rsData("UsarConsecutivoGeneral") = True Then
            chbUsarCG.Checked = True
        Else
            chbUsarCG.Checked = False
        End If
        tbSerieFacturas.Text = rsData("LetraDeFacturas").ToString.Trim
        tbConsecutivoFacturas.Text = rsData("ConsecutivoDeFacturas")

        tbSerieCDP.Text = rsData("LetraDeComplementosDePago").ToString.Trim
        tbConsecutivoCDP.Text = rsData("ConsecutivoDeComplementosDePago")

        tbSerieNDC.Text = rsData("LetraDeNotasDeCredito").ToString.Trim
        tbConsecutivoNDC.Text = rsData("ConsecutivoDeNotasDeCredito")

        tbSerieTraslados.Text = rsData("LetraDeTraslados").ToString.Trim
        tbConsecutivoTraslados.Text = rsData("ConsecutivoDeTraslados")

        tbSerieRetenciones.Text = rsData("LetraDeRetenciones").ToString.Trim
        tbConsecutivoRetenciones.Text = rsData("ConsecutivoDeRetenciones")

        ImpresoraTermicaTickets = rsData("ImpresoraTickets1").ToString.Trim
        TipoDeImpresoraTT = rsData("TipoDeImpresoraTT").ToString.Trim
        DescripcionITT = rsData("DescripcionITT").ToString.Trim

        ' Setting SelectedValue may already fill the T grid through CombosMyL_TextChanged. Each
        ' Buscar... method clears its grid before filling, so calling it again leaves one copy of
        ' the lines. An id not found in the list leaves the text empty and the grid untouched.
        cboMembreteT.SelectedValue = rsData("MembreteTT")
        If cboMembreteT.Text > "" Then BuscarLosDatosDelMembreteSeleccionado(dgvMembreteT, cboMembreteT.SelectedValue)
        cboLeyendaT.SelectedValue = rsData("LeyendaTT")
        If cboLeyendaT.Text > "" Then BuscarLosDatosDeLaLeyendaSeleccionada(dgvLeyendaT, cboLeyendaT.SelectedValue)

        EspecificarAnchoITT = rsData("EspecificarAnchoITT").ToString.Trim
        ITT48 = rsData("ITT48")
        ITT58 = rsData("ITT58")
        ITT80 = rsData("ITT80")
        ITTMAC = rsData("ITTMAC").ToString.Trim


        ImpresoraMatrizTickets = rsData("ImpresoraTickets2").ToString.Trim
        TipoDeImpresoraMT = rsData("TipoDeImpresoraMT").ToString.Trim
        DescripcionIMT = rsData("DescripcionIMT").ToString.Trim

        cboMembreteM.SelectedValue = rsData("MembreteMT")
        If cboMembreteM.Text > "" Then BuscarLosDatosDelMembreteSeleccionado(dgvMembreteM, cboMembreteM.SelectedValue)
        cboLeyendaM.SelectedValue = rsData("LeyendaMT")
        If cboLeyendaM.Text > "" Then BuscarLosDatosDeLaLeyendaSeleccionada(dgvLeyendaM, cboLeyendaM.SelectedValue)
        ' This is set after the M header and footer are loaded. If the flag is True, its handler
        ' then clears those selections and grids again, so a register that prints labels shows no
        ' M header or footer.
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
        VendorId = rsData("VendorId")
        ProductId = rsData("ProductId")
        BaudRate = rsData("BaudRate")
        Datos = rsData("Datos").ToString.Trim
        nStopBits = rsData("StopBits")
        Paridad = rsData("Paridad").ToString.Trim
        HandShake = rsData("HandShake").ToString.Trim

        Cargando = False
        Cargando = False
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the header's stored lines, one row per line: line number in column 0
    ''' and trimmed text in column 1. Adding and deleting rows are switched off while it fills.
    ''' Deleting is switched back on afterwards, even when the header has no lines.
    ''' </summary>
    Private Sub BuscarLosDatosDelMembreteSeleccionado(ByRef dgv As DataGridView, ByVal Membrete As Integer)
        Dim Renglones(2) As Object
        Dim rsRenglonM As OleDbDataReader = Nothing

        dgv.DataSource = Nothing
        dgv.Rows.Clear()
        dgv.AllowUserToAddRows = False
        dgv.AllowUserToDeleteRows = False
        rsRenglonM = oMantMembretes.ConsultaDatosMembretes(pBaseDeDatos, pServidor, Membrete)
        If rsRenglonM.HasRows Then
            While rsRenglonM.Read
                dgv.Rows.Add(Renglones)
                dgv(fg_Numero, dgv.Rows.Count - 1).Value = rsRenglonM("Renglon")
                dgv(fg_Descripcion, dgv.Rows.Count - 1).Value = rsRenglonM("DescripcionMembrete").ToString.Trim
            End While

            Try
                ' Centering and resizing run inside a Try, so a styling failure never stops the
                ' lines from showing.
                dgv.Columns(fg_Descripcion).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgv.AutoResizeColumns()
            Catch ex As Exception
            End Try
        End If
        rsRenglonM.Close()
        dgv.AllowUserToDeleteRows = True
    End Sub

    ''' <summary>
    ''' Same procedure as the header, but for footer lines. Deleting rows is re-enabled only when at
    ''' least one line was found.
    ''' </summary>
    Private Sub BuscarLosDatosDeLaLeyendaSeleccionada(ByRef dgv As DataGridView, ByVal Leyenda As Integer)
        Dim Renglones(2) As Object
        Dim rsRenglonL As OleDbDataReader = Nothing

        dgv.DataSource = Nothing
        dgv.Rows.Clear()
        dgv.AllowUserToAddRows = False
        dgv.AllowUserToDeleteRows = False
        rsRenglonL = oMantLeyendas.ConsultaDatosLeyendas(pBaseDeDatos, pServidor, Leyenda)
        If rsRenglonL.HasRows Then
            While rsRenglonL.Read
                dgv.Rows.Add(Renglones)
                dgv(fg_Numero, dgv.Rows.Count - 1).Value = rsRenglonL("Renglon")
                dgv(fg_Descripcion, dgv.Rows.Count - 1).Value = rsRenglonL("DescripcionLeyenda").ToString.Trim
            End While
            Try
                dgv.Columns(fg_Descripcion).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgv.AutoResizeColumns()
            Catch ex As Exception
            End Try
            dgv.AllowUserToDeleteRows = True
        End If
        rsRenglonL.Close()
    End Sub

    ''' <summary>
    ''' Fills policy lines using "IdPoliticaD" as the number. The text is left-aligned instead of
    ''' centered. Deleting rows is re-enabled only when lines were found.
    ''' </summary>
    Private Sub BuscarLosDatosDeLaPoliticaSeleccionada(ByRef dgv As DataGridView, ByVal Politica As Integer)
        Dim Renglones(2) As Object
        Dim rsRenglonP As OleDbDataReader = Nothing

        dgv.DataSource = Nothing
        dgv.Rows.Clear()
        dgv.AllowUserToAddRows = False
        dgv.AllowUserToDeleteRows = False
        rsRenglonP = oMantPoliticas.ConsultaDatosPoliticas(pBaseDeDatos, pServidor, Politica)
        If rsRenglonP.HasRows Then
            While rsRenglonP.Read
                dgv.Rows.Add(Renglones)
                dgv(fg_Numero, dgv.Rows.Count - 1).Value = rsRenglonP("IdPoliticaD")
                dgv(fg_Descripcion, dgv.Rows.Count - 1).Value = rsRenglonP("DescripcionPolitica").ToString.Trim
            End While
            Try
                dgv.Columns(fg_Descripcion).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                dgv.AutoResizeColumns()
            Catch ex As Exception
            End Try
            dgv.AllowUserToDeleteRows = True
        End If
        rsRenglonP.Close()
    End Sub

    Private Sub ControlesInicioOperacion(ByVal Habilitar As Boolean)
        ' Setting tbCaja fires tbCaja_TextChanged, which writes "CAJA nnn-000". The next line then
        ' overwrites that with a description ending in "-".
        tbCaja.Text = 0
        tbDescripcion.Text = "Caja " & Format(pAlmacen, "000") & "-"
        chkMostrarCodigo.Enabled = Habilitar
        chkMostrarCodigo.CheckState = CheckState.Unchecked
        cboMembreteT.Enabled = Habilitar
        cboMembreteT.SelectedIndex = -1
        cboLeyendaT.Enabled = Habilitar
        cboLeyendaT.SelectedIndex = -1
        cboPoliticas.Enabled = Habilitar
        cboPoliticas.SelectedIndex = -1

        dgvMembreteT.DataSource = Nothing
        dgvMembreteT.Rows.Clear()
        dgvLeyendaT.DataSource = Nothing
        dgvLeyendaT.Rows.Clear()
        dgvPoliticas.DataSource = Nothing
        dgvPoliticas.Rows.Clear()
    End Sub

    Private Sub gbConsecutivosLocales_EnabledChanged(sender As Object, e As EventArgs) Handles gbConsecutivosLocales.EnabledChanged
        ' The designer creates every series and counter box disabled on its own, so enabling the
        ' group alone would leave them grey. This handler copies the group's state to all ten
        ' boxes.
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

    Private Sub dgvImpresoras_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvImpresoras.CellClick
        Dim oSeleccionarImpresora As frmBuscarImpresora

        ' Printer cells react only while adding or modifying. A negative column index means the
        ' row header was clicked, and a negative row index means the column header was clicked.
        If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 AndAlso (pProcesoDeOperacion = AgregandoRegistro Or pProcesoDeOperacion = ModificandoRegistro) Then
            '--------------------------------------------------------------------------
            ' Buscar impresora termica tickets
            '--------------------------------------------------------------------------
            If dgvImpresoras.Columns(e.ColumnIndex).Name = "dgvImpresoraTermicaTickets" Then
                oSeleccionarImpresora = New frmBuscarImpresora

                oSeleccionarImpresora.StartPosition = FormStartPosition.CenterParent

                oSeleccionarImpresora.ShowDialog(Me)

                ' If the dialog returns no printer, the cell keeps its previous value.
                If Not oSeleccionarImpresora.Impresora = Nothing Then
                    ' Columns 2, 3 and 4 are the thermal, matrix and document printer columns,
                    ' matching gi_ImpresoraTermicaTickets to gi_ImpresoraDocumentos.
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

            If dgvImpresoras.Columns(e.ColumnIndex).Name = "dgvQuitarImpresora" Then
                If MsgBox("Se quitarán las impresoras asignadas. Desea continuar?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Critical, "QUITAR IMPRESORAS") = MsgBoxResult.Yes Then
                    DesasignarImpresora(e.RowIndex)
                End If

                dgvImpresoras.AutoResizeColumns()
            End If
        End If
    End Sub
    Private Sub DesasignarImpresora(Impresora As Integer)
        Dim rsData As OleDbDataReader = Nothing
        Dim ln_Registro As Integer = 0

        If IsNumeric(tbCaja.Text) Then
            ln_Registro = tbCaja.Text
        End If

        ' Grid rows are 0-based and the printer number sent is 1-based, so row 0 is sent as 1.
        rsData = oMantImpresoras.DesasignarImpresora(pBaseDeDatos, pServidor, pAlmacen, ln_Registro, Impresora + 1)

        If rsData.HasRows Then
            rsData.Read()
            If rsData("Resultado") = "NOK" Then
                MsgBox("Ocurrio un error al desasignar la impresora. Notifique a su Administrador de sistemas.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ERROR AL DESASIGNAR IMPRESORA")
            Else
                ' The cells are cleared only after the server confirms. On "NOK" the grid keeps
                ' showing the old printers.
                dgvImpresoras.Item(2, Impresora).Value = ""
                dgvImpresoras.Item(3, Impresora).Value = ""
                dgvImpresoras.Item(4, Impresora).Value = ""
                ' Saving the register afterwards sends no printer back.
                ImpresoraTermicaTickets = Nothing : ImpresoraMatrizTickets = Nothing : ImpresoraDocumentos = Nothing
            End If
        End If
        rsData.Close()

        dgvImpresoras.AutoResizeColumns()

        dgvImpresoras.Refresh()

        ' Lets the grid repaint before control returns to the caller.
        Windows.Forms.Application.DoEvents()
    End Sub
End Class
