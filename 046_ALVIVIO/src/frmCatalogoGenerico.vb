''' <summary>
''' Shows one catalogue table, chosen by the Tabla code, as a paged grid, and sends the new, modify,
''' view and delete buttons to the editor dialog for that table. The caller must set SRV, BDD, Tabla
''' and MostrarBotones before the form loads, because Load fetches page 1 at once and enables the
''' buttons from those values. Every page change rebuilds the column list, filter and sort in
''' ArmaCamposParaConsulta, hands them with the grid and page size to ProcesarCatalogo, and writes
''' the page and count it leaves back into tbPagina and tbPaginas. Grid events keep gRenglon
''' current, so the record buttons read the key from column 0 of that row.
''' </summary>
Public Class frmCatalogoGenerico
    ''' <summary>
    ''' Server and database names passed to ProcesarCatalogo and to every editor dialog. Both start
    ''' empty and change only through the write-only SRV and BDD properties, so they must be set
    ''' before the form is shown.
    ''' </summary>
    Dim pBDD As String = ""
    Dim pSRV As String = ""
    ''' <summary>
    ''' DataSet exposed through DGyCP. The supplier editor gets this same reference for new, modify,
    ''' view and delete; no other table uses it here.
    ''' </summary>
    Dim pDGyCP As New DataSet
    ''' <summary>
    ''' Table or view code that picks the branch in ArmaCamposParaConsulta, the editor each button
    ''' opens and the tutorial link. A code with no matching Case leaves the query arguments at
    ''' Nothing, and the buttons and tutorial icon do nothing.
    ''' </summary>
    Dim pTabla As String = ""
    Dim pUtilizarMargenDeUtilidad As Boolean = False
    Dim pPermitirSeleccionarAlmacen As Boolean = False
    ''' <summary>
    ''' Four-character switch string, one digit per button in the order new, modify, view, delete.
    ''' The default 1111 is only stored: the four flags below start False and change only when the
    ''' MostrarBotones setter runs, so a caller that never sets it gets all four buttons disabled.
    ''' </summary>
    Dim pMostrarBotones As String = "1111"
    Dim pMostrarBotonCYM As Boolean = False
    Dim pBotonNuevo As Boolean = False
    Dim pBotonModifica As Boolean = False
    Dim pBotonConsulta As Boolean = False
    Dim pBotonBorra As Boolean = False

    ''' <summary>
    ''' Row and column of the cell last entered or double-clicked in dgvRegistros. gRenglon is the
    ''' row whose column 0 supplies the record key to modify, view and delete; it starts at 0, the
    ''' first row.
    ''' </summary>
    Private gColumna As Integer = 0
    Private gRenglon As Integer = 0

    Private lPagina As Integer = 1
    ''' <summary>
    ''' Rows requested per page on every ProcesarCatalogo call; all navigation actions share this
    ''' value.
    ''' </summary>
    Private lTamañoDePagina As Integer = 50

    ''' <summary>
    ''' Column positions in dgvRegistros. FiltrarGrid reads dgv_Descripcion, the second column of
    ''' the field list, which is a description or name for most tables but, for example, RFC for
    ''' AVI002ALM.
    ''' </summary>
    Private Const dgv_Id As Integer = 0
    Private Const dgv_Descripcion As Integer = 1
    Private Const dgv_Seleccionar As Integer = 2
    Private Const dgv_Columnas As Integer = 3

    ''' <summary>
    ''' Supplies SoloNumeros, which screens each keystroke typed into tbPagina.
    ''' </summary>
    Private oProcGenerales As New clsProcGenerales.clsProcGenerales
    ''' <summary>
    ''' Every page load goes through this instance's ProcesarCatalogo, whichever navigation action
    ''' asks for it.
    ''' </summary>
    Private oAccBDD As New clsAVI7N.clsAccesarBdD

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

    Public Property DGyCP() As DataSet
        Get
            Return pDGyCP
        End Get
        Set(ByVal value As DataSet)
            pDGyCP = value
        End Set
    End Property

    Public WriteOnly Property Tabla() As String
        Set(ByVal value As String)
            pTabla = value
        End Set
    End Property

    Public WriteOnly Property UtilizarMargenDeUtilidad() As Boolean
        Set(ByVal value As Boolean)
            pUtilizarMargenDeUtilidad = value
        End Set
    End Property

    Public WriteOnly Property PermitirSeleccionarAlmacen() As Boolean
        Set(ByVal value As Boolean)
            pPermitirSeleccionarAlmacen = value
        End Set
    End Property

    ''' <summary>
    ''' Splits the switch string into the four button flags that Load applies. The setter only
    ''' updates the fields, so a value assigned after the form has loaded does not change buttons
    ''' already shown.
    ''' </summary>
    Public WriteOnly Property MostrarBotones() As String
        Set(ByVal value As String)
            pMostrarBotones = value

            ' An empty or all-blank value switches every button off.
            If pMostrarBotones.ToString.Trim.Length > 0 Then
                ' Each one-character slice is turned into a Boolean by Visual Basic's string
                ' conversion: 0 gives False and any other digit gives True, so 1010 enables new
                ' and view and disables modify and delete. A slice past the end of a shorter
                ' string is empty, and an empty or non-digit slice makes that conversion raise a
                ' cast error.
                pBotonNuevo = Mid(pMostrarBotones, 1, 1)
                pBotonModifica = Mid(pMostrarBotones, 2, 1)
                pBotonConsulta = Mid(pMostrarBotones, 3, 1)
                pBotonBorra = Mid(pMostrarBotones, 4, 1)
            Else
                pBotonNuevo = False
                pBotonModifica = False
                pBotonConsulta = False
                pBotonBorra = False
            End If

        End Set
    End Property

    ''' <summary>
    ''' Declared as String but stored in a Boolean field, so the assigned text goes through the same
    ''' Visual Basic conversion; 1 or True gives True, 0 or False gives False.
    ''' </summary>
    Public WriteOnly Property MostrarBotonCYM() As String
        Set(ByVal value As String)
            pMostrarBotonCYM = value
        End Set
    End Property

    ''' <summary>
    ''' Saves the clicked cell and opens the modify editor for its row. A double-click on a column
    ''' header gives RowIndex -1, which ClickEnBotonModificar turns away through its gRenglon &gt;=
    ''' 0 check.
    ''' </summary>
    Private Sub dgvRegistros_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvRegistros.CellDoubleClick
        gRenglon = e.RowIndex
        gColumna = e.ColumnIndex
        ClickEnBotonModificar()
    End Sub

    ''' <summary>
    ''' Tracks the current cell, whether reached by mouse or keyboard, so the record buttons act on
    ''' the row the user last moved to.
    ''' </summary>
    Private Sub dgvRegistros_CellEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvRegistros.CellEnter
        gColumna = e.ColumnIndex
        gRenglon = e.RowIndex
    End Sub

    ''' <summary>
    ''' Runs the database search from page 1 with the current search text. Typing alone only hides
    ''' rows already loaded, through FiltrarGrid.
    ''' </summary>
    Private Sub btnBuscar_Click(sender As System.Object, e As System.EventArgs) Handles btnBuscar.Click

        BuscarInformacion()

    End Sub

    ''' <summary>
    ''' The four paging buttons call the same actions as the Home, Left, Right and End shortcuts in
    ''' frmCatalogos_KeyDown.
    ''' </summary>
    Private Sub btnInicio_Click(sender As System.Object, e As System.EventArgs) Handles btnInicio.Click

        AccionTeclaInicio()

    End Sub

    Private Sub btnAtras_Click(sender As System.Object, e As System.EventArgs) Handles btnAtras.Click

        AccionFlechaIzquierda()

    End Sub

    Private Sub btnAdelante_Click(sender As System.Object, e As System.EventArgs) Handles btnAdelante.Click

        AccionFlechaDerecha()

    End Sub

    Private Sub btnFinal_Click(sender As System.Object, e As System.EventArgs) Handles btnFinal.Click

        AccionTeclaFin()

    End Sub
    ''' <summary>
    ''' The record buttons only dispatch. Whether each one can be clicked is decided once in Load
    ''' from the MostrarBotones flags.
    ''' </summary>
    Private Sub btnNuevo_Click(sender As System.Object, e As System.EventArgs) Handles btnNuevo.Click
        ClickEnBotonNuevo()
    End Sub

    Private Sub btnBorrar_Click(sender As System.Object, e As System.EventArgs) Handles btnBorrar.Click
        ClickEnBotonBorrar()
    End Sub

    Private Sub btnConsultar_Click(sender As System.Object, e As System.EventArgs) Handles btnConsultar.Click
        ClickEnBotonConsultar()
    End Sub

    Private Sub btnModificar_Click(sender As System.Object, e As System.EventArgs) Handles btnModificar.Click
        ClickEnBotonModificar()
    End Sub

    ''' <summary>
    ''' Opens the tutorial video for tables that have one. Any other table code leaves at Case Else
    ''' before a clsVideoTutorial is created, so the icon does nothing for those catalogues.
    ''' </summary>
    Private Sub pbVideoTutorial_Click(sender As Object, e As System.EventArgs) Handles pbVideoTutorial.Click
        Dim lVideo As String = ""

        Select Case pTabla
            Case "AVI003TDD"
                lVideo = "https://www.youtube.com/watch?v=GMunxPpEySk"

            Case "AVI007DEP"
                lVideo = "https://www.youtube.com/watch?v=B_njx1GvrXE"

            Case "AVI013MAR"
                lVideo = "https://www.youtube.com/watch?v=0Unen1p8Kus"

            Case "AVI009PRE"
                lVideo = "https://www.youtube.com/watch?v=zGumlf0pcjQ"

            Case "AVI018TDM"
                lVideo = "https://www.youtube.com/watch?v=d1xMWdR0U7A"

            Case "AVI020MEM"
                lVideo = "https://www.youtube.com/watch?v=1S-fGcwz434"

            Case "AVI021LEY"
                lVideo = "https://www.youtube.com/watch?v=JHdTniGqtTA"

            Case Else
                Exit Sub

        End Select

        ' The link is assigned to Video before VideoTutorial is called.
        Dim oVideo As New clsVideoTutorial.clsVideoTutorial
        oVideo.Video = lVideo
        oVideo.VideoTutorial()

    End Sub

    ''' <summary>
    ''' EditMode is EditProgrammatically, so this fires only when code starts an edit. The text
    ''' editor is then forced to upper case, the same casing the search box uses.
    ''' </summary>
    Private Sub dgvRegistros_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvRegistros.EditingControlShowing

        If TypeOf e.Control Is TextBox Then
            Dim txt As TextBox = e.Control
            txt.CharacterCasing = CharacterCasing.Upper
        End If

    End Sub

    ''' <summary>
    ''' Paints the search box yellow while it has focus; LostFocus sets the default colour back.
    ''' </summary>
    Private Sub tbBuscar_GotFocus(sender As Object, e As System.EventArgs) Handles tbBuscar.GotFocus
        tbBuscar.BackColor = Color.Yellow
    End Sub
    ''' <summary>
    ''' Maps keys to paging: End or NumPad1 goes to the last page, Home or NumPad7 to the first,
    ''' Left, NumPad4, PageUp or NumPad9 back one page, and Right, NumPad6, PageDown or NumPad3
    ''' forward one. KeyPreview keeps its default
    ''' in the designer, so keys typed while a child control has focus do not reach this handler.
    ''' </summary>
    Private Sub frmCatalogos_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode

            Case Keys.NumPad1, Keys.End
                AccionTeclaFin()

            Case Keys.NumPad7, Keys.Home
                AccionTeclaInicio()

            Case Keys.NumPad4, Keys.Left, Keys.PageUp, Keys.NumPad9
                AccionFlechaIzquierda()

            Case Keys.NumPad3, Keys.Right, Keys.PageDown, Keys.NumPad6
                AccionFlechaDerecha()

            Case Keys.Enter
                AccionTeclaIntro(True)

            ' Vertical keys match a Case with no action, so they never page. The second Case can
            ' only be reached by Up, because the NumPad keys it lists are taken by the Case above.
            Case Keys.NumPad2, Keys.NumPad5, Keys.NumPad8, Keys.Down
            Case Keys.NumPad2, Keys.NumPad5, Keys.NumPad8, Keys.Up

        End Select

    End Sub

    ''' <summary>
    ''' Enter in the search box runs the same database search as btnBuscar; other keys fall through
    ''' to the box's normal typing.
    ''' </summary>
    Private Sub tbBuscar_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles tbBuscar.KeyPress

        If e.KeyChar = ChrW(Keys.Enter) Then
            BuscarInformacion()
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' On Enter, clamps the typed page number to the range 1 to the count in tbPaginas and loads
    ''' that page. Any other key is screened so only accepted characters reach the box.
    ''' </summary>
    Private Sub tbPagina_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles tbPagina.KeyPress

        ' This local lPagina hides the class field of the same name for the rest of the handler.
        Dim lPagina As Integer = 0
        Dim lpaginas As Integer = 0

        If e.KeyChar = ChrW(Keys.Enter) Then

            If IsNumeric(tbPagina.Text) Then
                lPagina = tbPagina.Text
            End If

            If IsNumeric(tbPaginas.Text) Then
                lpaginas = tbPaginas.Text
            End If

            ' Worked example: with tbPaginas showing 4, typing 9 rewrites tbPagina to 4, while 0,
            ' blank or non-numeric text becomes 1. If tbPaginas is empty, lpaginas stays 0 and any
            ' positive entry is rewritten to 0.
            If lPagina > 0 Then
                If lPagina > lpaginas Then
                    tbPagina.Text = lpaginas
                End If
            Else
                tbPagina.Text = 1
            End If

            ' DoEvents lets the wait cursor paint before the query blocks the UI thread.
            ' AccionPaginaEspecifica also sets and restores the cursor, so the Default set here
            ' repeats what it already did.
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            AccionPaginaEspecifica()

            Me.Cursor = Cursors.Default
            Application.DoEvents()

            Exit Sub

        End If

        ' Upper-cases the character and passes its code to SoloNumeros; when that returns 0 the
        ' keystroke is marked handled, and the box never receives it.
        Dim lTecla As Short = Asc(UCase(e.KeyChar))
        lTecla = oProcGenerales.SoloNumeros(lTecla, False)

        If lTecla = 0 Then e.Handled = True

    End Sub

    ''' <summary>
    ''' Loads page 1 as soon as the form opens, then enables the record buttons from the flags set
    ''' by MostrarBotones. SRV, BDD and Tabla must already hold values, because AccionTeclaInicio
    ''' uses them here.
    ''' </summary>
    Private Sub frmCatalogoGenerico_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        tbPagina.Text = "1"
        AccionTeclaInicio()

        btnNuevo.Enabled = pBotonNuevo
        btnModificar.Enabled = pBotonModifica
        btnConsultar.Enabled = pBotonConsulta
        btnBorrar.Enabled = pBotonBorra

    End Sub

    Private Sub tbBuscar_LostFocus(sender As Object, e As System.EventArgs) Handles tbBuscar.LostFocus
        tbBuscar.BackColor = Control.DefaultBackColor
    End Sub

    ''' <summary>
    ''' Every branch is empty, so the handler leaves e.IsInputKey as it was, and the grid keeps its
    ''' default handling of all these keys.
    ''' </summary>
    Private Sub dgvRegistros_PreviewKeyDown(sender As Object, e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles dgvRegistros.PreviewKeyDown

        Select Case e.KeyCode

            Case Keys.NumPad7, Keys.Home

            Case Keys.NumPad1, Keys.End

            Case Keys.PageUp, Keys.Right, Keys.NumPad6, Keys.NumPad3

            Case Keys.PageDown, Keys.Left, Keys.NumPad4, Keys.NumPad9

            Case Keys.NumPad2, Keys.Down
            Case Keys.NumPad8, Keys.Up
            Case Keys.NumPad5

            Case Keys.Enter
            Case Keys.Tab

            Case Else
                If e.IsInputKey Then
                Else
                    If (Keys.Back = 8) Then
                    End If
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Updates the tracked position when the current row changes, which keeps gRenglon valid for
    ''' the record buttons even when focus moves by keyboard.
    ''' </summary>
    Private Sub dgvRegistros_RowEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvRegistros.RowEnter

        gColumna = e.ColumnIndex
        gRenglon = e.RowIndex

    End Sub

    ''' <summary>
    ''' Hidden, disabled trigger box: setting its text to A, ignoring surrounding spaces, reloads
    ''' the current page. Any other text is ignored.
    ''' </summary>
    Private Sub tbActualizar_TextChanged(sender As Object, e As System.EventArgs) Handles tbActualizar.TextChanged

        If tbActualizar.Text.Trim = "A" Then

            AccionPaginaEspecifica()
            ' Clearing the box fires TextChanged again with empty text, which fails the A test, so
            ' each trigger reloads the page only once.
            tbActualizar.Text = ""

        End If

    End Sub
    ''' <summary>
    ''' Filters on every keystroke, but only among rows of the page already loaded; no query runs
    ''' until Enter or btnBuscar.
    ''' </summary>
    Private Sub tbBuscar_TextChanged(sender As Object, e As System.EventArgs) Handles tbBuscar.TextChanged
        FiltrarGrid()
    End Sub
    ''' <summary>
    ''' Builds the three query pieces for pTabla from the current search text. Campos holds the
    ''' column list, with the key always first so the record buttons can read column 0; Condiciones
    ''' holds the filter; and OrdenadoPor holds the sort. As a side effect each branch also sets the
    ''' window caption. For an unknown code the ByRef arguments and the caption keep the values they
    ''' had.
    ''' </summary>
    Private Sub ArmaCamposParaConsulta(ByRef Campos As String, ByRef Condiciones As String, ByRef OrdenadoPor As String)

        Select Case pTabla

            Case "AVI002ALM"
                Text = "CATALOGO DE ALMACENES"

                Campos = "[Almacen],[RFC],[PersonaFisicaOMoral] as [P.FoM],LTRIM(RTRIM([Nombre])) as Nombre,LTRIM(RTRIM([RegimenDeCapital])) as [R.de C.],[Fecha de inicio],LTRIM(RTRIM([Responsable])) as Responsable,[ClaveRegimenFiscal] as [C.R.F.],[RegimenFiscal],[VersionFactura],[Activo],[Emisor],[Expedidor],[AlmacenExpedidor]"

                ' Numeric text becomes an exact match on the key column, and any other text
                ' becomes a substring match on the name. Searching 12 gives Almacen = 12, while
                ' searching CENTRO gives Nombre like '%CENTRO%'.
                If IsNumeric(tbBuscar.Text.Trim) Then
                    Condiciones = "Almacen = " & CLng(tbBuscar.Text)
                Else
                    ' Single quotes are doubled so the text stays inside the SQL literal: O'BRIEN
                    ' becomes Nombre like '%O''BRIEN%'. Empty search text gives like '%%', which
                    ' matches every non-null name.
                    Condiciones = "Nombre like '%" & tbBuscar.Text.Trim.Replace("'", "''") & "%'"
                End If

                OrdenadoPor = "[Almacen]"

            Case "AVI003TDD"
                Text = "CATALOGO DE TIPOS DE DOCUMENTO"

                Campos = "[TipoDeDocumento],[Descripcion],[Usuario],[FechaDeActualizacion]"
                ' This table always searches by description, so numeric text is matched as a
                ' substring, not as the key.
                Condiciones = "Descripcion like '%" & tbBuscar.Text.Trim.Replace("'", "''") & "%'"
                OrdenadoPor = "[Descripcion]"

            Case "AVI007DEP"
                Text = "CATALOGO DE DEPARTAMENTOS"

                Campos = "[Departamento],[Descripcion],[Observaciones],[Usuario],[Fecha de actualizacion]"

                If IsNumeric(tbBuscar.Text.Trim) Then
                    Condiciones = "Departamento = " & CLng(tbBuscar.Text)
                Else
                    Condiciones = "Descripcion like '%" & tbBuscar.Text.Trim.Replace("'", "''") & "%'"
                End If

                OrdenadoPor = "[Departamento]"

            Case "AVI009PRE"
                Text = "CATALOGO DE PRESENTACIONES"

                Campos = "[Presentacion],[Descripcion],[Permite fracciones],[Permitir cambiar cantidad de producto],[Permitir cambiar importe del producto],[Permitir cambiar descripcion del producto],[Usuario],[Fecha de actualizacion]"

                If IsNumeric(tbBuscar.Text.Trim) Then
                    Condiciones = "Presentacion = " & CLng(tbBuscar.Text)
                Else
                    Condiciones = "Descripcion like '%" & tbBuscar.Text.Trim.Replace("'", "''") & "%'"
                End If

                OrdenadoPor = "[Presentacion]"

            Case "AVI010PRV"
                Text = "CATALOGO DE PROVEEDORES"

                Campos = "[Proveedor],[Nombre],[RFC],[RegimenFiscal],[PersonaFisicaOMoral],[Permite credito],[Ultima compra],[Calle],[NoExterior],[NoInterior],[Pais],[Movil],[Telefono1],[Telefono2],[Pagina Web],[eMail1],[eMail2]"

                If IsNumeric(tbBuscar.Text.Trim) Then
                    Condiciones = "Proveedor = " & CLng(tbBuscar.Text)
                Else
                    Condiciones = "Nombre like '%" & tbBuscar.Text.Trim.Replace("'", "''") & "%'"
                End If

                OrdenadoPor = "[Proveedor]"

            Case "vwProveedoresDatosCompletos"

                Text = "CATALOGO DE PROVEEDORES"
                Campos = "[Proveedor],[Empresa],[RFC],[Nombre],[Calle],[noExterior],[noInterior],[Pais],[NombrePais],[Estado],[NombreEstado],[Municipio],[NombreMunicipio],[Colonia],[Localidad],[CodigoPostal],[Referencia],[Pagina WEB],[eMail],[Telefono1],[Telefono2],[Fax],[Movil],[Condicion del credito],[Plazo del credito],[Periodo de tiempo],[DescripcionPDT],[Equivalencia en dias],[Ultima compra],[Banco],[NombreBanco],[Numero de cuenta],[Clabe bancaria],[Bitacora],[Activo],[Usuario],[Fecha de actualizacion]"

                If IsNumeric(tbBuscar.Text.Trim) Then
                    Condiciones = "Proveedor = " & CLng(tbBuscar.Text)
                Else
                    ' The supplier view matches the text against both Empresa and Nombre. The OR
                    ' is wrapped in parentheses so it stays one condition if more is joined to it.
                    Condiciones = "(Empresa like '%" & tbBuscar.Text.Trim.Replace("'", "''") & "%' or Nombre like '%" & tbBuscar.Text.Trim.Replace("'", "''") & "%')"
                End If

                OrdenadoPor = "[Empresa]"

            Case "vwClientesDatosCompletos"

                Text = "CATALOGO DE CLIENTES"
                Campos = "[Cliente],[Nombre],[Calle],[noExterior],[noInterior],[RFC],[NombrePais],[NombreEstado],[NombreMunicipio],[NombreColonia],[NombreLocalidad],[CodigoPostal],[Referencia],[Telefono],[Movil],[e-mail1],[e-mail2],[Limite de credito],[Lista de precios asignada],[Activo],[UsoCFDI],[ClaveRegimenFiscal],[Usuario],[Fecha de actualizacion]"

                If IsNumeric(tbBuscar.Text.Trim) Then
                    Condiciones = "Cliente = " & CLng(tbBuscar.Text)
                Else
                    Condiciones = "Nombre like '%" & tbBuscar.Text.Trim.Replace("'", "''") & "%'"
                End If

                ' Customers are sorted by name, not by key, so page 1 begins alphabetically.
                OrdenadoPor = "[Nombre]"

            Case "AVI013MAR"
                Text = "CATALOGO DE MARCAS"

                Campos = "[Marca],[Descripcion],[Usuario],[Fecha de actualizacion]"

                If IsNumeric(tbBuscar.Text.Trim) Then
                    Condiciones = "Marca = " & CLng(tbBuscar.Text)
                Else
                    Condiciones = "Descripcion like '%" & tbBuscar.Text.Trim.Replace("'", "''") & "%'"
                End If

                OrdenadoPor = "[Marca]"

            Case "AVI014PLP"
                Text = "PORCENTAJES GENERALES PARA ESTABLECER PRECIO DE VENTA"

                Campos = "[Lista],[Porcentaje],[Mostrar como opcion de precio],[Cantidad de producto],[Descripcion],[Requiere autorizacion],[Fecha de actualizacion],[Usuario]"

                ' For price lists, non-numeric or empty text selects every list with Lista >= 0
                ' instead of a text match, because there is no name column to search.
                If IsNumeric(tbBuscar.Text) Then
                    Condiciones = "Lista = " & CLng(tbBuscar.Text)
                Else
                    Condiciones = " Lista >= 0 "
                End If

                OrdenadoPor = "[Lista]"

            Case "AVI018TDM"
                Text = "TIPOS DE MERMA"

                Campos = "[TipoDeMerma],[Descripcion]"

                ' Text of one or two characters goes into a quoted equality on TipoDeMerma, so
                ' AB yields TipoDeMerma = 'AB'. The second branch covers every other length,
                ' including empty, with a description match.
                If tbBuscar.Text.Trim.Length > 0 And tbBuscar.Text.Trim.Length < 3 Then
                    Condiciones = "TipoDeMerma = '" & tbBuscar.Text.Trim.Replace("'", "''") & "'"
                ElseIf tbBuscar.Text.Trim.Length >= 0 Then
                    Condiciones = " Descripcion like '%" & tbBuscar.Text.Trim.Replace("'", "''") & "%'"
                End If

                OrdenadoPor = "[TipoDeMerma]"

            Case "vw_DatosDelProducto_V"
                Text = "CATALOGO DE PRODUCTOS"

                ' LTRIM and RTRIM strip padding from the text columns, and the aliases keep the
                ' original column names in the grid headers.
                Campos = "[Producto],LTRIM(RTRIM([Descripcion])) as Descripcion,[Marca],LTRIM(RTRIM([Descripcion de la marca])) as [Descripcion de la marca],[Departamento],LTRIM(RTRIM([Descripcion del departamento])) as [Descripcion del departamento],[Familia],LTRIM(RTRIM([Descripcion de la familia])) as [Descripcion de la familia]"

                If IsNumeric(tbBuscar.Text.Trim) Then
                    Condiciones = "Producto = " & CLng(tbBuscar.Text)
                Else
                    Condiciones = "Descripcion like '%" & tbBuscar.Text.Trim.Replace("'", "''") & "%'"
                End If

                OrdenadoPor = "[Descripcion]"
            Case "AVI015PRO"

                Text = "AJUSTE DE PRECIOS"
                Campos = "[Producto],LTRIM(RTRIM([Descripcion])) as Descripcion,[Codigo de barras],[Kit armado],[ClaveUnidad], [Producto cancelado],[Moneda],[Observaciones]"
                ' Searches the description only, so numeric text is matched as a substring, and
                ' rows are sorted by product key.
                Condiciones = "Descripcion like '%" & tbBuscar.Text.Trim.Replace("'", "''") & "%'"
                OrdenadoPor = "[Producto]"

            Case "AVI020MEM"
                Text = "CATALOGO DE MEMBRETES"

                Campos = "[Membrete],[Descripcion],[Usuario],[Fecha de actualizacion]"

                If IsNumeric(tbBuscar.Text) Then
                    Condiciones = "Membrete = " & CLng(tbBuscar.Text)
                Else
                    Condiciones = "Descripcion like '%" & tbBuscar.Text.Trim.Replace("'", "''") & "%'"
                End If

                OrdenadoPor = "[Descripcion]"

            Case "AVI021LEY"
                Text = "CATALOGO DE LEYENDAS"

                Campos = "[Leyenda],[Descripcion],[Usuario],[Fecha de actualizacion]"

                If IsNumeric(tbBuscar.Text) Then
                    Condiciones = "Leyenda = " & CLng(tbBuscar.Text)
                Else
                    Condiciones = "Descripcion like '%" & tbBuscar.Text.Trim.Replace("'", "''") & "%'"
                End If

                OrdenadoPor = "[Descripcion]"

            Case "SATClaveUnidad"
                Text = "UNIDADES DE MEDIDA SAT"

                Campos = "[ClaveUnidad],[Nombre],[Descripcion],[Nota],[InicioVigencia],[FinVigencia],[Simbolo],[Predeterminado]"

                If IsNumeric(tbBuscar.Text.Trim) Then
                    Condiciones = "ClaveUnidad = " & CLng(tbBuscar.Text)
                Else
                    Condiciones = "Nombre like '%" & tbBuscar.Text.Trim.Replace("'", "''") & "%'"
                End If

                OrdenadoPor = "[ClaveUnidad]"
            Case "AVI039COL"
                Text = "CATALOGO DE COLORES"

                Campos = "[Color],[Descripcion],[Color abreviado],[Usuario],[Fecha de actualizacion]"

                If IsNumeric(tbBuscar.Text.Trim) Then
                    Condiciones = "Color = " & CLng(tbBuscar.Text)
                Else
                    Condiciones = "Descripcion like '%" & tbBuscar.Text.Trim.Replace("'", "''") & "%'"
                End If

                OrdenadoPor = "[Color]"
            Case "AVI046TAL"
                Text = "CATALOGO DE TALLAS"

                Campos = "[Talla],[Descripcion],[Medida abreviada],[Usuario],[Fecha de actualizacion]"

                If IsNumeric(tbBuscar.Text.Trim) Then
                    Condiciones = "Talla = " & CLng(tbBuscar.Text)
                Else
                    Condiciones = "Descripcion like '%" & tbBuscar.Text.Trim.Replace("'", "''") & "%'"
                End If

                OrdenadoPor = "[Talla]"

            Case "SATBancos"
                Text = "BANCOS SAT"

                Campos = "[Banco],[Descripcion],[RazonSocial]"

                If IsNumeric(tbBuscar.Text.Trim) Then
                    Condiciones = "Banco = " & CLng(tbBuscar.Text)
                Else
                    Condiciones = "Descripcion like '%" & tbBuscar.Text.Trim.Replace("'", "''") & "%'"
                End If

                OrdenadoPor = "[Descripcion]"

            Case "SATMoneda"
                Text = "MONEDAS SAT"

                Campos = "[Moneda],[Descripcion]"

                If IsNumeric(tbBuscar.Text.Trim) Then
                    Condiciones = "Moneda = " & CLng(tbBuscar.Text)
                Else
                    Condiciones = "Descripcion like '%" & tbBuscar.Text.Trim.Replace("'", "''") & "%'"
                End If

                OrdenadoPor = "[Descripcion]"

            Case "vwImpuestosTasaOCuota"
                Text = "IMPUESTOS SAT"

                Campos = "[Impuesto],[Porcentaje],[LlaveTF],[Descripcion],[RangoOFijo],[ValorMinimo],[ValorMaximo],[Factor],[Traslado],[Retencion],[LocalOFederal],[InicioVigencia],[FinVigencia]"
                Condiciones = "Descripcion like '%" & tbBuscar.Text.Trim.Replace("'", "''") & "%'"
                ' Sorted by tax first and then by rate, so all rates of one tax appear together.
                OrdenadoPor = "[Impuesto],[Porcentaje]"

        End Select

    End Sub

    ''' <summary>
    ''' Hides the loaded rows whose second column does not contain the search text, and shows all
    ''' rows again when the box is blank. The test is case-sensitive, and the search box forces
    ''' upper case, so values stored in lower case never match a typed search.
    ''' </summary>
    Private Sub FiltrarGrid()

        ' String comparison with the empty string: any non-blank text takes the filtering branch.
        If tbBuscar.Text.Trim > "" Then

            ' The grid is hidden during the loop so it does not repaint once per row, then shown
            ' again afterwards.
            dgvRegistros.Visible = False

            For nRenglon As Integer = 0 To dgvRegistros.Rows.Count - 1

                Try

                    ' Value is an Object, so Contains is bound at run time. A null, DBNull or
                    ' non-string cell throws; the empty Catch swallows that and leaves the row's
                    ' visibility as it was.
                    If dgvRegistros.Item(dgv_Descripcion, nRenglon).Value.Contains(tbBuscar.Text.Trim) Then
                        dgvRegistros.Rows(nRenglon).Visible = True
                    Else
                        ' The current cell is cleared before hiding, because a DataGridView
                        ' refuses to hide the row that holds the current cell.
                        dgvRegistros.CurrentCell = Nothing
                        dgvRegistros.Rows(nRenglon).Visible = False
                    End If

                Catch ex As Exception

                End Try

            Next

            dgvRegistros.Visible = True

        Else
            ' Blank search: shows every row again, which undoes an earlier filter without querying
            ' the database.
            For nRenglon As Integer = 0 To dgvRegistros.Rows.Count - 1

                Try
                    dgvRegistros.Rows(nRenglon).Visible = True

                Catch ex As Exception
                End Try

            Next
        End If

    End Sub

    ''' <summary>
    ''' Reloads the page typed in tbPagina with the current search. It is used after every editor
    ''' dialog closes, so adds, edits and deletes show up on the same page.
    ''' </summary>
    Private Sub AccionPaginaEspecifica()

        Dim lPaginas As Integer = 0
        Dim lRegistrosTotales As Integer = 0

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        ' Non-numeric page text leaves lPaginas at 0, and that 0 is what ProcesarCatalogo
        ' receives.
        If IsNumeric(tbPagina.Text) Then lPaginas = Integer.Parse(tbPagina.Text.Trim)

        GroupBox1.Visible = True
        GroupBox1.Enabled = True

        Dim Campos As Object = Nothing
        Dim Condiciones As Object = Nothing
        Dim OrdenadoPor As Object = Nothing

        ' The query pieces are rebuilt on every load, so a change to the search text is applied to
        ' the next page change even if Enter was never pressed.
        ArmaCamposParaConsulta(Campos, Condiciones, OrdenadoPor)

        ' Receives the grid together with the page number and page size. Whatever values lPaginas
        ' and lRegistrosTotales hold after the call are what the next two lines show.
        oAccBDD.ProcesarCatalogo(pSRV, pBDD, pTabla, Campos, Condiciones, OrdenadoPor, dgvRegistros, lPaginas, lTamañoDePagina, lRegistrosTotales)

        ' tbPagina receives the page number and tbPaginas, shown after the word de, receives
        ' lRegistrosTotales. Every paging action reads that box back as the last page number.
        tbPagina.Text = lPaginas
        tbPaginas.Text = lRegistrosTotales

        Me.Cursor = Cursors.Default
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Always loads page 1, whatever tbPagina holds. Load and BuscarInformacion both rely on this
    ''' to start from the top.
    ''' </summary>
    Private Sub AccionTeclaInicio()

        Dim lPaginas As Integer = 1
        Dim lRegistrosTotales As Integer = 0

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        GroupBox1.Visible = True
        GroupBox1.Enabled = True

        Dim Campos As Object = Nothing
        Dim Condiciones As Object = Nothing
        Dim OrdenadoPor As Object = Nothing

        ArmaCamposParaConsulta(Campos, Condiciones, OrdenadoPor)

        oAccBDD.ProcesarCatalogo(pSRV, pBDD, pTabla, Campos, Condiciones, OrdenadoPor, dgvRegistros, lPaginas, lTamañoDePagina, lRegistrosTotales)

        tbPagina.Text = lPaginas
        tbPaginas.Text = lRegistrosTotales

        Me.Cursor = Cursors.Default
        Application.DoEvents()

    End Sub
    ''' <summary>
    ''' Loads the page whose number is shown in tbPaginas, the count the previous load left there.
    ''' </summary>
    Private Sub AccionTeclaFin()

        Dim lPaginas As Integer = 0
        Dim lRegistrosTotales As Integer = 0

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        If IsNumeric(tbPaginas.Text) Then Integer.TryParse(tbPaginas.Text, lPaginas)

        If IsNumeric(tbPaginas.Text) AndAlso lPaginas > Integer.Parse(tbPaginas.Text.Trim) Then lPaginas = Integer.Parse(tbPaginas.Text.Trim)

        GroupBox1.Visible = True
        GroupBox1.Enabled = True

        Dim Campos As Object = Nothing
        Dim Condiciones As Object = Nothing
        Dim OrdenadoPor As Object = Nothing

        ArmaCamposParaConsulta(Campos, Condiciones, OrdenadoPor)

        oAccBDD.ProcesarCatalogo(pSRV, pBDD, pTabla, Campos, Condiciones, OrdenadoPor, dgvRegistros, lPaginas, lTamañoDePagina, lRegistrosTotales)

        tbPagina.Text = lPaginas
        tbPaginas.Text = lRegistrosTotales

        Me.Cursor = Cursors.Default
        Application.DoEvents()

    End Sub
    ''' <summary>
    ''' Moves back one page, never below 1. For example, page 1 gives 0, which is raised to 1, so
    ''' page 1 is reloaded.
    ''' </summary>
    Private Sub AccionFlechaIzquierda()

        Dim lPaginas As Integer = 0
        Dim lRegistrosTotales As Integer = 0

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        If IsNumeric(tbPagina.Text) Then Integer.TryParse(tbPagina.Text, lPaginas)

        ' Blank or non-numeric page text counts as 0 here and also ends on page 1.
        lPaginas = lPaginas - 1


        If lPaginas < 1 Then lPaginas = 1

        GroupBox1.Visible = True
        GroupBox1.Enabled = True

        Dim Campos As Object = Nothing
        Dim Condiciones As Object = Nothing
        Dim OrdenadoPor As Object = Nothing

        ArmaCamposParaConsulta(Campos, Condiciones, OrdenadoPor)

        oAccBDD.ProcesarCatalogo(pSRV, pBDD, pTabla, Campos, Condiciones, OrdenadoPor, dgvRegistros, lPaginas, lTamañoDePagina, lRegistrosTotales)

        tbPagina.Text = lPaginas
        tbPaginas.Text = lRegistrosTotales

        Me.Cursor = Cursors.Default
        Application.DoEvents()

    End Sub
    ''' <summary>
    ''' Moves forward one page, never past the count in tbPaginas. For example, on page 4 of 4 the
    ''' next page would be 5, which is cut back to 4, so page 4 is reloaded.
    ''' </summary>
    Private Sub AccionFlechaDerecha()

        Dim lPaginas As Integer = 0
        Dim lRegistrosTotales As Integer = 0

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        If IsNumeric(tbPagina.Text) Then Integer.TryParse(tbPagina.Text, lPaginas)

        lPaginas = lPaginas + 1

        ' lRegistrosTotales first holds the page count read from tbPaginas, as the upper bound.
        ' The call below then receives that value, and the count it leaves replaces it.
        If IsNumeric(tbPaginas.Text) Then Integer.TryParse(tbPaginas.Text, lRegistrosTotales)

        ' When tbPaginas is blank or 0, the target page drops to 0.
        If lPaginas > lRegistrosTotales Then lPaginas = lRegistrosTotales

        GroupBox1.Visible = True
        GroupBox1.Enabled = True

        Dim Campos As Object = Nothing
        Dim Condiciones As Object = Nothing
        Dim OrdenadoPor As Object = Nothing

        ArmaCamposParaConsulta(Campos, Condiciones, OrdenadoPor)

        oAccBDD.ProcesarCatalogo(pSRV, pBDD, pTabla, Campos, Condiciones, OrdenadoPor, dgvRegistros, lPaginas, lTamañoDePagina, lRegistrosTotales)

        tbPagina.Text = lPaginas
        tbPaginas.Text = lRegistrosTotales

        Me.Cursor = Cursors.Default
        Application.DoEvents()

    End Sub
    Private Sub AccionTeclaIntro(ByVal Esconder As Boolean)

    End Sub
    ''' <summary>
    ''' Sends the user back to page 1 before searching, so results always start at the first page;
    ''' AccionTeclaInicio loads page 1 regardless of the text set here.
    ''' </summary>
    Private Sub BuscarInformacion()

        tbPagina.Text = "1"

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        AccionTeclaInicio()

        Me.Cursor = Cursors.Default
        Application.DoEvents()

    End Sub
    ''' <summary>
    ''' Opens the editor for pTabla in add mode as a modal dialog and reloads the current page when
    ''' it closes. Tables without a Case here, such as AVI002ALM or AVI014PLP, do nothing.
    ''' </summary>
    Private Sub ClickEnBotonNuevo()

        Dim ProcesoDeOperacion As Integer = 0

        ' Rows.Count >= 0 always holds, so unlike the other record actions this one works on an
        ' empty grid; only a negative gRenglon stops it.
        If dgvRegistros.Rows.Count >= 0 AndAlso gRenglon >= 0 Then

            Select Case pTabla
                Case "AVI007DEP"

                    Dim nuevo As New frmDepartamentos

                    nuevo.Text = "DEPARTAMENTOS"
                    nuevo.UcDepartamentos1.Servidor = pSRV
                    nuevo.UcDepartamentos1.BaseDeDatos = pBDD
                    nuevo.UcDepartamentos1.NombreDeUsuario = gUsuario
                    ' Registro 0 with ProcesoDeOperacion 2 is how every editor here is opened for
                    ' a new record. The other actions pass the row's key with 3 for modify, 7 for
                    ' view and 4 for delete.
                    nuevo.UcDepartamentos1.Registro = 0
                    nuevo.UcDepartamentos1.ProcesoDeOperacion = 2
                    ' InicializarControl runs after server, database, user, record and operation
                    ' are set, so the control starts with all of them in place.
                    nuevo.UcDepartamentos1.InicializarControl()
                    nuevo.StartPosition = FormStartPosition.CenterScreen
                    nuevo.WindowState = FormWindowState.Normal
                    ' The caller's Tag is handed to each editor, as it is in every action below.
                    nuevo.Tag = Me.Tag
                    ' ShowDialog blocks until the editor closes; only then does the page reload,
                    ' so the grid shows the stored result.
                    nuevo.ShowDialog(Me)
                    nuevo.Dispose()
                    AccionPaginaEspecifica()

                Case "AVI009PRE"

                    Dim nuevo As New frmPresentaciones

                    nuevo.Text = "PRESENTACIONES"
                    nuevo.UcPresentaciones1.Servidor = pSRV
                    nuevo.UcPresentaciones1.BaseDeDatos = pBDD
                    nuevo.UcPresentaciones1.NombreDeUsuario = gUsuario
                    nuevo.UcPresentaciones1.Registro = 0
                    nuevo.UcPresentaciones1.ProcesoDeOperacion = 2
                    nuevo.UcPresentaciones1.InicializarControl()
                    nuevo.StartPosition = FormStartPosition.CenterScreen
                    nuevo.WindowState = FormWindowState.Normal
                    nuevo.Tag = Me.Tag
                    nuevo.ShowDialog(Me)
                    nuevo.Dispose()
                    AccionPaginaEspecifica()

                Case "AVI010PRV"

                    Dim nuevo As New frmProveedores

                    nuevo.Text = "PROVEEDORES"
                    nuevo.UcProveedores1.Servidor = pSRV
                    nuevo.UcProveedores1.BaseDeDatos = pBDD
                    ' Suppliers are the only editor that also receives the shared DGyCP DataSet.
                    nuevo.UcProveedores1.DGyCP = pDGyCP
                    nuevo.UcProveedores1.NombreDeUsuario = gUsuario
                    ProcesoDeOperacion = 2
                    nuevo.UcProveedores1.ProcesoDeOperacion = ProcesoDeOperacion
                    nuevo.UcProveedores1.InicializarControl()
                    ' The supplier editor gets its record through Proveedor, set after
                    ' InicializarControl, whereas the other editors get Registro before it. The
                    ' same order is used for modify, view and delete.
                    nuevo.UcProveedores1.Proveedor = 0
                    nuevo.StartPosition = FormStartPosition.CenterScreen
                    nuevo.WindowState = FormWindowState.Normal
                    nuevo.Tag = Me.Tag
                    nuevo.ShowDialog(Me)
                    nuevo.Dispose()

                    AccionPaginaEspecifica()

                Case "AVI013MAR"

                    Dim nuevo As New frmMarcas

                    nuevo.Text = "MARCAS"
                    nuevo.UcMarcas1.Servidor = pSRV
                    nuevo.UcMarcas1.BaseDeDatos = pBDD
                    nuevo.UcMarcas1.NombreDeUsuario = gUsuario
                    nuevo.UcMarcas1.Registro = 0
                    nuevo.UcMarcas1.ProcesoDeOperacion = 2
                    nuevo.UcMarcas1.InicializarControl()
                    nuevo.StartPosition = FormStartPosition.CenterScreen
                    nuevo.WindowState = FormWindowState.Normal
                    nuevo.Tag = Me.Tag
                    nuevo.ShowDialog(Me)
                    nuevo.Dispose()
                    AccionPaginaEspecifica()

                Case "AVI018TDM"

                    ' The shrinkage-type editor keeps its own caption, because this branch does
                    ' not set Text.
                    Dim tTDM As New frmTiposDeMerma

                    tTDM.UcTipoDeMerma1.Servidor = pSRV
                    tTDM.UcTipoDeMerma1.BaseDeDatos = pBDD
                    tTDM.UcTipoDeMerma1.NombreDeUsuario = gUsuario
                    tTDM.UcTipoDeMerma1.Registro = 0
                    tTDM.UcTipoDeMerma1.ProcesoDeOperacion = 2
                    tTDM.UcTipoDeMerma1.InicializarControl()
                    tTDM.StartPosition = FormStartPosition.CenterScreen
                    tTDM.WindowState = FormWindowState.Normal
                    tTDM.Tag = Me.Tag
                    tTDM.ShowDialog(Me)
                    tTDM.Dispose()
                    AccionPaginaEspecifica()

                Case "AVI020MEM"

                    Dim nuevo As New frmMembretes

                    nuevo.Text = "MEMBRETES"
                    nuevo.UcMembretes1.Servidor = pSRV
                    nuevo.UcMembretes1.BaseDeDatos = pBDD
                    nuevo.UcMembretes1.NombreDeUsuario = gUsuario
                    nuevo.UcMembretes1.Registro = 0
                    nuevo.UcMembretes1.ProcesoDeOperacion = 2
                    nuevo.UcMembretes1.InicializarControl()
                    nuevo.StartPosition = FormStartPosition.CenterScreen
                    nuevo.WindowState = FormWindowState.Normal
                    nuevo.Tag = Me.Tag
                    nuevo.ShowDialog(Me)
                    nuevo.Dispose()
                    AccionPaginaEspecifica()

                Case "AVI021LEY"

                    Dim nuevo As New frmLeyendas

                    nuevo.Text = "LEYENDAS"
                    nuevo.UcLeyendas1.Servidor = pSRV
                    nuevo.UcLeyendas1.BaseDeDatos = pBDD
                    nuevo.UcLeyendas1.NombreDeUsuario = gUsuario
                    nuevo.UcLeyendas1.Registro = 0
                    nuevo.UcLeyendas1.ProcesoDeOperacion = 2
                    nuevo.UcLeyendas1.InicializarControl()
                    nuevo.StartPosition = FormStartPosition.CenterScreen
                    nuevo.WindowState = FormWindowState.Normal
                    nuevo.Tag = Me.Tag
                    nuevo.ShowDialog(Me)
                    nuevo.Dispose()
                    AccionPaginaEspecifica()
                Case "AVI039COL"

                    Dim nuevo As New frmColores

                    nuevo.Text = "COLORES"
                    nuevo.UcColores1.Servidor = pSRV
                    nuevo.UcColores1.BaseDeDatos = pBDD
                    nuevo.UcColores1.NombreDeUsuario = gUsuario
                    nuevo.UcColores1.Registro = 0
                    nuevo.UcColores1.ProcesoDeOperacion = 2
                    nuevo.UcColores1.InicializarControl()
                    nuevo.StartPosition = FormStartPosition.CenterScreen
                    nuevo.WindowState = FormWindowState.Normal
                    nuevo.Tag = Me.Tag
                    nuevo.ShowDialog(Me)
                    nuevo.Dispose()
                    AccionPaginaEspecifica()
                Case "AVI046TAL"

                    Dim nuevo As New frmTallas

                    nuevo.UcTallas1.Servidor = pSRV
                    nuevo.UcTallas1.BaseDeDatos = pBDD
                    nuevo.UcTallas1.NombreDeUsuario = gUsuario
                    nuevo.UcTallas1.Registro = 0
                    nuevo.UcTallas1.ProcesoDeOperacion = 2
                    nuevo.UcTallas1.InicializarControl()
                    nuevo.StartPosition = FormStartPosition.CenterScreen
                    nuevo.WindowState = FormWindowState.Normal
                    nuevo.Tag = Me.Tag
                    nuevo.ShowDialog(Me)
                    nuevo.Dispose()
                    AccionPaginaEspecifica()

            End Select

        End If

    End Sub
    ''' <summary>
    ''' Opens the editor for the row at gRenglon in modify mode and reloads the page afterwards. The
    ''' double-click handler also arrives here. An empty grid or a negative row, such as a header
    ''' double-click, does nothing.
    ''' </summary>
    Private Sub ClickEnBotonModificar()

        Dim lregistro As Integer = 0
        Dim ProcesoDeOperacion As Integer = 3

        If dgvRegistros.Rows.Count > 0 AndAlso gRenglon >= 0 Then
            Select Case pTabla
                Case "AVI007DEP"
                    ' The key is read from column 0, the first column of every field list in
                    ' ArmaCamposParaConsulta, and must convert to Integer.
                    lregistro = dgvRegistros.Item(0, gRenglon).Value

                    Dim modifica As New frmDepartamentos

                    modifica.Text = "DEPARTAMENTOS"
                    modifica.UcDepartamentos1.Servidor = pSRV
                    modifica.UcDepartamentos1.BaseDeDatos = pBDD
                    modifica.UcDepartamentos1.NombreDeUsuario = gUsuario
                    modifica.UcDepartamentos1.Registro = lregistro
                    modifica.UcDepartamentos1.ProcesoDeOperacion = 3
                    modifica.UcDepartamentos1.InicializarControl()
                    modifica.StartPosition = FormStartPosition.CenterParent
                    modifica.WindowState = FormWindowState.Normal
                    modifica.Tag = Me.Tag
                    modifica.ShowDialog(Me)
                    modifica.Dispose()

                    AccionPaginaEspecifica()

                Case "AVI009PRE"
                    lregistro = dgvRegistros.Item(0, gRenglon).Value

                    Dim modifica As New frmPresentaciones

                    modifica.Text = "PRESENTACIONES"
                    modifica.UcPresentaciones1.Servidor = pSRV
                    modifica.UcPresentaciones1.BaseDeDatos = pBDD
                    modifica.UcPresentaciones1.NombreDeUsuario = gUsuario
                    modifica.UcPresentaciones1.Registro = lregistro
                    modifica.UcPresentaciones1.ProcesoDeOperacion = 3
                    modifica.UcPresentaciones1.InicializarControl()
                    modifica.StartPosition = FormStartPosition.CenterParent
                    modifica.WindowState = FormWindowState.Normal
                    modifica.Tag = Me.Tag
                    modifica.ShowDialog(Me)
                    modifica.Dispose()

                    AccionPaginaEspecifica()
                Case "AVI010PRV"
                    lregistro = dgvRegistros.Item(0, gRenglon).Value

                    Dim modifica As New frmProveedores

                    modifica.Text = "PROVEEDORES"
                    modifica.UcProveedores1.Servidor = pSRV
                    modifica.UcProveedores1.BaseDeDatos = pBDD
                    modifica.UcProveedores1.DGyCP = pDGyCP
                    modifica.UcProveedores1.NombreDeUsuario = gUsuario
                    ProcesoDeOperacion = 3
                    modifica.UcProveedores1.ProcesoDeOperacion = ProcesoDeOperacion
                    modifica.UcProveedores1.InicializarControl()
                    modifica.UcProveedores1.Proveedor = lregistro
                    ' The supplier editor is centred on the screen, while the other editors are
                    ' centred on this form.
                    modifica.StartPosition = FormStartPosition.CenterScreen
                    modifica.WindowState = FormWindowState.Normal
                    modifica.Tag = Me.Tag
                    modifica.ShowDialog(Me)
                    modifica.Dispose()

                    AccionPaginaEspecifica()

                Case "AVI013MAR"

                    lregistro = dgvRegistros.Item(0, gRenglon).Value

                    Dim modifica As New frmMarcas

                    modifica.Text = "MARCAS"
                    modifica.UcMarcas1.Servidor = pSRV
                    modifica.UcMarcas1.BaseDeDatos = pBDD
                    modifica.UcMarcas1.NombreDeUsuario = gUsuario
                    modifica.UcMarcas1.Registro = lregistro
                    modifica.UcMarcas1.ProcesoDeOperacion = 3
                    modifica.UcMarcas1.InicializarControl()
                    modifica.StartPosition = FormStartPosition.CenterParent
                    modifica.WindowState = FormWindowState.Normal
                    modifica.Tag = Me.Tag
                    modifica.ShowDialog(Me)
                    modifica.Dispose()

                    AccionPaginaEspecifica()

                ' Price-list percentages can be opened only in modify mode; the new, view and
                ' delete actions have no branch for AVI014PLP.
                Case "AVI014PLP"
                    lregistro = dgvRegistros.Item(0, gRenglon).Value

                    ' List 0 is refused with a message box and no editor is opened, because the
                    ' message states it is the base price for all other lists.
                    If lregistro = 0 Then
                        MsgBox("La lista 0 no se puede modificar, ya que es el precio base para todas las demas.", MsgBoxStyle.Information, "LISTA 0 NO MODIFICABLE")
                        Exit Sub
                    End If

                    Dim nuevo As New frmPorcentajeLDPBase

                    nuevo.UcPorcentajeLDPBase1.Servidor = pSRV
                    nuevo.UcPorcentajeLDPBase1.BaseDeDatos = pBDD
                    nuevo.UcPorcentajeLDPBase1.NombreDeUsuario = gUsuario
                    nuevo.UcPorcentajeLDPBase1.Registro = lregistro
                    nuevo.UcPorcentajeLDPBase1.ProcesoDeOperacion = 3
                    nuevo.UcPorcentajeLDPBase1.InicializarControl()
                    nuevo.StartPosition = FormStartPosition.CenterParent
                    nuevo.WindowState = FormWindowState.Normal
                    nuevo.Tag = Me.Tag
                    nuevo.ShowDialog(Me)
                    nuevo.Dispose()

                    AccionPaginaEspecifica()

                Case "AVI018TDM"

                    ' Shrinkage types are kept as a String key instead of an Integer, in line with
                    ' the text comparison their search uses.
                    Dim lTipoDeMerma As String = Nothing
                    lTipoDeMerma = dgvRegistros.Item(0, gRenglon).Value

                    Dim tTDM As New frmTiposDeMerma

                    tTDM.UcTipoDeMerma1.Servidor = pSRV
                    tTDM.UcTipoDeMerma1.BaseDeDatos = pBDD
                    tTDM.UcTipoDeMerma1.NombreDeUsuario = gUsuario
                    tTDM.UcTipoDeMerma1.Registro = lTipoDeMerma
                    tTDM.UcTipoDeMerma1.ProcesoDeOperacion = 3
                    tTDM.UcTipoDeMerma1.InicializarControl()
                    tTDM.StartPosition = FormStartPosition.CenterParent
                    tTDM.WindowState = FormWindowState.Normal
                    tTDM.Tag = Me.Tag
                    tTDM.ShowDialog(Me)
                    tTDM.Dispose()
                    AccionPaginaEspecifica()

                Case "AVI020MEM"
                    lregistro = dgvRegistros.Item(0, gRenglon).Value

                    Dim modifica As New frmMembretes

                    modifica.Text = "MEMBRETES"
                    modifica.UcMembretes1.Servidor = pSRV
                    modifica.UcMembretes1.BaseDeDatos = pBDD
                    modifica.UcMembretes1.NombreDeUsuario = gUsuario
                    modifica.UcMembretes1.Registro = lregistro
                    modifica.UcMembretes1.ProcesoDeOperacion = 3
                    modifica.UcMembretes1.InicializarControl()
                    modifica.StartPosition = FormStartPosition.CenterParent
                    modifica.WindowState = FormWindowState.Normal
                    modifica.Tag = Me.Tag
                    modifica.ShowDialog(Me)
                    modifica.Dispose()

                    AccionPaginaEspecifica()

                Case "AVI021LEY"

                    lregistro = dgvRegistros.Item(0, gRenglon).Value

                    Dim modifica As New frmLeyendas

                    modifica.Text = "LEYENDAS"
                    modifica.UcLeyendas1.Servidor = pSRV
                    modifica.UcLeyendas1.BaseDeDatos = pBDD
                    modifica.UcLeyendas1.NombreDeUsuario = gUsuario
                    modifica.UcLeyendas1.Registro = lregistro
                    modifica.UcLeyendas1.ProcesoDeOperacion = 3
                    modifica.UcLeyendas1.InicializarControl()
                    modifica.StartPosition = FormStartPosition.CenterParent
                    modifica.WindowState = FormWindowState.Normal
                    modifica.Tag = Me.Tag
                    modifica.ShowDialog(Me)
                    modifica.Dispose()

                    AccionPaginaEspecifica()
                Case "AVI039COL"

                    lregistro = dgvRegistros.Item(0, gRenglon).Value

                    Dim modifica As New frmColores

                    modifica.Text = "COLORES"
                    modifica.UcColores1.Servidor = pSRV
                    modifica.UcColores1.BaseDeDatos = pBDD
                    modifica.UcColores1.NombreDeUsuario = gUsuario
                    modifica.UcColores1.Registro = lregistro
                    modifica.UcColores1.ProcesoDeOperacion = 3
                    modifica.UcColores1.InicializarControl()
                    modifica.StartPosition = FormStartPosition.CenterParent
                    modifica.WindowState = FormWindowState.Normal
                    modifica.Tag = Me.Tag
                    modifica.ShowDialog(Me)
                    modifica.Dispose()

                    AccionPaginaEspecifica()
                Case "AVI046TAL"

                    lregistro = dgvRegistros.Item(0, gRenglon).Value

                    Dim modifica As New frmTallas

                    modifica.Text = "TALLAS"
                    modifica.UcTallas1.Servidor = pSRV
                    modifica.UcTallas1.BaseDeDatos = pBDD
                    modifica.UcTallas1.NombreDeUsuario = gUsuario
                    modifica.UcTallas1.Registro = lregistro
                    modifica.UcTallas1.ProcesoDeOperacion = 3
                    modifica.UcTallas1.InicializarControl()
                    modifica.StartPosition = FormStartPosition.CenterParent
                    modifica.WindowState = FormWindowState.Normal
                    modifica.Tag = Me.Tag
                    modifica.ShowDialog(Me)
                    modifica.Dispose()

                    AccionPaginaEspecifica()

            End Select

        End If

    End Sub
    ''' <summary>
    ''' Opens the editor for the row at gRenglon with operation 7, the mode the view button uses,
    ''' then reloads the page. The guard matches modify, so an empty grid does nothing.
    ''' </summary>
    Private Sub ClickEnBotonConsultar()

        Dim lregistro As Integer = 0

        If dgvRegistros.Rows.Count > 0 AndAlso gRenglon >= 0 Then

            Select Case pTabla

                Case "AVI007DEP"
                    lregistro = dgvRegistros.Item(0, gRenglon).Value

                    Dim consulta As New frmDepartamentos

                    consulta.Text = "DEPARTAMENTOS"
                    consulta.UcDepartamentos1.Servidor = pSRV
                    consulta.UcDepartamentos1.BaseDeDatos = pBDD
                    consulta.UcDepartamentos1.NombreDeUsuario = gUsuario
                    consulta.UcDepartamentos1.Registro = lregistro
                    consulta.UcDepartamentos1.ProcesoDeOperacion = 7
                    consulta.UcDepartamentos1.InicializarControl()
                    consulta.WindowState = FormWindowState.Normal
                    consulta.StartPosition = FormStartPosition.CenterParent
                    consulta.Tag = Me.Tag
                    consulta.ShowDialog(Me)
                    consulta.Dispose()

                    AccionPaginaEspecifica()

                Case "AVI009PRE"
                    lregistro = dgvRegistros.Item(0, gRenglon).Value

                    Dim consulta As New frmPresentaciones

                    consulta.UcPresentaciones1.Servidor = pSRV
                    consulta.UcPresentaciones1.BaseDeDatos = pBDD
                    consulta.UcPresentaciones1.NombreDeUsuario = gUsuario
                    consulta.UcPresentaciones1.Registro = lregistro
                    consulta.UcPresentaciones1.ProcesoDeOperacion = 7
                    consulta.UcPresentaciones1.InicializarControl()
                    consulta.WindowState = FormWindowState.Normal
                    consulta.StartPosition = FormStartPosition.CenterParent
                    consulta.Tag = Me.Tag
                    consulta.ShowDialog(Me)
                    consulta.Dispose()

                    AccionPaginaEspecifica()

                Case "AVI010PRV"
                    lregistro = dgvRegistros.Item(0, gRenglon).Value

                    Dim consulta As New frmProveedores

                    consulta.Text = "PROVEEDORES"
                    consulta.UcProveedores1.Servidor = pSRV
                    consulta.UcProveedores1.BaseDeDatos = pBDD
                    consulta.UcProveedores1.DGyCP = pDGyCP
                    consulta.UcProveedores1.NombreDeUsuario = gUsuario
                    consulta.UcProveedores1.ProcesoDeOperacion = 7
                    consulta.UcProveedores1.InicializarControl()
                    ' As in the other supplier branches, the key goes into Proveedor after
                    ' InicializarControl.
                    consulta.UcProveedores1.Proveedor = lregistro
                    consulta.StartPosition = FormStartPosition.CenterScreen
                    consulta.WindowState = FormWindowState.Normal
                    consulta.Tag = Me.Tag
                    consulta.ShowDialog(Me)
                    consulta.Dispose()

                    AccionPaginaEspecifica()

                Case "AVI013MAR"

                    lregistro = dgvRegistros.Item(0, gRenglon).Value

                    Dim consulta As New frmMarcas

                    consulta.UcMarcas1.Servidor = pSRV
                    consulta.UcMarcas1.BaseDeDatos = pBDD
                    consulta.UcMarcas1.NombreDeUsuario = gUsuario
                    consulta.UcMarcas1.Registro = lregistro
                    consulta.UcMarcas1.ProcesoDeOperacion = 7
                    consulta.UcMarcas1.InicializarControl()
                    consulta.WindowState = FormWindowState.Normal
                    consulta.StartPosition = FormStartPosition.CenterParent
                    consulta.Tag = Me.Tag
                    consulta.ShowDialog(Me)
                    consulta.Dispose()

                    AccionPaginaEspecifica()

                Case "AVI018TDM"

                    Dim lTipoDeMerma As String = Nothing
                    lTipoDeMerma = dgvRegistros.Item(0, gRenglon).Value

                    Dim tTDM As New frmTiposDeMerma
                    tTDM.UcTipoDeMerma1.Servidor = pSRV
                    tTDM.UcTipoDeMerma1.BaseDeDatos = pBDD
                    tTDM.UcTipoDeMerma1.NombreDeUsuario = gUsuario
                    tTDM.UcTipoDeMerma1.Registro = lTipoDeMerma
                    tTDM.UcTipoDeMerma1.ProcesoDeOperacion = 7
                    tTDM.UcTipoDeMerma1.InicializarControl()
                    tTDM.StartPosition = FormStartPosition.CenterParent
                    tTDM.WindowState = FormWindowState.Normal
                    tTDM.Tag = Me.Tag
                    tTDM.ShowDialog(Me)
                    tTDM.Dispose()
                    AccionPaginaEspecifica()

                Case "AVI020MEM"
                    lregistro = dgvRegistros.Item(0, gRenglon).Value

                    Dim consulta As New frmMembretes

                    consulta.UcMembretes1.Servidor = pSRV
                    consulta.UcMembretes1.BaseDeDatos = pBDD
                    consulta.UcMembretes1.NombreDeUsuario = gUsuario
                    consulta.UcMembretes1.Registro = lregistro
                    consulta.UcMembretes1.ProcesoDeOperacion = 7
                    consulta.UcMembretes1.InicializarControl()
                    consulta.WindowState = FormWindowState.Normal
                    consulta.StartPosition = FormStartPosition.CenterParent
                    consulta.Tag = Me.Tag
                    consulta.ShowDialog(Me)
                    consulta.Dispose()

                    AccionPaginaEspecifica()

                Case "AVI021LEY"

                    lregistro = dgvRegistros.Item(0, gRenglon).Value

                    Dim consulta As New frmLeyendas

                    consulta.UcLeyendas1.Servidor = pSRV
                    consulta.UcLeyendas1.BaseDeDatos = pBDD
                    consulta.UcLeyendas1.NombreDeUsuario = gUsuario
                    consulta.UcLeyendas1.Registro = lregistro
                    consulta.UcLeyendas1.ProcesoDeOperacion = 7
                    consulta.UcLeyendas1.InicializarControl()
                    consulta.WindowState = FormWindowState.Normal
                    consulta.StartPosition = FormStartPosition.CenterParent
                    consulta.Tag = Me.Tag
                    consulta.ShowDialog(Me)
                    consulta.Dispose()

                    AccionPaginaEspecifica()

                Case "AVI039COL"

                    lregistro = dgvRegistros.Item(0, gRenglon).Value

                    Dim consulta As New frmColores

                    consulta.UcColores1.Servidor = pSRV
                    consulta.UcColores1.BaseDeDatos = pBDD
                    consulta.UcColores1.NombreDeUsuario = gUsuario
                    consulta.UcColores1.Registro = lregistro
                    consulta.UcColores1.ProcesoDeOperacion = 7
                    consulta.UcColores1.InicializarControl()
                    consulta.WindowState = FormWindowState.Normal
                    consulta.StartPosition = FormStartPosition.CenterParent
                    consulta.Tag = Me.Tag
                    consulta.ShowDialog(Me)
                    consulta.Dispose()

                    AccionPaginaEspecifica()
                Case "AVI046TAL"

                    lregistro = dgvRegistros.Item(0, gRenglon).Value

                    Dim consulta As New frmTallas

                    consulta.UcTallas1.Servidor = pSRV
                    consulta.UcTallas1.BaseDeDatos = pBDD
                    consulta.UcTallas1.NombreDeUsuario = gUsuario
                    consulta.UcTallas1.Registro = lregistro
                    consulta.UcTallas1.ProcesoDeOperacion = 7
                    consulta.UcTallas1.InicializarControl()
                    consulta.WindowState = FormWindowState.Normal
                    consulta.StartPosition = FormStartPosition.CenterParent
                    consulta.Tag = Me.Tag
                    consulta.ShowDialog(Me)
                    consulta.Dispose()

                    AccionPaginaEspecifica()
            End Select

        End If

    End Sub
    ''' <summary>
    ''' Opens the editor for the row at gRenglon with operation 4, the mode the delete button uses,
    ''' and reloads the current page once it closes, so a removed row leaves the grid.
    ''' </summary>
    Private Sub ClickEnBotonBorrar()

        Dim lregistro As Integer = 0

        ' An empty grid or a negative row index does nothing, and so does a table code with no
        ' Case below.
        If dgvRegistros.Rows.Count > 0 AndAlso gRenglon >= 0 Then
            Select Case pTabla
                Case "AVI007DEP"
                    lregistro = dgvRegistros.Item(0, gRenglon).Value

                    Dim borra As New frmDepartamentos

                    borra.Text = "DEPARTAMENTOS"
                    borra.UcDepartamentos1.Servidor = pSRV
                    borra.UcDepartamentos1.BaseDeDatos = pBDD
                    borra.UcDepartamentos1.NombreDeUsuario = gUsuario
                    borra.UcDepartamentos1.Registro = lregistro
                    borra.UcDepartamentos1.ProcesoDeOperacion = 4
                    borra.UcDepartamentos1.InicializarControl()
                    borra.WindowState = FormWindowState.Normal
                    borra.StartPosition = FormStartPosition.CenterParent
                    borra.Tag = Me.Tag
                    borra.ShowDialog(Me)
                    borra.Dispose()

                    AccionPaginaEspecifica()

                Case "AVI009PRE"
                    lregistro = dgvRegistros.Item(0, gRenglon).Value

                    Dim borra As New frmPresentaciones

                    borra.UcPresentaciones1.Servidor = pSRV
                    borra.UcPresentaciones1.BaseDeDatos = pBDD
                    borra.UcPresentaciones1.NombreDeUsuario = gUsuario
                    borra.UcPresentaciones1.Registro = lregistro
                    borra.UcPresentaciones1.ProcesoDeOperacion = 4
                    borra.UcPresentaciones1.InicializarControl()
                    borra.WindowState = FormWindowState.Normal
                    borra.StartPosition = FormStartPosition.CenterParent
                    borra.Tag = Me.Tag
                    borra.ShowDialog(Me)
                    borra.Dispose()

                    AccionPaginaEspecifica()

                Case "AVI010PRV"
                    lregistro = dgvRegistros.Item(0, gRenglon).Value

                    Dim borra As New frmProveedores

                    borra.Text = "PROVEEDORES"
                    borra.UcProveedores1.Servidor = pSRV
                    borra.UcProveedores1.BaseDeDatos = pBDD
                    borra.UcProveedores1.DGyCP = pDGyCP
                    borra.UcProveedores1.NombreDeUsuario = gUsuario
                    borra.UcProveedores1.ProcesoDeOperacion = 4
                    borra.UcProveedores1.InicializarControl()
                    borra.UcProveedores1.Proveedor = lregistro
                    borra.StartPosition = FormStartPosition.CenterScreen
                    borra.WindowState = FormWindowState.Normal
                    borra.Tag = Me.Tag
                    borra.ShowDialog(Me)
                    borra.Dispose()

                    AccionPaginaEspecifica()

                Case "AVI013MAR"

                    lregistro = dgvRegistros.Item(0, gRenglon).Value

                    Dim borra As New frmMarcas

                    borra.UcMarcas1.Servidor = pSRV
                    borra.UcMarcas1.BaseDeDatos = pBDD
                    borra.UcMarcas1.NombreDeUsuario = gUsuario
                    borra.UcMarcas1.Registro = lregistro
                    borra.UcMarcas1.ProcesoDeOperacion = 4
                    borra.UcMarcas1.InicializarControl()
                    borra.WindowState = FormWindowState.Normal
                    borra.StartPosition = FormStartPosition.CenterParent
                    borra.Tag = Me.Tag
                    borra.ShowDialog(Me)
                    borra.Dispose()

                    AccionPaginaEspecifica()

                Case "AVI018TDM"

                    Dim lTipoDeMerma As String = Nothing
                    ' As in modify and view, the shrinkage-type key is passed as text.
                    lTipoDeMerma = dgvRegistros.Item(0, gRenglon).Value

                    Dim borra As New frmTiposDeMerma

                    borra.UcTipoDeMerma1.Servidor = pSRV
                    borra.UcTipoDeMerma1.BaseDeDatos = pBDD
                    borra.UcTipoDeMerma1.NombreDeUsuario = gUsuario
                    borra.UcTipoDeMerma1.Registro = lTipoDeMerma
                    borra.UcTipoDeMerma1.ProcesoDeOperacion = 4
                    borra.UcTipoDeMerma1.InicializarControl()
                    borra.StartPosition = FormStartPosition.CenterParent
                    borra.WindowState = FormWindowState.Normal
                    borra.Tag = Me.Tag
                    borra.ShowDialog(Me)
                    borra.Dispose()
                    AccionPaginaEspecifica()

                Case "AVI020MEM"
                    lregistro = dgvRegistros.Item(0, gRenglon).Value

                    Dim borra As New frmMembretes

                    borra.UcMembretes1.Servidor = pSRV
                    borra.UcMembretes1.BaseDeDatos = pBDD
                    borra.UcMembretes1.NombreDeUsuario = gUsuario
                    borra.UcMembretes1.Registro = lregistro
                    borra.UcMembretes1.ProcesoDeOperacion = 4
                    borra.UcMembretes1.InicializarControl()
                    borra.WindowState = FormWindowState.Normal
                    borra.StartPosition = FormStartPosition.CenterParent
                    borra.Tag = Me.Tag
                    borra.ShowDialog(Me)
                    borra.Dispose()

                    AccionPaginaEspecifica()

                Case "AVI021LEY"

                    lregistro = dgvRegistros.Item(0, gRenglon).Value

                    Dim borra As New frmLeyendas

                    borra.UcLeyendas1.Servidor = pSRV
                    borra.UcLeyendas1.BaseDeDatos = pBDD
                    borra.UcLeyendas1.NombreDeUsuario = gUsuario
                    borra.UcLeyendas1.Registro = lregistro
                    borra.UcLeyendas1.ProcesoDeOperacion = 4
                    borra.UcLeyendas1.InicializarControl()
                    borra.WindowState = FormWindowState.Normal
                    borra.StartPosition = FormStartPosition.CenterParent
                    borra.Tag = Me.Tag
                    borra.ShowDialog(Me)
                    borra.Dispose()

                    AccionPaginaEspecifica()
                Case "AVI039COL"

                    lregistro = dgvRegistros.Item(0, gRenglon).Value

                    Dim borra As New frmColores

                    borra.UcColores1.Servidor = pSRV
                    borra.UcColores1.BaseDeDatos = pBDD
                    borra.UcColores1.NombreDeUsuario = gUsuario
                    borra.UcColores1.Registro = lregistro
                    borra.UcColores1.ProcesoDeOperacion = 4
                    borra.UcColores1.InicializarControl()
                    borra.WindowState = FormWindowState.Normal
                    borra.StartPosition = FormStartPosition.CenterParent
                    borra.Tag = Me.Tag
                    borra.ShowDialog(Me)
                    borra.Dispose()

                    AccionPaginaEspecifica()
                Case "AVI046TAL"

                    lregistro = dgvRegistros.Item(0, gRenglon).Value

                    Dim borra As New frmTallas

                    borra.UcTallas1.Servidor = pSRV
                    borra.UcTallas1.BaseDeDatos = pBDD
                    borra.UcTallas1.NombreDeUsuario = gUsuario
                    borra.UcTallas1.Registro = lregistro
                    borra.UcTallas1.ProcesoDeOperacion = 4
                    borra.UcTallas1.InicializarControl()
                    borra.WindowState = FormWindowState.Normal
                    borra.StartPosition = FormStartPosition.CenterParent
                    borra.Tag = Me.Tag
                    borra.ShowDialog(Me)
                    borra.Dispose()

                    ' The reload uses the number still in tbPagina, so the grid stays on the same
                    ' page after a delete.
                    AccionPaginaEspecifica()

            End Select

        End If

    End Sub


End Class
