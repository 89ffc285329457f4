' A Windows Forms user control for searching products and picking one, with the chosen product's
' code, name, stock and purchase ids read back by the host. The host sets the write-only
' connection and scope properties and the DGyCP DataSet, then calls InicializarControl. That call
' binds the brand and department combos and restores the last filters, search text and photo
' option from saved settings, and Load then runs a search with the restored text. BuscarRegistros
' turns the checkboxes, combos and text into filter fragments for
' oMantProductos.BuscarProductosCondicionado and binds the result to dgvProductos. Entering a row
' copies it into the textboxes, and accepting (button, double-click, Enter or Insert) copies those
' into the result fields and raises SeleccionTerminada. The pCargando and pCargandoFamilia flags
' keep combo changes made by code from being written back to the settings.
Imports Microsoft.VisualBasic.Interaction
Public Class ucBuscarP
#Region "Variables privadas"
    ''' <summary>
    ''' Connection values and the warehouse and supplier codes are set only through the write-only
    ''' properties below, and are passed unchanged to every oMantProductos query.
    ''' </summary>
    Private pServidor As String = Nothing
    Private pBaseDeDatos As String = Nothing
    Private pAlmacen As Integer = 0
    Private pProveedor As Integer = 0
    ''' <summary>
    ''' Catalog data from the host, looked up by table name: Generales, MAR and DEP are each checked
    ''' with Contains before use, while FAM is read directly whenever a department is chosen.
    ''' </summary>
    Private pDGyCP As New DataSet
    Private pFechaDeOperacion As Date = Nothing
    Private pCampoDeBusqueda As String = Nothing
    Private pNombreDeUsuario As String = Nothing
    ''' <summary>
    ''' Declared without a type, so these are Object: "" until a selection, Nothing after Aceptar
    ''' finds an empty textbox, and Nothing for pProducto when the control is disposed without
    ''' acceptance.
    ''' </summary>
    Private pProducto = ""
    Private pProductoNombre = ""
    Private pExistencia As Decimal = 0
    ''' <summary>
    ''' Filled from the CNFG settings in LlenarCombosAdicionales; only BEProducto and BECodigoA are
    ''' pushed back onto checkboxes there.
    ''' </summary>
    Private cbMarca As Boolean = False
    Private cbDepartamento As Boolean = False
    Private cbFamilia As Boolean = False
    Private BEProducto As Boolean = False
    Private BECodigoA As Boolean = False
    ''' <summary>
    ''' Saved filter values from the OLEDB settings; Load reads cFotografia and cCadena, so
    ''' InicializarControl has to run before the control loads for them to take effect.
    ''' </summary>
    Private cMarca As String = ""
    Private cDepartamento As String = ""
    Private cFamilia As String = ""
    Private cFotografia As Integer = 0
    Private cCadena As String = ""

    Private oProcGenerales As New clsProcGenerales.clsProcGenerales
    Private oConsGenerica As New clsAVI7N.clsAccesarBdD
    Private oMantProductos As New clsAVI7N.clsMantProductos
    ''' <summary>
    ''' Becomes True only when Aceptar gets past the stock prompt; the Disposed handler clears the
    ''' result while it is False.
    ''' </summary>
    Private ClicEnAceptar As Boolean = False
    Private PermitirSeleccionarAlmacen As Boolean = False

    Private AlmacenPoliticas As String = ""

    ''' <summary>
    ''' Starts True so that the selection changes fired while the combos are being bound do not
    ''' overwrite the saved DCMarca, DCDepartamento and DCFamilia values.
    ''' </summary>
    Private pCargando As Boolean = True
    ''' <summary>
    ''' True only while cmbFamilias is rebound for a new department, so the family handlers skip
    ''' saving during that rebinding.
    ''' </summary>
    Private pCargandoFamilia As Boolean = False

    ''' <summary>
    ''' Column positions in the search result; RowEnter relies on this order, and so does the
    ''' formatting of columns 3 to 5 in BuscarRegistros (price as currency, stock and reserved with
    ''' three decimals).
    ''' </summary>
    Private Const gp_Almacen = 0
    Private Const gp_Producto = 1
    Private Const gp_Descripcion = 2
    Private Const gp_Precio = 3
    Private Const gp_Existencia = 4
    Private Const gp_Apartado = 5
    Private Const gp_Marca = 6
    Private Const gp_Departamento = 7
    Private Const gp_Familia = 8
    Private Const gp_IdCompraE = 9
    Private Const gp_IdCompraD = 10
    Private Const gp_Columnas = 11

#End Region

#Region "Eventos y Delegados"
    ''' <summary>
    ''' Carries no arguments; handlers read Producto, ProductoNombre, Existencia, IdCompraE and
    ''' IdCompraD from the control after it fires.
    ''' </summary>
    Public Event SeleccionTerminada()
#End Region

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

    Public WriteOnly Property Almacen() As Integer
        Set(ByVal value As Integer)
            pAlmacen = value
        End Set
    End Property
    Public WriteOnly Property Proveedor() As Integer
        Set(ByVal value As Integer)
            pProveedor = value
        End Set
    End Property
    Public WriteOnly Property DGyCP() As DataSet
        Set(ByVal value As DataSet)
            pDGyCP = value
        End Set
    End Property

    Public WriteOnly Property FechaDeOperacion() As Date
        Set(ByVal value As Date)
            pFechaDeOperacion = value
        End Set
    End Property

    Public WriteOnly Property CampoDeBusqueda() As String
        Set(ByVal value As String)
            pCampoDeBusqueda = value
        End Set
    End Property

    Public WriteOnly Property NombreDeUsuario() As String
        Set(ByVal value As String)
            pNombreDeUsuario = value
        End Set
    End Property

    ''' <summary>
    ''' Returns Object: "" before any selection, the trimmed code after acceptance, or Nothing if
    ''' the textbox was empty.
    ''' </summary>
    Public ReadOnly Property Producto()
        Get
            Return (pProducto)
        End Get
    End Property

    Public ReadOnly Property ProductoNombre()
        Get
            Return (pProductoNombre)
        End Get
    End Property

    ''' <summary>
    ''' pExistencia is Decimal, and the implicit conversion to Integer rounds to the nearest even
    ''' value, so 2.5 returns 2, 3.5 returns 4 and 2.75 returns 3.
    ''' </summary>
    Public ReadOnly Property Existencia() As Integer
        Get
            Return (pExistencia)
        End Get
    End Property

    ''' <summary>
    ''' Val reads the leading number and ignores the rest, so "" gives 0 and "12abc" gives 12; the
    ''' text comes from the row last entered in the grid.
    ''' </summary>
    Public ReadOnly Property IdCompraE() As Integer
        Get
            Return CInt(Val(Me.tbIdCompraE.Text))
        End Get
    End Property

    Public ReadOnly Property IdCompraD() As Integer
        Get
            Return CInt(Val(Me.tbIdCompraD.Text))
        End Get
    End Property

    ''' <summary>
    ''' When the control goes away without an accepted selection, the search box and product code
    ''' are cleared, so a host reading Producto afterwards gets Nothing.
    ''' </summary>
    Private Sub ucBuscarP_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        If Not ClicEnAceptar Then
            Me.tbCadena.Text = ""
            pProducto = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Assigning CheckState fires chbVerFotografia_CheckedChanged only if the state actually
    ''' changes, which may load a photo and re-save DCFotografia; the search then runs with the
    ''' restored text, and focus returns to the search box even when the search moved it to the
    ''' grid.
    ''' </summary>
    Private Sub ucBuscarP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.chbVerFotografia.CheckState = CInt(IIf((cFotografia = 0), CheckState.Unchecked, CheckState.Checked))
        ClicEnAceptar = False
        Me.dgvProductos.Rows.Clear()
        Me.tbProducto.Text = Nothing
        Me.tbCadena.Text = cCadena
        btnBuscarClick()
        Me.tbCadena.Select()
        Me.tbCadena.Focus()
    End Sub

    ''' <summary>
    ''' Each filter checkbox saves its state under CNFG whether the change came from the user or
    ''' from code; CType of a CheckState to Boolean gives False only for Unchecked.
    ''' </summary>
    Private Sub chbMarca_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbMarca.CheckedChanged
        SaveSetting("AVI7", "CNFG", "CBMarca", chbMarca.Checked)
        ' Clearing the selection while pCargando is False also fires the combo handlers, which
        ' store an empty DCMarca.
        If Me.chbMarca.CheckState = CheckState.Unchecked Then
            Me.cmbMarcas.SelectedIndex = -1
            Me.chbMarca.BackColor = Color.DarkGray
        Else
            Me.chbMarca.BackColor = Color.LightGreen
        End If
        Me.cmbMarcas.Enabled = CType(Me.chbMarca.CheckState, Boolean)
    End Sub

    ''' <summary>
    ''' Unchecking the department also clears the family selection and disables the family controls,
    ''' because the family list is built from the chosen department.
    ''' </summary>
    Private Sub chbDepartamento_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbDepartamento.CheckedChanged
        SaveSetting("AVI7", "CNFG", "CBDepartamento", chbDepartamento.Checked)
        If Me.chbDepartamento.CheckState = CheckState.Unchecked Then
            Me.cmbDepartamentos.SelectedIndex = -1
            Me.cmbFamilias.SelectedIndex = -1
            Me.cmbDepartamentos.BackColor = Color.DarkGray
            Me.cmbDepartamentos.BackColor = Color.DarkGray
        Else
            Me.cmbDepartamentos.BackColor = Color.LightGreen
        End If
        Me.cmbDepartamentos.Enabled = CType(Me.chbDepartamento.CheckState, Boolean)
        Me.chbFamilia.Enabled = CType(Me.chbDepartamento.CheckState, Boolean)
        Me.cmbFamilias.Enabled = CType(Me.chbDepartamento.CheckState, Boolean)
    End Sub

    Private Sub chbFamilia_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbFamilia.CheckedChanged
        SaveSetting("AVI7", "CNFG", "CBFamilia", chbFamilia.Checked)
        If Me.chbFamilia.CheckState = CheckState.Unchecked Then
            Me.cmbFamilias.SelectedIndex = -1
            Me.cmbFamilias.BackColor = Color.DarkGray
        Else
            Me.cmbFamilias.BackColor = Color.LightGreen
        End If
        Me.cmbFamilias.Enabled = CType(Me.chbFamilia.CheckState, Boolean)
    End Sub

    ''' <summary>
    ''' Loads the picture only when the box becomes Checked; unchecking leaves the current image in
    ''' place. The stored DCFotografia value is the CheckState number, 0 or 1, which Load turns back
    ''' into a CheckState.
    ''' </summary>
    Private Sub chbVerFotografia_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbVerFotografia.CheckedChanged
        If chbVerFotografia.CheckState = CheckState.Checked Then
            Me.chbVerFotografia.Text = "Si"
            VerFotografia()
        Else
            Me.chbVerFotografia.Text = "No"
        End If
        SaveSetting("AVI7", "OLEDB", "DCFotografia", Me.chbVerFotografia.CheckState)
    End Sub

    ''' <summary>
    ''' The two search-in options decide which extra "or ... like" clauses BuscarRegistros adds to
    ''' the text filter.
    ''' </summary>
    Private Sub chbBuscarEnProducto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbBuscarEnProducto.CheckedChanged
        SaveSetting("AVI7", "CNFG", "BuscarEnProducto", Me.chbBuscarEnProducto.Checked)
        If chbBuscarEnProducto.CheckState = CheckState.Checked Then
            Me.chbBuscarEnProducto.BackColor = Color.LightGreen
        Else
            Me.chbBuscarEnProducto.BackColor = Color.DarkGray
        End If
    End Sub

    Private Sub chbBuscarEnCodigoAlterno_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbBuscarEnCodigoAlterno.CheckedChanged
        SaveSetting("AVI7", "CNFG", "BuscarCodigoAlterno", Me.chbBuscarEnCodigoAlterno.Checked)
        If chbBuscarEnCodigoAlterno.CheckState = CheckState.Checked Then
            Me.chbBuscarEnCodigoAlterno.BackColor = Color.LightGreen
        Else
            Me.chbBuscarEnCodigoAlterno.BackColor = Color.DarkGray
        End If
    End Sub

    ''' <summary>
    ''' The result fields are reset and then refilled from the textboxes; a non-numeric stock text
    ''' leaves pExistencia at 0. A product with stock of 0 or less, such as "0.000", prompts with No
    ''' as the default, and answering No resets the result, keeps ClicEnAceptar False and raises no
    ''' event. With an empty product code the event fires and pProducto stays Nothing.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        ClicEnAceptar = True
        pProducto = Nothing
        pProductoNombre = Nothing
        pExistencia = 0
        If Me.tbProducto.Text.Trim.Length > 0 Then
            pProducto = Me.tbProducto.Text.Trim
        End If
        If Me.tbProductoNombre.Text.Trim.Length > 0 Then
            pProductoNombre = Me.tbProductoNombre.Text.Trim
        End If
        If IsNumeric(Me.tbExistencia.Text) Then
            pExistencia = CDec(Me.tbExistencia.Text.Trim)
        End If
        If Me.tbProducto.Text.Trim.Length > 0 Then
            If Not pExistencia > 0 Then
                If MsgBox("El producto [" & pProducto.trim & "] no cuenta con existencia registrada. Aún así, desea continuar.?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "PRODUCTO SIN EXISTENCIA") = MsgBoxResult.No Then
                    pProducto = ""
                    pProductoNombre = ""
                    pExistencia = 0
                    ClicEnAceptar = False
                    Exit Sub
                End If
            End If
        End If
        Dim oSeleccionTerminadaEventArgs As New clsSeleccionTerminadaEventArgs
        oSeleccionTerminadaEventArgs.ErrorNumber = SeleccionTerminadaEstatus.SeleccionRealizada
        oSeleccionTerminadaEventArgs.Message = "Registro seleccionado."
        RaiseEvent SeleccionTerminada()

    End Sub

    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        btnBuscarClick()
    End Sub

    ''' <summary>
    ''' The pressed button's caption (late-bound through sender.text) becomes the search text, so
    ''' btnA lists descriptions containing "A". Unlike btnBuscarClick, this path does not save
    ''' DCCadena.
    ''' </summary>
    Private Sub btnAbecedario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZ.Click, _
                                                                                     btnY.Click, _
                                                                                     btnX.Click, _
                                                                                     btnW.Click, _
                                                                                     btnV.Click, _
                                                                                     btnU.Click, _
                                                                                     btnT.Click, _
                                                                                     btnS.Click, _
                                                                                     btnR.Click, _
                                                                                     btnQ.Click, _
                                                                                     btnP.Click, _
                                                                                     btnO.Click, _
                                                                                     btnÑ.Click, _
                                                                                     btnN.Click, _
                                                                                     btnM.Click, _
                                                                                     btnL.Click, _
                                                                                     btnK.Click, _
                                                                                     btnJ.Click, _
                                                                                     btnI.Click, _
                                                                                     btnH.Click, _
                                                                                     btnG.Click, _
                                                                                     btnF.Click, _
                                                                                     btnE.Click, _
                                                                                     btnD.Click, _
                                                                                     btnC.Click, _
                                                                                     btnB.Click, _
                                                                                     btnA.Click
        BuscarRegistros(sender.text)
        If Me.dgvProductos.Rows.Count > 0 Then
            Me.dgvProductos.Focus()
        End If

    End Sub

    ''' <summary>
    ''' RowIndex -1 is the header row. Columns 1, 2 and 4 are code, description and stock; the
    ''' purchase ids were already copied by RowEnter when the row became current.
    ''' </summary>
    Private Sub dgvProductos_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvProductos.CellDoubleClick
        If e.RowIndex >= 0 Then
            Me.tbProducto.Text = Me.dgvProductos.Item(1, e.RowIndex).Value
            Me.tbProductoNombre.Text = Me.dgvProductos.Item(2, e.RowIndex).Value
            Me.tbExistencia.Text = Me.dgvProductos.Item(4, e.RowIndex).Value
            btnAceptar_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' The search box is yellow while it has focus and turns white again in tbCadena_LostFocus.
    ''' </summary>
    Private Sub tbCadena_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbCadena.GotFocus
        oProcGenerales.PintaFondoDelObjeto(Me.tbCadena, Color.Yellow, False)
    End Sub

    ''' <summary>
    ''' Also fires when binding a new result makes a row current, so the textboxes follow the
    ''' current row without a click.
    ''' </summary>
    Private Sub dgvProductos_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvProductos.RowEnter
        Me.tbProducto.Text = Me.dgvProductos.Item(1, e.RowIndex).Value
        Me.tbProductoNombre.Text = Me.dgvProductos.Item(2, e.RowIndex).Value
        Me.tbExistencia.Text = Me.dgvProductos.Item(4, e.RowIndex).Value
        Me.tbIdCompraE.Text = Me.dgvProductos.Item(gp_IdCompraE, e.RowIndex).Value
        Me.tbIdCompraD.Text = Me.dgvProductos.Item(gp_IdCompraD, e.RowIndex).Value
    End Sub

    Private Sub dgvProductos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvProductos.KeyDown
        If e.KeyCode = Keys.Insert Or e.KeyCode = Keys.Enter Then
            btnAceptar_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Character code 0 is swallowed; Enter (13) runs the same search as the Buscar button.
    ''' </summary>
    Private Sub tbCadena_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbCadena.KeyPress
        Select Case CShort(Asc(e.KeyChar))
            Case 0 : e.Handled = True
            Case 13 : btnBuscar_Click(sender, e)
        End Select
    End Sub

    Private Sub tbCadena_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbCadena.LostFocus
        oProcGenerales.PintaFondoDelObjeto(sender, Color.White, False)
    End Sub

    ''' <summary>
    ''' cmbMarcas_SelectedIndexChanged writes the same value, so one user change stores DCMarca
    ''' twice with an identical result.
    ''' </summary>
    Private Sub cmbMarcas_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMarcas.SelectedValueChanged
        If Not pCargando Then
            If Not Me.cmbMarcas.SelectedIndex < 0 Then
                SaveSetting("AVI7", "OLEDB", "DCMarca", Me.cmbMarcas.SelectedValue)
            Else
                SaveSetting("AVI7", "OLEDB", "DCMarca", "")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Beyond saving, this rebuilds the family list. Clone copies only the FAM schema, and Select
    ''' keeps the rows of the chosen department, e.g. "Departamento=3", before they are imported.
    ''' pCargandoFamilia stays set through the rebinding and the forced SelectedIndex -1, so the
    ''' saved DCFamilia survives.
    ''' </summary>
    Private Sub cmbDepartamentos_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDepartamentos.SelectedValueChanged
        If Not pCargando Then
            If Not Me.cmbDepartamentos.SelectedIndex < 0 Then
                SaveSetting("AVI7", "OLEDB", "DCDepartamento", Me.cmbDepartamentos.SelectedValue)
                pCargandoFamilia = True
                Dim Departamento = Me.cmbDepartamentos.SelectedValue
                Dim fDataSet As New DataSet
                Dim fTable As DataTable = Nothing
                Dim fDataRowA() As DataRow = Nothing
                fTable = pDGyCP.Tables("FAM").Clone
                fDataRowA = pDGyCP.Tables("FAM").Select("Departamento=" & Departamento)
                For Each fDataRow As DataRow In fDataRowA
                    fTable.ImportRow(fDataRow)
                Next
                Me.cmbFamilias.DataSource = fTable
                Me.cmbFamilias.DisplayMember = "Descripcion"
                Me.cmbFamilias.ValueMember = "Familia"
                Me.cmbFamilias.SelectedIndex = -1
                pCargandoFamilia = False
            Else
                SaveSetting("AVI7", "OLEDB", "DCDepartamento", "")
            End If
        End If
    End Sub

    Private Sub cmbFamilias_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFamilias.SelectedValueChanged
        If Not pCargando Then
            If Not pCargandoFamilia Then
                If Not Me.cmbFamilias.SelectedIndex < 0 Then
                    SaveSetting("AVI7", "OLEDB", "DCFamilia", Me.cmbFamilias.SelectedValue)
                Else
                    SaveSetting("AVI7", "OLEDB", "DCFamilia", "")
                End If
            End If
        End If
    End Sub
    Private Sub cmbMarcas_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMarcas.SelectedIndexChanged
        If Not pCargando Then
            If Not Me.cmbMarcas.SelectedIndex < 0 Then
                SaveSetting("AVI7", "OLEDB", "DCMarca", Me.cmbMarcas.SelectedValue)
            Else
                SaveSetting("AVI7", "OLEDB", "DCMarca", "")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Saves the same DCDepartamento value as the SelectedValueChanged handler, but does not
    ''' rebuild the family list.
    ''' </summary>
    Private Sub cbDepartamentos_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDepartamentos.SelectedIndexChanged
        If Not pCargando Then
            If Not Me.cmbDepartamentos.SelectedIndex < 0 Then
                SaveSetting("AVI7", "OLEDB", "DCDepartamento", Me.cmbDepartamentos.SelectedValue)
            Else
                SaveSetting("AVI7", "OLEDB", "DCDepartamento", "")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Skipped during family rebinding for the same reason as cmbFamilias_SelectedValueChanged.
    ''' </summary>
    Private Sub cbFamilias_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFamilias.SelectedIndexChanged
        If Not pCargando Then
            If Not pCargandoFamilia Then
                If Not Me.cmbFamilias.SelectedIndex < 0 Then
                    SaveSetting("AVI7", "OLEDB", "DCFamilia", Me.cmbFamilias.SelectedValue)
                Else
                    SaveSetting("AVI7", "OLEDB", "DCFamilia", "")
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' The search text is saved only when it returned rows and is cleared otherwise, so Load only
    ''' restores a text that found something.
    ''' </summary>
    Private Sub btnBuscarClick()
        BuscarRegistros(Me.tbCadena.Text)
        If Me.dgvProductos.Rows.Count > 0 Then
            SaveSetting("AVI7", "OLEDB", "DCCadena", Me.tbCadena.Text.Trim)
            Me.dgvProductos.Focus()
            Exit Sub
        End If
        SaveSetting("AVI7", "OLEDB", "DCCadena", "")
    End Sub

    ''' <summary>
    ''' Builds two SQL fragments passed raw to BuscarProductosCondicionado. With brand 7, department
    ''' 3 and family 12 the category part is " D.Marca = 7 And D.Departamento = 3 And D.Familia =
    ''' 12"; only the brand clause lacks a leading And. With "leche" and the code option on, the
    ''' text part is " And (D.Descripcion like '%leche%'  or D.Producto like '%leche%' )".
    ''' </summary>
    Private Sub BuscarRegistros(ByVal Texto As String)
        Dim Results As New DataSet
        Dim Reader As OleDb.OleDbDataReader = Nothing
        Dim oConsulta As String = ""
        Dim oWhere(11) As String
        Dim CategoryFilter As String = ""
        Dim TextFilter As String = ""

        ' Writing the text back shows a letter-button search in the search box.
        Me.tbCadena.Text = Texto
        CategoryFilter = IIf(Me.chbMarca.CheckState = CheckState.Checked, IIf(Not Me.cmbMarcas.SelectedIndex < 0, " D.Marca = " & Me.cmbMarcas.SelectedValue, ""), "")
        CategoryFilter = CategoryFilter + IIf(Me.chbDepartamento.CheckState = CheckState.Checked, IIf(Not Me.cmbDepartamentos.SelectedIndex < 0, " And D.Departamento = " & Me.cmbDepartamentos.SelectedValue, ""), "")
        CategoryFilter = CategoryFilter + IIf(Me.chbFamilia.CheckState = CheckState.Checked, IIf(Not Me.cmbFamilias.SelectedIndex < 0, " And D.Familia = " & Me.cmbFamilias.SelectedValue, ""), "")

        ' Single quotes are doubled, so o'sul becomes o''sul; an empty text gives like '%%', which
        ' matches every non-null description.
        TextFilter = TextFilter & " And (D.Descripcion like '%" & Texto.Trim.Replace("'", "''") & "%' "
        TextFilter = TextFilter + IIf(Me.chbBuscarEnProducto.CheckState = CheckState.Checked, " or D.Producto like '%" & Texto.Trim.Replace("'", "''") & "%' ", "")
        TextFilter = TextFilter + IIf(Me.chbBuscarEnCodigoAlterno.CheckState = CheckState.Checked, " or D.[Codigo de barras] like '%" & Texto.Trim.Replace("'", "''") & "%' ", "")
        TextFilter = TextFilter & ")"

        ' The DataSource is dropped first because Rows.Clear throws on a data-bound DataGridView.
        Me.dgvProductos.DataSource = Nothing
        Me.dgvProductos.Rows.Clear()

        Try
            ' Refresh paints the wait cursor before the blocking query starts.
            Me.Cursor = Cursors.WaitCursor
            Me.Refresh()
            Reader = oMantProductos.BuscarProductosCondicionado(pBaseDeDatos, pServidor, pAlmacen, pProveedor, CategoryFilter, TextFilter)
            ' With no rows the user is told and the grid stays empty.
            If Reader.HasRows Then
                Results.Tables.Add("Productos")
                Results.Tables("Productos").Load(Reader)
                If Results.Tables("Productos").Rows.Count > 0 Then
                    Me.dgvProductos.DataSource = Results.Tables("Productos")
                    ' Columns 3 to 5 line up with gp_Precio, gp_Existencia and gp_Apartado.
                    Me.dgvProductos.Columns(3).DefaultCellStyle.Format = "c"
                    Me.dgvProductos.Columns(4).DefaultCellStyle.Format = "n3"
                    Me.dgvProductos.Columns(5).DefaultCellStyle.Format = "n3"
                    Me.dgvProductos.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Me.dgvProductos.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Me.dgvProductos.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Me.dgvProductos.AutoResizeColumns()
                End If
            Else
                MsgBox("No existen registros que cumplan el criterio de busqueda asignado.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "NO SE ENCONTRO INFORMACION")
            End If
            Me.Cursor = Cursors.Default

        Catch
            Me.Cursor = Cursors.Default
            MsgBox("No se pudieron obtener los registros. Error >" & Err.Description & "<", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ERROR DE LECTURA")
        Finally
            If Reader IsNot Nothing Then Reader.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Only the first row of Generales is read, and its PermitirSeleccionarAlmacen value is
    ''' converted implicitly to Boolean.
    ''' </summary>
    Private Sub ConsultaDatosGenerales()
        If Me.pDGyCP.Tables.Contains("Generales") Then
            If Me.pDGyCP.Tables("Generales").Rows.Count > 0 Then
                Me.PermitirSeleccionarAlmacen = Me.pDGyCP.Tables("Generales").Rows(0).Item("PermitirSeleccionarAlmacen")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Public entry point; call it after DGyCP is set, because both steps read their tables from
    ''' it.
    ''' </summary>
    Public Sub InicializarControl()
        ConsultaDatosGenerales()
        LlenarCombosAdicionales()
    End Sub

    ''' <summary>
    ''' Called with pCargando True, so the combo handlers do not save, but unchecking fires
    ''' chbMarca_CheckedChanged, which stores CBMarca as False.
    ''' </summary>
    Private Sub LimpiarSeleccionMarca()
        Me.cmbMarcas.SelectedIndex = -1
        Me.cmbMarcas.Enabled = False
        Me.chbMarca.CheckState = CheckState.Unchecked
    End Sub

    ''' <summary>
    ''' Unchecking first disables the department controls through its handler; the family is cleared
    ''' as well, since it depends on the department.
    ''' </summary>
    Private Sub LimpiarSeleccionDepartamento()
        Me.chbDepartamento.CheckState = CheckState.Unchecked
        Me.cmbDepartamentos.SelectedIndex = -1
        Me.cmbDepartamentos.Enabled = False
        LimpiarSeleccionFamilia()
    End Sub

    Private Sub LimpiarSeleccionFamilia()
        Me.chbFamilia.CheckState = CheckState.Unchecked
        Me.cmbFamilias.SelectedIndex = -1
        Me.cmbFamilias.Enabled = False
    End Sub

    ''' <summary>
    ''' Binding a DataSource selects its first item, so pCargando stays True throughout to keep
    ''' those selections out of the saved settings. Families stay unbound until a department is
    ''' restored or chosen.
    ''' </summary>
    Private Sub LlenarCombosAdicionales()
        pCargando = True
        If Me.pDGyCP.Tables.Contains("MAR") Then
            If Me.pDGyCP.Tables("MAR").Rows.Count > 0 Then
                Me.cmbMarcas.DataSource = Me.pDGyCP.Tables("MAR")
                Me.cmbMarcas.DisplayMember = "Descripcion"
                Me.cmbMarcas.ValueMember = "Marca"
            End If
        End If
        If Me.pDGyCP.Tables.Contains("DEP") Then
            If Me.pDGyCP.Tables("DEP").Rows.Count > 0 Then
                Me.cmbDepartamentos.DataSource = Me.pDGyCP.Tables("DEP")
                Me.cmbDepartamentos.DisplayMember = "Descripcion"
                Me.cmbDepartamentos.ValueMember = "Departamento"
            End If
        End If
        Me.cmbFamilias.DataSource = Nothing

        ' GetSetting returns strings, and they are converted implicitly: "True"/"False" to Boolean
        ' and "0"/"1" to Integer.
        cbMarca = GetSetting("AVI7", "CNFG", "CBMarca", False)
        cbDepartamento = GetSetting("AVI7", "CNFG", "CBDepartamento", False)
        cbFamilia = GetSetting("AVI7", "CNFG", "CBFamilia", False)
        BEProducto = GetSetting("AVI7", "CNFG", "BuscarEnProducto", False)
        BECodigoA = GetSetting("AVI7", "CNFG", "BuscarCodigoAlterno", False)
        cMarca = GetSetting("AVI7", "OLEDB", "DCMarca", "")
        cDepartamento = GetSetting("AVI7", "OLEDB", "DCDepartamento", "")
        cFamilia = GetSetting("AVI7", "OLEDB", "DCFamilia", "")
        cFotografia = GetSetting("AVI7", "OLEDB", "DCFotografia", 0)
        cCadena = GetSetting("AVI7", "OLEDB", "DCCadena", "")

        ' The brand checkbox follows whether a brand value was saved, not cbMarca; checking it
        ' fires its handler, which enables cmbMarcas. A saved value that is not numeric makes CInt
        ' throw, and the combo text is cleared.
        If Len(cMarca.Trim) > 0 Then
            Me.chbMarca.CheckState = CheckState.Checked
            Me.chbMarca.Enabled = True
            Try
                Me.cmbMarcas.SelectedValue = CInt(cMarca)
            Catch ex As Exception
                Me.cmbMarcas.Text = ""
            End Try
        Else
            LimpiarSeleccionMarca()
        End If

        ' Order matters here. SelectedIndex -1 guarantees a change event, and pCargando is briefly
        ' False so that event rebuilds the family list for that department. pCargando is then True
        ' again before the saved family is matched against the new list. A failure anywhere in
        ' this path clears both department and family.
        If Len(cDepartamento.Trim) > 0 Then
            Me.chbDepartamento.CheckState = CheckState.Checked
            Me.cmbDepartamentos.Enabled = True
            Try
                Me.cmbDepartamentos.SelectedIndex = -1
                pCargando = False
                Me.cmbDepartamentos.SelectedValue = CInt(cDepartamento)
                pCargando = True
                If Len(cFamilia.Trim) > 0 Then
                    Me.chbFamilia.CheckState = CheckState.Checked
                    Me.cmbFamilias.Enabled = True
                    Try
                        Me.cmbFamilias.SelectedValue = CInt(cFamilia)
                    Catch ex As Exception
                        Me.cmbFamilias.Text = ""
                    End Try
                Else
                    LimpiarSeleccionFamilia()
                End If
            Catch ex As Exception
                LimpiarSeleccionDepartamento()
            End Try
        Else
            LimpiarSeleccionDepartamento()
        End If
        ' If these change, their handlers run and re-save the same values.
        Me.chbBuscarEnProducto.Checked = BEProducto
        Me.chbBuscarEnCodigoAlterno.Checked = BECodigoA
        ' From here on, user changes to the combos are persisted.
        pCargando = False
    End Sub

    ''' <summary>
    ''' Looks up the photo for the IdCompraE and IdCompraD of the last entered row. Only the first
    ''' returned row is used, and a null column or any exception while reading leaves no image. It
    ''' runs only when chbVerFotografia becomes Checked, so the picture shows the row that was
    ''' current at that moment.
    ''' </summary>
    Private Sub VerFotografia()
        Dim fQuery As String = ""
        Dim fDataReader As OleDb.OleDbDataReader = oMantProductos.ObtenerFotografia(pBaseDeDatos, pServidor, Me.tbIdCompraE.Text, Me.tbIdCompraD.Text)
        Try
            If fDataReader.HasRows Then
                fDataReader.Read()
                Me.pbFotografia.Image = Nothing
                If Not IsDBNull(fDataReader("Fotografia")) Then
                    ' The bytes are turned into an image by oProcGenerales.Bytes2Image.
                    Me.pbFotografia.Image = IIf(IsDBNull(fDataReader("Fotografia")), Nothing, oProcGenerales.Bytes2Image(CType(fDataReader("Fotografia"), Byte())))
                Else
                    Me.pbFotografia.Image = Nothing
                End If
            End If
        Catch
            Me.pbFotografia.Image = Nothing
        Finally
            fDataReader.Close()
        End Try

    End Sub


End Class
