''' <summary>
''' Paged grid over the table or view named by Tabla, with a search box, first/previous/next/last
''' page controls, and actions that open frmProducto or frmListasDePrecios for the selected row. The
''' host must set SRV, BDD, Tabla and the button flags before the control loads, because Load copies
''' the connection values, fetches page 1 and applies the button states only once. Every server
''' fetch replaces dsProductos, and each action reads its values from the grid row whose index is
''' held in gRenglon.
''' </summary>
Public Class ucProductos

    ''' <summary>
    ''' Connection values set through the write-only SRV and BDD properties. Every paging call and
    ''' every child form receives them, and Load also copies them into gServidor and gBaseDeDatos.
    ''' </summary>
    Dim pBDD As String = Nothing
    Dim pSRV As String = Nothing

    ''' <summary>
    ''' Passed unchanged to frmProducto and to the price-list capture control. The DGyCP property is
    ''' the only way in or out.
    ''' </summary>
    Dim pDGyCP As DataSet = New DataSet
    ''' <summary>
    ''' Warehouse number passed to frmProducto as AlmacenCompra. ClickEnBotonModificarPrecios also
    ''' uses it to look up a product's purchase key.
    ''' </summary>
    Dim pAlmacenCompra As Integer = 0 '# de almacen que captura la compra
    Dim pTipoCambio As Decimal = Nothing   '$ Tipo de Cambio
    Dim pMoneda As String = Nothing
    ''' <summary>
    ''' Chooses the branch in ArmaCamposParaConsulta and is passed to PaginarProductos as the source
    ''' name. Only "AVI015PLP" and "vw_ComprasCompleto" get conditions built; any other value leaves
    ''' them Nothing.
    ''' </summary>
    Dim pTabla As String = Nothing

    Dim pUtilizarMargenDeUtilidad As Boolean = False
    Dim pPermitirSeleccionarAlmacen As Boolean = False
    ''' <summary>
    ''' Raw three-character flag string. The MostrarBotones setter decodes it into pBotonNuevo,
    ''' pBotonModifica and pBotonBorra.
    ''' </summary>
    Dim pMostrarBotones As String = Nothing
    ''' <summary>
    ''' Sets both Enabled and Visible of btnCopiar and btnMultiplicar when the control loads.
    ''' </summary>
    Dim pMostrarBotonCYM As Boolean = False

    '--- octubre 23 de 2015
    Dim pServicioPaginaWeb As Boolean = False
    Dim pFechaDeInicioWeb As Date = Nothing
    Dim pPuertoTiendaWeb As String = Nothing
    ''' <summary>
    ''' Read at Load together with pServicioPaginaWeb. btnImagenesWeb is enabled only when the
    ''' service is on and this flag is False.
    ''' </summary>
    Dim pServicioWebSuspendido As Boolean = False
    Dim pMotivoSuspencionWeb As String = Nothing
    Dim pFechaSuspencionWeb As Date = Nothing
    Dim pCarpetaImagenesWeb As String = Nothing
    Dim pCarpetaInstructivosPDFWeb As String = Nothing
    Dim pCarpetaInformacionTecnicaPDFWeb As String = Nothing
    '-----
    Dim pCarpetaDeVideoWeb As String = Nothing      'Enero 21 de 2022
    Dim pPuertoFTPWeb As String = Nothing           'Febrero 1ro de 2022
    Dim pUsuarioFTPWeb As String = Nothing
    Dim pPasswordFTPWeb As String = Nothing
    Const pRutaDeImagenesWebLocales As String = "imagenes"

    ''' <summary>
    ''' Passed to frmProducto as NombreDeUsuario. The view and edit paths trim it first; the
    ''' new-record path passes it as is.
    ''' </summary>
    Dim pNombreDeUsuario As String = ""  'Se utiliza para controlar a los usuarios
    Dim pCodigoDeError As String = ""
    Dim pMensajeDeError As String = ""
    Dim pGrabarDatos As Boolean = False

    'Para record de ENTRADAS y SALIDAS
    Const EnEspera As Integer = 0               'No hace nada
    ''' <summary>
    ''' Operation codes written to the child forms' ProcesoDeOperacion. ClickEnBotonNuevo sends
    ''' AgregandoRegistro, and the edit and price-list paths send ModificandoRegistro.
    ''' ClickEnBotonConsultar passes the literal 8 instead.
    ''' </summary>
    Const BuscandoRegistro As Integer = 1       'Se ha presionado buscar y se muestra la lista de compras
    Const AgregandoRegistro As Integer = 2      'Se ha presionado agregar o modificar
    Const ModificandoRegistro As Integer = 3    'Se esta capturando la nueva lista de precios
    Const BorrandoRegistro As Integer = 4

    Dim T_Colores() As Object
    Dim T_Tallas() As Object
    Dim M_LlaveColores As Object
    Dim M_LlaveTallas As Object
    Dim gNumeroDeProductoAnterior As String = ""

    ''' <summary>
    ''' Set only by the MostrarBotones setter. Load copies pBotonNuevo to btnNuevo.Enabled and
    ''' pBotonModifica to btnModificar.Enabled, so changing the flags after Load has no visible
    ''' effect.
    ''' </summary>
    Dim pBotonNuevo As Boolean = False
    Dim pBotonModifica As Boolean = False
    Dim pBotonBorra As Boolean = False

    ''' <summary>
    ''' Holds only the page fetched last, and each paging method replaces it. FiltrarGrid filters
    ''' its "Articulos" table, so the local search never sees rows on other pages.
    ''' </summary>
    Dim dsProductos As DataSet = New DataSet
    ''' <summary>
    ''' Current grid cell, kept up to date by CellEnter, RowEnter and CellDoubleClick. Every action
    ''' method reads the selected row through gRenglon, and a value of -1 (the header row) makes
    ''' them do nothing.
    ''' </summary>
    Dim gColumna As Integer = 0
    Dim gRenglon As Integer = 0
    Dim lPagina As Integer = 1
    ''' <summary>
    ''' Rows per page requested from both PaginarProductos and PaginarProductoComprado.
    ''' </summary>
    Dim lTamañoDePagina As Integer = 50

    ''' <summary>
    ''' Column positions in the bound grid, so the query behind Tabla must return its columns in
    ''' this order; dgv_Columnas is the count, 13. A user reordering columns only changes their
    ''' display order, so these indexes still reach the same data. The literal 9 used in the edit
    ''' and price paths is the dgv_Moneda position.
    ''' </summary>
    Const dgv_Producto As Integer = 0
    Const dgv_Descripcion As Integer = 1
    Const dgv_CodigoAlterno As Integer = 2
    Const dgv_Marca As Integer = 3
    Const dgv_DescripcionMarca As Integer = 4
    Const dgv_Departamento As Integer = 5
    Const dgv_DescripcionDepartamento As Integer = 6
    Const dgv_Familia As Integer = 7
    Const dgv_DescripcionFamilia As Integer = 8
    Const dgv_Moneda As Integer = 9
    Const dgv_MonedaDescripcion As Integer = 10
    Const dgv_TipoCambio As Integer = 11
    Const dgv_KitArmado As Integer = 12
    Const dgv_Columnas As Integer = 13

    Dim oProcGenerales As New clsProcGenerales.clsProcGenerales
    Dim oAccBDD As New clsAVI7N.clsAccesarBdD

    ''' <summary>
    ''' Write-only, and must be set before Load, which copies it into gServidor.
    ''' </summary>
    Public WriteOnly Property SRV As String
        Set(value As String)
            pSRV = value
        End Set
    End Property

    ''' <summary>
    ''' Write-only, and must be set before Load, which copies it into gBaseDeDatos.
    ''' </summary>
    Public WriteOnly Property BDD As String
        Set(value As String)
            pBDD = value
        End Set
    End Property

    ''' <summary>
    ''' Read/write pass-through of the DataSet handed to child forms. Nothing here reads its
    ''' contents.
    ''' </summary>
    Public Property DGyCP As DataSet
        Get
            Return pDGyCP
        End Get
        Set(value As DataSet)
            pDGyCP = value
        End Set
    End Property

    Public WriteOnly Property Almacen As Integer
        Set(value As Integer)
            pAlmacenCompra = value
        End Set
    End Property

    Public WriteOnly Property TipoCambio As Decimal
        Set(value As Decimal)
            pTipoCambio = value
        End Set
    End Property

    Public WriteOnly Property Moneda As String
        Set(value As String)
            pMoneda = value
        End Set
    End Property

    ''' <summary>
    ''' Must be "AVI015PLP" or "vw_ComprasCompleto" for a search condition to be built. Set it
    ''' before Load.
    ''' </summary>
    Public WriteOnly Property Tabla As String
        Set(value As String)
            pTabla = value
        End Set
    End Property

    Public WriteOnly Property UtilizarMargenDeUtilidad As Boolean
        Set(value As Boolean)
            pUtilizarMargenDeUtilidad = value
        End Set
    End Property

    Public WriteOnly Property PermitirSeleccionarAlmacen As Boolean
        Set(value As Boolean)
            pPermitirSeleccionarAlmacen = value
        End Set
    End Property

    ''' <summary>
    ''' Decodes the first three characters with CBool, one per button. For example, "110" gives
    ''' Nuevo True, Modifica True and Borra False. Each character must convert, such as "1" or "0",
    ''' and a blank string turns all three off.
    ''' </summary>
    Public WriteOnly Property MostrarBotones As String
        Set(value As String)
            pMostrarBotones = value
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

    ''' <summary>
    ''' The string goes through CBool, so it accepts "True" or "False", or numeric text such as "1"
    ''' and "0".
    ''' </summary>
    Public WriteOnly Property MostrarBotonCYM As String
        Set(value As String)
            pMostrarBotonCYM = CBool(value)
        End Set
    End Property

    Public WriteOnly Property ServicioPaginaWeb As Boolean
        Set(value As Boolean)
            pServicioPaginaWeb = value
        End Set
    End Property

    Public WriteOnly Property FechaDeInicioWeb As Date
        Set(value As Date)
            pFechaDeInicioWeb = value
        End Set
    End Property

    Public WriteOnly Property PuertoTiendaWeb As String
        Set(value As String)
            pPuertoTiendaWeb = value
        End Set
    End Property

    Public WriteOnly Property ServicioWebSuspendido As Boolean
        Set(value As Boolean)
            pServicioWebSuspendido = value
        End Set
    End Property

    Public WriteOnly Property MotivoSuspencionWeb As String
        Set(value As String)
            pMotivoSuspencionWeb = value
        End Set
    End Property

    Public WriteOnly Property FechaSuspencionWeb As Date
        Set(value As Date)
            pFechaSuspencionWeb = value
        End Set
    End Property

    Public WriteOnly Property CarpetaImagenesWeb As String
        Set(value As String)
            pCarpetaImagenesWeb = value
        End Set
    End Property

    Public WriteOnly Property CarpetaInstructivosPDFWeb As String
        Set(value As String)
            pCarpetaInstructivosPDFWeb = value
        End Set
    End Property

    Public WriteOnly Property CarpetaInformacionTecnicaPDFWeb As String
        Set(value As String)
            pCarpetaInformacionTecnicaPDFWeb = value
        End Set
    End Property

    Public WriteOnly Property CarpetaDeVideoWeb As String
        Set(value As String)
            pCarpetaDeVideoWeb = value
        End Set
    End Property

    Public WriteOnly Property PuertoFTPWeb As String
        Set(value As String)
            pPuertoFTPWeb = value
        End Set
    End Property

    Public WriteOnly Property UsuarioFTPWeb As String
        Set(value As String)
            pUsuarioFTPWeb = value
        End Set
    End Property

    Public WriteOnly Property PasswordFTPWeb As String
        Set(value As String)
            pPasswordFTPWeb = value
        End Set
    End Property

    Public WriteOnly Property NombreDeUsuario As String
        Set(value As String)
            pNombreDeUsuario = value
        End Set
    End Property

    Public WriteOnly Property GrabarDatos As Boolean
        Set(value As Boolean)
            pGrabarDatos = value
        End Set
    End Property

    Public ReadOnly Property CodigoDeError As String
        Get
            Return pCodigoDeError
        End Get
    End Property

    Public ReadOnly Property MensajeDeError As String
        Get
            Return pMensajeDeError
        End Get
    End Property

    ''' <summary>
    ''' A double-click goes straight to the edit path without disabling btnModificar.
    ''' Double-clicking a column header gives RowIndex -1, which the guard in ClickEnBotonModificar
    ''' rejects.
    ''' </summary>
    Private Sub dgvRegistros_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRegistros.CellDoubleClick
        gRenglon = e.RowIndex
        gColumna = e.ColumnIndex
        If btnModificar.Enabled = True Then
            ClickEnBotonModificar()
        End If
    End Sub

    ''' <summary>
    ''' Tracks the cell as the user moves, so the buttons act on the focused row rather than on a
    ''' stored selection.
    ''' </summary>
    Private Sub dgvRegistros_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRegistros.CellEnter
        gColumna = e.ColumnIndex
        gRenglon = e.RowIndex
    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        BuscarInformacion()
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

    ''' <summary>
    ''' The wait cursor is set and DoEvents pumps pending messages so the cursor repaints before the
    ''' blocking work. DoEvents also lets other queued events run at that point.
    ''' </summary>
    Private Sub btnConsultar_Click(sender As Object, e As EventArgs) Handles btnConsultar.Click
        Dim lModificarHabilitado As Boolean = btnModificar.Enabled
        btnModificar.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        ClickEnBotonConsultar()
        btnModificar.Enabled = lModificarHabilitado
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    Private Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click
        btnModificar.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        ClickEnBotonModificar()
        btnModificar.Enabled = True
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The button is not re-enabled here. ClickEnBotonModificarPrecios does that at its end, on
    ''' every path.
    ''' </summary>
    Private Sub btnModificarPrecios_Click(sender As Object, e As EventArgs) Handles btnModificarPrecios.Click
        btnModificarPrecios.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        ClickEnBotonModificarPrecios()
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    Private Sub btnCopiar_Click(sender As Object, e As EventArgs) Handles btnCopiar.Click
        btnCopiar.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        ClickEnBotonCopiar()
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    Private Sub btnMultiplicar_Click(sender As Object, e As EventArgs) Handles btnMultiplicar.Click
        btnMultiplicar.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        ClickEnBotonMultiplicar()
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    Private Sub btnSeries_Click(sender As Object, e As EventArgs) Handles btnSeries.Click
        btnSeries.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        ClickEnBotonSeries()
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    Private Sub btnKits_Click(sender As Object, e As EventArgs) Handles btnKits.Click
        btnKits.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        ClickEnBotonKits()
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub


    Private Sub btnImagenesWeb_Click(sender As Object, e As EventArgs) Handles btnImagenesWeb.Click
        btnImagenesWeb.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        ClickEnBotonImagenesWeb()
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub


    ''' <summary>
    ''' The grid's EditMode is EditProgrammatically, so this runs only when code starts an edit. The
    ''' editing TextBox then turns typed and pasted text to upper case.
    ''' </summary>
    Private Sub dgvRegistros_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgvRegistros.EditingControlShowing
        'convierte a mayusculas sin importar como se alla copiado la informacion 
        If TypeOf e.Control Is TextBox Then
            Dim tb As TextBox = DirectCast(e.Control, TextBox)
            tb.CharacterCasing = CharacterCasing.Upper
        End If
    End Sub


    ''' <summary>
    ''' Yellow marks the focused search box. tbBuscar_LostFocus restores the default colour.
    ''' </summary>
    Private Sub tbBuscar_GotFocus(sender As Object, e As EventArgs) Handles tbBuscar.GotFocus
        tbBuscar.BackColor = Color.Yellow
    End Sub


    ''' <summary>
    ''' Keyboard paging. End and Home jump to the last and first page. PageUp, Left, NumPad4 and
    ''' NumPad9 go one page back; PageDown, Right, NumPad3 and NumPad6 go one page forward. Up and the
    ''' remaining numpad keys are listed with no action.
    ''' </summary>
    Private Sub frmCatalogos_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.End, Keys.NumPad1
                AccionTeclaFin()

            Case Keys.Home, Keys.NumPad7
                AccionTeclaInicio()

            Case Keys.PageUp, Keys.Left, Keys.NumPad4, Keys.NumPad9
                AccionFlechaIzquierda()

            Case Keys.PageDown, Keys.Right, Keys.NumPad3, Keys.NumPad6
                AccionFlechaDerecha()

            Case Keys.Enter
                AccionTeclaIntro(True)

            Case Keys.Up, Keys.NumPad2, Keys.NumPad5, Keys.NumPad8
                'no hace nada
        End Select
    End Sub


    ''' <summary>
    ''' Enter runs a server search from page 1 using the typed text. Every keystroke already filters
    ''' the loaded page locally through tbBuscar_TextChanged.
    ''' </summary>
    Private Sub tbBuscar_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbBuscar.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            BuscarInformacion()
        End If
    End Sub

    ''' <summary>
    ''' On Enter the typed page is clamped before reloading: with 7 pages, 12 becomes "7", while 0,
    ''' blank or non-numeric text becomes "1". Other keys pass through SoloNumeros, and a zero
    ''' result marks the key as rejected.
    ''' </summary>
    Private Sub tbPagina_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbPagina.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            Dim pPaginaNueva As Integer = 0
            Dim pTotalDePaginas As Integer = 0
            'Revisar que la pagina no sobrepase el total de las mismas
            If IsNumeric(tbPagina.Text) = True Then
                pPaginaNueva = CInt(tbPagina.Text)
            End If
            If IsNumeric(tbPaginas.Text) = True Then
                pTotalDePaginas = CInt(tbPaginas.Text)
            End If
            If pPaginaNueva > 0 Then
                If pPaginaNueva > pTotalDePaginas Then
                    tbPagina.Text = CType(pTotalDePaginas, String)
                End If
            Else
                tbPagina.Text = CType(1, String)
            End If
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            AccionPaginaEspecifica()
            Me.Cursor = Cursors.Default
            Application.DoEvents()
            '----
        Else
            Dim lKeyAscii As Short = Asc(UCase(e.KeyChar))
            lKeyAscii = oProcGenerales.SoloNumeros(lKeyAscii, False)
            If lKeyAscii = 0 Then
                ' Setting Handled keeps the rejected character out of the box. The designer's
                ' MaxLength limits the entry to 7 characters.
                e.Handled = True
            End If
        End If
    End Sub


    ''' <summary>
    ''' Runs once when the control loads, so all configuring properties must already be set. The
    ''' page-1 fetch happens after the button states are applied. Any exception is shown to the
    ''' user and its message is kept in MensajeDeError.
    ''' </summary>
    Private Sub frmCatalogoProductos_Load(sender As Object, e As EventArgs) Handles Me.Load

        Try
            gServidor = pSRV
            gBaseDeDatos = pBDD
            tbPagina.Text = "1"
            btnNuevo.Enabled = pBotonNuevo
            btnModificar.Enabled = pBotonModifica
            btnCopiar.Enabled = pMostrarBotonCYM
            btnCopiar.Visible = pMostrarBotonCYM
            btnMultiplicar.Enabled = pMostrarBotonCYM
            btnMultiplicar.Visible = pMostrarBotonCYM
            btnSeries.Enabled = True
            btnKits.Enabled = True
            ' btnImagenesWeb is enabled only when the web service is on and not suspended.
            ' btnSeries and btnKits are always enabled.
            If pServicioPaginaWeb = True And pServicioWebSuspendido = False Then
                btnImagenesWeb.Enabled = True
            Else
                btnImagenesWeb.Enabled = False
            End If
            AccionTeclaInicio()


        Catch ex As Exception
            pMensajeDeError = ex.Message
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try

    End Sub

    Private Sub tbBuscar_LostFocus(sender As Object, e As EventArgs) Handles tbBuscar.LostFocus
        tbBuscar.BackColor = Control.DefaultBackColor
    End Sub


    Private Sub dgvRegistros_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles dgvRegistros.PreviewKeyDown
        Dim lKeyCode As Keys = e.KeyCode
        Select Case lKeyCode
            Case Keys.NumPad1, Keys.NumPad4, Keys.NumPad5, Keys.NumPad6, Keys.NumPad7, Keys.Left, Keys.Right, Keys.Enter, Keys.PageDown, Keys.PageUp, Keys.End, Keys.Home
            Case Else
                If e.IsInputKey = True Then
                End If
        End Select

    End Sub


    ''' <summary>
    ''' Lays out the children from the control's size. At width 1200 the search box is 782 wide,
    ''' btnBuscar sits at 870 and the paging group at 917. At height 600 the grid is 490 tall and
    ''' the bottom buttons sit at top 545.
    ''' </summary>
    Private Sub ucProductos_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        tbBuscar.Width = Me.Width - 418
        btnBuscar.Left = Me.Width - 330
        gbPaginar.Left = Me.Width - 283
        dgvRegistros.Width = Me.Width - 5
        dgvRegistros.Height = Me.Height - 110
        btnConsultar.Top = Me.Height - 55
        btnModificar.Top = Me.Height - 55
        btnModificarPrecios.Top = Me.Height - 55
        btnCopiar.Top = Me.Height - 55
        btnMultiplicar.Top = Me.Height - 55
        btnSeries.Top = Me.Height - 55
        btnKits.Top = Me.Height - 55
        btnImagenesWeb.Top = Me.Height - 55
        btnNuevo.Top = Me.Height - 55
    End Sub


    Private Sub dgvRegistros_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRegistros.RowEnter
        gColumna = e.ColumnIndex
        gRenglon = e.RowIndex
    End Sub


    ''' <summary>
    ''' The hidden tbActualizar works as a refresh signal: setting its text to "A" reloads the
    ''' current page. Clearing it afterwards raises TextChanged again, but "" does not match, so it
    ''' does not loop.
    ''' </summary>
    Private Sub tbActualizar_TextChanged(sender As Object, e As EventArgs) Handles tbActualizar.TextChanged
        If tbActualizar.Text.Trim = "A" Then
            AccionPaginaEspecifica()
            tbActualizar.Text = ""
        End If
    End Sub


    ''' <summary>
    ''' Filters on every keystroke against the page already in dsProductos. It does not query the
    ''' server.
    ''' </summary>
    Private Sub tbBuscar_TextChanged(sender As Object, e As EventArgs) Handles tbBuscar.TextChanged
        FiltrarGrid()
    End Sub

    ''' <summary>
    ''' Builds the WHERE and ORDER BY text handed to PaginarProductos from pTabla and the search
    ''' box. For "vw_ComprasCompleto", "123" gives "TipoDeDocumento in ('F','I','K','R','SP') And
    ''' Producto = '123'", while other text gives a LIKE on Descripcion. For "AVI015PLP", "5" gives
    ''' "Lista = 5" and any other text gives " Lista &gt;= 0 ". Campos is filled only in the
    ''' AVI015PLP case.
    ''' </summary>
    Private Sub ArmaCamposParaConsulta(ByRef Campos As String, ByRef Condiciones As String, ByRef OrdenadoPor As String)
        Select Case pTabla
            Case "AVI015PLP" 'Lista de precios por producto 
                Me.Text = "LISTAS DE PRECIOS"
                Campos = "[Lista],[Porcentaje],[Signo],[Mostrar como opcion de precio],[Cantidad de producto],[Descripcion],[Fecha de actualizacion],[Usuario]"
                If IsNumeric(tbBuscar.Text) = True Then
                    Condiciones = "Lista = " + tbBuscar.Text.Trim()
                Else
                    Condiciones = " Lista >= 0 "
                End If
                OrdenadoPor = "[Lista]"
            Case "vw_ComprasCompleto"
                Me.Text = "CATALOGO DE PRODUCTOS"
                Condiciones = "TipoDeDocumento in ('F','I','K','R','SP') "
                If IsNumeric(tbBuscar.Text.Trim) = True Then  'Si es numerico busca por producto
                    Condiciones = Condiciones & "And Producto = '" & tbBuscar.Text.Trim & "'"
                Else
                    Condiciones = Condiciones & "And Descripcion like '%" & tbBuscar.Text.Trim.Replace("'", "''") & "%'"
                End If
                OrdenadoPor = "[Producto]"  'ojo con esto  'Esta en la vista
        End Select
    End Sub

    ''' <summary>
    ''' Binds the grid to a DataView over the current page, so filtering leaves dsProductos itself
    ''' untouched. The filter needs a Descripcion column in the page, and any exception is
    ''' swallowed.
    ''' </summary>
    Private Sub FiltrarGrid()
        Try
            dgvRegistros.Visible = False
            Dim dv As DataView = New DataView(dsProductos.Tables("Articulos"))
            ' Quotes are doubled, so text such as DON'T yields "Descripcion like '%DON''T%'"
            ' instead of breaking the filter expression.
            dv.RowFilter = "Descripcion like '%" & tbBuscar.Text.Trim.Replace("'", "''") & "%'"
            dgvRegistros.DataSource = dv
            dgvRegistros.Visible = True
        Catch ex As Exception
            dgvRegistros.Visible = True
        End Try
    End Sub
    ''' <summary>
    ''' Copies the "TdeM" rows into parallel arrays indexed by row position. A row with a null
    ''' Descripcion is skipped but still advances pIndice, so rows A, null, C leave index 1 at its
    ''' default value. Trailing null rows leave the arrays shorter than the table, and an empty
    ''' table leaves one default element in each array.
    ''' </summary>
    Private Sub LlenarArraysTdMDS(ByRef Array() As String, ByRef ArrTdMC() As Decimal, ByRef ArrTdMV() As Decimal, ByRef ArrTdMDec() As Integer, ByRef ArrTdMPV() As Object, ByVal dsData As DataSet)
        Dim pIndice As Integer = 0
        Dim Elemento As DataRow
        ' Resetting each array to one element discards whatever the caller passed in.
        ReDim Array(0)
        ReDim ArrTdMC(0)
        ReDim ArrTdMV(0)
        ReDim ArrTdMDec(0)
        ReDim ArrTdMPV(0)
        'LLENAR ARRAY de Tipos de Moneda ************************************
        If dsData.Tables("TdeM").Rows.Count > 0 Then
            For Each Elemento In dsData.Tables("TdeM").Rows
                If IsDBNull(Elemento.Item("Descripcion")) = False Then
                    ReDim Preserve Array(pIndice)
                    Array(pIndice) = Elemento.Item("Moneda")

                    ReDim Preserve ArrTdMC(pIndice)
                    ArrTdMC(pIndice) = Elemento.Item("ValorDeCompra")
                    ReDim Preserve ArrTdMV(pIndice)
                    ArrTdMV(pIndice) = Elemento.Item("ValorDeVenta")

                    ReDim Preserve ArrTdMDec(pIndice)
                    ArrTdMDec(pIndice) = Elemento.Item("Decimales")

                    ReDim Preserve ArrTdMPV(pIndice)
                    ArrTdMPV(pIndice) = Elemento.Item("PorcentajeVariacion")
                End If

                pIndice += 1
            Next
        End If
    End Sub
    ''' <summary>
    ''' Reloads the page number typed in tbPagina. It runs after child dialogs close and when
    ''' tbActualizar signals a refresh. Non-numeric text requests page 0. After the call, whatever
    ''' lPagina and lPaginas hold is written back to the two boxes. The local lPagina hides the
    ''' field of the same name.
    ''' </summary>
    Private Sub AccionPaginaEspecifica()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        '****************************************************************
        '****************************************************************
        Dim lPagina As Integer = 0
        Dim lPaginas As Integer = 0
        '----------------------------------------------------
        Dim lCampos As Object = Nothing
        Dim lCondiciones As Object = Nothing
        Dim lOrdenadoPor As Object = Nothing
        '----------------------------------------------------
        If IsNumeric(tbPagina.Text) = True Then
            lPagina = CInt(tbPagina.Text.Trim)
        End If
        ArmaCamposParaConsulta(lCampos, lCondiciones, lOrdenadoPor)
        dsProductos = oMantProductos.PaginarProductos(pSRV, pBDD, pTabla, lCondiciones, lOrdenadoPor, lPagina, lTamañoDePagina, lPaginas)

        ' DataSource must be cleared before Rows.Clear, because a bound DataGridView refuses to
        ' clear its rows. An empty or missing "Articulos" table leaves the grid empty.
        dgvRegistros.DataSource = Nothing
        dgvRegistros.Rows.Clear()
        If dsProductos.Tables.Contains("Articulos") = True Then
            If dsProductos.Tables("Articulos").Rows.Count > 0 Then
                dgvRegistros.DataSource = dsProductos.Tables("Articulos")
                dgvRegistros.AutoResizeColumns()
            End If
        End If
        tbPagina.Text = CType(lPagina, String)
        tbPaginas.Text = CType(lPaginas, String)
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Always fetches page 1 with the current search conditions, whatever tbPagina shows.
    ''' </summary>
    Private Sub AccionTeclaInicio()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Dim lPagina As Integer = 1
        Dim lPaginas As Integer = 0
        '----------------------------------------------------
        Dim lCampos As Object = Nothing
        Dim lCondiciones As Object = Nothing
        Dim lOrdenadoPor As Object = Nothing
        '----------------------------------------------------

        ArmaCamposParaConsulta(lCampos, lCondiciones, lOrdenadoPor)
        ' lPaginas starts at 0, and whatever it holds after this call is shown in tbPaginas as the
        ' total page count.
        dsProductos = oMantProductos.PaginarProductos(pSRV, pBDD, pTabla, lCondiciones, lOrdenadoPor, lPagina, lTamañoDePagina, lPaginas)

        dgvRegistros.DataSource = Nothing
        dgvRegistros.Rows.Clear()
        If dsProductos.Tables.Contains("Articulos") = True Then
            If dsProductos.Tables("Articulos").Rows.Count > 0 Then
                dgvRegistros.DataSource = dsProductos.Tables("Articulos")
                dgvRegistros.AutoResizeColumns()
            End If
        End If
        tbPagina.Text = CType(lPagina, String)
        tbPaginas.Text = CType(lPaginas, String)
        Me.Cursor = Cursors.Default
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Requests the page whose number equals the total shown in tbPaginas, that is, the last page.
    ''' </summary>
    Private Sub AccionTeclaFin()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Dim lPagina As Integer = 0
        Dim lPaginas As Integer = 0
        '----------------------------------------------------
        Dim lCampos As Object = Nothing
        Dim lCondiciones As Object = Nothing
        Dim lOrdenadoPor As Object = Nothing
        '----------------------------------------------------

        If IsNumeric(tbPaginas.Text) = True Then
            ' TryParse leaves 0 when the total is not a valid integer.
            Integer.TryParse(tbPaginas.Text, lPagina)
        End If

        If IsNumeric(tbPaginas.Text) AndAlso lPagina > Integer.Parse(tbPaginas.Text.Trim) Then
            lPagina = Integer.Parse(tbPaginas.Text.Trim)
        End If

        ArmaCamposParaConsulta(lCampos, lCondiciones, lOrdenadoPor)
        dsProductos = oMantProductos.PaginarProductos(pSRV, pBDD, pTabla, lCondiciones, lOrdenadoPor, lPagina, lTamañoDePagina, lPaginas)

        dgvRegistros.DataSource = Nothing
        dgvRegistros.Rows.Clear()
        If dsProductos.Tables.Contains("Articulos") = True Then
            If dsProductos.Tables("Articulos").Rows.Count > 0 Then
                dgvRegistros.DataSource = dsProductos.Tables("Articulos")
                dgvRegistros.AutoResizeColumns()
            End If
        End If
        tbPagina.Text = CType(lPagina, String)
        tbPaginas.Text = CType(lPaginas, String)
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Steps back one page, never below 1. Page 1 gives 0, which becomes 1; non-numeric text gives
    ''' 0 - 1 = -1, which also becomes 1.
    ''' </summary>
    Private Sub AccionFlechaIzquierda()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Dim lPagina As Integer = 0
        Dim lPaginas As Integer = 0
        '----------------------------------------------------
        Dim lCampos As Object = Nothing
        Dim lCondiciones As Object = Nothing
        Dim lOrdenadoPor As Object = Nothing
        '----------------------------------------------------
        If IsNumeric(tbPagina.Text) = True Then
            Integer.TryParse(tbPagina.Text, lPagina)
        End If
        lPagina -= 1
        If lPagina < 1 Then
            lPagina = 1
        End If

        ArmaCamposParaConsulta(lCampos, lCondiciones, lOrdenadoPor)
        dsProductos = oMantProductos.PaginarProductos(pSRV, pBDD, pTabla, lCondiciones, lOrdenadoPor, lPagina, lTamañoDePagina, lPaginas)

        dgvRegistros.DataSource = Nothing
        dgvRegistros.Rows.Clear()
        If dsProductos.Tables.Contains("Articulos") = True Then
            If dsProductos.Tables("Articulos").Rows.Count > 0 Then
                dgvRegistros.DataSource = dsProductos.Tables("Articulos")
                dgvRegistros.AutoResizeColumns()
            End If
        End If
        tbPagina.Text = CType(lPagina, String)
        tbPaginas.Text = CType(lPaginas, String)
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Steps forward one page, capped at the total in tbPaginas: page 7 of 7 gives 8, which becomes
    ''' 7. When the total is 0, as after an empty result, page 0 is requested.
    ''' </summary>
    Private Sub AccionFlechaDerecha()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Dim lPagina As Integer = 0
        Dim lPaginas As Integer = 0
        '----------------------------------------------------
        Dim lCampos As Object = Nothing
        Dim lCondiciones As Object = Nothing
        Dim lOrdenadoPor As Object = Nothing
        '----------------------------------------------------
        If IsNumeric(tbPagina.Text) = True Then
            Integer.TryParse(tbPagina.Text, lPagina)
        End If
        lPagina += 1
        If IsNumeric(tbPaginas.Text) = True Then
            Integer.TryParse(tbPaginas.Text, lPaginas)
        End If

        If lPagina > lPaginas Then
            lPagina = lPaginas
        End If

        ArmaCamposParaConsulta(lCampos, lCondiciones, lOrdenadoPor)
        dsProductos = oMantProductos.PaginarProductos(pSRV, pBDD, pTabla, lCondiciones, lOrdenadoPor, lPagina, lTamañoDePagina, lPaginas)

        dgvRegistros.DataSource = Nothing
        dgvRegistros.Rows.Clear()
        If dsProductos.Tables.Contains("Articulos") = True Then
            If dsProductos.Tables("Articulos").Rows.Count > 0 Then
                dgvRegistros.DataSource = dsProductos.Tables("Articulos")
                dgvRegistros.AutoResizeColumns()
            End If
        End If
        tbPagina.Text = CType(lPagina, String)
        tbPaginas.Text = CType(lPaginas, String)
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    Private Sub AccionTeclaIntro(ByVal Esconder As Boolean)
    End Sub

    ''' <summary>
    ''' The search restarts at page 1, since the new conditions may yield fewer pages than before.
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
    ''' Opens frmProducto modally in AgregandoRegistro mode with an empty Producto. As in the other
    ''' paths, the connection and context are set first, then InicializarControl runs, and Producto
    ''' comes last. A row count cannot be negative, so the guard depends only on gRenglon.
    ''' </summary>
    Private Sub ClickEnBotonNuevo()
        If dgvRegistros.Rows.Count >= 0 AndAlso gRenglon >= 0 Then

            Dim frmC = New frmProducto
            frmC.Text = "PRODUCTOS"
            With frmC.UcProducto1

                .ProcesoDeOperacion = AgregandoRegistro
                .SRV = pSRV
                .BDD = pBDD
                .DGyCP = pDGyCP
                .AlmacenCompra = pAlmacenCompra
                .FormaDeIngreso = "D"
                .NombreDeUsuario = pNombreDeUsuario
                .InicializarControl()

                .Producto = ""

            End With

            frmC.StartPosition = FormStartPosition.CenterScreen
            frmC.WindowState = FormWindowState.Normal

            frmC.ShowDialog(Me)

        End If
        ' The page is reloaded even when the dialog is cancelled, so added records show up without
        ' a manual refresh.
        AccionPaginaEspecifica() 'Le acabo de poner para actualizar la informacion en los grids
    End Sub

    ''' <summary>
    ''' Opens the selected product's purchase record with ProcesoDeOperacion 8. Kit rows are refused
    ''' with a message. Otherwise SeleccionarRegistroDeCompra supplies IdCompraE and IdCompraD, and
    ''' only when it sets Aplicar is frmProducto shown modally with the row's exchange rate and
    ''' currency.
    ''' </summary>
    Private Sub ClickEnBotonConsultar()
        If dgvRegistros.Rows.Count > 0 AndAlso gRenglon >= 0 Then
            Dim Aplicar As Boolean = False
            Dim lProducto As String = Nothing
            Dim lDescripcion As Object = ""
            Dim pCYSID As Integer = 0
            Dim pCentinela As Integer = 0

            lProducto = dgvRegistros(dgv_Producto, gRenglon).Value.ToString.Trim
            '-------------------------------------------------------------------
            'agosto 14 de 2015
            'corregir caso de kits
            If dgvRegistros(dgv_KitArmado, gRenglon).Value Then
                ' The KitArmado cell is used directly as a Boolean. Exit Sub here also skips the
                ' page reload at the end.
                MsgBox("El producto es un kit. Manejese en Menú principal > Compras > Kit de productos.", vbInformation, "EL PRODUCTO ES UN KIT")
                Exit Sub
            End If

            ' Aplicar stays False when no purchase exists or the user closes the choice list
            ' without accepting, and then no form opens.
            SeleccionarRegistroDeCompra(lProducto, lDescripcion, pCYSID, pCentinela, Aplicar)
            If Aplicar = True Then

                Dim fEspere As New clsEspere.frmEspere
                fEspere.BringToFront()
                fEspere.Show()
                fEspere.Refresh()

                Dim lTipoDeCambio As Decimal = Nothing   '$ Tipo de Cambio
                Dim lMoneda As String = Nothing          '$ Descripcion de la moneda
                Dim lTipoMoneda As String = Nothing          '$ Descripcion de la moneda
                '-----------------------------------------------------------------
                lTipoDeCambio = CType(dgvRegistros(dgv_TipoCambio, gRenglon).Value.ToString.Trim, Decimal)
                lMoneda = dgvRegistros(dgv_MonedaDescripcion, gRenglon).Value.ToString.Trim
                lTipoMoneda = dgvRegistros(dgv_Moneda, gRenglon).Value.ToString.Trim
                '-----------------------------------------------------------------

                Dim FT = New frmProducto
                FT.Text = "PRODUCTOS"
                With FT.UcProducto1
                    .ProcesoDeOperacion = 8
                    .SRV = pSRV
                    .BDD = pBDD
                    .AlmacenCompra = pAlmacenCompra
                    .IdCompraE = pCYSID
                    .TipoDeCambio = lTipoDeCambio
                    .Moneda = lMoneda
                    .TipoMoneda = lTipoMoneda
                    .DGyCP = pDGyCP
                    .FormaDeIngreso = "D"
                    .NombreDeUsuario = pNombreDeUsuario.Trim
                    .IdCompraD = pCentinela

                    .InicializarControl()
                    .Producto = lProducto.Trim
                End With
                '_________________________________________

                FT.StartPosition = FormStartPosition.CenterScreen
                FT.WindowState = FormWindowState.Normal

                Me.Cursor = Cursors.Default
                Application.DoEvents()
                ' The wait form is hidden before the modal dialog so it does not sit over it.
                ' After the dialog closes it is hidden again inside a Try and then disposed.
                fEspere.Hide()
                FT.ShowDialog(Me)    'Me muestra la forma
                FT.Dispose()
                Try
                    fEspere.Hide()
                Catch ex As Exception

                End Try
                fEspere.Dispose()

            End If
            ' The reload runs whether or not a record was chosen.
            AccionPaginaEspecifica() 'Le acabo de poner para actualizar la informacion en los grids
        End If
    End Sub
    ''' <summary>
    ''' Same flow as ClickEnBotonConsultar, but opens frmProducto with ModificandoRegistro and also
    ''' sends the row description to the purchase-record chooser. Both the button and a grid
    ''' double-click lead here.
    ''' </summary>
    Private Sub ClickEnBotonModificar()
        If dgvRegistros.Rows.Count > 0 AndAlso gRenglon >= 0 Then
            Dim Aplicar As Boolean = False
            Dim lProducto As Object = ""
            Dim lDescripcion As Object = ""
            Dim pCYSID As Integer = 0
            Dim pCentinela As Integer = 0

            lProducto = dgvRegistros(dgv_Producto, gRenglon).Value.ToString.Trim
            lDescripcion = dgvRegistros(dgv_Descripcion, gRenglon).Value.ToString.Trim
            '-------------------------------------------------------------------
            'agosto 14 de 2015
            'corregir caso de kits

            If dgvRegistros(dgv_KitArmado, gRenglon).Value Then
                MsgBox("El producto es un kit. Manejese en Menú principal > Compras > Kit de productos.", vbInformation, "EL PRODUCTO ES UN KIT")
                Exit Sub
            End If

            SeleccionarRegistroDeCompra(lProducto, lDescripcion, pCYSID, pCentinela, Aplicar)
            If Aplicar = True Then

                Dim fEspere As New clsEspere.frmEspere
                fEspere.BringToFront()
                fEspere.Show()
                fEspere.Refresh()

                Dim lTipoDeCambio As Decimal = Nothing   '$ Tipo de Cambio
                Dim lMoneda As String = Nothing          '$ Descripcion de la moneda 
                Dim lTipoMoneda As String = Nothing          '$ Descripcion de la moneda
                '-----------------------------------------------------------------
                lTipoDeCambio = CType(dgvRegistros(dgv_TipoCambio, gRenglon).Value.ToString.Trim, Decimal)
                lMoneda = dgvRegistros(dgv_MonedaDescripcion, gRenglon).Value.ToString.Trim
                lTipoMoneda = dgvRegistros(9, gRenglon).Value.ToString.Trim

                '-----------------------------------------------------------------

                Dim FT = New frmProducto
                FT.Text = "PRODUCTOS"
                With FT.UcProducto1
                    .ProcesoDeOperacion = ModificandoRegistro
                    .SRV = pSRV
                    .BDD = pBDD
                    .AlmacenCompra = pAlmacenCompra
                    .IdCompraE = pCYSID
                    .TipoDeCambio = lTipoDeCambio
                    .Moneda = lTipoMoneda
                    .TipoMoneda = lMoneda
                    .DGyCP = pDGyCP
                    .FormaDeIngreso = "D"
                    .NombreDeUsuario = pNombreDeUsuario.Trim
                    .IdCompraD = pCentinela
                    .InicializarControl()
                    .Producto = lProducto.Trim
                End With
                '_________________________________________

                FT.StartPosition = FormStartPosition.CenterScreen
                FT.WindowState = FormWindowState.Normal

                Me.Cursor = Cursors.Default
                Application.DoEvents()
                fEspere.Hide()
                FT.ShowDialog(Me)    'Me muestra la forma
                FT.Dispose()
                Try
                    fEspere.Hide()
                Catch ex As Exception

                End Try
                fEspere.Dispose()

            End If
            AccionPaginaEspecifica() 'Le acabo de poner para actualizar la informacion en los grids
        End If
    End Sub


    ''' <summary>
    ''' Looks up the purchase key for the selected product and warehouse with
    ''' LlaveDeCompraPorProducto, reads only the first row, and opens frmListasDePrecios with it.
    ''' Nothing opens when no key is found.
    ''' </summary>
    Private Sub ClickEnBotonModificarPrecios()
        If dgvRegistros.Rows.Count > 0 AndAlso gRenglon >= 0 Then
            '-----------------------------------------------------------------

            Dim lIdCompraE As Integer = 0
            Dim lIdCompraD As Integer = 0
            Dim lProducto As String = Nothing
            Dim lDescripcion As String = Nothing
            Dim lTipoDeCambio As Decimal = Nothing   '$ Tipo de Cambio
            Dim lMoneda As String = Nothing          '$ Descripcion de la moneda
            Dim lTipoMoneda As String = Nothing          '$ Descripcion de la moneda

            lProducto = dgvRegistros(dgv_Producto, gRenglon).Value.ToString.Trim
            lDescripcion = dgvRegistros(dgv_Descripcion, gRenglon).Value.ToString.Trim
            lTipoDeCambio = CType(dgvRegistros(dgv_TipoCambio, gRenglon).Value.ToString.Trim, Decimal)
            lMoneda = dgvRegistros(dgv_MonedaDescripcion, gRenglon).Value.ToString.Trim
            lTipoMoneda = dgvRegistros(9, gRenglon).Value.ToString.Trim

            Dim oLlaveDeCompra As New clsAVI7N.clsMantProductos
            Dim lDr As OleDb.OleDbDataReader = Nothing
            lDr = oLlaveDeCompra.LlaveDeCompraPorProducto(pBDD, pSRV, pAlmacenCompra, lProducto)
            If lDr.HasRows = True Then
                lDr.Read()
                lIdCompraE = CType(lDr("IdCompraE"), Integer)
                lIdCompraD = CType(lDr("IdCompraD"), Integer)

                ' The editor is shown modeless with Show, so this method returns while it is open.
                ' The grid is not reloaded afterwards, and each click can open another instance.
                Dim frmC As New frmListasDePrecios
                '_____________________________________________
                frmC.Text = "LISTAS DE PRECIOS " _
                 & "[" & lProducto.Trim() & " " _
                 & lDescripcion.Trim & "]"
                frmC.ProcesoDeOperacion = ModificandoRegistro
                frmC.Producto = lProducto
                '________________________________________________
                With frmC.UcCapturarPrecios1
                    .Servidor = pSRV
                    .BaseDeDatos = pBDD
                    .ProcesoDeOperacion = ModificandoRegistro
                    .DGyCP = pDGyCP
                    .FechaDeOperacion = Now()
                    .ListaDePrecios = Nothing
                    .GrabarDatos = False
                    ' InicializarControl runs after the connection, mode and DataSet are set. The
                    ' currency, purchase keys and Producto follow it, with HControles last.
                    .InicializarControl()
                    .Moneda = lTipoMoneda
                    .TipoCambio = lTipoDeCambio
                    .IdCompraE = lIdCompraE
                    .IdCompraD = lIdCompraD
                    .Producto = lProducto
                    .HControles = True
                End With

                frmC.StartPosition = FormStartPosition.CenterScreen
                frmC.WindowState = FormWindowState.Normal
                '___________________________________________
                frmC.Tag = Tag
                frmC.Show(Me)
                frmC = Nothing

            End If
            lDr.Close()

        End If
        ' Re-enables the button disabled by btnModificarPrecios_Click on every path, including no
        ' rows and no purchase key.
        btnModificarPrecios.Enabled = True
        Application.DoEvents()
    End Sub

    Private Sub ClickEnBotonCopiar()

    End Sub

    Private Sub ClickEnBotonMultiplicar()

    End Sub

    Private Sub ClickEnBotonSeries()
    End Sub

    Private Sub ClickEnBotonKits()
    End Sub

    Private Sub ClickEnBotonImagenesWeb()
    End Sub

    ''' <summary>
    ''' Fetches the first page of purchase records for Producto and decides the keys from it. With
    ''' no records Aplicar is left untouched. With one record its keys are taken directly. With more
    ''' than one, frmListaDeProductos opens modally so the user can pick.
    ''' </summary>
    Private Sub SeleccionarRegistroDeCompra(ByVal Producto As String, ByVal Descripcion As String, ByRef IdCompraE As Integer, ByRef IdCompraD As Integer, ByRef Aplicar As Boolean)
        'Segun sea la llave que se halle informacion debe de llevar el proceso
        Dim lPagina As Integer = 1
        Dim lPaginas As Integer = 0

        Dim ds As DataSet = New DataSet

        Dim fEspere As New clsEspere.frmEspere
        fEspere.BringToFront()
        fEspere.Show()
        fEspere.Refresh()
        ds = oMantProductos.PaginarProductoComprado(pSRV, pBDD, lPagina, lTamañoDePagina, lPaginas, Producto)
        If ds.Tables.Contains("Articulos") AndAlso ds.Tables("Articulos").Rows.Count > 0 Then
            If ds.Tables("Articulos").Rows.Count > 1 Then
                'Desplegar la forma pues existe mas de un registro

                Dim pFrmProducto = New frmListaDeProductos

                pFrmProducto.Servidor = pSRV
                pFrmProducto.BaseDeDatos = pBDD
                pFrmProducto.Producto = Producto
                pFrmProducto.Descripcion = Descripcion

                pFrmProducto.ProductosDS = ds
                pFrmProducto.PaginaDS = lPagina
                pFrmProducto.PaginasDS = lPaginas

                pFrmProducto.StartPosition = FormStartPosition.CenterScreen

                fEspere.Hide()
                ' ShowDialog blocks until the chooser closes. The keys are read back only when its
                ' tbSalir holds "A".
                pFrmProducto.ShowDialog(Me)    'Me muestra la forma
                If pFrmProducto.tbSalir.Text = "A" Then
                    Aplicar = True
                    IdCompraE = pFrmProducto.IdCompraE
                    IdCompraD = pFrmProducto.IdCompraD
                End If
                pFrmProducto.Dispose()

                pFrmProducto = Nothing

            Else
                ' A single record is accepted without asking the user.
                IdCompraE = CType(ds.Tables("Articulos").Rows(0).Item("IdCompraE"), Integer)
                IdCompraD = CType(ds.Tables("Articulos").Rows(0).Item("IdCompraD"), Integer)
                Aplicar = True
            End If
        End If

        ' Hides the wait form again for the paths that did not hide it earlier (zero or one
        ' record), then disposes it.
        Try
            fEspere.Hide()
        Catch ex As Exception

        End Try
        fEspere.Dispose()

    End Sub

End Class
