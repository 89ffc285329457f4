''' <summary>
''' Shows one supplier in one of the operation modes below. The host sets Servidor, BaseDeDatos,
''' DGyCP and ProcesoDeOperacion, then calls InicializarControl to fill the catalogue combos, and
''' only then sets Proveedor, whose setter loads the record and decides which controls are editable.
''' btnAceptar then looks up, saves, closes or deletes according to the mode, and CerrarElControl
''' tells the host when that work is finished.
''' </summary>
Public Class ucProveedores

    ''' <summary>
    ''' Raised after a successful add or modify (result 0), after Aceptar in consult mode, and after
    ''' the delete prompt whatever the answer. A failed save does not raise it, so the control stays
    ''' open with the entered data.
    ''' </summary>
    Public Event CerrarElControl()

    ''' <summary>
    ''' True while code fills combos. While it is set, the country and state handlers skip their
    ''' cascades and the two check-box handlers leave pDatosModificados alone.
    ''' </summary>
    Private Cargando As Boolean = False
    ''' <summary>
    ''' Operation modes compared against pProcesoDeOperacion. The same values are handed to
    ''' frmCuentasParaDoT as its ProcesoDeOperacion.
    ''' </summary>
    Private Const EnEspera As Integer = 0
    Private Const BuscandoRegistro As Integer = 1
    Private Const AgregandoRegistro As Integer = 2
    Private Const ModificandoRegistro As Integer = 3
    Private Const BorrandoRegistro As Integer = 4
    Private Const ConsultandoRegistro As Integer = 7

    ''' <summary>
    ''' Connection targets passed to every query and to the dialogs this control opens.
    ''' </summary>
    Private pServidor As String = ""
    Private pBaseDeDatos As String = ""
    Private pNombreDeUsuario As String = ""
    ''' <summary>
    ''' Current mode. CargarDatosProveedor briefly sets it to EnEspera so that ClickEnBotonAceptar
    ''' takes its lookup branch, then restores it.
    ''' </summary>
    Private pProcesoDeOperacion As Integer = 0
    Private pProveedor As Integer = 0
    ''' <summary>
    ''' Dirty flag exposed through DatosModificados. Text, check-box and combo changes set it, and
    ''' nothing in this class clears it.
    ''' </summary>
    Private pDatosModificados As Boolean = False

    ''' <summary>
    ''' Column positions in dgvCuentasParaDeposito, matching the order in which the designer adds
    ''' the columns (Banco at 0 through Eliminar at 7). gdot_Columnas is the column count and sizes
    ''' the blank row array in LlenarGridCuentasParaDoT.
    ''' </summary>
    Private gdot_Banco = 0
    Private gdot_NombreBanco = 1
    Private gdot_Cuenta = 2
    Private gdot_Clabe = 3
    Private gdot_Moneda = 4
    Private gdot_NombreMoneda = 5
    Private gdot_Modificar = 6
    Private gdot_Eliminar = 7
    Private gdot_Columnas = 8

    ''' <summary>
    ''' oProcGenerales supplies the keystroke filter and combo filling, oMantProveedores the
    ''' supplier and account queries, and oMantSAT the tax regime lookup. The query helpers return
    ''' an OleDbDataReader whose first row is read here.
    ''' </summary>
    Dim oProcGenerales As New clsProcGenerales.clsProcGenerales
    Dim oMantProveedores As New clsAVI7N.clsMantProveedores
    Dim oMantSAT As New clsALVIVIO.clsMantSAT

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

    ''' <summary>
    ''' DataSet of catalogue tables, looked up by name: PaisesSAT, TDD and PDT in
    ''' InicializarControl, and EstadosSAT and MunicipiosSAT in the country and state cascades. It
    ''' must be assigned before InicializarControl runs.
    ''' </summary>
    Public Property DGyCP As DataSet
        Get
            Return pDGyCP
        End Get
        Set(value As DataSet)
            pDGyCP = value
        End Set
    End Property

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

    ''' <summary>
    ''' Setting this loads the record immediately. Servidor, BaseDeDatos, ProcesoDeOperacion and the
    ''' filled catalogue combos must therefore already be in place, or the lookup and combo
    ''' selection have nothing to work with.
    ''' </summary>
    Public WriteOnly Property Proveedor As String
        Set(value As String)
            pProveedor = value
            CargarDatosProveedor()
        End Set
    End Property

    ''' <summary>
    ''' Reports pDatosModificados. Loading a record also sets it, because
    ''' CamposModificados_TextChanged does not consult Cargando.
    ''' </summary>
    Public ReadOnly Property DatosModificados As Boolean
        Get
            DatosModificados = pDatosModificados
        End Get
    End Property

    ''' <summary>
    ''' Clicks in the button columns dgvModificar and dgvEliminar open frmCuentasParaDoT for that
    ''' row's account, in modify or delete mode. Clicks on headers (index -1) are ignored. The grid
    ''' is reloaded after the dialog closes so it shows the current accounts.
    ''' </summary>
    Private Sub dgvCuentasParaDeposito_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCuentasParaDeposito.CellClick

        If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 Then
            If dgvCuentasParaDeposito.Columns(e.ColumnIndex).Name = "dgvModificar" Then
                Dim oficm = New frmCuentasParaDoT()
                With oficm
                    .Servidor = pServidor
                    .BaseDeDatos = pBaseDeDatos
                    .ProcesoDeOperacion = ModificandoRegistro
                    .InicializarRegistro()
                    .Proveedor = pProveedor
                    ' Bank, account, Clabe and currency are read by the gdot_ positions, so
                    ' reordering the grid columns means changing those indexes too.
                    .Banco = dgvCuentasParaDeposito.Rows.Item(e.RowIndex).Cells(gdot_Banco).Value
                    .Cuenta = dgvCuentasParaDeposito.Rows.Item(e.RowIndex).Cells(gdot_Cuenta).Value
                    .Clabe = dgvCuentasParaDeposito.Rows.Item(e.RowIndex).Cells(gdot_Clabe).Value
                    .Moneda = dgvCuentasParaDeposito.Rows.Item(e.RowIndex).Cells(gdot_Moneda).Value
                    .Usuario = pNombreDeUsuario.Trim
                    .StartPosition = FormStartPosition.CenterScreen
                    .ShowDialog(Me)
                End With
                ' Disposed explicitly because a form shown with ShowDialog is not disposed when it
                ' closes.
                oficm.Dispose()
                Call LlenarGridCuentasParaDoT()
            ElseIf dgvCuentasParaDeposito.Columns(e.ColumnIndex).Name = "dgvEliminar" Then
                Dim oficm = New frmCuentasParaDoT()
                With oficm
                    .Servidor = pServidor
                    .BaseDeDatos = pBaseDeDatos
                    .ProcesoDeOperacion = BorrandoRegistro
                    .InicializarRegistro()
                    .Proveedor = pProveedor
                    .Banco = dgvCuentasParaDeposito.Rows.Item(e.RowIndex).Cells(gdot_Banco).Value
                    .Cuenta = dgvCuentasParaDeposito.Rows.Item(e.RowIndex).Cells(gdot_Cuenta).Value
                    .Clabe = dgvCuentasParaDeposito.Rows.Item(e.RowIndex).Cells(gdot_Clabe).Value
                    .Moneda = dgvCuentasParaDeposito.Rows.Item(e.RowIndex).Cells(gdot_Moneda).Value
                    .StartPosition = FormStartPosition.CenterScreen
                    .ShowDialog(Me)
                End With
                oficm.Dispose()
                Call LlenarGridCuentasParaDoT()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the check state in the box's own caption ("Si"/"No"). sender is late-bound, so the
    ''' code relies only on the control having CheckState and Text.
    ''' </summary>
    Private Sub CheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles chbProveedorActivo.CheckedChanged
        If sender.CheckState = CheckState.Checked Then
            sender.Text = "Si"
        Else
            sender.Text = "No"
        End If
        If Not Cargando Then pDatosModificados = True
    End Sub

    ''' <summary>
    ''' Besides setting the caption, toggles the credit-term inputs; they become editable only in
    ''' add or modify mode. Unchecking empties tbPlazo and clears cmbPeriodoDeTiempo, so a later
    ''' save sends a zero term and, with the combo text empty, a DBNull period.
    ''' </summary>
    Private Sub chbPermiteCredito_CheckedChanged(sender As Object, e As EventArgs) Handles chbPermiteCredito.CheckedChanged
        If sender.CheckState = CheckState.Checked Then
            sender.Text = "Si"
            ' While a record loads, CargarDatosProveedor has set the mode to EnEspera, so this
            ' keeps the term disabled. ControlesModifica enables it afterwards from the loaded
            ' Checked value.
            If pProcesoDeOperacion = AgregandoRegistro Or pProcesoDeOperacion = ModificandoRegistro Then
                tbPlazo.Enabled = True
                cmbPeriodoDeTiempo.Enabled = True
            Else
                tbPlazo.Enabled = False
                cmbPeriodoDeTiempo.Enabled = False
            End If
        Else
            sender.Text = "No"
            tbPlazo.Enabled = False
            tbPlazo.Text = ""
            cmbPeriodoDeTiempo.Enabled = False
            cmbPeriodoDeTiempo.SelectedIndex = -1
        End If
        If Not Cargando Then pDatosModificados = True
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        Call ClickEnBotonAceptar()
    End Sub

    Private Sub btnAgregarCPD_Click_1(sender As Object, e As EventArgs) Handles btnAgregarCPD.Click
        Call ClickEnBotonAgregarCPD()
    End Sub

    ''' <summary>
    ''' Opens the search dialog on the SATRegimenFiscal table of the SAT database and copies back
    ''' the chosen key and description. A non-numeric or non-positive Registro leaves both boxes
    ''' unchanged. Any exception while reading the result clears both.
    ''' </summary>
    Private Sub btnRegimenFiscal_Click(sender As Object, e As EventArgs) Handles btnRegimenFiscal.Click
        Dim ofrmBuscar = New clsBuscar.frmBuscar()
        With ofrmBuscar
            .UcBuscar1.BaseDeDatos = "SAT"
            .UcBuscar1.Servidor = pServidor
            .UcBuscar1.TablaOVista = "dbo.SATRegimenFiscal"
            .UcBuscar1.CampoLlave = "RegimenFiscal"
            .UcBuscar1.CampoDescripcion = "Descripcion"
            .UcBuscar1.CampoFotografia = Nothing
            .Visible = False
            .ShowDialog(Me)
            Try
                If IsNumeric(.UcBuscar1.Registro) Then
                    If .UcBuscar1.Registro > 0 Then
                        tbRegimenFiscal.Text = .UcBuscar1.Registro
                        tbRFDescripcion.Text = .UcBuscar1.Descripcion
                    End If
                End If
            Catch ex As Exception
                tbRegimenFiscal.Text = ""
                tbRFDescripcion.Text = ""
            End Try
        End With
        ofrmBuscar.Dispose()
    End Sub

    ''' <summary>
    ''' Highlights the focused field in yellow and selects its text. Both calls are late-bound. A
    ''' CheckBox has no SelectAll, so that call throws and the empty Catch swallows it, but the
    ''' colour has already been set.
    ''' </summary>
    Private Sub CamposAlfanumericos_GotFocus(sender As Object, e As EventArgs) _
                Handles tbNoExterior.GotFocus, tbNoInterior.GotFocus, tbCalle.GotFocus, tbColonia.GotFocus,
                       tbLocalidad.GotFocus, tbNombre.GotFocus, tbRFC.GotFocus, tbReferencia.GotFocus, tbEMail1.GotFocus, tbEMail2.GotFocus,
                       tbPaginaWeb.GotFocus, tbCelular.GotFocus, tbPlazo.GotFocus, tbTelefono1.GotFocus, tbTelefono2.GotFocus,
                       tbCodigoPostal.GotFocus, chbPermiteCredito.GotFocus, chbProveedorActivo.GotFocus

        Try
            sender.backcolor = Color.Yellow
            sender.selectall()
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Same highlighting for the tax regime box, which has its own LostFocus handler because
    ''' leaving that box triggers a lookup.
    ''' </summary>
    Private Sub tbRegimenFiscal_GotFocus(sender As Object, e As EventArgs) Handles tbRegimenFiscal.GotFocus
        Try
            sender.backcolor = Color.Yellow
            sender.selectall()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Limits the term, postal code and phone boxes to the characters oProcGenerales.SoloNumeros
    ''' accepts. Enter (13) always passes, and a returned 0 cancels the keystroke.
    ''' </summary>
    Private Sub tbPlazo_KeyPress(sender As Object, e As KeyPressEventArgs) _
            Handles tbPlazo.KeyPress, tbCodigoPostal.KeyPress, tbCodigoPostal.KeyPress, tbCelular.KeyPress, tbTelefono1.KeyPress, tbTelefono2.KeyPress
        Dim ilKeyAscii As Short = Asc(UCase(e.KeyChar))
        If ilKeyAscii <> 13 Then
            ilKeyAscii = oProcGenerales.SoloNumeros(ilKeyAscii, False)
            If ilKeyAscii = 0 Then e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Enter looks up the typed tax regime and replaces the box and its description with the stored
    ''' values. Other keys go through the same numeric filter as the phone boxes.
    ''' </summary>
    Private Sub tbRegimenFiscal_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbRegimenFiscal.KeyPress
        Dim ilKeyAscii As Short = Asc(UCase(e.KeyChar))
        If ilKeyAscii = 13 Then
            Me.Cursor = Cursors.WaitCursor
            Dim oRs As OleDb.OleDbDataReader = Nothing
            Dim ilRegimenFiscal As Integer = 0
            ' Non-numeric text leaves ilRegimenFiscal at 0, which shows the message. Numeric text
            ' with decimals is rounded on assignment; for example, "12.7" becomes 13.
            If IsNumeric(tbRegimenFiscal.Text) Then ilRegimenFiscal = tbRegimenFiscal.Text
            If ilRegimenFiscal = 0 Then
                MsgBox("El Regimen Fiscal es un numero de 3 (tres) digitos y valor mayor a cero. Verifique.", MsgBoxStyle.Exclamation, "VENDEDOR")
            Else
                ' Queries pBaseDeDatos, whereas btnRegimenFiscal_Click searches the SAT database.
                oRs = oMantSAT.ObtenerRegimenFiscal(pBaseDeDatos, pServidor, ilRegimenFiscal)
                ' An unknown code leaves both boxes as they were, with no message.
                If oRs.HasRows Then
                    oRs.Read()
                    tbRegimenFiscal.Text = oRs("RegimenFiscal")
                    tbRFDescripcion.Text = oRs("Descripcion")
                End If
                oRs.Close()
            End If
            Me.Cursor = Cursors.Default
        Else
            ilKeyAscii = oProcGenerales.SoloNumeros(ilKeyAscii, False)
            If ilKeyAscii = 0 Then e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Focuses the name in add or modify mode. Otherwise it focuses Aceptar, which is the main
    ''' action in the read-only modes.
    ''' </summary>
    Private Sub ucProveedores_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If pProcesoDeOperacion = AgregandoRegistro Or pProcesoDeOperacion = ModificandoRegistro Then
            tbNombre.Select()
            tbNombre.Focus()
        Else
            btnAceptar.Select()
            btnAceptar.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Restores the normal background when focus leaves; this is the counterpart of
    ''' CamposAlfanumericos_GotFocus.
    ''' </summary>
    Private Sub CamposAlfanumericos_LostFocus(sender As Object, e As EventArgs) _
                Handles tbCalle.LostFocus, tbNoInterior.LostFocus, tbNoExterior.LostFocus, tbColonia.LostFocus, tbLocalidad.LostFocus,
                        tbNombre.LostFocus, tbRFC.LostFocus, tbReferencia.LostFocus, tbEMail1.LostFocus, tbEMail2.LostFocus, tbPaginaWeb.LostFocus,
                        tbCelular.LostFocus, tbPlazo.LostFocus, tbTelefono1.LostFocus, tbTelefono2.LostFocus, tbCodigoPostal.LostFocus,
                        chbPermiteCredito.LostFocus, chbProveedorActivo.LostFocus

        Try
            sender.backcolor = System.Drawing.SystemColors.Control
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Validates and looks up the tax regime whenever focus leaves, so the description is refreshed
    ''' even without Enter. After an Enter lookup, the same query runs again when focus leaves.
    ''' </summary>
    Private Sub tbRegimenFiscal_LostFocus(sender As Object, e As EventArgs) Handles tbRegimenFiscal.LostFocus
        Me.Cursor = Cursors.WaitCursor
        Dim lRsDatosProveedor As OleDb.OleDbDataReader = Nothing
        Dim ilRegimenFiscal As Integer = 0
        If IsNumeric(tbRegimenFiscal.Text) Then ilRegimenFiscal = tbRegimenFiscal.Text
        ' A blank box only clears the description. Whether blank is acceptable is decided later,
        ' together with the RFC, in ValidarInformacionIntroducida.
        If tbRegimenFiscal.Text.Trim.Length > 0 Then
            If ilRegimenFiscal = 0 Then
                MsgBox("El Regimen Fiscal es un numero de 3 (tres) digitos y valor mayor a cero. Verifique.", MsgBoxStyle.Exclamation, "VENDEDOR")
            Else
                lRsDatosProveedor = oMantSAT.ObtenerRegimenFiscal(pBaseDeDatos, pServidor, ilRegimenFiscal)
                If lRsDatosProveedor.HasRows Then
                    lRsDatosProveedor.Read()
                    tbRegimenFiscal.Text = lRsDatosProveedor("RegimenFiscal")
                    tbRFDescripcion.Text = lRsDatosProveedor("Descripcion")
                End If
                lRsDatosProveedor.Close()
            End If
        Else
            tbRFDescripcion.Text = ""
        End If
        Try
            sender.backcolor = System.Drawing.SystemColors.Control
        Catch
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Marks the record dirty on every selection change. This includes the resets made by the
    ''' Controles* methods and by unchecking credit, because Cargando is not consulted here.
    ''' </summary>
    Private Sub cmbPeriodoDeTiempo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPeriodoDeTiempo.SelectedIndexChanged
        pDatosModificados = True
    End Sub

    ''' <summary>
    ''' Reloads the account grid each time its tab is shown, so it reflects the rows currently
    ''' stored for pProveedor.
    ''' </summary>
    Private Sub TabProveedores_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabProveedores.SelectedIndexChanged
        If TabProveedores.SelectedTab Is tpCuentasParaDeposito Then
            Call LlenarGridCuentasParaDoT()
        End If
    End Sub

    ''' <summary>
    ''' Country-to-state cascade: builds a table holding only the EstadosSAT rows whose Pais equals
    ''' the chosen value, and binds it to cmbEstados after clearing the municipalities. Skipped
    ''' while Cargando is set.
    ''' </summary>
    Private Sub cmbPaises_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbPaises.SelectedValueChanged
        If Not Cargando Then
            Dim lsPais As String = Nothing
            Dim ladtEstados As DataTable = Nothing
            Dim lsFilter As String = Nothing
            ' Clearing a combo's DataSource raises this event with index -1; this guard keeps that
            ' from rebuilding anything.
            If cmbPaises.SelectedIndex >= 0 Then
                cmbEstados.DataSource = Nothing
                cmbMunicipios.DataSource = Nothing
                lsPais = cmbPaises.SelectedValue
                ' For a country value "ABC" the filter reads "Pais = 'ABC' ", which
                ' DataTable.Select applies to the shared catalogue table.
                lsFilter = "Pais = '" & lsPais.Trim & "' "
                ' Clone copies only the schema, so the bound table holds just the imported matches
                ' and the shared DataSet table is not bound to the combo.
                ladtEstados = DGyCP.Tables("EstadosSAT").Clone
                Dim ladrEstados() As DataRow = DGyCP.Tables("EstadosSAT").Select(lsFilter)
                For Each ladrEstado As DataRow In ladrEstados
                    ladtEstados.ImportRow(ladrEstado)
                Next
                ' Cargando is raised around the binding so the state handler does not cascade from
                ' the automatic selection that binding makes. The municipalities stay empty until
                ' a state is chosen or set.
                Cargando = True
                cmbEstados.DataSource = ladtEstados
                cmbEstados.DisplayMember = "Nombre"
                cmbEstados.ValueMember = "Estado"
                Cargando = False
                pDatosModificados = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' The same cascade one level down. Municipalities are filtered by both the selected country
    ''' and the selected state, so the country combo must hold a value whenever a state is chosen.
    ''' </summary>
    Private Sub cmbEstados_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbEstados.SelectedValueChanged
        If Not Cargando Then
            Dim lsPais As String = Nothing
            Dim lsEstado As String = Nothing
            Dim lsFilter As String = Nothing
            Dim ladtMunicipios As DataTable = Nothing
            If cmbEstados.SelectedIndex >= 0 Then
                cmbMunicipios.DataSource = Nothing
                lsPais = cmbPaises.SelectedValue
                lsEstado = cmbEstados.SelectedValue
                lsFilter = "Pais = '" & lsPais.Trim & "' and Estado = '" & lsEstado.Trim & "' "
                ladtMunicipios = DGyCP.Tables("MunicipiosSAT").Clone
                Dim ladrMunicipios() As DataRow = DGyCP.Tables("MunicipiosSAT").Select(lsFilter)
                For Each ladrMunicipio As DataRow In ladrMunicipios
                    ladtMunicipios.ImportRow(ladrMunicipio)
                Next
                Cargando = True
                cmbMunicipios.DataSource = ladtMunicipios
                cmbMunicipios.DisplayMember = "Descripcion"
                cmbMunicipios.ValueMember = "Municipio"
                Cargando = False
                pDatosModificados = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Any change in the listed text boxes marks the record dirty, including assignments made by
    ''' MoverDatosDelProveedorAlFormulario.
    ''' </summary>
    Private Sub CamposModificados_TextChanged(sender As Object, e As EventArgs) _
        Handles tbCalle.TextChanged, tbNoInterior.TextChanged, tbNoExterior.TextChanged, tbColonia.TextChanged, tbLocalidad.TextChanged,
                tbNombre.TextChanged, tbRFC.TextChanged, tbReferencia.TextChanged, tbEMail1.TextChanged, tbEMail2.TextChanged, tbPaginaWeb.TextChanged,
                tbCelular.TextChanged, tbPlazo.TextChanged, tbTelefono1.TextChanged, tbTelefono2.TextChanged, tbCodigoPostal.TextChanged
        pDatosModificados = True
    End Sub

    ''' <summary>
    ''' Deletes the supplier whose key is in tbProveedor. Only a "NOK" Resultado is reported; any
    ''' other value, or an empty result, ends silently.
    ''' </summary>
    Private Sub BorrarRegistro()
        Dim oRs As OleDb.OleDbDataReader = Nothing
        oRs = oMantProveedores.BorrarProveedor(pBaseDeDatos, pServidor, tbProveedor.Text.Trim)
        If oRs.HasRows Then
            oRs.Read()
            If oRs("Resultado") = "NOK" Then
                MsgBox("Ocurrio un error al borrar el proveedor. Notifique a su encargado de sistemas.", MsgBoxStyle.Critical, "BORRAR PROVEEDOR")
            End If
        End If
        oRs.Close()
    End Sub

    ''' <summary>
    ''' Sets up the control for the current mode. For modify, consult and delete, it reuses the
    ''' EnEspera branch of ClickEnBotonAceptar to read and display the record, then restores the
    ''' real mode, because that branch runs only in EnEspera.
    ''' </summary>
    Private Sub CargarDatosProveedor()
        If pProcesoDeOperacion = EnEspera Then
            Call ControlesInicioOperacion()
        ElseIf pProcesoDeOperacion = AgregandoRegistro Then
            Call ControlesAgrega()
            tbNombre.Focus()
        ElseIf pProcesoDeOperacion = ModificandoRegistro Then
            tbProveedor.Text = pProveedor
            pProcesoDeOperacion = EnEspera
            ' The lookup ends with ControlesEnOperacion, which disables everything including
            ' Aceptar. The mode's own Controles* call must therefore come after it to re-enable
            ' what the mode allows.
            Call ClickEnBotonAceptar()
            pProcesoDeOperacion = ModificandoRegistro
            Call ControlesModifica()
        ElseIf pProcesoDeOperacion = ConsultandoRegistro Then
            tbProveedor.Text = pProveedor
            pProcesoDeOperacion = EnEspera
            Call ClickEnBotonAceptar()
            pProcesoDeOperacion = ConsultandoRegistro
            Call ControlesConsultar()
        ElseIf pProcesoDeOperacion = BorrandoRegistro Then
            ' Delete mode shows the record read-only, like consult mode; only what Aceptar does
            ' afterwards differs.
            tbProveedor.Text = pProveedor
            pProcesoDeOperacion = EnEspera
            Call ClickEnBotonAceptar()
            pProcesoDeOperacion = BorrandoRegistro
            Call ControlesConsultar()
        End If
    End Sub

    ''' <summary>
    ''' Dispatches Aceptar by mode: EnEspera looks up the key in tbProveedor, add and modify
    ''' validate and then save, consult closes, and delete asks for confirmation. The wait cursor is
    ''' set first, and DoEvents lets it repaint before the blocking queries.
    ''' </summary>
    Private Sub ClickEnBotonAceptar()
        Dim lotblProveedor As OleDb.OleDbDataReader = Nothing
        Dim ilResultado As Integer
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        If pProcesoDeOperacion = EnEspera Then
            ' An empty key does nothing and shows no message.
            If tbProveedor.Text.Trim.Length > 0 Then
                lotblProveedor = oMantProveedores.ConsultaDatosProveedores(pBaseDeDatos, pServidor, tbProveedor.Text.Trim)
                If lotblProveedor.HasRows Then
                    lotblProveedor.Read()
                    Call MoverDatosDelProveedorAlFormulario(lotblProveedor)
                    Call ControlesEnOperacion()
                    ' Returns to the first tab so the loaded general data is visible.
                    TabProveedores.SelectedTab = TabProveedores.TabPages.Item(0)
                Else
                    MsgBox("El registro no existe.", MsgBoxStyle.Exclamation, "REGISTRO NO ENCONTRADO")
                End If
                lotblProveedor.Close()
            End If
        ElseIf pProcesoDeOperacion = AgregandoRegistro Then
            If ValidarInformacionIntroducida() Then
                ilResultado = GrabarRegistro()
                ' Only a result of 0 closes the control. GrabarRegistro returns 1 after showing
                ' its own error and leaves the form as it was.
                If ilResultado = 0 Then RaiseEvent CerrarElControl()
            End If
        ElseIf pProcesoDeOperacion = ModificandoRegistro Then
            If ValidarInformacionIntroducida() Then
                ilResultado = RegrabarRegistro()
                If ilResultado = 0 Then RaiseEvent CerrarElControl()
            End If
        ElseIf pProcesoDeOperacion = ConsultandoRegistro Then
            RaiseEvent CerrarElControl()
        ElseIf pProcesoDeOperacion = BorrandoRegistro Then
            ' The prompt defaults to No (DefaultButton2), so pressing Enter does not delete. The
            ' control closes after the prompt whether or not the user agreed.
            Dim ilAnswer As Integer = MsgBox("El programa intentará borrar el registro. " & "Pero si ya existe información de alguna venta, cotizacion o movimiento historico, el borrado no será posible de realizar. " & "Desea continuar con el borrado..?", MsgBoxStyle.YesNo + MsgBoxStyle.Information + MsgBoxStyle.DefaultButton2, "BORRAR EL PRODUCTO")
            If ilAnswer = MsgBoxResult.Yes Then
                Call BorrarRegistro()
            End If
            RaiseEvent CerrarElControl()
        End If
        ' The cursor is restored on every branch, including those that raised CerrarElControl.
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Opens frmCuentasParaDoT in add mode for pProveedor and refreshes the grid afterwards. Here
    ''' Proveedor is assigned before InicializarRegistro, the reverse of the modify and delete
    ''' paths; keep each order as it stands when changing them.
    ''' </summary>
    Private Sub ClickEnBotonAgregarCPD()
        Dim ofrm = New frmCuentasParaDoT()
        With ofrm
            .Servidor = pServidor
            .BaseDeDatos = pBaseDeDatos
            .ProcesoDeOperacion = AgregandoRegistro
            .Proveedor = pProveedor
            .InicializarRegistro()
            .StartPosition = FormStartPosition.CenterScreen
            .ShowDialog(Me)
        End With
        ofrm.Dispose()
        Call LlenarGridCuentasParaDoT()
    End Sub

    ''' <summary>
    ''' Enables every input for a new supplier and resets the combo selections. Setting
    ''' chbProveedorActivo.Checked runs CheckBox_CheckedChanged, which changes the caption to "Si".
    ''' The term and period stay disabled until credit is checked.
    ''' </summary>
    Private Sub ControlesAgrega()

        chbProveedorActivo.Enabled = True
        chbProveedorActivo.Checked = True

        tbNombre.Enabled = True
        tbRFC.Enabled = True
        btnRegimenFiscal.Enabled = True
        tbRegimenFiscal.Enabled = True
        chbPermiteCredito.Enabled = True  'Politica: Permite credito a proveedores
        tbPlazo.Enabled = False
        cmbPeriodoDeTiempo.Enabled = False
        cmbPeriodoDeTiempo.SelectedIndex = -1

        tbCalle.Enabled = True
        tbNoExterior.Enabled = True
        tbNoInterior.Enabled = True
        cmbPaises.Enabled = True
        cmbPaises.SelectedIndex = -1
        cmbEstados.Enabled = True
        cmbEstados.SelectedIndex = -1
        cmbMunicipios.Enabled = True
        cmbMunicipios.SelectedIndex = -1
        tbColonia.Enabled = True
        tbLocalidad.Enabled = True
        tbReferencia.Enabled = True
        tbCodigoPostal.Enabled = True
        tbCelular.Enabled = True
        tbTelefono1.Enabled = True
        tbTelefono2.Enabled = True
        tbPaginaWeb.Enabled = True
        tbEMail1.Enabled = True
        tbEMail2.Enabled = True

        btnAgregarCPD.Enabled = True

        cmbTiposDeDocumento.Enabled = True
        cmbTiposDeDocumento.SelectedIndex = -1
        btnAgregarTDD.Enabled = True
        dgvTiposDeDocumento.Enabled = True

        tbUsuario.Enabled = True
        tbFechaDeActualizacion.Enabled = True

        btnAceptar.Enabled = True

    End Sub

    ''' <summary>
    ''' Enables the inputs for editing without resetting selections, so the values just loaded are
    ''' kept. The credit-term inputs follow the loaded state of chbPermiteCredito.
    ''' </summary>
    Private Sub ControlesModifica()
        chbProveedorActivo.Enabled = True

        tbNombre.Enabled = True
        tbRFC.Enabled = True
        btnRegimenFiscal.Enabled = True
        tbRegimenFiscal.Enabled = True
        chbPermiteCredito.Enabled = True
        If chbPermiteCredito.Checked Then
            tbPlazo.Enabled = True
            cmbPeriodoDeTiempo.Enabled = True
        Else
            tbPlazo.Enabled = False
            cmbPeriodoDeTiempo.Enabled = False
        End If

        tbCalle.Enabled = True
        tbNoExterior.Enabled = True
        tbNoInterior.Enabled = True
        cmbPaises.Enabled = True
        cmbEstados.Enabled = True
        cmbMunicipios.Enabled = True
        tbColonia.Enabled = True
        tbLocalidad.Enabled = True
        tbReferencia.Enabled = True
        tbCodigoPostal.Enabled = True
        tbCelular.Enabled = True
        tbTelefono1.Enabled = True
        tbTelefono2.Enabled = True
        tbPaginaWeb.Enabled = True
        tbEMail1.Enabled = True
        tbEMail2.Enabled = True

        btnAgregarCPD.Enabled = True

        cmbTiposDeDocumento.Enabled = True
        btnAgregarTDD.Enabled = True
        dgvTiposDeDocumento.Enabled = True

        tbUsuario.Enabled = True
        tbFechaDeActualizacion.Enabled = True

        btnAceptar.Enabled = True

    End Sub

    ''' <summary>
    ''' Read-only view used by consult and delete modes. Aceptar stays enabled so the user can close
    ''' or confirm the delete.
    ''' </summary>
    Private Sub ControlesConsultar()

        chbProveedorActivo.Enabled = False

        tbNombre.Enabled = False
        tbRFC.Enabled = False
        btnRegimenFiscal.Enabled = False
        tbRegimenFiscal.Enabled = False
        chbPermiteCredito.Enabled = False
        tbPlazo.Enabled = False
        cmbPeriodoDeTiempo.Enabled = False

        tbCalle.Enabled = False
        tbNoExterior.Enabled = False
        tbNoInterior.Enabled = False
        cmbPaises.Enabled = False
        cmbEstados.Enabled = False
        cmbMunicipios.Enabled = False
        tbColonia.Enabled = False
        tbLocalidad.Enabled = False
        tbReferencia.Enabled = False
        tbCodigoPostal.Enabled = False
        tbCelular.Enabled = False
        tbTelefono1.Enabled = False
        tbTelefono2.Enabled = False
        tbPaginaWeb.Enabled = False
        tbEMail1.Enabled = False
        tbEMail2.Enabled = False

        btnAgregarCPD.Enabled = False

        cmbTiposDeDocumento.Enabled = True  'Politica: Se consulto el Tipo de Documento
        btnAgregarTDD.Enabled = False
        dgvTiposDeDocumento.Enabled = False

        tbUsuario.Enabled = False
        tbFechaDeActualizacion.Enabled = False

        btnAceptar.Enabled = True

    End Sub

    ''' <summary>
    ''' Locks every control, Aceptar included, right after a record is loaded. In
    ''' CargarDatosProveedor the mode's own Controles* method follows and re-enables what that mode
    ''' needs.
    ''' </summary>
    Private Sub ControlesEnOperacion()

        chbProveedorActivo.Enabled = False

        tbNombre.Enabled = False
        tbRFC.Enabled = False
        btnRegimenFiscal.Enabled = False
        tbRegimenFiscal.Enabled = False
        chbPermiteCredito.Enabled = False
        tbPlazo.Enabled = False
        cmbPeriodoDeTiempo.Enabled = False

        tbCalle.Enabled = False
        tbNoExterior.Enabled = False
        tbNoInterior.Enabled = False
        cmbPaises.Enabled = False
        cmbEstados.Enabled = False
        cmbMunicipios.Enabled = False
        tbColonia.Enabled = False
        tbLocalidad.Enabled = False
        tbReferencia.Enabled = False
        tbCodigoPostal.Enabled = False
        tbCelular.Enabled = False
        tbTelefono1.Enabled = False
        tbTelefono2.Enabled = False
        tbPaginaWeb.Enabled = False
        tbEMail1.Enabled = False
        tbEMail2.Enabled = False

        btnAgregarCPD.Enabled = False

        cmbTiposDeDocumento.Enabled = False
        btnAgregarTDD.Enabled = False
        dgvTiposDeDocumento.Enabled = False

        tbUsuario.Enabled = False
        tbFechaDeActualizacion.Enabled = False

        btnAceptar.Enabled = False

    End Sub

    ''' <summary>
    ''' Idle state: every input is disabled and its selection cleared; only Aceptar is enabled, to
    ''' run the lookup.
    ''' </summary>
    Private Sub ControlesInicioOperacion()

        chbProveedorActivo.Enabled = False

        tbNombre.Enabled = False
        tbRFC.Enabled = False
        btnRegimenFiscal.Enabled = False
        tbRegimenFiscal.Enabled = False
        chbPermiteCredito.Enabled = False
        tbPlazo.Enabled = False
        cmbPeriodoDeTiempo.Enabled = False
        cmbPeriodoDeTiempo.SelectedIndex = -1

        tbCalle.Enabled = False
        tbNoExterior.Enabled = False
        tbNoInterior.Enabled = False
        cmbPaises.Enabled = False
        cmbPaises.SelectedIndex = -1
        cmbEstados.Enabled = False
        cmbEstados.SelectedIndex = -1
        cmbMunicipios.Enabled = False
        cmbMunicipios.SelectedIndex = -1
        tbColonia.Enabled = False
        tbLocalidad.Enabled = False
        tbReferencia.Enabled = False
        tbCodigoPostal.Enabled = False
        tbCelular.Enabled = False
        tbTelefono1.Enabled = False
        tbTelefono2.Enabled = False
        tbPaginaWeb.Enabled = False
        tbEMail1.Enabled = False
        tbEMail2.Enabled = False

        btnAgregarCPD.Enabled = False

        cmbTiposDeDocumento.Enabled = False
        cmbTiposDeDocumento.SelectedIndex = -1
        btnAgregarTDD.Enabled = False
        dgvTiposDeDocumento.Enabled = False

        tbUsuario.Enabled = False
        tbFechaDeActualizacion.Enabled = False

        btnAceptar.Enabled = True

    End Sub

    ''' <summary>
    ''' Fills the country, document type and time period combos from pDGyCP while Cargando is set,
    ''' so filling cmbPaises does not start the state cascade. A missing table, or one with no rows,
    ''' leaves its combo unfilled. This must run before Proveedor is set so the loaded values can be
    ''' matched.
    ''' </summary>
    Public Sub InicializarControl()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Cargando = True
        tbProveedor.Text = pProveedor

        If pDGyCP.Tables.Contains("PaisesSAT") Then
            If pDGyCP.Tables("PaisesSAT").Rows.Count > 0 Then
                Call oProcGenerales.LlenarComboDS(cmbPaises, pDGyCP.Tables("PaisesSAT"), "Descripcion", "Pais")
            End If
        End If
        If pDGyCP.Tables.Contains("TDD") Then
            If pDGyCP.Tables("TDD").Rows.Count > 0 Then
                Call oProcGenerales.LlenarComboDS(cmbTiposDeDocumento, pDGyCP.Tables("TDD"), "Descripcion", "Tipo de documento")
            End If
        End If
        If pDGyCP.Tables.Contains("PDT") Then
            If pDGyCP.Tables("PDT").Rows.Count > 0 Then
                Call oProcGenerales.LlenarComboDS(cmbPeriodoDeTiempo, pDGyCP.Tables("PDT"), "Descripcion", "Periodo")
            End If
        End If

        Cargando = False

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Rebuilds the account grid from ListaDeCuentasParaDoT. The grid is hidden while rows are
    ''' cleared and added so it is not redrawn row by row; an empty result leaves it empty.
    ''' </summary>
    Private Sub LlenarGridCuentasParaDoT()

        Dim oRs As OleDb.OleDbDataReader = Nothing

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        dgvCuentasParaDeposito.Visible = False
        ' Remover todas las filas
        dgvCuentasParaDeposito.Rows.Clear()

        ' Called with pProveedor, not with tbProveedor, so the property must hold the current key.
        oRs = oMantProveedores.ListaDeCuentasParaDoT(pBaseDeDatos, pServidor, pProveedor)
        If Not oRs.HasRows Then
            ' No se ha agregado ninguna cuenta en el proveedor
        Else
            Do While oRs.Read()
                ' Add a new row to the DataGridView and set the cell values
                Dim row As Object() = New Object(gdot_Columnas) {}
                ' Adds a blank row, then writes each cell of the last row by its gdot_ index.
                ' Every value goes through ToString.Trim, which also turns DBNull into "".
                dgvCuentasParaDeposito.Rows.Add(row)

                dgvCuentasParaDeposito.Rows.Item(dgvCuentasParaDeposito.Rows.Count - 1).Cells(gdot_Banco).Value = oRs("Banco").ToString.Trim
                dgvCuentasParaDeposito.Rows.Item(dgvCuentasParaDeposito.Rows.Count - 1).Cells(gdot_NombreBanco).Value = oRs("Nombre Banco").ToString.Trim
                dgvCuentasParaDeposito.Rows.Item(dgvCuentasParaDeposito.Rows.Count - 1).Cells(gdot_Cuenta).Value = oRs("Numero de cuenta").ToString.Trim
                dgvCuentasParaDeposito.Rows.Item(dgvCuentasParaDeposito.Rows.Count - 1).Cells(gdot_Clabe).Value = oRs("Clabe Bancaria").ToString.Trim
                dgvCuentasParaDeposito.Rows.Item(dgvCuentasParaDeposito.Rows.Count - 1).Cells(gdot_Moneda).Value = oRs("Moneda").ToString.Trim
                dgvCuentasParaDeposito.Rows.Item(dgvCuentasParaDeposito.Rows.Count - 1).Cells(gdot_NombreMoneda).Value = oRs("Nombre moneda").ToString.Trim
                ' The button cells get empty text, so the buttons show no caption. CellClick
                ' recognises them by column name, not by text.
                dgvCuentasParaDeposito.Rows.Item(dgvCuentasParaDeposito.Rows.Count - 1).Cells(gdot_Modificar).Value = ""
                dgvCuentasParaDeposito.Rows.Item(dgvCuentasParaDeposito.Rows.Count - 1).Cells(gdot_Eliminar).Value = ""

            Loop
        End If
        oRs.Close()

        ' Columns are resized to the new contents before the grid is shown again.
        dgvCuentasParaDeposito.AutoResizeColumns()
        dgvCuentasParaDeposito.Visible = True

        Me.Cursor = Cursors.Default

        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Copies the reader's current row into the controls; the caller must already have called Read.
    ''' </summary>
    Private Sub MoverDatosDelProveedorAlFormulario(ByVal rsProveedor As OleDb.OleDbDataReader)
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        chbProveedorActivo.Checked = rsProveedor("Activo")
        tbNombre.Text = rsProveedor("Nombre").ToString.Trim
        tbRFC.Text = rsProveedor("RFC").ToString.Trim
        tbRegimenFiscal.Text = rsProveedor("RegimenFiscal").ToString.Trim
        tbRFDescripcion.Text = rsProveedor("RegimenFiscalDescripcion").ToString.Trim
        ' Setting the two check boxes runs their CheckedChanged handlers. An unchecked credit box
        ' clears the term and period, so those two are assigned only after this line.
        chbPermiteCredito.Checked = rsProveedor("Permite credito")
        tbPlazo.Text = rsProveedor("Plazo del credito").ToString.Trim
        cmbPeriodoDeTiempo.Text = ""
        If Not IsDBNull(rsProveedor("Periodo de tiempo")) Then
            cmbPeriodoDeTiempo.SelectedValue = rsProveedor("Periodo de tiempo")
        Else
            cmbPeriodoDeTiempo.SelectedIndex = -1
        End If
        ' The last purchase is displayed as returned, with no formatting.
        If Not IsDBNull(rsProveedor("Ultima compra")) Then
            tbUltimaCompra.Text = rsProveedor("Ultima compra")
        Else
            tbUltimaCompra.Text = Nothing
        End If
        tbCalle.Text = rsProveedor("Calle").ToString.Trim
        tbNoExterior.Text = rsProveedor("noExterior").ToString.Trim
        tbNoInterior.Text = rsProveedor("noInterior").ToString.Trim
        ' The order country, state, municipality matters. Cargando is False here, so selecting the
        ' country rebuilds cmbEstados and selecting the state rebuilds cmbMunicipios. A state set
        ' before its country would find no matching item.
        If Not IsDBNull(rsProveedor("Pais")) Then
            cmbPaises.SelectedValue = rsProveedor("Pais")
        Else
            cmbPaises.SelectedIndex = -1
        End If
        If Not IsDBNull(rsProveedor("Estado")) Then
            cmbEstados.SelectedValue = rsProveedor("Estado")
        Else
            cmbEstados.SelectedIndex = -1
        End If
        If Not IsDBNull(rsProveedor("Municipio")) Then
            cmbMunicipios.SelectedValue = rsProveedor("Municipio")
        Else
            cmbMunicipios.SelectedIndex = -1
        End If
        tbColonia.Text = rsProveedor("Colonia").ToString.Trim
        tbLocalidad.Text = rsProveedor("Localidad").ToString.Trim
        tbReferencia.Text = rsProveedor("Referencia").ToString.Trim
        tbCodigoPostal.Text = rsProveedor("Codigo postal").ToString.Trim
        tbCelular.Text = rsProveedor("Movil").ToString.Trim
        tbTelefono1.Text = rsProveedor("Telefono1").ToString.Trim
        tbTelefono2.Text = rsProveedor("Telefono2").ToString.Trim
        tbPaginaWeb.Text = rsProveedor("Pagina WEB").ToString.Trim
        tbEMail1.Text = rsProveedor("eMail1").ToString.Trim
        tbEMail2.Text = rsProveedor("eMail2").ToString.Trim
        tbUsuario.Text = rsProveedor("Usuario").ToString.Trim
        If IsDBNull(rsProveedor("Fecha de actualizacion")) Then
            tbFechaDeActualizacion.Text = ""
        Else
            ' The stored value is converted from text with CDate and shown as two-digit day,
            ' two-digit month and four-digit year.
            tbFechaDeActualizacion.Text = Format(CDate(rsProveedor("Fecha de actualizacion").ToString.Trim), "dd/MM/yyyy")
        End If

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Inserts a new supplier from the form. Empty inputs become DBNull, except that the street
    ''' becomes "" and name, RFC and regime stay Nothing. Numeric-only inputs are sent only if
    ''' IsNumeric accepts them. Returns 0 on success, or 1 after showing an error when the reader is
    ''' empty or Resultado is not "OK".
    ''' </summary>
    Private Function GrabarRegistro() As Integer
        Dim retval As Integer = 0
        Dim oRs As OleDb.OleDbDataReader = Nothing

        Dim lsProveedor As String = Nothing
        Dim lbActivo As Boolean = False
        Dim lvNombre = Nothing
        Dim lvRFC = Nothing
        Dim lvRF = Nothing
        Dim lbPC As Boolean = False
        Dim liPlazo As Integer = 0
        Dim lvPdT = Nothing
        Dim lsCalle As String = Nothing
        Dim lvNumeroExterior = Nothing
        Dim lvNumeroInterior = Nothing
        Dim lvPais = Nothing
        Dim lvEstado = Nothing
        Dim lvMunicipio = Nothing
        Dim lvColonia = Nothing
        Dim lvLocalidad = Nothing
        Dim lvReferencia = Nothing
        Dim lvCP = Nothing
        Dim lvCelular = Nothing
        Dim lvTelefono1 = Nothing
        Dim lvTelefono2 = Nothing
        Dim lvPaginaWeb = Nothing
        Dim lvEMail1 = Nothing
        Dim lvEMail2 = Nothing

        If IsNumeric(tbProveedor.Text) Then lsProveedor = 0
        If chbProveedorActivo.Checked Then lbActivo = True
        If tbNombre.Text.Trim.Length > 0 Then lvNombre = tbNombre.Text.Trim
        If tbRFC.Text.Trim.Length > 0 Then lvRFC = tbRFC.Text.Trim
        If tbRegimenFiscal.Text.Trim.Length > 0 Then lvRF = tbRegimenFiscal.Text.Trim
        If chbPermiteCredito.Checked Then lbPC = True
        ' With credit off, the term is always 0, since liPlazo starts at 0. The period is the
        ' combo's SelectedValue whenever item text is shown, and DBNull otherwise.
        If lbPC = True Then
            If IsNumeric(tbPlazo.Text) Then liPlazo = tbPlazo.Text
            If Len(cmbPeriodoDeTiempo.Text.Trim) > 0 Then lvPdT = cmbPeriodoDeTiempo.SelectedValue Else lvPdT = DBNull.Value
        Else
            If IsNumeric(tbPlazo.Text) Then liPlazo = 0
            If Len(cmbPeriodoDeTiempo.Text.Trim) > 0 Then lvPdT = cmbPeriodoDeTiempo.SelectedValue Else lvPdT = DBNull.Value
        End If
        ' The street is sent as "" rather than DBNull when blank.
        If Len(tbCalle.Text.Trim) > 0 Then lsCalle = tbCalle.Text.Trim Else lsCalle = ""
        If Len(tbNoExterior.Text.Trim) > 0 Then lvNumeroExterior = tbNoExterior.Text.Trim Else lvNumeroExterior = DBNull.Value
        If Len(tbNoInterior.Text.Trim) > 0 Then lvNumeroInterior = tbNoInterior.Text.Trim Else lvNumeroInterior = DBNull.Value
        If Len(cmbPaises.Text.Trim) > 0 Then lvPais = cmbPaises.SelectedValue Else lvPais = DBNull.Value
        If Len(cmbEstados.Text.Trim) > 0 Then lvEstado = cmbEstados.SelectedValue Else lvEstado = DBNull.Value
        If Len(cmbMunicipios.Text.Trim) > 0 Then lvMunicipio = cmbMunicipios.SelectedValue Else lvMunicipio = DBNull.Value
        If Len(tbColonia.Text.Trim) > 0 Then lvColonia = tbColonia.Text.Trim Else lvColonia = DBNull.Value
        If Len(tbLocalidad.Text.Trim) > 0 Then lvLocalidad = tbLocalidad.Text.Trim Else lvLocalidad = DBNull.Value
        If Len(tbReferencia.Text.Trim) > 0 Then lvReferencia = tbReferencia.Text.Trim Else lvReferencia = DBNull.Value
        ' Postal code and phones pass through only when numeric. For example, "5512345678" is sent
        ' as typed, and an empty box becomes DBNull.
        If IsNumeric(tbCodigoPostal.Text) Then lvCP = tbCodigoPostal.Text Else lvCP = DBNull.Value
        If IsNumeric(tbCelular.Text) Then lvCelular = tbCelular.Text Else lvCelular = DBNull.Value
        If IsNumeric(tbTelefono1.Text) Then lvTelefono1 = tbTelefono1.Text Else lvTelefono1 = DBNull.Value
        If IsNumeric(tbTelefono2.Text) Then lvTelefono2 = tbTelefono2.Text Else lvTelefono2 = DBNull.Value
        If Len(tbPaginaWeb.Text.Trim) > 0 Then lvPaginaWeb = tbPaginaWeb.Text.Trim Else lvPaginaWeb = DBNull.Value
        If Len(tbEMail1.Text.Trim) > 0 Then lvEMail1 = tbEMail1.Text.Trim Else lvEMail1 = DBNull.Value
        If Len(tbEMail2.Text.Trim) > 0 Then lvEMail2 = tbEMail2.Text.Trim Else lvEMail2 = DBNull.Value

        ' The current time and pNombreDeUsuario are sent as the change stamp.
        oRs = oMantProveedores.GrabarProveedor(pBaseDeDatos, pServidor, lsProveedor, lbActivo, lvNombre, lvRFC, lvRF, lbPC, liPlazo, lvPdT, lsCalle, lvNumeroExterior,
            lvNumeroInterior, lvPais, lvEstado, lvMunicipio, lvColonia, lvLocalidad, lvReferencia, lvCP, lvCelular, lvTelefono1, lvTelefono2,
            lvPaginaWeb, lvEMail1, lvEMail2, pNombreDeUsuario, Now())
        If oRs.HasRows Then
            oRs.Read()
            If oRs("Resultado") <> "OK" Then ' Es un error
                retval = 1
                MsgBox("Ocurrio un error al actualizar el registro", MsgBoxStyle.Critical, "ERROR AL REGRABAR")
            End If
        Else
            retval = 1
            MsgBox("Ocurrio un error al actualizar el registro", MsgBoxStyle.Critical, "ERROR AL REGRABAR")
        End If
        oRs.Close()
        Return retval
    End Function

    ''' <summary>
    ''' Updates the supplier identified by tbProveedor, using the same parameter rules and the same
    ''' 0/1 result as GrabarRegistro.
    ''' </summary>
    Private Function RegrabarRegistro() As Integer
        Dim retval As Integer = 0
        Dim oRs As OleDb.OleDbDataReader = Nothing

        Dim liProveedor As Integer = 0
        Dim lbActivo As Boolean = False
        Dim lvNombre = Nothing
        Dim lvRFC = Nothing
        Dim lvRF = Nothing
        Dim lbPC As Boolean = False
        Dim liPlazo As Integer = 0
        Dim lvPdT = Nothing
        Dim lsCalle As String = Nothing
        Dim lvNumeroExterior = Nothing
        Dim lvNumeroInterior = Nothing
        Dim lvPais = Nothing
        Dim lvEstado = Nothing
        Dim lvMunicipio = Nothing
        Dim lvColonia = Nothing
        Dim lvLocalidad = Nothing
        Dim lvReferencia = Nothing
        Dim lvCP = Nothing
        Dim lvCelular = Nothing
        Dim lvTelefono1 = Nothing
        Dim lvTelefono2 = Nothing
        Dim lvPaginaWeb = Nothing
        Dim lvEMail1 = Nothing
        Dim lvEMail2 = Nothing

        ' A non-numeric key leaves liProveedor at 0.
        If IsNumeric(tbProveedor.Text) Then liProveedor = tbProveedor.Text.Trim
        If chbProveedorActivo.Checked Then lbActivo = True
        If tbNombre.Text.Trim.Length > 0 Then lvNombre = tbNombre.Text.Trim
        If tbRFC.Text.Trim.Length > 0 Then lvRFC = tbRFC.Text.Trim
        If tbRegimenFiscal.Text.Trim.Length > 0 Then lvRF = tbRegimenFiscal.Text.Trim
        If chbPermiteCredito.Checked Then lbPC = True
        If lbPC = True Then
            If IsNumeric(tbPlazo.Text) Then liPlazo = tbPlazo.Text
            If Len(cmbPeriodoDeTiempo.Text.Trim) > 0 Then lvPdT = cmbPeriodoDeTiempo.SelectedValue Else lvPdT = DBNull.Value
        Else
            If IsNumeric(tbPlazo.Text) Then liPlazo = 0
            If Len(cmbPeriodoDeTiempo.Text.Trim) > 0 Then lvPdT = cmbPeriodoDeTiempo.SelectedValue Else lvPdT = DBNull.Value
        End If
        If Len(tbCalle.Text.Trim) > 0 Then lsCalle = tbCalle.Text.Trim Else lsCalle = ""
        If Len(tbNoExterior.Text.Trim) > 0 Then lvNumeroExterior = tbNoExterior.Text.Trim Else lvNumeroExterior = DBNull.Value
        If Len(tbNoInterior.Text.Trim) > 0 Then lvNumeroInterior = tbNoInterior.Text.Trim Else lvNumeroInterior = DBNull.Value
        If Len(cmbPaises.Text.Trim) > 0 Then lvPais = cmbPaises.SelectedValue Else lvPais = DBNull.Value
        If Len(cmbEstados.Text.Trim) > 0 Then lvEstado = cmbEstados.SelectedValue Else lvEstado = DBNull.Value
        If Len(cmbMunicipios.Text.Trim) > 0 Then lvMunicipio = cmbMunicipios.SelectedValue Else lvMunicipio = DBNull.Value
        If Len(tbColonia.Text.Trim) > 0 Then lvColonia = tbColonia.Text.Trim Else lvColonia = DBNull.Value
        If Len(tbLocalidad.Text.Trim) > 0 Then lvLocalidad = tbLocalidad.Text.Trim Else lvLocalidad = DBNull.Value
        If Len(tbReferencia.Text.Trim) > 0 Then lvReferencia = tbReferencia.Text.Trim Else lvReferencia = DBNull.Value
        If IsNumeric(tbCodigoPostal.Text) Then lvCP = tbCodigoPostal.Text Else lvCP = DBNull.Value
        If IsNumeric(tbCelular.Text) Then lvCelular = tbCelular.Text Else lvCelular = DBNull.Value
        If IsNumeric(tbTelefono1.Text) Then lvTelefono1 = tbTelefono1.Text Else lvTelefono1 = DBNull.Value
        If IsNumeric(tbTelefono2.Text) Then lvTelefono2 = tbTelefono2.Text Else lvTelefono2 = DBNull.Value
        If Len(tbPaginaWeb.Text.Trim) > 0 Then lvPaginaWeb = tbPaginaWeb.Text.Trim Else lvPaginaWeb = DBNull.Value
        If Len(tbEMail1.Text.Trim) > 0 Then lvEMail1 = tbEMail1.Text.Trim Else lvEMail1 = DBNull.Value
        If Len(tbEMail2.Text.Trim) > 0 Then lvEMail2 = tbEMail2.Text.Trim Else lvEMail2 = DBNull.Value

        ' The database and server names are trimmed before the call.
        oRs = oMantProveedores.RegrabarProveedor(pBaseDeDatos.Trim, pServidor.Trim, liProveedor, lbActivo, lvNombre, lvRFC, lvRF, lbPC, liPlazo, lvPdT, lsCalle,
            lvNumeroExterior, lvNumeroInterior, lvPais, lvEstado, lvMunicipio, lvColonia, lvLocalidad, lvReferencia, lvCP, lvCelular, lvTelefono1, lvTelefono2,
            lvPaginaWeb, lvEMail1, lvEMail2, pNombreDeUsuario, Now())
        If oRs.HasRows Then
            oRs.Read()
            If oRs("Resultado") <> "OK" Then ' Es un error
                retval = 1
                MsgBox("Ocurrio un error al actualizar el registro de producto", MsgBoxStyle.Critical, "ERROR AL REGRABAR")
                oRs.Close()
                RegrabarRegistro = retval
                Exit Function
            End If
        Else
            retval = 1
            MsgBox("Ocurrio un error al actualizar el registro de producto", MsgBoxStyle.Critical, "ERROR AL REGRABAR")
        End If
        oRs.Close()
        RegrabarRegistro = retval
    End Function

    ''' <summary>
    ''' Runs the checks in order and stops at the first failure, showing a message and focusing the
    ''' field to correct. A name is required, RFC and tax regime must be both filled or both empty,
    ''' and at least one of mobile, phone 1 or phone 2 is needed.
    ''' </summary>
    Private Function ValidarInformacionIntroducida() As Boolean
        Dim retval As Boolean = True

        If retval Then
            If tbNombre.Text.Trim.Length = 0 Then
                MsgBox("Debe especificar el nombre del proveedor o empresa.", MsgBoxStyle.Exclamation, "NOMBRE TITULAR/EMPRESA")
                tbNombre.Focus()
                retval = False
            End If
        End If

        If retval Then
            ' For example, an RFC with an empty regime fails, while both empty passes.
            If (tbRFC.Text.Trim.Length = 0 And tbRegimenFiscal.Text.Trim.Length = 0) Or
                (tbRFC.Text.Trim.Length > 0 And tbRegimenFiscal.Text.Trim.Length > 0) Then
                ' Correcto
            Else
                MsgBox("Debe especificar RFC y Regimen Fiscal", MsgBoxStyle.Exclamation, "RFC/REGIMEN FISCAL")
                tbRFC.Focus()
                retval = False
            End If
        End If

        If retval Then
            ' Whitespace-only entries count as empty because each box is trimmed.
            If tbCelular.Text.Trim.Length = 0 And tbTelefono1.Text.Trim.Length = 0 And tbTelefono2.Text.Trim.Length = 0 Then
                MsgBox("Debe especificar al menos un numero de celular o telefono", MsgBoxStyle.Exclamation, "NUMEROS TELEFONICOS")
                tbCelular.Focus()
                retval = False
            End If
        End If

        Return retval
    End Function


End Class
