Imports clsBuscar.clsBuscar
Imports velraTec
Imports aviProveedores
Imports clsAVI7N.clsAccesarBdD
Imports clsProcGenerales

''' <summary>
''' Lists product transfers in dgvRegistros one page at a time, using the filters on screen. Every
''' page load goes through ArmaCamposParaConsulta, then oAccBDD.ProcesarCatalogo, then the page
''' boxes tbPagina and tbPaginas. The grid row last entered, held in gRenglon, is what the Modifica,
''' Consultar, Borrar and Ingresar buttons act on. Each of those buttons opens a child form and
''' hands it the connection and warehouse values stored in the p fields.
''' </summary>
Public Class ucTransferencias
    ''' <summary>
    ''' Server and database names. Every catalogue query and every child form receives them, so SRV
    ''' and BDD must be set before Load runs its first query.
    ''' </summary>
    Dim pBDD As String = Nothing
    Dim pSRV As String = Nothing
    ''' <summary>
    ''' The same DataSet instance is passed to every child form this control opens.
    ''' </summary>
    Dim pDGyCP As New DataSet
    ''' <summary>
    ''' The view that every page query reads from.
    ''' </summary>
    Dim pTabla As String = "vw_AVI014COM"
    ''' <summary>
    ''' The current warehouse. ClickEnBotonModificar compares it with a row's Almacen column to
    ''' block edits from the receiving side.
    ''' </summary>
    Dim pAlmacen As Integer = 0
    Dim pAlmacenNombre As String = Nothing
    Dim pProcesoDeOperacion As Integer = 0
    Dim pUsuario As String = Nothing
    ''' <summary>
    ''' Position of the current cell. CellEnter, RowEnter and CellDoubleClick update it, and the
    ''' action buttons read it. A click on a header row leaves gRenglon at -1, which the Modifica,
    ''' Consultar and Borrar paths refuse.
    ''' </summary>
    Dim gColumna As Integer = 0
    Dim gRenglon As Integer = 0
    Dim lPagina As Integer = 1
    ''' <summary>
    ''' Number of rows requested from ProcesarCatalogo for each page.
    ''' </summary>
    Dim lTamañoDePagina As Integer = 50
    Dim oProcGenerales As New clsProcGenerales.clsProcGenerales
    Dim oAccBDD As New clsAVI7N.clsAccesarBdD
    '# de columnas
    Const dgv_Id As Integer = 0
    Const dgv_Descripcion As Integer = 1
    Const dgv_Seleccionar As Integer = 2
    Const dgv_Columnas As Integer = 3
    ''' <summary>
    ''' Grid column positions. They must stay in the same order as the designer's Columns.AddRange
    ''' list and the field list in ArmaCamposParaConsulta, because ProcesarCatalogo fills the grid
    ''' by position.
    ''' </summary>
    Const dgr_IdCompraE As Integer = 0
    Const dgr_TDD As Integer = 1
    Const dgr_TDDDescripcion As Integer = 2
    Const dgr_Almacen As Integer = 3
    Const dgr_AlmacenReceptor As Integer = 4
    Const dgr_Proveedor As Integer = 5
    Const dgr_AlmacenProveedor As Integer = 6
    Const dgr_Fecha As Integer = 7
    ''' <summary>
    ''' Holds the Remision field, shown under the header "Num. Traspaso".
    ''' </summary>
    Const dgr_Remision As Integer = 8
    Const dgr_FechaPedido As Integer = 9
    Const dgr_CostoFinal As Integer = 10
    Const dgr_CostoFinalMN As Integer = 11
    Const dgr_VentaEstimada As Integer = 12
    Const dgr_Moneda As Integer = 13
    Const dgr_TipoCambio As Integer = 14
    Const dgr_PiezasSurtidas As Integer = 15
    Const dgr_PiezasExistencia As Integer = 16
    Const dgr_PiezasApartado As Integer = 17
    Const dgr_Situacion As Integer = 18
    Const dgr_UsuarioIngreso As Integer = 19
    Const dgr_FechaIngreso As Integer = 20
    Const dgr_IdCompraEO As Integer = 21
    Const dgr_Usuario As Integer = 22
    Const dgr_FechaActualizacion As Integer = 23
    ''' <summary>
    ''' Column count passed to ProcesarCatalogo. It equals the 24 fields selected in
    ''' ArmaCamposParaConsulta.
    ''' </summary>
    Const dgr_Columnas As Integer = 24

    ''' <summary>
    ''' Write-only. Load queries straight away with this value, so the host must assign it before
    ''' the control is shown.
    ''' </summary>
    Public WriteOnly Property SRV() As String
        Set(value As String)
            pSRV = value
        End Set
    End Property

    Public WriteOnly Property BDD() As String
        Set(value As String)
            pBDD = value
        End Set
    End Property

    ''' <summary>
    ''' The only property the host can read back. It returns the same DataSet reference that child
    ''' forms receive.
    ''' </summary>
    Public Property DGyCP() As DataSet
        Get
            Return pDGyCP
        End Get
        Set(ByVal value As DataSet)
            pDGyCP = value
        End Set
    End Property

    Public WriteOnly Property Almacen() As Integer
        Set(value As Integer)
            pAlmacen = value
        End Set
    End Property

    ''' <summary>
    ''' Must not be left as Nothing if the grid's IdCompraE or IdCompraEO cells will be clicked,
    ''' because CellClick trims it.
    ''' </summary>
    Public WriteOnly Property AlmacenNombre() As String
        Set(value As String)
            pAlmacenNombre = value
        End Set
    End Property

    Public WriteOnly Property ProcesoDeOperacion() As Integer
        Set(value As Integer)
            pProcesoDeOperacion = value
        End Set
    End Property

    ''' <summary>
    ''' Must be set before Nuevo is pressed, because ClickEnBotonNuevo trims it.
    ''' </summary>
    Public WriteOnly Property Usuario() As String
        Set(value As String)
            pUsuario = value
        End Set
    End Property

    ''' <summary>
    ''' Only toggles whether the date pickers can be used. ArmaCamposParaConsulta decides on the
    ''' date filter by the check box itself, not by the panel.
    ''' </summary>
    Private Sub chbUsarFechas_CheckedChanged(sender As Object, e As EventArgs) Handles chbUsarFechas.CheckedChanged
        If chbUsarFechas.Checked() Then
            pnlFechas.Enabled = True
        Else
            pnlFechas.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Clicks on the three button columns each open a form for that row. Clicks on headers, where
    ''' an index is -1, are ignored.
    ''' </summary>
    Private Sub dgvRegistros_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRegistros.CellClick
        Dim RegistroOrigen As Integer = 0
        If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 Then
            If dgvRegistros.Columns(e.ColumnIndex).Name = "dgvIdCompraE" Then

                Dim Proveedor As Integer = 0
                Dim NombreProveedor As String = ""

                ' A blank or non-numeric provider cell becomes 0. The receiving form then gets no
                ' provider.
                If IsNumeric(dgvRegistros.Item(dgr_Proveedor, e.RowIndex).Value) Then
                    Proveedor = dgvRegistros.Item(dgr_Proveedor, e.RowIndex).Value
                Else
                    Proveedor = 0
                End If
                NombreProveedor = dgvRegistros.Item(dgr_AlmacenProveedor, e.RowIndex).Value
                ' RegistroOrigen stays 0 when the ID cell is not numeric, and the form still opens
                ' with 0.
                If IsNumeric(dgvRegistros.Item(dgr_IdCompraE, e.RowIndex).Value) Then
                    RegistroOrigen = dgvRegistros.Item(dgr_IdCompraE, e.RowIndex).Value
                End If

                ' Situación "C" is the gold "Por Ingresar" state. Clicking its ID starts the
                ' receiving process instead of opening the purchase form.
                If CStr(dgvRegistros.Item(dgr_Situacion, e.RowIndex).Value) = "C" Then
                    ClickEnBotonIngresarTransferencia(RegistroOrigen, Proveedor, NombreProveedor)

                Else
                    ' Any other state opens the purchase form in process 7, the same code that
                    ' Consultar passes to its own form.
                    Dim frmCompraActualizar As New frmCompra
                    frmCompraActualizar.UcCompra1.BaseDeDatos = pBDD
                    frmCompraActualizar.UcCompra1.Servidor = pSRV
                    frmCompraActualizar.UcCompra1.AlmacenCompra = pAlmacen
                    frmCompraActualizar.UcCompra1.AlmacenNombre = pAlmacenNombre.Trim
                    frmCompraActualizar.UcCompra1.DGyCP = pDGyCP
                    frmCompraActualizar.UcCompra1.ProcesoDeOperacion = 7
                    frmCompraActualizar.UcCompra1.IdCompraE() = RegistroOrigen
                    frmCompraActualizar.UcCompra1.NombreDeUsuario = pUsuario
                    frmCompraActualizar.UcCompra1.InicializarControl()
                    frmCompraActualizar.WindowState = FormWindowState.Maximized
                    frmCompraActualizar.ShowDialog()
                    frmCompraActualizar.Dispose()

                End If

            ElseIf dgvRegistros.Columns(e.ColumnIndex).Name = "dgvProveedor" Then
                ' The Proveedor column holds a numeric ID. Non-numeric values stay 0 and open
                ' nothing.
                Dim RegistroProveedor As Integer = 0
                If IsNumeric(dgvRegistros.Item(dgr_Proveedor, e.RowIndex).Value) Then
                    RegistroProveedor = dgvRegistros.Item(dgr_Proveedor, e.RowIndex).Value
                End If
                If RegistroProveedor > 0 Then

                    Dim frmWProveedor As New aviProveedores.frmProveedor
                    frmWProveedor.Text = "PROVEEDORES"
                    frmWProveedor.UcProveedores1.Servidor = pSRV
                    frmWProveedor.UcProveedores1.BaseDeDatos = pBDD
                    frmWProveedor.UcProveedores1.DGyCP = pDGyCP
                    frmWProveedor.UcProveedores1.NombreDeUsuario = pUsuario
                    frmWProveedor.UcProveedores1.ProcesoDeOperacion = 7
                    frmWProveedor.UcProveedores1.InicializarControl()
                    frmWProveedor.UcProveedores1.Proveedor = RegistroProveedor
                    frmWProveedor.StartPosition = FormStartPosition.CenterScreen
                    frmWProveedor.WindowState = FormWindowState.Normal
                    frmWProveedor.Tag = Me.Tag
                    frmWProveedor.ShowDialog(Me)
                    frmWProveedor.Dispose()
                End If
            ElseIf dgvRegistros.Columns(e.ColumnIndex).Name = "dgvIdCompraEO" Then

                ' Opens the purchase stored in IdCompraEO. This is a different ID from the row's
                ' own IdCompraE, and the row's status is not checked here.
                If IsNumeric(dgvRegistros.Item(dgr_IdCompraEO, e.RowIndex).Value) Then
                    RegistroOrigen = dgvRegistros.Item(dgr_IdCompraEO, e.RowIndex).Value
                End If


                Dim frmCompraActualizar As New frmCompra
                frmCompraActualizar.UcCompra1.BaseDeDatos = pBDD
                frmCompraActualizar.UcCompra1.Servidor = pSRV
                frmCompraActualizar.UcCompra1.AlmacenCompra = pAlmacen
                frmCompraActualizar.UcCompra1.AlmacenNombre = pAlmacenNombre.Trim
                frmCompraActualizar.UcCompra1.DGyCP = pDGyCP
                frmCompraActualizar.UcCompra1.ProcesoDeOperacion = 7
                frmCompraActualizar.UcCompra1.IdCompraE() = RegistroOrigen
                frmCompraActualizar.UcCompra1.NombreDeUsuario = pUsuario
                frmCompraActualizar.UcCompra1.InicializarControl()
                frmCompraActualizar.WindowState = FormWindowState.Maximized
                frmCompraActualizar.ShowDialog()
                frmCompraActualizar.Dispose()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Double-clicking a data cell opens the read-only view. On a column header the row index is
    ''' -1, so ClickEnBotonConsultar does nothing.
    ''' </summary>
    Private Sub dgvRegistros_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRegistros.CellDoubleClick
        gRenglon = e.RowIndex
        gColumna = e.ColumnIndex
        If e.ColumnIndex >= 0 Then
            ClickEnBotonConsultar()
        End If

    End Sub
    Private Sub dgvRegistros_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRegistros.CellEnter
        gColumna = e.ColumnIndex
        gRenglon = e.RowIndex
    End Sub
    ''' <summary>
    ''' Reloads page 1 with the current filters, then saves those filters so that Load can restore
    ''' them next time.
    ''' </summary>
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        Dim tdr As String = "T"
        Dim usarFechas As Boolean = Nothing
        Dim fechaDesde = Nothing
        Dim fechaHasta = Nothing

        BuscarInformacion()

        If rbtnTodo.Checked Then
            tdr = "T"
        ElseIf rbtnEnviados.Checked Then
            tdr = "E"
        ElseIf rbtnRecibidos.Checked Then
            tdr = "R"
        End If

        ' The CheckState enum is converted to Boolean. Unchecked (0) gives False, and Checked or
        ' Indeterminate gives True.
        usarFechas = chbUsarFechas.CheckState
        If usarFechas Then
            fechaDesde = dtpFechaDesde.Value
            fechaHasta = dtpFechaHasta.Value
        Else
            ' When dates are off, empty strings are saved. Load reads the dates back only when UF
            ' is true, so these are never parsed.
            fechaDesde = ""
            fechaHasta = ""
        End If

        ' Stored with the Visual Basic registry helpers under the application "AVI7", section
        ' "TRANS", matching the keys read in Load.
        Call SaveSetting("AVI7", "TRANS", "TDR", tdr)
        Call SaveSetting("AVI7", "TRANS", "UF", usarFechas)
        Call SaveSetting("AVI7", "TRANS", "FD", fechaDesde)
        Call SaveSetting("AVI7", "TRANS", "FH", fechaHasta)
    End Sub
    Private Sub btnInicio_Click(sender As Object, e As EventArgs) Handles btnInicio.Click
        AccionTeclaInicio()
    End Sub
    Private Sub btnAtras_Click(sender As Object, e As EventArgs) Handles btnAtras.Click
        AccionFlechaIzquierda()
    End Sub
    Private Sub btnAdelante_Click(sender As Object, e As EventArgs) Handles btnAdelante.Click
        AccionFlechaDerecha()
    End Sub
    Private Sub btnFinal_Click(sender As Object, e As EventArgs) Handles btnFinal.Click
        AccionTeclaFin()
    End Sub
    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        ClickEnBotonNuevo()
    End Sub
    Private Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click
        ClickEnBotonModificar()
    End Sub
    Private Sub btnConsultar_Click(sender As Object, e As EventArgs) Handles btnConsultar.Click
        ClickEnBotonConsultar()
    End Sub
    Private Sub btnBorrar_Click(sender As Object, e As EventArgs) Handles btnBorrar.Click
        ClickEnBotonBorrar()
    End Sub
    Private Sub btnIngresarTransferencia_Click(sender As Object, e As EventArgs) Handles btnIngresarTransferencia.Click
        Dim RegistroOrigen As Integer = 0
        Dim Proveedor As Integer = 0
        Dim NombreProveedor As String = ""

        ' Works on the row held in gRenglon rather than a clicked cell. A value of -1 or a stale
        ' index opens nothing.
        If gRenglon < 0 OrElse gRenglon >= dgvRegistros.Rows.Count Then
            Exit Sub
        End If
        If IsNumeric(dgvRegistros.Item(dgr_Proveedor, gRenglon).Value) Then
            Proveedor = dgvRegistros.Item(dgr_Proveedor, gRenglon).Value
        Else
            Proveedor = 0
        End If
        NombreProveedor = dgvRegistros.Item(dgr_AlmacenProveedor, gRenglon).Value

        If IsNumeric(dgvRegistros.Item(dgr_IdCompraE, gRenglon).Value) Then
            RegistroOrigen = dgvRegistros.Item(dgr_IdCompraE, gRenglon).Value
        End If
        Dim Situacion As String
        Situacion = dgvRegistros.Item(dgr_Situacion, gRenglon).Value
        ' Unlike the IdCompraE cell click, this path opens the receiving form whatever the row's
        ' Situación is.
        ClickEnBotonIngresarTransferencia(RegistroOrigen, Proveedor, NombreProveedor)
    End Sub
    ''' <summary>
    ''' The grid is EditProgrammatically, so this applies only to edits started from code. Any text
    ''' editor shown is forced to upper case.
    ''' </summary>
    Private Sub dgvRegistros_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgvRegistros.EditingControlShowing
        If (TypeOf e.Control Is TextBox) Then
            Dim TB As TextBox = e.Control
            TB.CharacterCasing = CharacterCasing.Upper
        End If
    End Sub
    Private Sub tbBuscar_GotFocus(sender As Object, e As EventArgs) Handles tbBuscar.GotFocus
        tbBuscar.BackColor = Color.Yellow
    End Sub
    ''' <summary>
    ''' Navigation keys reach the paging actions here. Home or NumPad7 goes to the first page, End
    ''' or NumPad1 to the last, PageUp, Left, NumPad4 or NumPad9 back one page, and PageDown, Right,
    ''' NumPad3 or NumPad6 forward one page.
    ''' </summary>
    Private Sub ucTransferencias_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.End, Keys.NumPad1
                AccionTeclaFin()
            Case Keys.Home, Keys.NumPad7
                AccionTeclaInicio()
            Case Keys.PageUp, Keys.Left, Keys.NumPad4, Keys.NumPad9
                AccionFlechaIzquierda()
            Case Keys.PageDown, Keys.Right, Keys.NumPad3, Keys.NumPad6
                AccionFlechaDerecha()
            Case Keys.Enter  'INTRO
                AccionTeclaIntro(True)
            Case Keys.Up, Keys.NumPad2, Keys.NumPad5, Keys.NumPad8

        End Select

    End Sub
    ''' <summary>
    ''' Enter in the search box runs a full database query for page 1. Typing alone only filters the
    ''' rows already loaded, through tbBuscar_TextChanged.
    ''' </summary>
    Private Sub tbBuscar_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles tbBuscar.KeyPress
        If e.KeyChar = Chr(13) Then
            BuscarInformacion()
        End If
    End Sub
    Private Sub tbPagina_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles tbPagina.KeyPress
        If e.KeyChar = Chr(13) Then
            '>>PROCESAR CUANDO SE PRIMA ENTER
            Dim intpagina As Integer = 0
            Dim intpaginas As Integer = 0
            ' Clamps the typed page. With 3 pages, typing 5 changes the box to 3, and 0 or blank
            ' changes it to 1.
            If IsNumeric(tbPagina.Text) Then
                intpagina = tbPagina.Text
            End If
            If IsNumeric(tbPaginas.Text) Then
                intpaginas = tbPaginas.Text
            End If
            If intpagina > 0 Then
                If intpagina > intpaginas Then
                    tbPagina.Text = intpaginas
                End If
            Else
                tbPagina.Text = 1
            End If
            Me.Cursor = Cursors.WaitCursor
            System.Windows.Forms.Application.DoEvents()
            ' The reload asks for the page now in tbPagina.
            AccionPaginaEspecifica()
            Me.Cursor = Cursors.Default
            System.Windows.Forms.Application.DoEvents()
        Else
            '>>VALIDAR QUE SOLO SE ADMITAN NUMEROS
            Dim KeyAscii As Short = CShort(Asc(UCase(e.KeyChar)))
            ' Every other key goes through SoloNumeros. A result of 0 marks the key as handled, so
            ' it never reaches the box.
            KeyAscii = oProcGenerales.SoloNumeros(KeyAscii, False)
            If KeyAscii = 0 Then
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Restores the filters saved by btnBuscar_Click, then loads the first page. The defaults are
    ''' "T" and no dates when nothing has been saved yet.
    ''' </summary>
    Private Sub ucTransferencias_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim tdr As String = "T"
        Dim usarFechas As Boolean = False
        Dim fechaDesde = Nothing
        Dim fechaHasta = Nothing

        tdr = GetSetting("AVI7", "TRANS", "TDR", "T")
        ' GetSetting returns strings, so "True" or "False" is converted to Boolean here, and the
        ' dates are converted when assigned to the pickers.
        usarFechas = GetSetting("AVI7", "TRANS", "UF", False)
        fechaDesde = GetSetting("AVI7", "TRANS", "FD", Nothing)
        fechaHasta = GetSetting("AVI7", "TRANS", "FH", Nothing)

        ' Any failure here, including a date that can't be converted or a query error, is shown
        ' in a message. The remaining steps, including the button states, are then skipped.
        Try
            ' A saved value other than T, E or R leaves every radio button unchecked.
            ' ArmaCamposParaConsulta then adds no document-type condition.
            Select Case tdr
                Case "T"
                    rbtnTodo.Checked = True
                Case "E"
                    rbtnEnviados.Checked = True
                Case "R"
                    rbtnRecibidos.Checked = True
            End Select

            chbUsarFechas.Checked = usarFechas
            If usarFechas Then
                dtpFechaDesde.Value = fechaDesde
                dtpFechaHasta.Value = fechaHasta
            End If

            ' AccionTeclaInicio ignores this box and always loads page 1. Setting it keeps the box
            ' consistent before the query starts.
            tbPagina.Text = "1"

            Call AccionTeclaInicio()

            ' Modifica and Borrar start disabled until RowEnter sees a row that is not in state
            ' "I".
            btnNuevo.Enabled = True
            btnModificar.Enabled = False
            btnBorrar.Enabled = False
        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly + vbCritical, "ERROR")
        End Try

    End Sub
    Private Sub tbBuscar_LostFocus(sender As Object, e As EventArgs) Handles tbBuscar.LostFocus
        tbBuscar.BackColor = Control.DefaultBackColor
    End Sub
    Private Sub dgvRegistros_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles dgvRegistros.PreviewKeyDown
        Dim f As Integer = 0
        Select Case e.KeyCode
            Case Keys.NumPad1, Keys.NumPad4
            Case Keys.NumPad5, Keys.NumPad6, Keys.NumPad7
            Case Keys.Left, Keys.Right, Keys.Enter, Keys.PageUp, Keys.PageDown, Keys.End, Keys.Home
            Case Else
                If e.IsInputKey Then
                    f = 1
                Else
                    f = 1
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Tracks the current row and sets the buttons by Situación. Rows in state "I", the green
    ''' "Ingresados", cannot be modified or deleted. Every other state enables all three buttons.
    ''' </summary>
    Private Sub dgvRegistros_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRegistros.RowEnter
        gColumna = e.ColumnIndex
        gRenglon = e.RowIndex
        If dgvRegistros.Item(dgr_Situacion, e.RowIndex).Value = "I" Then
            btnNuevo.Enabled = True
            btnModificar.Enabled = False
            btnBorrar.Enabled = False
        Else
            btnNuevo.Enabled = True
            btnModificar.Enabled = True
            btnBorrar.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' A hidden trigger. Any code that sets this Friend text box to "A" reloads the current page,
    ''' then clears it. Clearing raises TextChanged again, but the empty text does not match, so the
    ''' reload does not repeat.
    ''' </summary>
    Private Sub tbActualizar_TextChanged(sender As Object, e As EventArgs) Handles tbActualizar.TextChanged
        If tbActualizar.Text.Trim = "A" Then
            AccionPaginaEspecifica()
            tbActualizar.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Runs on every keystroke and works only on rows already loaded. No database query is made
    ''' here.
    ''' </summary>
    Private Sub tbBuscar_TextChanged(sender As Object, e As EventArgs) Handles tbBuscar.TextChanged
        FiltrarGrid()
    End Sub
    ''' <summary>
    ''' Builds the three SQL pieces that ProcesarCatalogo uses. Fields, conditions and order are
    ''' returned through the ByRef parameters.
    ''' </summary>
    Private Sub ArmaCamposParaConsulta(ByRef Campos As String, ByRef Condiciones As String, ByRef OrdenadoPor As String)
        ' The field order here matches the dgr_ constants one to one, and the aliases are only
        ' display names. Adding or moving a field means updating the constants, dgr_Columnas and
        ' the designer columns together.
        Campos = "[IdCompraE],[TipoDeDocumento],TRIM([TipoDeDocumentoDescripcion]) as TDDDescripcion,[AlmacenCompra] as Almacen,TRIM([AlmacenNombreCompra]) as [Almacen Receptor],[Proveedor],TRIM([ProveedorNombre]) as [Almacen Proveedor],[Fecha],[Remision],[FechaPedido],[CostoFinal],[CostoFinalMN],[ValorTotalVentaL0],[Moneda],[TipoCambio],[PiezasTSurtidas],[PiezasTExistencia],[PiezasTApartado],[Situacion],[UsuarioIngreso],[FechaIngreso],[IdCompraEO],[Usuario],[FechaDeActualizacion]"
        ' The conditions always start with a true-for-real-rows test, so every later filter can
        ' simply append "And ...".
        Condiciones = "IdCompraE > 0 "

        If rbtnTodo.Checked Then
            Condiciones &= "And "
            Condiciones &= "(TipoDeDocumento = 'TR' or TipoDeDocumento = 'TA') "
        ElseIf rbtnEnviados.Checked Then
            Condiciones &= "And "
            Condiciones &= "TipoDeDocumento = 'TR' "
        ElseIf rbtnRecibidos.Checked Then
            Condiciones &= "And "
            Condiciones &= "TipoDeDocumento = 'TA' "
        End If

        If chbUsarFechas.Checked Then
            Condiciones &= "And "
            ' Both pickers are written as dd-MM-yyyy text literals, and the range is inclusive at
            ' both ends.
            Condiciones &= "(Fecha >= '" & Format(dtpFechaDesde.Value, "dd-MM-yyyy") & "' And Fecha <= '" & Format(dtpFechaHasta.Value, "dd-MM-yyyy") & "') "
        End If

        ' A numeric search becomes an exact ID match. For example, "123" with Enviados checked
        ' gives "IdCompraE > 0 And TipoDeDocumento = 'TR' And IdCompraE = 123 ".
        If IsNumeric(tbBuscar.Text.Trim) Then
            Condiciones &= "And "
            Condiciones &= "IdCompraE = " & tbBuscar.Text.Trim & " "
        Else
            If tbBuscar.Text.Trim.Length > 0 Then
                Condiciones &= "And "
                ' Any other text becomes a contains match on the provider name, with single quotes
                ' doubled. For example, NORTE gives "[ProveedorNombre] like '%NORTE%' ".
                Condiciones &= "[ProveedorNombre] like '%" & tbBuscar.Text.Trim.Replace("'", "''") & "%' "
            End If
        End If

        ' Pages are cut in IdCompraE order. Sorting a grid column afterwards only reorders the
        ' page already loaded.
        OrdenadoPor = "[IdCompraE]"
    End Sub
    ''' <summary>
    ''' Hides the loaded rows whose provider name or IdCompraE does not contain the search text. Cells
    ''' that cannot be read as text throw inside the Try and keep their current visibility. Empty text
    ''' shows every row again.
    ''' </summary>
    Private Sub FiltrarGrid()
        If tbBuscar.Text.Trim > "" Then
            ' The grid is hidden while rows change visibility and shown again after the loop.
            dgvRegistros.Visible = False
            For i = 0 To dgvRegistros.Rows.Count - 1
                Try
                    ' The search box is upper case, so this match is against upper-case search
                    ' text and is case-sensitive.
                    If CStr(dgvRegistros.Item(dgr_AlmacenProveedor, i).Value).Contains(tbBuscar.Text.Trim) OrElse CStr(dgvRegistros.Item(dgr_IdCompraE, i).Value).Contains(tbBuscar.Text.Trim) Then
                        dgvRegistros.Rows(i).Visible = True
                    Else
                        ' The current cell is cleared first because DataGridView refuses to hide
                        ' the row that holds the current cell.
                        dgvRegistros.CurrentCell = Nothing
                        dgvRegistros.Rows(i).Visible = False
                    End If
                Catch ex As Exception
                End Try
            Next i
            dgvRegistros.Visible = True
        Else
            For i = 0 To dgvRegistros.Rows.Count - 1
                Try
                    dgvRegistros.Rows(i).Visible = True
                Catch ex As Exception
                End Try
            Next i
        End If
    End Sub
    ''' <summary>
    ''' Reloads whatever page number tbPagina shows, which keeps the grid on the same page after a
    ''' child form closes. Like AccionTeclaInicio, it recolours the rows.
    ''' </summary>
    Private Sub AccionPaginaEspecifica()
        Me.Cursor = Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()

        Dim intPagina As Integer = 0
        Dim intUltimaPag As Integer = 0
        Dim wCampos = Nothing
        Dim wCondiciones = Nothing
        Dim wOrdenadoPor = Nothing

        ' A blank or non-numeric page box leaves intPagina at 0 when it is passed to
        ' ProcesarCatalogo.
        If IsNumeric(tbPagina.Text) Then
            intPagina = tbPagina.Text.Trim
        End If
        GroupBox1.Visible = True
        GroupBox1.Enabled = True
        Call ArmaCamposParaConsulta(wCampos, wCondiciones, wOrdenadoPor)
        ' The grid is filled by ProcesarCatalogo. intUltimaPag starts at 0, and the page boxes are
        ' rewritten from both variables after the call.
        Call oAccBDD.ProcesarCatalogo(pSRV, pBDD, pTabla, wCampos, wCondiciones, wOrdenadoPor, dgvRegistros, dgr_Columnas, intPagina, lTamañoDePagina, intUltimaPag)
        ColoreaRenglones()


        tbPagina.Text = intPagina
        tbPaginas.Text = intUltimaPag
        Me.Cursor = Cursors.Default
        System.Windows.Forms.Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Loads page 1 with the current filters. Like the other page loaders, it colours rows by
    ''' status.
    ''' </summary>
    Private Sub AccionTeclaInicio()
        Me.Cursor = Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()
        Dim intPagina As Integer = 1
        Dim intUltimaPag As Integer = 0
        Dim wCampos = Nothing
        Dim wCondiciones = Nothing
        Dim wOrdenadoPor = Nothing
        Call ArmaCamposParaConsulta(wCampos, wCondiciones, wOrdenadoPor)
        'CONSULTAR EN BASE DE DATOS FILTRANDO O BUSCANDO TEXTO EN CAMPOS
        Call oAccBDD.ProcesarCatalogo(pSRV, pBDD, pTabla, wCampos, wCondiciones, wOrdenadoPor, dgvRegistros, dgr_Columnas, intPagina, lTamañoDePagina, intUltimaPag)
        ' Colouring must run after the grid is filled, because it reads each loaded row's
        ' Situación.
        ColoreaRenglones()

        tbPagina.Text = intPagina
        tbPaginas.Text = intUltimaPag
        Me.Cursor = Cursors.Default
        System.Windows.Forms.Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Requests the page number shown as the total in tbPaginas. If tbPaginas reads 3, page 3 is
    ''' requested.
    ''' </summary>
    Private Sub AccionTeclaFin()
        'ej: Si tenemos 22 registros con 10 registros por defecto apareceran 3 paginas pero si se presiona {End} debe de aparecer en pantalla la ultima página con {3} registros
        Me.Cursor = Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()
        'ir hasta la última pagina
        Dim intPagina As Integer = 0
        Dim intUltimaPag As Integer = 0
        Dim wCampos = Nothing
        Dim wCondiciones = Nothing
        Dim wOrdenadoPor = Nothing
        If IsNumeric(tbPaginas.Text) Then
            Integer.TryParse(tbPaginas.Text, intPagina)
        End If
        ' intPagina was just read from tbPaginas, so the two values are equal and this clamp does
        ' not change the page.
        If intPagina > Int32.Parse(tbPaginas.Text.Trim) Then
            intPagina = Int32.Parse(tbPaginas.Text.Trim)
        End If
        Call ArmaCamposParaConsulta(wCampos, wCondiciones, wOrdenadoPor)
        'CONSULTAR EN BASE DE DATOS FILTRANDO O BUSCANDO TEXTO EN CAMPOS
        Call oAccBDD.ProcesarCatalogo(pSRV, pBDD, pTabla, wCampos, wCondiciones, wOrdenadoPor, dgvRegistros, dgr_Columnas, intPagina, lTamañoDePagina, intUltimaPag)
        ColoreaRenglones()

        tbPagina.Text = intPagina
        tbPaginas.Text = intUltimaPag
        Me.Cursor = Cursors.Default
        System.Windows.Forms.Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Goes back one page and never below 1. From page 1 the result is 0, which is clamped to 1.
    ''' </summary>
    Private Sub AccionFlechaIzquierda()

        Me.Cursor = Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()

        Dim intPagina As Integer = 0
        Dim intUltimaPag As Integer = 0
        Dim wCampos = Nothing
        Dim wCondiciones = Nothing
        Dim wOrdenadoPor = Nothing

        If IsNumeric(tbPagina.Text) Then
            Integer.TryParse(tbPagina.Text, intPagina)
        End If
        intPagina = intPagina - 1
        If intPagina < 1 Then
            intPagina = 1
        End If
        Call ArmaCamposParaConsulta(wCampos, wCondiciones, wOrdenadoPor)
        'CONSULTAR EN BASE DE DATOS FILTRANDO O BUSCANDO TEXTO EN CAMPOS
        Call oAccBDD.ProcesarCatalogo(pSRV, pBDD, pTabla, wCampos, wCondiciones, wOrdenadoPor, dgvRegistros, dgr_Columnas, intPagina, lTamañoDePagina, intUltimaPag)
        ColoreaRenglones()

        tbPagina.Text = intPagina
        tbPaginas.Text = intUltimaPag
        Me.Cursor = Cursors.Default
        System.Windows.Forms.Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Goes forward one page, capped at the total in tbPaginas. From 2 of 3 it goes to 3, and at 3
    ''' of 3 it stays on 3.
    ''' </summary>
    Private Sub AccionFlechaDerecha()
        Me.Cursor = Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()
        Dim intPagina As Integer = 0
        Dim intUltimaPag As Integer = 0
        Dim wCampos = Nothing
        Dim wCondiciones = Nothing
        Dim wOrdenadoPor = Nothing

        If IsNumeric(tbPagina.Text) Then
            Integer.TryParse(tbPagina.Text, intPagina)
        End If
        intPagina = intPagina + 1
        If IsNumeric(tbPaginas.Text) Then
            Integer.TryParse(tbPaginas.Text, intUltimaPag)
        End If
        ' If tbPaginas is blank, intUltimaPag stays 0 and the requested page becomes 0.
        If intPagina > intUltimaPag Then
            intPagina = intUltimaPag
        End If
        Call ArmaCamposParaConsulta(wCampos, wCondiciones, wOrdenadoPor)
        'CONSULTAR EN BASE DE DATOS FILTRANDO O BUSCANDO TEXTO EN CAMPOS
        Call oAccBDD.ProcesarCatalogo(pSRV, pBDD, pTabla, wCampos, wCondiciones, wOrdenadoPor, dgvRegistros, dgr_Columnas, intPagina, lTamañoDePagina, intUltimaPag)
        ColoreaRenglones()

        tbPagina.Text = intPagina
        tbPaginas.Text = intUltimaPag
        Me.Cursor = Cursors.Default
        System.Windows.Forms.Application.DoEvents()
    End Sub
    Private Sub AccionTeclaIntro(Esconder As Boolean)

    End Sub
    ''' <summary>
    ''' Paints each row to match the status legend: gold for "C" ("Por Ingresar") and light green
    ''' for "I" ("Ingresados"). Other states keep the default and alternating colours.
    ''' </summary>
    Private Sub ColoreaRenglones()
        For Each row As DataGridViewRow In dgvRegistros.Rows
            If row.Cells(dgr_Situacion).Value = "C" Then
                row.DefaultCellStyle.BackColor = System.Drawing.Color.Gold
            Else
                If row.Cells(dgr_Situacion).Value = "I" Then
                    row.DefaultCellStyle.BackColor = System.Drawing.Color.LightGreen
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Resets to page 1 and reloads through AccionTeclaInicio. Both the Buscar button and Enter in
    ''' the search box use it.
    ''' </summary>
    Private Sub BuscarInformacion()
        tbPagina.Text = "1"
        Me.Cursor = Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()
        AccionTeclaInicio()
        Me.Cursor = Cursors.Default
        System.Windows.Forms.Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Opens the new-transfer form without a modal wait, with Registro 0 and process 2. Because it
    ''' is not modal, the grid is not refreshed when that form closes.
    ''' </summary>
    Private Sub ClickEnBotonNuevo()
        Dim Registro As Integer = 0
        If dgvRegistros.Rows.Count >= 0 Then
            If gRenglon >= 0 Then
                Dim frmWTransferencia As New aviTransferenciaDeProducto.frmTransferencia
                frmWTransferencia.UcTransferencia1.Servidor = pSRV
                frmWTransferencia.UcTransferencia1.BaseDeDatos = pBDD
                frmWTransferencia.UcTransferencia1.DGyCP = pDGyCP
                frmWTransferencia.UcTransferencia1.Almacen = pAlmacen
                frmWTransferencia.UcTransferencia1.AlmacenNombre = pAlmacenNombre
                frmWTransferencia.UcTransferencia1.Registro = Registro
                frmWTransferencia.UcTransferencia1.ProcesoDeOperacion = 2
                frmWTransferencia.UcTransferencia1.Usuario = pUsuario.Trim
                frmWTransferencia.UcTransferencia1.InicializarControl()
                frmWTransferencia.WindowState = FormWindowState.Maximized
                frmWTransferencia.Show()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens the transfer form for the current row with process 3, then reloads the same page when
    ''' the dialog closes.
    ''' </summary>
    Private Sub ClickEnBotonModificar()
        Dim Registro As Integer = 0
        If dgvRegistros.Rows.Count > 0 Then
            If gRenglon >= 0 Then
                ' The row's Almacen is the receiving warehouse. When it equals this warehouse the
                ' edit is refused, so only the sending warehouse can change a transfer.
                If CInt(dgvRegistros.Item(dgr_Almacen, gRenglon).Value) = pAlmacen Then
                    MsgBox("El almacen receptor no puede modificar la informacion de una transferencia de producto." & vbCrLf & vbCrLf & "Solicite a su almacen proveedor realice las modificaciones necesarias.", vbOKOnly + vbCritical, "MODIFICACION NO PERMITIDA")
                Else
                    Registro = dgvRegistros.Item(dgr_IdCompraE, gRenglon).Value
                    Dim frmWTransferenciaMBC As New aviTransferenciaDeProducto.frmTransferenciaMBC

                    frmWTransferenciaMBC.UcTransferenciaMBC1.Servidor = pSRV
                    frmWTransferenciaMBC.UcTransferenciaMBC1.BaseDeDatos = pBDD
                    frmWTransferenciaMBC.UcTransferenciaMBC1.DGyCP = pDGyCP
                    frmWTransferenciaMBC.UcTransferenciaMBC1.Almacen = pAlmacen
                    frmWTransferenciaMBC.UcTransferenciaMBC1.AlmacenNombre = pAlmacenNombre
                    frmWTransferenciaMBC.UcTransferenciaMBC1.Registro = Registro
                    frmWTransferenciaMBC.UcTransferenciaMBC1.ProcesoDeOperacion = 3
                    frmWTransferenciaMBC.UcTransferenciaMBC1.Usuario = pUsuario
                    frmWTransferenciaMBC.UcTransferenciaMBC1.InicializarControl()
                    frmWTransferenciaMBC.StartPosition = FormStartPosition.CenterParent
                    frmWTransferenciaMBC.WindowState = FormWindowState.Normal
                    'Tema Oscuro
                    frmWTransferenciaMBC.Tag = Me.Tag
                    'Fin tema oscuro
                    frmWTransferenciaMBC.ShowDialog(Me)
                    frmWTransferenciaMBC.Dispose()

                    '>>REFRESCA EL GRID SIN MOVER EL FOCO
                    AccionPaginaEspecifica()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same dialog as Modifica but with process 7. The receiving-warehouse check does not apply
    ''' here, so any row can be viewed.
    ''' </summary>
    Private Sub ClickEnBotonConsultar()
        Dim Registro As Integer = 0
        If dgvRegistros.Rows.Count > 0 Then
            If gRenglon >= 0 Then
                Registro = dgvRegistros.Item(dgr_IdCompraE, gRenglon).Value
                Dim frmWTransferenciaMBC As New aviTransferenciaDeProducto.frmTransferenciaMBC
                frmWTransferenciaMBC.UcTransferenciaMBC1.Servidor = pSRV
                frmWTransferenciaMBC.UcTransferenciaMBC1.BaseDeDatos = pBDD
                frmWTransferenciaMBC.UcTransferenciaMBC1.DGyCP = pDGyCP
                frmWTransferenciaMBC.UcTransferenciaMBC1.Almacen = pAlmacen
                frmWTransferenciaMBC.UcTransferenciaMBC1.AlmacenNombre = pAlmacenNombre
                frmWTransferenciaMBC.UcTransferenciaMBC1.Registro = Registro
                frmWTransferenciaMBC.UcTransferenciaMBC1.ProcesoDeOperacion = 7
                frmWTransferenciaMBC.UcTransferenciaMBC1.Usuario = pUsuario
                frmWTransferenciaMBC.UcTransferenciaMBC1.InicializarControl()

                frmWTransferenciaMBC.StartPosition = FormStartPosition.CenterParent
                frmWTransferenciaMBC.WindowState = FormWindowState.Normal
                'Tema Oscuro
                frmWTransferenciaMBC.Tag = Me.Tag
                'Fin tema oscuro
                frmWTransferenciaMBC.ShowDialog(Me)
                frmWTransferenciaMBC.Dispose()

                '>>REFRESCA EL GRID SIN MOVER EL FOCO
                AccionPaginaEspecifica()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same dialog again with process 4, and without the receiving-warehouse check. The page is
    ''' reloaded afterwards, so any change to the row is shown.
    ''' </summary>
    Private Sub ClickEnBotonBorrar()
        Dim Registro As Integer = 0
        If dgvRegistros.Rows.Count > 0 Then
            If gRenglon >= 0 Then
                Registro = dgvRegistros.Item(dgr_IdCompraE, gRenglon).Value
                Dim frmWTransferenciaMBC As New aviTransferenciaDeProducto.frmTransferenciaMBC
                frmWTransferenciaMBC.UcTransferenciaMBC1.Servidor = pSRV
                frmWTransferenciaMBC.UcTransferenciaMBC1.BaseDeDatos = pBDD
                frmWTransferenciaMBC.UcTransferenciaMBC1.DGyCP = pDGyCP
                frmWTransferenciaMBC.UcTransferenciaMBC1.Almacen = pAlmacen
                frmWTransferenciaMBC.UcTransferenciaMBC1.AlmacenNombre = pAlmacenNombre
                frmWTransferenciaMBC.UcTransferenciaMBC1.Registro = Registro
                frmWTransferenciaMBC.UcTransferenciaMBC1.ProcesoDeOperacion = 4
                frmWTransferenciaMBC.UcTransferenciaMBC1.Usuario = pUsuario

                frmWTransferenciaMBC.UcTransferenciaMBC1.InicializarControl()
                frmWTransferenciaMBC.StartPosition = FormStartPosition.CenterParent
                frmWTransferenciaMBC.WindowState = FormWindowState.Normal
                'Tema Oscuro
                frmWTransferenciaMBC.Tag = Me.Tag
                'Fin tema oscuro
                frmWTransferenciaMBC.ShowDialog(Me)
                frmWTransferenciaMBC.Dispose()

                '>>REFRESCA EL GRID SIN MOVER EL FOCO
                AccionPaginaEspecifica()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens the receiving form modally with process 6 for the given transfer ID. The grid is not
    ''' reloaded afterwards, so the row's Situación and colour stay as they were until the next page
    ''' load.
    ''' </summary>
    Private Sub ClickEnBotonIngresarTransferencia(IdCompraE As Integer, PRV As Integer, NPRV As String)
        Dim frmIngresoTransferencia As New frmIngresarTransferencia
        frmIngresoTransferencia.UcIngresarCompra1.BaseDeDatos = pBDD
        frmIngresoTransferencia.UcIngresarCompra1.Servidor = pSRV
        frmIngresoTransferencia.UcIngresarCompra1.AlmacenCompra = pAlmacen
        frmIngresoTransferencia.UcIngresarCompra1.AlmacenNombre = pAlmacenNombre
        frmIngresoTransferencia.UcIngresarCompra1.DGyCP = pDGyCP
        frmIngresoTransferencia.UcIngresarCompra1.ProcesoDeOperacion = 6
        frmIngresoTransferencia.UcIngresarCompra1.IdCompraE() = IdCompraE
        frmIngresoTransferencia.UcIngresarCompra1.NombreDeUsuario = pUsuario
        ' A provider ID of 0 or less clears the name as well, so the form never receives a name
        ' without an ID.
        If PRV > 0 Then
            frmIngresoTransferencia.UcIngresarCompra1.Proveedor = PRV
            frmIngresoTransferencia.UcIngresarCompra1.NombreProveedor = NPRV
        Else
            frmIngresoTransferencia.UcIngresarCompra1.Proveedor = 0
            frmIngresoTransferencia.UcIngresarCompra1.NombreProveedor = ""
        End If
        frmIngresoTransferencia.UcIngresarCompra1.InicializarControl()
        frmIngresoTransferencia.WindowState = FormWindowState.Maximized
        frmIngresoTransferencia.ShowDialog(Me)
        frmIngresoTransferencia.Dispose()
        frmIngresoTransferencia = Nothing
    End Sub

End Class
