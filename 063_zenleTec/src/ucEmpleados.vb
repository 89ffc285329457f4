' A Windows Forms user control that lists employees from the AVI085EMP table one page at a time,
' and offers server search, filtering within the page, paging, and buttons that open frmEmpleado
' to add, view, modify or delete an employee. The host assigns SRV, BDD, DGyCP, Almacen,
' MostrarBotones and NombreDeUsuario; Load then reads those values to fill the warehouse combo,
' enable the buttons and fetch page 1. Every page fetch gets its select list, filter and order
' from ArmaCamposParaConsulta and passes them to oAccBDD.ProcesarCatalogo, which fills
' dgvEmpleados. The page number and page count are kept only as text in tbPagina and tbPaginas,
' and each paging action reads them to work out the next page. Grid events keep gRenglon up to
' date, and the modify, view and delete actions use it as the selected row.
Imports clsAVI7N.clsAccesarBdD
Imports clsProcGenerales.clsProcGenerales

Public Class ucEmpleados
    ''' <summary>
    ''' Server and database names are stored as given and passed unchanged to every ProcesarCatalogo
    ''' call and to each frmEmpleado dialog; an empty or blank SRV also stops ConsultarAlmacenes
    ''' from filling the warehouse combo.
    ''' </summary>
    Private pBDD As String = ""
    Private pSRV As String = ""
    Public WriteOnly Property SRV() As String
        Set(ByVal value As String)
            pSRV = value
        End Set
    End Property
    Public WriteOnly Property BDD() As String
        Set(ByVal value As String)
            pBDD = value
        End Set
    End Property
    ''' <summary>
    ''' Shared DataSet handed in by the host; its "Almacenes" table fills the combo, and the same
    ''' instance is passed on to every frmEmpleado dialog.
    ''' </summary>
    Private pDGyCP As New DataSet
    Public Property DGyCP() As DataSet
        Get
            Return pDGyCP
        End Get
        Set(ByVal value As DataSet)
            pDGyCP = value
        End Set
    End Property
    ''' <summary>
    ''' Warehouse value that Load selects in cmbAlmacenes, but only when the combo received items.
    ''' </summary>
    Private pAlmacen As Int32 = 0
    Public WriteOnly Property Almacen() As Int32
        Set(ByVal value As Int32)
            pAlmacen = value
        End Set
    End Property
    ''' <summary>
    ''' One character per button, in the order Nuevo, Modifica, Borra, each converted with CBool, so
    ''' "101" enables Nuevo and Borra and disables Modifica. The setter only updates the flags; Load
    ''' copies them to the buttons, so this must be set before the control loads to have any effect.
    ''' </summary>
    Private pMostrarBotones As String = "111"
    Public WriteOnly Property MostrarBotones() As String
        Set(ByVal value As String)
            pMostrarBotones = value
            ' A blank value turns off all three buttons rather than keeping their defaults.
            If pMostrarBotones.ToString.Trim.Length > 0 Then
                pBotonNuevo = CBool(Mid(pMostrarBotones, 1, 1))
                pBotonModifica = CBool(Mid(pMostrarBotones, 2, 1))
                pBotonBorra = CBool(Mid(pMostrarBotones, 3, 1))
            Else
                pBotonNuevo = False
                pBotonModifica = False
                pBotonBorra = False
            End If
        End Set
    End Property
    Private pMostrarBotonCYM As Boolean = False
    ''' <summary>
    ''' Stored through CBool, so a text such as "1" or "True" gives True.
    ''' </summary>
    Public WriteOnly Property MostrarBotonCYM() As String
        Set(ByVal value As String)
            pMostrarBotonCYM = CBool(value)
        End Set
    End Property
    ''' <summary>
    ''' User name that is passed to each frmEmpleado dialog as its Usuario.
    ''' </summary>
    Private pNombreDeUsuario As String = Nothing
    Public WriteOnly Property NombreDeUsuario() As String
        Set(ByVal value As String)
            pNombreDeUsuario = value
        End Set
    End Property
    ''' <summary>
    ''' All three default to True, so the buttons stay enabled when MostrarBotones is never
    ''' assigned.
    ''' </summary>
    Private pBotonNuevo As Boolean = True
    Private pBotonModifica As Boolean = True
    Private pBotonBorra As Boolean = True
    Private pTabla As String = "AVI085EMP"

    ''' <summary>
    ''' Cell and row last entered or double-clicked in the grid; the CRUD actions treat gRenglon as
    ''' the selected row, and -1 (a header) makes them do nothing.
    ''' </summary>
    Private gColumna As Integer = 0
    Private gRenglon As Integer = 0
    Private lPagina As Integer = 1
    ''' <summary>
    ''' Rows per page requested from ProcesarCatalogo on every fetch.
    ''' </summary>
    Private lTamañoDePagina As Integer = 50

    ''' <summary>
    ''' Grid column indexes; they must follow the column order of the select list in
    ''' ArmaCamposParaConsulta, because the CRUD actions read the employee number and name by these
    ''' positions.
    ''' </summary>
    Const dgv_Empleado = 0
    Const dgv_Nombre = 1
    Const dgv_Calle = 2
    Const dgv_NoExterior = 3
    Const dgv_NoInterior = 4
    Const dgv_Telefono = 5
    Const dgv_Celular = 6
    Const dgv_Activo = 7
    Const dgv_NotificarA = 8
    Const dgv_TelefonoNotificar = 9
    Const dgv_CelularNotificar = 10
    Const dgv_Columnas = 11

    Private oProcGenerales As New clsProcGenerales.clsProcGenerales
    Private oMantAlmacenes As New clsAVI7N.clsMantAlmacenes
    Private oAccBDD As New clsAVI7N.clsAccesarBdD
#Region "Eventos relacionados con el DataGrid"
    ''' <summary>
    ''' A double-click records the clicked cell and then opens the modify dialog for that row; a
    ''' double-click on the header row gives RowIndex -1, which ClickEnBotonModificar rejects.
    ''' </summary>
    Private Sub dgvRegistros_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvEmpleados.CellDoubleClick
        gRenglon = e.RowIndex
        gColumna = e.ColumnIndex
        Call ClickEnBotonModificar()
    End Sub
    ''' <summary>
    ''' Keeps gRenglon in step with keyboard and mouse navigation, so the buttons act on the row the
    ''' user is on.
    ''' </summary>
    Private Sub dgvRegistros_CellEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvEmpleados.CellEnter
        gColumna = e.ColumnIndex
        gRenglon = e.RowIndex
    End Sub
#End Region
#Region "Eventos relacionados con Los Botones"
    Private Sub btnBuscar_Click(sender As System.Object, e As System.EventArgs) Handles btnBuscar.Click
        Call BuscarInformacion()
    End Sub
    Private Sub btnInicio_Click(sender As System.Object, e As System.EventArgs) Handles btnInicio.Click
        Call AccionTeclaInicio()
    End Sub
    Private Sub btnAtras_Click(sender As System.Object, e As System.EventArgs) Handles btnAtras.Click
        Call AccionFlechaIzquierda()
    End Sub
    Private Sub btnAdelante_Click(sender As System.Object, e As System.EventArgs) Handles btnAdelante.Click
        Call AccionFlechaDerecha()
    End Sub
    Private Sub btnFinal_Click(sender As System.Object, e As System.EventArgs) Handles btnFinal.Click
        Call AccionTeclaFin()
    End Sub
    Private Sub btnNuevo_Click(sender As System.Object, e As System.EventArgs) Handles btnNuevo.Click
        Call ClickEnBotonNuevo()
    End Sub
    Private Sub btnConsultar_Click(sender As System.Object, e As System.EventArgs) Handles btnConsultar.Click
        Call ClickEnBotonConsultar()
    End Sub
    Private Sub btnModificar_Click(sender As System.Object, e As System.EventArgs) Handles btnModificar.Click
        Call ClickEnBotonModificar()
    End Sub
    Private Sub btnBorrar_Click(sender As System.Object, e As System.EventArgs) Handles btnBaja.Click
        Call ClickEnBotonBorrar()
    End Sub
#End Region
#Region "Eventos en el Grid"
    ''' <summary>
    ''' Any text typed into a grid cell editor is upper-cased as it is entered.
    ''' </summary>
    Private Sub dgvRegistros_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles dgvEmpleados.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            CType(e.Control, TextBox).CharacterCasing = CharacterCasing.Upper
        End If
    End Sub
#End Region
#Region "Eventos relacionados con el KeyDown"
    ''' <summary>
    ''' The search box turns yellow while it has focus; tbBuscar_LostFocus restores the default
    ''' colour.
    ''' </summary>
    Private Sub tbBuscar_GotFocus(sender As Object, e As System.EventArgs) Handles tbBuscar.GotFocus
        tbBuscar.BackColor = Color.Yellow
    End Sub
    ''' <summary>
    ''' Keyboard shortcuts for the pager: End/NumPad1 goes to the last page, Home/NumPad7 to the
    ''' first, Left/NumPad4/NumPad9/PageUp back one page, and Right/NumPad3/NumPad6/PageDown forward
    ''' one page.
    ''' </summary>
    Private Sub frmCatalogos_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.End, Keys.NumPad1
                Call AccionTeclaFin()
            Case Keys.Home, Keys.NumPad7
                Call AccionTeclaInicio()
            Case Keys.Left, Keys.NumPad4, Keys.NumPad9, Keys.PageUp
                Call AccionFlechaIzquierda()
            Case Keys.Right, Keys.NumPad3, Keys.NumPad6, Keys.PageDown
                Call AccionFlechaDerecha()
            Case Keys.Enter
                Call AccionTeclaIntro(True)
            Case Keys.Up, Keys.NumPad2, Keys.NumPad5, Keys.NumPad8
        End Select
    End Sub
#End Region
#Region "Eventos Relacionados con el KeyPress"
    ''' <summary>
    ''' Enter in the search box runs a new server query from page 1, while each other keystroke only
    ''' filters the rows already loaded, through tbBuscar_TextChanged.
    ''' </summary>
    Private Sub tbBuscar_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles tbBuscar.KeyPress
        If e.KeyChar = Chr(13) Then Call BuscarInformacion()
    End Sub
    ''' <summary>
    ''' On Enter, the typed page is clamped before fetching: with 5 pages, "9" becomes "5", and "0"
    ''' or non-numeric text becomes "1". AccionPaginaEspecifica then reads the corrected text.
    ''' </summary>
    Private Sub tbPagina_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles tbPagina.KeyPress
        If e.KeyChar = Chr(13) Then
            Dim Pagina As Int32 = 0, Paginas As Int32 = 0
            If IsNumeric(tbPagina.Text) Then Pagina = CType(tbPagina.Text, Int32)
            If IsNumeric(tbPaginas.Text) Then Paginas = CType(tbPaginas.Text, Int32)
            If Pagina > 0 Then
                If Pagina > Paginas Then tbPagina.Text = Paginas
            Else
                tbPagina.Text = 1
            End If
            Me.Cursor = Cursors.WaitCursor : Application.DoEvents()
            Call AccionPaginaEspecifica()
            Me.Cursor = Cursors.Default : Application.DoEvents()
            Exit Sub
        Else
            ' Every other key is upper-cased and passed to SoloNumeros as its character code; a
            ' result of 0 marks the key as handled, so the character is never entered.
            Dim lRespuesta As Short = Asc(UCase(e.KeyChar))
            lRespuesta = oProcGenerales.SoloNumeros(lRespuesta, False)
            If lRespuesta = 0 Then e.Handled = True
        End If
    End Sub
#End Region
#Region "Eventos de Interface"
    ''' <summary>
    ''' Startup order: fill the warehouse combo, select the host's warehouse and load page 1 if the
    ''' combo has items, then apply the MostrarBotones flags to the buttons.
    ''' </summary>
    Private Sub ucEmpleados_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Any failure during Load is reported, and the control stays in whatever state it had
        ' reached.
        Try
            Call ConsultarAlmacenes()
            If cmbAlmacenes.Items.Count > 0 Then
                ' tbPagina is set to "1" before the first fetch, so later paging actions have a
                ' number to start from.
                cmbAlmacenes.SelectedValue = pAlmacen
                tbPagina.Text = "1"
                Call AccionTeclaInicio()
            End If
            ' Each button follows its own character of MostrarBotones.
            btnBaja.Enabled = pBotonBorra
            btnModificar.Enabled = pBotonModifica
            btnNuevo.Enabled = pBotonNuevo

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "CATALOGO DE EMPLEADOS")
        End Try
    End Sub
    Private Sub tbBuscar_LostFocus(sender As Object, e As System.EventArgs) Handles tbBuscar.LostFocus
        tbBuscar.BackColor = System.Windows.Forms.Control.DefaultBackColor
    End Sub
#End Region
#Region "Procedimientos de Informacion"
    Private Sub dgvRegistros_PreviewKeyDown(sender As Object, e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles dgvEmpleados.PreviewKeyDown
        Select Case e.KeyCode
            Case Keys.NumPad1, Keys.NumPad4, Keys.NumPad5, Keys.NumPad6, Keys.NumPad7, Keys.Left, Keys.Right, Keys.Enter, Keys.Next, Keys.PageUp, Keys.End, Keys.Home
            Case Else
                If e.IsInputKey = True Then
                Else

                End If
        End Select
    End Sub
    Private Sub dgvRegistros_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvEmpleados.RowEnter
        gColumna = e.ColumnIndex
        gRenglon = e.RowIndex
    End Sub
    Private Sub tbActualizar_TextChanged(sender As System.Object, e As System.EventArgs) Handles tbActualizar.TextChanged

    End Sub
    Private Sub tbBuscar_TextChanged(sender As Object, e As System.EventArgs) Handles tbBuscar.TextChanged
        Call FiltrarGrid()
    End Sub
    ''' <summary>
    ''' Builds the three SQL pieces used by every page fetch and returns them through the ByRef
    ''' parameters; it also sets the control's title text.
    ''' </summary>
    Private Sub ArmaCamposParaConsulta(ByRef Campos$, ByRef Condiciones$, ByRef OrdenadoPor$)
        'FUNCION QUE ARMA LOS CAMPOS PARA CONSULTAR EN SQL SERVER
        Me.Text = "CATALOGO DE EMPLEADOS"
        ' Names and addresses are trimmed in SQL, and the aliases keep the column names that the
        ' dgv_ constants rely on.
        Campos$ = "[Empleado]," & _
                  "TRIM([NombreCompleto]) as Nombre," & _
                  "TRIM([Calle]) as Calle,[noExterior],[noInterior],[Telefono],[Celular],[Activo],TRIM([NotificarA]) as NotificarA,[TelefonoNotificar],[CelularNotificar]"
        ' Numeric search text matches an exact employee number: "15" gives "Empleado = 15".
        If IsNumeric(tbBuscar.Text.Trim) Then
            Condiciones$ = "Empleado = " & CLng(tbBuscar.Text)
        Else
            ' Other text becomes a substring match on the full name, with single quotes doubled:
            ' O'NEIL gives "Empleado > 0 and NombreCompleto like '%O''NEIL%'". A blank box gives
            ' like '%%', which matches every name.
            Condiciones$ = "Empleado > 0 and NombreCompleto like '%" & tbBuscar.Text.Trim.Replace("'", "''") & "%'"
        End If
        OrdenadoPor$ = "[NombreCompleto]"
    End Sub
    ''' <summary>
    ''' The combo is filled only from the host's DataSet, using the column names Nombre and Almacen,
    ''' and only when SRV is not blank and the "Almacenes" table exists with at least one row;
    ''' otherwise the combo stays as it was.
    ''' </summary>
    Private Sub ConsultarAlmacenes()
        If pSRV.Trim > "" Then
            Dim DsAlmacenes As DataSet = New DataSet
            If pDGyCP.Tables.Contains("Almacenes") Then
                If pDGyCP.Tables("Almacenes").Rows.Count > 0 Then
                    ' DataSource and Items are both cleared, so a refill does not add to the
                    ' previous list.
                    cmbAlmacenes.DataSource = Nothing : cmbAlmacenes.Items.Clear()
                    oProcGenerales.LlenarComboDS(cmbAlmacenes, pDGyCP.Tables("Almacenes"), "Nombre", "Almacen")
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Filters only the page already in the grid, without querying the server, by checking whether
    ''' column 1 (Nombre) contains the trimmed search text; an empty box shows every row again.
    ''' </summary>
    Private Sub FiltrarGrid()
        If tbBuscar.Text.Trim > "" Then
            ' The grid is hidden while rows change visibility, so it is not redrawn once per row.
            dgvEmpleados.Visible = False
            For i = 0 To (dgvEmpleados.Rows.Count - 1)
                Try
                    If dgvEmpleados.Item(1, i).Value.Contains(tbBuscar.Text.Trim) Then
                        dgvEmpleados.Rows(i).Visible = True
                    Else
                        ' The current cell is cleared before its row is hidden, because a
                        ' DataGridView cannot hide the row that holds the current cell. Errors on
                        ' a row, such as an empty name cell, are ignored, and that row keeps its
                        ' visibility.
                        dgvEmpleados.CurrentCell = Nothing
                        dgvEmpleados.Rows(i).Visible = False
                    End If
                Catch ex As System.Exception
                End Try
            Next i
            dgvEmpleados.Visible = True
        Else
            For i = 0 To (dgvEmpleados.Rows.Count - 1)
                Try
                    dgvEmpleados.Rows(i).Visible = True
                Catch ex As System.Exception
                End Try
            Next i
        End If
    End Sub
#End Region
#Region "Controles Paginador"
    ''' <summary>
    ''' Fetches the page number currently in tbPagina with the current search conditions; the CRUD
    ''' actions call it after their dialog closes, so changes show without leaving the page.
    ''' Non-numeric page text requests page 0.
    ''' </summary>
    Private Sub AccionPaginaEspecifica()
        Me.Cursor = Cursors.WaitCursor : Application.DoEvents()
        'SE HANCE LAS VARIABLES NECESARIAS PARA EL PAGINADOR
        Dim lPagina As Int32 = 0, lTotalPaginas As Int32 = 0
        Dim lCampos As String = Nothing, lCondicion As String = Nothing, lOrdenadoPor As String = Nothing

        'CAPTURAMOS EL NUMERO DE LA NUEVA PAGINA
        If IsNumeric(tbPagina.Text) Then lPagina = CType(tbPagina.Text.Trim, Int32)

        'HACEMOS VISIBLE EL BOTON DEL PAGINADOR
        GroupBox1.Visible = True
        ' The pager group is shown and enabled on each fetch through this method.
        GroupBox1.Enabled = True

        'ARMAMOS TODAS LAS CONDICIONES NECESARIAS PARA LLENAR EL DATAGRID Y EL DATASET
        Call ArmaCamposParaConsulta(lCampos, lCondicion, lOrdenadoPor)

        'LLENAMOS EL DATAGRID PARA LA NUEVA PAGINA SOLICITADA
        Call oAccBDD.ProcesarCatalogo(pSRV, pBDD, pTabla, lCampos, lCondicion, lOrdenadoPor, dgvEmpleados, lPagina, lTamañoDePagina, lTotalPaginas)
        'ESCRIBIMOS EL NUMERO DE LAS PAGINAS QUE CONTIENE EL DATAGRID
        tbPagina.Text = lPagina
        ' The page and total written back are the values held by lPagina and lTotalPaginas after
        ' ProcesarCatalogo, not necessarily the page that was requested.
        tbPaginas.Text = lTotalPaginas

        Me.Cursor = Cursors.Default : Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Always requests page 1 and ignores tbPagina. It is used on load and by BuscarInformacion, so
    ''' a new search starts from the beginning.
    ''' </summary>
    Private Sub AccionTeclaInicio()
        Me.Cursor = Cursors.WaitCursor : Application.DoEvents()
        'SE HACEN LAS VARIABLES NECESARIAS PARA EL PAGINADOR
        Dim lPagina As Int32 = 1, lTotalPaginas As Int32 = 0
        Dim lCampos As String = Nothing, lCondicion As String = Nothing, lOrdenadoPor As String = Nothing

        'ARMAMOS TODAS LAS CONDICIONES NECESARIAS PARA LLENAR EL DATAGRID Y EL DATASET
        Call ArmaCamposParaConsulta(lCampos, lCondicion, lOrdenadoPor)

        'LLENAMOS EL DATAGRID PARA LA NUEVA PAGINA SOLICITADA
        Call oAccBDD.ProcesarCatalogo(pSRV, pBDD, pTabla, lCampos, lCondicion, lOrdenadoPor, dgvEmpleados, lPagina, lTamañoDePagina, lTotalPaginas)
        'ESCRIBIMOS EL NUMERO DE LAS PAGINAS QUE CONTIENE EL DATAGRID
        tbPagina.Text = lPagina
        tbPaginas.Text = lTotalPaginas

        Me.Cursor = Cursors.Default : Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Requests the page equal to the page count shown in tbPaginas, so "7" asks for page 7.
    ''' </summary>
    Private Sub AccionTeclaFin()
        Me.Cursor = Cursors.WaitCursor : Application.DoEvents()
        'SE HANCE LAS VARIABLES NECESARIAS PARA EL PAGINADOR
        Dim lPagina As Int32 = 0, lTotalPaginas As Int32 = 0
        Dim lCampos As String = Nothing, lCondicion As String = Nothing, lOrdenadoPor As String = Nothing

        'CAPTURAMOS EL NUMERO DE LA NUEVA PAGINA
        If IsNumeric(tbPaginas.Text) Then Int32.TryParse(tbPaginas.Text, lPagina)
        If lPagina > Int32.Parse(tbPaginas.Text.Trim) Then lPagina = Int32.Parse(tbPaginas.Text.Trim)

        'ARMAMOS TODAS LAS CONDICIONES NECESARIAS PARA LLENAR EL DATAGRID Y EL DATASET
        Call ArmaCamposParaConsulta(lCampos, lCondicion, lOrdenadoPor)

        'LLENAMOS EL DATAGRID PARA LA NUEVA PAGINA SOLICITADA
        Call oAccBDD.ProcesarCatalogo(pSRV, pBDD, pTabla, lCampos, lCondicion, lOrdenadoPor, dgvEmpleados, lPagina, lTamañoDePagina, lTotalPaginas)

        'ESCRIBIMOS EL NUMERO DE LAS PAGINAS QUE CONTIENE EL DATAGRID
        tbPagina.Text = lPagina
        tbPaginas.Text = lTotalPaginas

        Me.Cursor = Cursors.Default : Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Goes back one page and never below 1: page 1 or non-numeric text (read as 0, then -1) both
    ''' end up requesting page 1.
    ''' </summary>
    Private Sub AccionFlechaIzquierda()
        Me.Cursor = Cursors.WaitCursor : Application.DoEvents()
        'SE HACEN LAS VARIABLES NECESARIAS PARA EL PAGINADOR
        Dim lPagina As Int32 = 0, lTotalPaginas As Int32 = 0
        Dim lCampos As String = Nothing, lCondicion As String = Nothing, lOrdenadoPor As String = Nothing

        'CAPTURAMOS EL NUMERO DE LA NUEVA PAGINA
        If IsNumeric(tbPagina.Text) Then Int32.TryParse(tbPagina.Text, lPagina)
        lPagina = lPagina - 1
        If lPagina < 1 Then lPagina = 1

        'ARMAMOS TODAS LAS CONDICIONES NECESARIAS PARA LLENAR EL DATAGRID Y EL DATASET
        Call ArmaCamposParaConsulta(lCampos, lCondicion, lOrdenadoPor)

        'LLENAMOS EL DATAGRID PARA LA NUEVA PAGINA SOLICITADA
        Call oAccBDD.ProcesarCatalogo(pSRV, pBDD, pTabla, lCampos, lCondicion, lOrdenadoPor, dgvEmpleados, lPagina, lTamañoDePagina, lTotalPaginas)

        'ESCRIBIMOS EL NUMERO DE LAS PAGINAS QUE CONTIENE EL DATAGRID
        tbPagina.Text = lPagina
        tbPaginas.Text = lTotalPaginas

        Me.Cursor = Cursors.Default : Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Goes forward one page, limited by the count in tbPaginas: page 3 of 5 gives 4, and page 5 of
    ''' 5 gives 6, which is reduced to 5.
    ''' </summary>
    Private Sub AccionFlechaDerecha()
        Me.Cursor = Cursors.WaitCursor : Application.DoEvents()
        'SE HACEN LAS VARIABLES NECESARIAS PARA EL PAGINADOR
        Dim lPagina As Int32 = 0, lTotalPaginas As Int32 = 0
        Dim lCampos As String = Nothing, lCondicion As String = Nothing, lOrdenadoPor As String = Nothing

        'CAPTURAMOS EL NUMERO DE LA NUEVA PAGINA
        If IsNumeric(tbPagina.Text) Then Int32.TryParse(tbPagina.Text, lPagina)
        lPagina = lPagina + 1
        If IsNumeric(tbPaginas.Text) Then Int32.TryParse(tbPaginas.Text, lTotalPaginas)
        ' When tbPaginas holds no number, the total stays 0 and the page requested becomes 0.
        If lPagina > lTotalPaginas Then lPagina = lTotalPaginas

        'ARMAMOS TODAS LAS CONDICIONES NECESARIAS PARA LLENAR EL DATAGRID Y EL DATASET
        Call ArmaCamposParaConsulta(lCampos, lCondicion, lOrdenadoPor)

        'LLENAMOS EL DATAGRID PARA LA NUEVA PAGINA SOLICITADA
        Call oAccBDD.ProcesarCatalogo(pSRV, pBDD, pTabla, lCampos, lCondicion, lOrdenadoPor, dgvEmpleados, lPagina, lTamañoDePagina, lTotalPaginas)

        'ESCRIBIMOS EL NUMERO DE LAS PAGINAS QUE CONTIENE EL DATAGRID
        tbPagina.Text = lPagina
        tbPaginas.Text = lTotalPaginas
        Me.Cursor = Cursors.Default : Application.DoEvents()
    End Sub
    Private Sub AccionTeclaIntro(ByVal Esconder As Boolean)

    End Sub
#End Region
#Region "Click en los Botones de CRUD"
    ''' <summary>
    ''' Resets the pager to page 1 and runs the server query with the current search text.
    ''' </summary>
    Private Sub BuscarInformacion()
        tbPagina.Text = "1"
        Me.Cursor = Cursors.WaitCursor : Application.DoEvents()
        AccionTeclaInicio()
        Me.Cursor = Cursors.Default : Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Opens frmEmpleado empty (employee 0, blank name) and modal. After it closes, the form is
    ''' disposed and the current page is fetched again, so a new employee appears if it falls on
    ''' that page.
    ''' </summary>
    Private Sub ClickEnBotonNuevo()
        If dgvEmpleados.Rows.Count >= 0 Then
            If gRenglon >= 0 Then
                Dim frmN As New frmEmpleado
                frmN.Visible = False
                frmN.UcEmpleado1.Servidor = pSRV
                frmN.UcEmpleado1.BaseDeDatos = pBDD
                frmN.UcEmpleado1.DGyCP = pDGyCP
                frmN.UcEmpleado1.ProcesoDeOperacion = 2
                frmN.UcEmpleado1.Empleado = 0
                frmN.UcEmpleado1.NombreEmpleado = ""
                frmN.UcEmpleado1.Usuario = pNombreDeUsuario
                ' The dialog's settings are all assigned before InicializarControl, which runs
                ' with the values already in place.
                frmN.UcEmpleado1.InicializarControl()
                frmN.WindowState = FormWindowState.Normal
                frmN.StartPosition = FormStartPosition.CenterScreen
                frmN.Tag = Me.Tag
                frmN.ShowDialog(Me)
                frmN.Dispose()
                Call AccionPaginaEspecifica()
                Exit Sub
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens the selected employee in frmEmpleado for editing, except the row whose trimmed name,
    ''' ignoring case, equals BDD with "AVI7" removed. For example, with BDD "AVI7CENTRO", a row
    ''' named "centro" is refused with a message.
    ''' </summary>
    Private Sub ClickEnBotonModificar()
        Dim lEmpleado As Integer = 0, lNombre As String = ""
        Dim lAdmin As String = Replace(pBDD, "AVI7", "")
        If dgvEmpleados.Rows.Count > 0 Then
            If gRenglon >= 0 Then
                ' Employee number and name are read by column position from the row in gRenglon,
                ' so the grid's column order must match the dgv_ constants.
                lEmpleado = CType(dgvEmpleados.Item(dgv_Empleado, gRenglon).Value, Integer)
                lNombre = CType(dgvEmpleados.Item(dgv_Nombre, gRenglon).Value, String).Trim
                If UCase(lNombre) = UCase(lAdmin) Then
                    MsgBox("No se permite modificar el registro de administracion.", MsgBoxStyle.Critical, "MODIFICACION CANCELADA")
                    Exit Sub
                Else
                    Dim frmU As New frmEmpleado
                    frmU.Visible = False
                    frmU.UcEmpleado1.Servidor = pSRV
                    frmU.UcEmpleado1.BaseDeDatos = pBDD
                    frmU.UcEmpleado1.DGyCP = pDGyCP
                    frmU.UcEmpleado1.Usuario = pNombreDeUsuario
                    frmU.UcEmpleado1.Empleado = lEmpleado
                    frmU.UcEmpleado1.ProcesoDeOperacion = 3
                    frmU.UcEmpleado1.InicializarControl()
                    frmU.WindowState = FormWindowState.Normal
                    frmU.StartPosition = FormStartPosition.CenterScreen
                    frmU.Tag = Me.Tag
                    frmU.ShowDialog(Me)
                    frmU.Dispose()
                    Call AccionPaginaEspecifica()
                    Exit Sub
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens the selected employee in frmEmpleado with no check against the administration row,
    ''' then fetches the current page again after the dialog is closed.
    ''' </summary>
    Private Sub ClickEnBotonConsultar()
        Dim lEmpleado As Integer = 0
        If dgvEmpleados.Rows.Count > 0 Then
            If gRenglon >= 0 Then
                lEmpleado = CType(dgvEmpleados.Item(dgv_Empleado, gRenglon).Value, Integer)
                Dim frmC As New frmEmpleado
                frmC.Visible = False
                frmC.UcEmpleado1.Servidor = pSRV
                frmC.UcEmpleado1.BaseDeDatos = pBDD
                frmC.UcEmpleado1.DGyCP = pDGyCP
                frmC.UcEmpleado1.Usuario = pNombreDeUsuario
                frmC.UcEmpleado1.Empleado = lEmpleado
                ' Each action passes its own ProcesoDeOperacion value to the dialog: 2 for new, 3
                ' for modify, 8 for view and 4 for delete.
                frmC.UcEmpleado1.ProcesoDeOperacion = 8
                frmC.UcEmpleado1.InicializarControl()
                frmC.WindowState = FormWindowState.Normal
                frmC.StartPosition = FormStartPosition.CenterScreen
                frmC.Tag = Me.Tag
                frmC.ShowDialog(Me)
                frmC.Dispose()
                Call AccionPaginaEspecifica()
                Exit Sub
            End If
        End If
    End Sub
    ''' <summary>
    ''' Follows the same administration-row check as modify, then opens the selected employee with
    ''' the delete operation value. The page is fetched again afterwards, so a deleted row no longer
    ''' shows.
    ''' </summary>
    Private Sub ClickEnBotonBorrar()
        Dim lEmpleado As Integer = 0, lNombre As String = ""
        Dim lAdmin As String = Replace(pBDD, "AVI7", "")
        If dgvEmpleados.Rows.Count > 0 Then
            If gRenglon >= 0 Then
                lEmpleado = CType(dgvEmpleados.Item(dgv_Empleado, gRenglon).Value, Integer)
                lNombre = CType(dgvEmpleados.Item(dgv_Nombre, gRenglon).Value, String).Trim
                If UCase(lNombre) = UCase(lAdmin) Then
                    MsgBox("No se permite borrar el registro de administracion.", MsgBoxStyle.Critical, "MODIFICACION CANCELADA")
                    Exit Sub
                Else
                    Dim frmD As New frmEmpleado
                    frmD.Visible = False
                    frmD.UcEmpleado1.Servidor = pSRV
                    frmD.UcEmpleado1.BaseDeDatos = pBDD
                    frmD.UcEmpleado1.DGyCP = pDGyCP
                    frmD.UcEmpleado1.Usuario = pNombreDeUsuario
                    frmD.UcEmpleado1.Empleado = lEmpleado
                    frmD.UcEmpleado1.ProcesoDeOperacion = 4
                    frmD.UcEmpleado1.InicializarControl()
                    frmD.WindowState = FormWindowState.Normal
                    frmD.Tag = Me.Tag
                    frmD.ShowDialog(Me)
                    frmD.Dispose()
                    Call AccionPaginaEspecifica()
                    Exit Sub
                End If
            End If
        End If
    End Sub
#End Region
End Class
