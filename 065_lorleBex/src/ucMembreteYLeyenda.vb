''' <summary>
''' User control that edits, for one store, which letterhead and legend credit notes use and which
''' printers and widths they print to. The host sets the write-only properties, calls
''' InicializarControl and listens for CerrarElControl.
''' </summary>
Public Class ucMembreteYLeyenda

    ''' <summary>
    ''' Raised in two cases: InicializarControl raises it when either catalog combo is empty, and
    ''' btnAceptarClick raises it after RegrabarRegistro reports one updated record.
    ''' </summary>
    Event CerrarElControl()
    ''' <summary>
    ''' Server and database are passed to every catalog query and to the save, so both must be set
    ''' before InicializarControl runs.
    ''' </summary>
    Public WriteOnly Property Servidor() As String
        Set(ByVal value As String)
            pServidor = value
        End Set
    End Property

    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal value As String)
            pBaseDeDatos = value
        End Set
    End Property

    ''' <summary>
    ''' Store number used as the key when the default letterhead and legend are loaded, registers
    ''' are listed, a register's printers are copied and the choices are saved.
    ''' </summary>
    Public WriteOnly Property Almacen() As Integer
        Set(ByVal value As Integer)
            pAlmacen = value
        End Set
    End Property

    Public WriteOnly Property AlmacenNombre() As String
        Set(ByVal value As String)
            pAlmacenNombre = value
        End Set
    End Property

    ''' <summary>
    ''' Chooses the branch taken in InicializarControl and btnAceptarClick. Only ModificandoRegistro
    ''' (3) enables editing and allows saving; under every other value both do nothing.
    ''' </summary>
    Public WriteOnly Property ProcesoDeOperacion() As Integer
        Set(ByVal value As Integer)
            pProcesoDeOperacion = value
        End Set
    End Property

    ''' <summary>
    ''' Trimmed and passed to ActualizarMyLNDC together with today's date, so it must not be Nothing
    ''' when Aceptar is pressed.
    ''' </summary>
    Public WriteOnly Property NombreDeUsuario() As String
        Set(ByVal value As String)
            pNombreDeUsuario = value
        End Set
    End Property

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        btnAceptarClick()
    End Sub

    ''' <summary>
    ''' Copies the printer section of one register of the same store into this tab. Nothing is saved
    ''' until Aceptar is pressed.
    ''' </summary>
    Private Sub btnObtenerConfiguracion_Click(sender As Object, e As EventArgs) Handles btnObtenerConfiguracion.Click
        Dim pCaja As Integer
        Dim oDataReader As OleDb.OleDbDataReader = Nothing

        ' SelectedIndex stays -1 when no register was chosen. It also stays -1 when the store has
        ' none, because LlenarCombosDeCajas binds the combo only when rows exist.
        If (cmbCaja.SelectedIndex = -1) Then
            MsgBox("Debe seleccionar un numero de caja para copiar la configuracion a esta ventana.", MsgBoxStyle.Information, "IMPORTAR CONFIGURACION")
            Exit Sub
        End If
        Try
            ' SelectedValue is the Caja column, because LlenarCombosDeCajas uses it as both
            ' display and value member.
            pCaja = Integer.Parse(cmbCaja.SelectedValue)
            oDataReader = Nothing
            oDataReader = oMantCajas.ConsultaCajasPorAlmacenYCaja(pBaseDeDatos, pServidor, pAlmacen, pCaja)
            ' Only the first matching row is read. If the register has no row, the current choices
            ' stay untouched.
            If (oDataReader.HasRows) Then
                oDataReader.Read()
                cmbImpresoraT1.SelectedValue = oDataReader("ImpresoraTermicaTickets").ToString.Trim
                ' A flag whose text is not True or False makes Boolean.Parse throw. The Catch
                ' then ends the copy with a message, leaving the fields already assigned changed.
                chbAnchoITT.Checked = Boolean.Parse(oDataReader("EspecificarAnchoITT"))
                ' The three width radios share pnlAnchoTicketTermico, so checking one unchecks the
                ' others and the last True among 48, 58 and 80 wins. For example, if ITT48 and
                ' ITT80 are both True, the control ends on 80.
                rbtnITT48.Checked = Boolean.Parse(oDataReader("ITT48"))
                rbtnITT58.Checked = Boolean.Parse(oDataReader("ITT58"))
                rbtnITT80.Checked = Boolean.Parse(oDataReader("ITT80"))
                cmbImpresoraT2.SelectedValue = oDataReader("ImpresoraMatrizTickets").ToString.Trim
                chbImprimirEtiquetasIMT.Checked = Boolean.Parse(oDataReader("ImprimirEtiquetasIMT"))
                chbAnchoIMT.Checked = Boolean.Parse(oDataReader("EspecificarAnchoIMT"))
                ' The same rule applies to the IMT radios, which share Panel1.
                rbtnIMT48.Checked = Boolean.Parse(oDataReader("IMT48"))
                rbtnIMT58.Checked = Boolean.Parse(oDataReader("IMT58"))
                rbtnIMT80.Checked = Boolean.Parse(oDataReader("IMT80"))
                cmbImpresoraD.SelectedValue = oDataReader("ImpresoraDocumentos").ToString.Trim
            End If
        Catch ex As Exception
            MsgBox("La configuracion de la caja no se copio completa. " & ex.Message, MsgBoxStyle.Exclamation, "IMPORTAR CONFIGURACION")
        Finally
            If oDataReader IsNot Nothing Then oDataReader.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the help video through clsVideoTutorial when the icon is clicked.
    ''' </summary>
    Private Sub pbVideoTutorial_Click(sender As Object, e As EventArgs) Handles pbVideoTutorial.Click
        Dim oVideoTutorial As New clsVideoTutorial.clsVideoTutorial

        oVideoTutorial.Video = "https://www.youtube.com/watch?v=oD47v4GfEl8"
        oVideoTutorial.VideoTutorial()
    End Sub

    ''' <summary>
    ''' Runs after the host has set Almacen and AlmacenNombre. It fills the read-only header boxes.
    ''' </summary>
    Private Sub ucMembreteYLeyenda_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            tbAlmacen.Text = pAlmacen
            tbAlmacenNombre.Text = pAlmacenNombre.Trim
        Catch ex As Exception

        End Try
        ' Cargando is cleared outside the Try, so a failure while showing the store name still
        ' lets the combo handlers reload the grids.
        Cargando = False
    End Sub
    ''' <summary>
    ''' One handler serves both combos. The sender's Name picks which grid is refilled with the
    ''' lines of the selected letterhead or legend.
    ''' </summary>
    ' Mono's drop-down lists raise no TextChanged when an item is picked, so SelectedIndexChanged too.
    Private Sub CombosMyL_TextChanged(sender As Object, e As EventArgs) Handles cboMembreteT.TextChanged,
                                                                            cboLeyendaT.TextChanged,
                                                                            cboMembreteT.SelectedIndexChanged,
                                                                            cboLeyendaT.SelectedIndexChanged
        ' Skipped while Cargando is True, that is while a fill routine binds a DataSource and
        ' before ValueMember is set, when SelectedValue is not yet the numeric key.
        If Not Cargando Then
            ' This is a string comparison, so any non-empty text passes and an empty combo text
            ' triggers no query.
            If sender.text > "" Then
                Select Case sender.name
                    Case "cboMembreteT"
                        ' SelectedValue holds the Membrete column, or the Leyenda column for the
                        ' legend combo. Late binding converts it to the Integer parameter.
                        BuscarLosDatosDelMembreteSeleccionado(dgvMembreteT, sender.Selectedvalue)
                    Case "cboLeyendaT"
                        BuscarLosDatosDeLaLeyendaSeleccionada(dgvLeyendaT, sender.Selectedvalue)
                End Select
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sends the current letterhead, legend and the whole printer tab with the user and today's
    ''' date formatted by MascaraFechaAMD. It returns 1 only when the first result row's Resultado
    ''' is not "NOK", and 0 otherwise.
    ''' </summary>
    Private Function RegrabarRegistro() As Integer
        Dim oDataReader As OleDb.OleDbDataReader = Nothing
        Dim RegRegrabados As Integer = 0
        oDataReader = oMantNDC.ActualizarMyLNDC(pBaseDeDatos, pServidor,
                                                pAlmacen, cboMembreteT.SelectedValue,
                                                cboLeyendaT.SelectedValue,
                                                cmbImpresoraT1.SelectedValue, chbAnchoITT.Checked, rbtnITT48.Checked, rbtnITT58.Checked, rbtnITT80.Checked,
                                                cmbImpresoraT2.SelectedValue, chbImprimirEtiquetasIMT.Checked, chbAnchoIMT.Checked, rbtnIMT48.Checked, rbtnIMT58.Checked, rbtnIMT80.Checked,
                                                cmbImpresoraD.SelectedValue,
                                                pNombreDeUsuario.Trim, Format(Now, MascaraFechaAMD))
        ' When no row comes back, neither message is shown, 0 is returned and the control stays
        ' open.
        If oDataReader.HasRows Then
            oDataReader.Read()
            ' Any Resultado other than NOK counts as success.
            If oDataReader("Resultado") = "NOK" Then
                MsgBox("El registro no se actualizo correctamente. Notifique a su adiministrador de sistema.",
                       vbInformation, "ERROR AL ACTUALIZAR")
            Else
                MsgBox("El registro se actualizo correctamente.",
                       vbInformation, "ACTUALIZAR MyL NDC")
                RegRegrabados = 1
            End If
        End If
        oDataReader.Close()
        RegrabarRegistro = RegRegrabados
    End Function
    ''' <summary>
    ''' Checks the letterhead first and the legend only if the letterhead passed. At most one
    ''' message is shown, and focus goes to the first empty combo.
    ''' </summary>
    Private Function ValidarInformacionIntroducida() As Boolean
        Dim lInformacionValida As Boolean

        lInformacionValida = True
        If cboMembreteT.Text = "" Then
            MsgBox("Debe Seleccionar un membrete para la nota de credito.", vbExclamation, "VELDAZA")
            lInformacionValida = False
            cboMembreteT.Focus()
        ElseIf lInformacionValida Then
            If cboLeyendaT.Text = "" Then
                MsgBox("Debe Seleccionar una leyenda para la nota de credito.", vbExclamation, "VELDAZA")
                lInformacionValida = False
                cboLeyendaT.Focus()
            End If
        End If
        ValidarInformacionIntroducida = lInformacionValida
    End Function
    ''' <summary>
    ''' Only ModificandoRegistro validates and saves. The control closes only after RegrabarRegistro
    ''' returns a count above zero.
    ''' </summary>
    Private Sub btnAceptarClick()
        Select Case pProcesoDeOperacion
            Case EnEspera
            Case AgregandoRegistro
            Case ModificandoRegistro
                If ValidarInformacionIntroducida() Then
                    If RegrabarRegistro() > 0 Then
                        RaiseEvent CerrarElControl()
                    End If
                End If
            Case ConsultandoRegistro
            Case BuscandoRegistro
        End Select
    End Sub
#Region "* * * PARA AGREGAR MODIFICAR CONSULTAR UN REGISTRO * * *"

    ''' <summary>
    ''' Turns on both combos, both grids and Aceptar for editing; only the ModificandoRegistro
    ''' branch of InicializarControl calls it.
    ''' </summary>
    Private Sub ControlesAgregaModifica()
        cboMembreteT.Enabled = True
        dgvMembreteT.Enabled = True

        cboLeyendaT.Enabled = True
        dgvLeyendaT.Enabled = True
        btnAceptar.Enabled = True
    End Sub
#End Region
#Region "--- CARGAR CONTROL PASANDO LOS DATOS DEL REGISTRO SELECCIONADO ---"
    ''' <summary>
    ''' Must be called after the properties are set. The catalog combos are bound first so that
    ''' LlamarRegistroPredeterminado receives them already filled; the registers are listed
    ''' afterwards.
    ''' </summary>
    Public Sub InicializarControl()
        LlenarCombosDeMembretes()
        LlenarCombosDeLeyendas()
        Call LlamarRegistroPredeterminado(pBaseDeDatos, pServidor, pAlmacen, cboMembreteT, cboLeyendaT)
        LlenarCombosDeCajas()

        ' Both catalogs need at least one row. Otherwise the user is told to create them first and
        ' CerrarElControl is raised.
        If (cboMembreteT.Items.Count > 0 And cboLeyendaT.Items.Count > 0) Then
            Select Case pProcesoDeOperacion
                Case EnEspera
                Case AgregandoRegistro
                Case ModificandoRegistro
                    ControlesAgregaModifica()
                Case ConsultandoRegistro
                Case BuscandoRegistro
            End Select
        Else
            MsgBox("Aun no se tiene registrado algun registro de membrete y/o leyenda. Utilice primero esas opciones antes de intentarlo con la caja. Gracias.")
            RaiseEvent CerrarElControl()
        End If
    End Sub
#End Region
#Region "--- LLENAR COMBOS CON LOS DATOS DE CATALOGOS, UTILIZADO CUANDO NO ESTAMOS MODIFICANDO ---"
    ''' <summary>
    ''' Cargando brackets the binding so CombosMyL_TextChanged ignores the intermediate text
    ''' changes. If the table is missing or empty, the combo gets no DataSource, which
    ''' InicializarControl treats as no letterhead.
    ''' </summary>
    Private Sub LlenarCombosDeMembretes()
        Dim oDataSet As DataSet = Nothing

        Cargando = True
        oDataSet = oMantMembretes.ConsultaMembretesPorNombreDS(pBaseDeDatos, pServidor)
        If oDataSet.Tables.Contains("Membretes") Then
            If oDataSet.Tables("Membretes").Rows.Count > 0 Then
                cboMembreteT.DataSource = oDataSet.Tables("Membretes")
                cboMembreteT.DisplayMember = "Descripcion"
                cboMembreteT.ValueMember = "Membrete"
            End If
        End If
        Cargando = False
    End Sub
    ''' <summary>
    ''' Same steps as for letterheads, binding the Leyendas table with Leyenda as the value member.
    ''' </summary>
    Private Sub LlenarCombosDeLeyendas()
        Dim oDataSet As DataSet = Nothing

        Cargando = True
        oDataSet = oMantLeyendas.ConsultaLeyendasPorNombreDS(pBaseDeDatos, pServidor, 0)
        If oDataSet.Tables.Contains("Leyendas") Then
            If oDataSet.Tables("Leyendas").Rows.Count > 0 Then
                cboLeyendaT.DataSource = oDataSet.Tables("Leyendas")
                cboLeyendaT.DisplayMember = "Descripcion"
                cboLeyendaT.ValueMember = "Leyenda"
            End If
        End If
        Cargando = False
    End Sub
    ''' <summary>
    ''' The reader's rows are loaded into a new table named Cajas so the combo can bind to it. With
    ''' no registers the combo stays unbound, and Obtener then asks for a register.
    ''' </summary>
    Private Sub LlenarCombosDeCajas()
        Dim oDataReader As OleDb.OleDbDataReader = Nothing
        Dim oDataSet As DataSet = New DataSet

        oDataReader = oMantCajas.ConsultaCajasPorAlmacen(pBaseDeDatos, pServidor, pAlmacen)
        If oDataReader.HasRows Then
            oDataSet.Tables.Add("Cajas")
            oDataSet.Tables("Cajas").Load(oDataReader)

            cmbCaja.DataSource = oDataSet.Tables("Cajas")
            cmbCaja.DisplayMember = "Caja"
            cmbCaja.ValueMember = "Caja"
        End If
        oDataReader.Close()
    End Sub
#End Region
#Region "--- RUTINAS PARA BUSCAR LOS DATOS DE UN MEMBRETE Y O LEYENDA SELECCIONADAS ---"
    ''' <summary>
    ''' Refills the grid with one row per letterhead line: fg_Numero gets Renglon and fg_Descripcion
    ''' gets the trimmed text.
    ''' </summary>
    Private Sub BuscarLosDatosDelMembreteSeleccionado(ByRef dgv As DataGridView, ByVal Membrete As Integer)
        Dim oRow(2) As Object
        Dim oDataReader As OleDb.OleDbDataReader = Nothing

        ' DataSource is dropped first, because a bound grid does not allow Rows.Clear or Rows.Add.
        dgv.DataSource = Nothing
        dgv.Rows.Clear()
        ' With the add row disabled, Rows.Count - 1 below always points at the row just added, not
        ' at a blank placeholder.
        dgv.AllowUserToAddRows = False
        dgv.AllowUserToDeleteRows = False

        oDataReader = oMantMembretes.ConsultaDatosMembretes(pBaseDeDatos, pServidor, Membrete)
        If oDataReader.HasRows Then
            While oDataReader.Read
                dgv.Rows.Add(oRow)
                dgv.Item(fg_Numero, dgv.Rows.Count - 1).Value = oDataReader("Renglon")
                dgv.Item(fg_Descripcion, dgv.Rows.Count - 1).Value = oDataReader("DescripcionMembrete").ToString.Trim
            End While
            Try
                ' Centred text and column resizing apply only when at least one line came back.
                dgv.Columns(fg_Descripcion).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgv.AutoResizeColumns()
            Catch ex As Exception

            End Try
        End If
        oDataReader.Close()
    End Sub
    ''' <summary>
    ''' Same steps as for the letterhead, but reads DescripcionLeyenda from the legend query.
    ''' </summary>
    Private Sub BuscarLosDatosDeLaLeyendaSeleccionada(ByRef dgv As DataGridView, ByVal Leyenda As Integer)
        Dim oRow(2) As Object
        Dim oDataReader As OleDb.OleDbDataReader = Nothing

        dgv.DataSource = Nothing
        dgv.Rows.Clear()
        dgv.AllowUserToAddRows = False
        dgv.AllowUserToDeleteRows = False

        oDataReader = oMantLeyendas.ConsultaDatosLeyendas(pBaseDeDatos, pServidor, Leyenda)
        If oDataReader.HasRows Then
            While oDataReader.Read
                dgv.Rows.Add(oRow)
                dgv.Item(fg_Numero, dgv.Rows.Count - 1).Value = oDataReader("Renglon")
                dgv.Item(fg_Descripcion, dgv.Rows.Count - 1).Value = oDataReader("DescripcionLeyenda").ToString.Trim
            End While
            Try
                dgv.Columns(fg_Descripcion).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgv.AutoResizeColumns()
            Catch ex As Exception

            End Try
        End If
        oDataReader.Close()
    End Sub
#End Region

    '+-+-+ VARIABLES Y CONSTANTES LOCALES DEL CONTROL PARA EL MANEJO DEL REGISTRO ACTIVO +-+-+
    Dim Cargando As Boolean = False
    ''' <summary>
    ''' Values handed in through the write-only properties. They start empty and are read by every
    ''' query.
    ''' </summary>
    Dim pServidor As String = "", pBaseDeDatos As String = "", pNombreDeUsuario As String = ""
    Dim pAlmacen As Integer = 0
    ''' <summary>
    ''' pProcesoDeOperacion defaults to EnEspera, under which Aceptar does nothing.
    ''' </summary>
    Dim pAlmacenNombre As String = Nothing, pRegistro As Integer = 1, pProcesoDeOperacion As Integer = EnEspera
    Const EnEspera = 0, BuscandoRegistro = 1, AgregandoRegistro = 2, ModificandoRegistro = 3,
        BorrandoRegistro = 4, ConsultandoRegistro = 7
    ''' <summary>
    ''' Formats the save date as a four-digit year, two-digit month and two-digit day joined by
    ''' hyphens.
    ''' </summary>
    Const MascaraFechaAMD = "yyyy-MM-dd"
    ''' <summary>
    ''' Data-access objects created with the control and reused for every query and for the save.
    ''' </summary>
    Dim oMantNDC As New clsGARLERA7N.clsMantNDCCliente
    Dim oMantMembretes As New clsAVI7N.clsMantMembretes
    Dim oMantLeyendas As New clsAVI7N.clsMantLeyendas
    ''' <summary>
    ''' Grid column indexes used by both fill routines: 0 holds Renglon and 1 holds the description.
    ''' </summary>
    Const fg_Numero = 0, fg_Descripcion = 1, fg_Columnas = 02

End Class
