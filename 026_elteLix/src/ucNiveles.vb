Imports clsProcGenerales
Imports clsAVI7N
''' <summary>
''' A user control that pages through the level table with ProcesarCatalogo and hands the selected
''' row's key to a frmNivel dialog for each action. Every page move rebuilds the same query pieces
''' in ArmaCamposParaConsulta, asks for a page number, and writes the returned page and page count
''' back into tbPagina and tbPaginas. The navigation methods then read those two boxes as their only
''' record of position. SRV and BDD must be set before the control loads, because Load runs the
''' first query.
''' </summary>
Public Class ucNiveles
    Private pBDD As String = ""
    Private pSRV As String = ""
    ''' <summary>
    ''' Four flag characters in the order Nuevo, Modifica, Consulta, Borra.
    ''' </summary>
    Private pMostrarBotones As String = "1111"
    Private pUsuario As String = Nothing
    Private pBotonNuevo As Boolean = False
    Private pBotonModifica As Boolean = False
    Private pBotonConsulta As Boolean = False
    Private pBotonBorra As Boolean = False

    ''' <summary>
    ''' The table passed to ProcesarCatalogo on every page request.
    ''' </summary>
    Private pTabla As String = "AVI080NIV"

    ''' <summary>
    ''' Last cell column and row entered or double-clicked in the grid. The row index is what the
    ''' action buttons use to pick the record, and the guards skip any negative index.
    ''' </summary>
    Private gColumna As Integer = 0 'empieza a contar desde 0 - DataGrid
    Private gRenglon As Integer = 0 'empieza a contar desde 0 -Datagrid

    Private lPagina As Integer = 1
    ''' <summary>
    ''' Rows requested per page; ProcesarCatalogo receives it with every call.
    ''' </summary>
    Private lTamañoDePagina As Integer = 50

    ''' <summary>
    ''' Grid column indices. dgv_Id and dgv_Descripcion must match the order of the select list
    ''' built in ArmaCamposParaConsulta, where Nivel comes first and Descripcion second.
    ''' </summary>
    Private Const dgv_Id = 0
    Private Const dgv_Descripcion = 1
    Private Const dgv_Seleccionar = 2
    Private Const dgv_Columnas = 3


    Private oProcGenerales As New clsProcGenerales.clsProcGenerales
    Private oMantGrupos As New clsALVIVIO.clsMantGrupos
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

    ''' <summary>
    ''' Each flag character goes through VB's implicit String-to-Boolean conversion, so "1" becomes
    ''' True and "0" becomes False. A value shorter than four characters makes Mid return an empty
    ''' string for the missing positions, and that conversion throws.
    ''' </summary>
    Public WriteOnly Property MostrarBotones() As String
        Set(ByVal value As String)
            pMostrarBotones = value
            If pMostrarBotones.ToString.Trim.Length > 0 Then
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

    Public WriteOnly Property Usuario() As String
        Set(ByVal value As String)
            pUsuario = value
        End Set
    End Property

    ''' <summary>
    ''' Stores the clicked cell before opening the read-only view, so the view shows the
    ''' double-clicked row. A double click on the header row gives RowIndex -1, which
    ''' ClickEnBotonConsultar then ignores.
    ''' </summary>
    Private Sub dgvRegistros_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvEmpleados.CellDoubleClick

        gRenglon = e.RowIndex
        gColumna = e.ColumnIndex

        ClickEnBotonConsultar()
    End Sub

    Private Sub dgvRegistros_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvEmpleados.CellEnter
        gColumna = e.ColumnIndex
        gRenglon = e.RowIndex

    End Sub

    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        BuscarInformacion()
    End Sub

    'click en la flecha o la treclha derecha del GROUPBOX
    Private Sub btnInicio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInicio.Click
        AccionTeclaInicio()
    End Sub


    Private Sub btnAtras_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAtras.Click
        AccionFlechaIzquierda()
    End Sub

    Private Sub btnAdelante_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdelante.Click
        AccionFlechaDerecha()
    End Sub


    Private Sub btnFinal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinal.Click
        AccionTeclaFin()
    End Sub

    Private Sub btnNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNuevo.Click
        ClickEnBotonNuevo()
    End Sub

    Private Sub btnModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModificar.Click
        ClickEnBotonModificar()
    End Sub

    Private Sub btnConsultar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConsultar.Click
        ClickEnBotonConsultar()
    End Sub

    Private Sub btnBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBaja.Click
        ClickEnBotonBorrar()
    End Sub

    ''' <summary>
    ''' The grid uses EditProgrammatically, so this only runs when code starts an edit. It forces
    ''' upper case in the text editor, matching the upper-case search box.
    ''' </summary>
    Private Sub dgvRegistros_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvEmpleados.EditingControlShowing
        ' Referenciar el control de edición.
        If TypeOf e.Control Is TextBox Then
            Dim Ctrl As TextBox = CType(e.Control, TextBox)
            Ctrl.CharacterCasing = CharacterCasing.Upper

        End If
    End Sub

    Private Sub tbBuscar_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbBuscar.GotFocus
        tbBuscar.BackColor = Color.Yellow
    End Sub

    ''' <summary>
    ''' PageUp and NumPad9 go back a page, while PageDown and NumPad3 go forward. Enter goes to
    ''' AccionTeclaIntro, whose body is empty.
    ''' </summary>
    Private Sub frmCatalogos_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Home, Keys.NumPad7
                AccionTeclaInicio()
                Exit Sub

            Case Keys.NumPad1, Keys.End
                AccionTeclaFin()
                Exit Sub

            Case Keys.Left, Keys.NumPad4, Keys.NumPad9, Keys.PageUp
                AccionFlechaIzquierda()
                Exit Sub

            Case Keys.Right, Keys.NumPad3, Keys.NumPad6, Keys.PageDown
                AccionFlechaDerecha()
                Exit Sub

            Case Keys.Enter
                AccionTeclaIntro(True)

            Case Keys.Up, Keys.NumPad2, Keys.NumPad5, Keys.NumPad8
                'Do Nothing

        End Select
    End Sub

    ''' <summary>
    ''' Enter runs a database search from page 1. Ordinary typing only filters the rows already
    ''' loaded, through the TextChanged handler.
    ''' </summary>
    Private Sub tbBuscar_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbBuscar.KeyPress
        If e.KeyChar = Chr(13) Then
            BuscarInformacion()
        End If
    End Sub

    ''' <summary>
    ''' On Enter, the typed page is clamped against the page count before reloading. For example,
    ''' typing 9 when tbPaginas shows 7 gives 7, and typing 0 or text gives 1.
    ''' </summary>
    Private Sub tbPagina_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbPagina.KeyPress

        If e.KeyChar = Chr(13) Then

            Dim _Pag As Integer = 0
            Dim _Pags As Integer = 0
            If IsNumeric(tbPagina.Text) Then
                _Pag = CInt(tbPagina.Text)
            End If
            If IsNumeric(tbPaginas.Text) Then
                _Pags = CInt(tbPaginas.Text)
            End If

            If _Pag > 0 Then
                If _Pag > _Pags Then
                    tbPagina.Text = _Pags
                End If
            Else
                tbPagina.Text = 1
            End If

            Me.Cursor = Cursors.WaitCursor
            System.Windows.Forms.Application.DoEvents()
            ' AccionPaginaEspecifica requests the page in tbPagina and overwrites tbPagina with the result.
            AccionPaginaEspecifica()
            Me.Cursor = Cursors.Default
            System.Windows.Forms.Application.DoEvents()

        Else

            ' Any other key goes to SoloNumeros. When it returns 0 the key is rejected, and
            ' setting Handled stops the character from reaching the box.
            Dim KeyAscii As Short = Asc(UCase(e.KeyChar))
            KeyAscii = oProcGenerales.SoloNumeros(KeyAscii, False)
            If KeyAscii = 0 Then
                e.Handled = True
            End If

        End If
    End Sub

    ''' <summary>
    ''' Loads page 1 first, then enables the buttons. An exception from either step is shown in a
    ''' message box, and leaves the grid empty and the buttons in their designer state.
    ''' </summary>
    Private Sub ucEmpleados_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try

            tbPagina.Text = "1"
            AccionTeclaInicio()

            ' Each flag character is converted on its own, in the order Nuevo, Modifica, Consulta,
            ' Borra. For example, "0100" enables only the Modificar button.
            btnBaja.Enabled = Mid(pMostrarBotones, 4, 1)
            btnModificar.Enabled = Mid(pMostrarBotones, 2, 1)
            btnConsultar.Enabled = Mid(pMostrarBotones, 3, 1)
            btnNuevo.Enabled = Mid(pMostrarBotones, 1, 1)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub tbBuscar_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbBuscar.LostFocus
        tbBuscar.BackColor = Control.DefaultBackColor
    End Sub

    Private Sub dgvRegistros_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles dgvEmpleados.PreviewKeyDown

        Select Case e.KeyCode

            Case Keys.Home, Keys.NumPad7
            Case Keys.End, Keys.NumPad1
            Case Keys.Prior, Keys.PageUp
            Case Keys.Next, Keys.PageDown

            Case Keys.Left, Keys.NumPad4
            Case Keys.Right, Keys.NumPad6
            Case Keys.Enter, Keys.NumPad5

        End Select

    End Sub
    Private Sub dgvRegistros_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvEmpleados.RowEnter
        gColumna = e.ColumnIndex
        gRenglon = e.RowIndex
    End Sub

    Private Sub tbActualizar_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbActualizar.TextChanged

    End Sub

    ''' <summary>
    ''' Runs on every keystroke and filters only the current page in memory; rows on other pages are
    ''' not searched until Enter or the search button runs a query.
    ''' </summary>
    Private Sub tbBuscar_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbBuscar.TextChanged
        FiltrarGrid()
    End Sub

    ''' <summary>
    ''' Fills the three ByRef strings used by every page request: the select list, the WHERE text
    ''' and the ORDER BY column. Single quotes in the search are doubled, so O'RE becomes
    ''' Descripcion like '%O''RE%'.
    ''' </summary>
    Private Sub ArmaCamposParaConsulta(ByRef Campos As String, ByRef Condiciones As String, ByRef OrdenadoPor As String)
        Me.Text = "CATALOGO DE NIVELES"

        Campos = "[Nivel],TRIM([Descripcion]) as Descripcion, Usuario, [Fecha de actualizacion]"

        If tbBuscar.Text.Trim.Length > 0 Then
            Condiciones = "Nivel > '' and Descripcion like '%" & tbBuscar.Text.Trim.Replace("'", "''") & "%'"

        Else
            ' Nivel > '' drops rows whose Nivel is empty, and also NULL rows, because a comparison
            ' with NULL is not true in SQL.
            Condiciones = "Nivel > '' "
        End If
        OrdenadoPor = "[Descripcion]"

    End Sub


    Private Sub FiltrarGrid()

        ' The grid is hidden during the loop so it does not repaint once per row.
        If tbBuscar.Text.Trim > "" Then
            dgvEmpleados.Visible = False

            For i As Integer = 0 To dgvEmpleados.Rows.Count - 1
                Try
                    ' Contains is a case-sensitive ordinal match and the search box forces upper
                    ' case, so only upper-case descriptions match. A null cell value throws here;
                    ' the empty Catch skips that row and leaves its visibility as it was.
                    If dgvEmpleados(dgv_Descripcion, i).Value.Contains(tbBuscar.Text.Trim) Then
                        dgvEmpleados.Rows(i).Visible = True
                    Else
                        ' DataGridView cannot hide the row that holds the current cell, so the
                        ' current cell is cleared before each row is hidden.
                        dgvEmpleados.CurrentCell = Nothing
                        dgvEmpleados.Rows(i).Visible = False
                    End If
                Catch ex As Exception
                End Try
            Next i
            dgvEmpleados.Visible = True

        Else
            For i As Integer = 0 To dgvEmpleados.Rows.Count - 1
                Try
                    dgvEmpleados.Rows(i).Visible = True
                Catch ex As Exception

                End Try
            Next i
        End If
    End Sub


    ''' <summary>
    ''' Reloads whatever page number tbPagina holds; the detail dialogs call it to refresh after
    ''' they close. Non-numeric text is sent as page 0.
    ''' </summary>
    Private Sub AccionPaginaEspecifica()
        Dim ICmd As Object = Nothing
        Dim lCampos As String = CStr(ICmd)
        Dim IsCamp As Object = Nothing
        Dim lCondiciones As String = CStr(IsCamp)
        Dim ICadOrd As Object = Nothing
        Dim lCadenaOrdenadoPor As String = CStr(ICadOrd)

        Me.Cursor = Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()

        Dim _Pag As Integer = 0
        Dim _Pags As Integer = 0

        If IsNumeric(tbPagina.Text) Then
            _Pag = CInt(tbPagina.Text.Trim)
        End If

        ArmaCamposParaConsulta(lCampos, lCondiciones, lCadenaOrdenadoPor)

        ICadOrd = lCadenaOrdenadoPor
        IsCamp = lCondiciones
        ICmd = lCampos

        ' Both page variables, as they stand after this call, are written back to the text boxes.
        oAccBDD.ProcesarCatalogo(pSRV, pBDD, pTabla, ICmd, IsCamp, ICadOrd, dgvEmpleados, _Pag, lTamañoDePagina, _Pags)

        tbPagina.Text = _Pag
        tbPaginas.Text = _Pags

        Me.Cursor = Cursors.Default
        System.Windows.Forms.Application.DoEvents()

    End Sub


    ''' <summary>
    ''' Always requests page 1, whatever tbPagina holds.
    ''' </summary>
    Private Sub AccionTeclaInicio()
        Me.Cursor = Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()
        Dim _Pags As Integer = 0

        ' This local hides the field of the same name, so the field is not used by this method.
        Dim lPagina As Integer = 1 'la pago e inicio en la página 1


        Dim ICmd As Object = Nothing
        Dim lCampos As String = CStr(ICmd)
        Dim IsCamp As Object = Nothing
        Dim lCondiciones As String = CStr(IsCamp)
        Dim ICadOrd As Object = Nothing
        Dim lCadenaOrdenadoPor As String = CStr(ICadOrd)

        ArmaCamposParaConsulta(lCampos, lCondiciones, lCadenaOrdenadoPor)

        ICadOrd = lCadenaOrdenadoPor
        IsCamp = lCondiciones
        ICmd = lCampos

        oAccBDD.ProcesarCatalogo(pSRV, pBDD, pTabla, ICmd, IsCamp, ICadOrd, dgvEmpleados, lPagina, lTamañoDePagina, _Pags)

        tbPagina.Text = lPagina
        tbPaginas.Text = _Pags

        Me.Cursor = Cursors.Default
        System.Windows.Forms.Application.DoEvents()

    End Sub


    ''' <summary>
    ''' Requests the page whose number equals the page count shown in tbPaginas; for example, "7"
    ''' requests page 7.
    ''' </summary>
    Private Sub AccionTeclaFin()

        Me.Cursor = Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()
        Dim _Pag As Integer = 0
        Dim _Pags As Integer = 0

        If IsNumeric(tbPaginas.Text) Then
            Int32.TryParse(tbPaginas.Text, _Pag)
        End If

        ' Integer.Parse runs only when tbPaginas holds a number.
        ' After any completed load the box holds the page count written back by ProcesarCatalogo.
        If IsNumeric(tbPaginas.Text) AndAlso _Pag > Integer.Parse(tbPaginas.Text.Trim) Then
            _Pag = Integer.Parse(tbPaginas.Text.Trim)
        End If

        GroupBox1.Visible = True

        GroupBox1.Enabled = True

        Dim ICmd As Object = Nothing
        Dim lCampos As String = CStr(ICmd)
        Dim IsCamp As Object = Nothing
        Dim lCondiciones As String = CStr(IsCamp)
        Dim ICadOrd As Object = Nothing
        Dim lCadenaOrdenadoPor As String = CStr(ICadOrd)

        ArmaCamposParaConsulta(lCampos, lCondiciones, lCadenaOrdenadoPor)

        ICadOrd = lCadenaOrdenadoPor
        IsCamp = lCondiciones
        ICmd = lCampos

        oAccBDD.ProcesarCatalogo(pSRV, pBDD, pTabla, ICmd, IsCamp, ICadOrd, dgvEmpleados, _Pag, lTamañoDePagina, _Pags)

        tbPagina.Text = _Pag
        tbPaginas.Text = _Pags

        Me.Cursor = Cursors.Default
        System.Windows.Forms.Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Goes back one page without going below 1. For example, page 1 becomes 0, which is clamped to
    ''' 1, so the same page is requested again.
    ''' </summary>
    Private Sub AccionFlechaIzquierda()

        Me.Cursor = Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()
        Dim _Pag As Integer = 0
        Dim _Pags As Integer = 0

        If IsNumeric(tbPagina.Text) Then
            Int32.TryParse(tbPagina.Text, _Pag)
        End If

        _Pag = _Pag - 1
        If _Pag < 1 Then
            _Pag = 1
        End If

        GroupBox1.Visible = True

        GroupBox1.Enabled = True

        Dim ICmd As Object = Nothing
        Dim lCampos As String = CStr(ICmd)
        Dim IsCamp As Object = Nothing
        Dim lCondiciones As String = CStr(IsCamp)
        Dim ICadOrd As Object = Nothing
        Dim lCadenaOrdenadoPor As String = CStr(ICadOrd)

        ArmaCamposParaConsulta(lCampos, lCondiciones, lCadenaOrdenadoPor)

        ICadOrd = lCadenaOrdenadoPor
        IsCamp = lCondiciones
        ICmd = lCampos

        oAccBDD.ProcesarCatalogo(pSRV, pBDD, pTabla, ICmd, IsCamp, ICadOrd, dgvEmpleados, _Pag, lTamañoDePagina, _Pags)

        tbPagina.Text = _Pag
        tbPaginas.Text = _Pags

        Me.Cursor = Cursors.Default
        System.Windows.Forms.Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Goes forward one page, clamped to the page count. For example, page 7 of 7 becomes 8 and
    ''' then 7. When tbPaginas holds 0, the request is for page 0.
    ''' </summary>
    Private Sub AccionFlechaDerecha()
        Me.Cursor = Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()

        Dim _Pag As Integer = 0
        Dim _Pags As Integer = 0

        If IsNumeric(tbPagina.Text) Then
            Int32.TryParse(tbPagina.Text, _Pag)
        End If
        _Pag = _Pag + 1

        If IsNumeric(tbPaginas.Text) Then
            Int32.TryParse(tbPaginas.Text, _Pags)
        End If

        If _Pag > _Pags Then
            _Pag = _Pags
        End If

        GroupBox1.Visible = True

        GroupBox1.Enabled = True

        Dim ICmd As Object = Nothing
        Dim lCampos As String = CStr(ICmd)
        Dim IsCamp As Object = Nothing
        Dim lCondiciones As String = CStr(IsCamp)
        Dim ICadOrd As Object = Nothing
        Dim lCadenaOrdenadoPor As String = CStr(ICadOrd)

        ArmaCamposParaConsulta(lCampos, lCondiciones, lCadenaOrdenadoPor)

        ICadOrd = lCadenaOrdenadoPor
        IsCamp = lCondiciones
        ICmd = lCampos

        oAccBDD.ProcesarCatalogo(pSRV, pBDD, pTabla, ICmd, IsCamp, ICadOrd, dgvEmpleados, _Pag, lTamañoDePagina, _Pags)

        tbPagina.Text = _Pag
        tbPaginas.Text = _Pags

        Me.Cursor = Cursors.Default
        System.Windows.Forms.Application.DoEvents()

    End Sub

    Private Sub AccionTeclaIntro(ByVal Esconder As Boolean)
    End Sub


    ''' <summary>
    ''' Resets to page 1 so the new WHERE text built from the search box is applied from the first
    ''' page.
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
    ''' Rows.Count is never negative, so only gRenglon decides whether the dialog opens. An empty
    ''' Nivel and operation code 2 are passed to the dialog.
    ''' </summary>
    Private Sub ClickEnBotonNuevo()
        If dgvEmpleados.Rows.Count >= 0 AndAlso gRenglon >= 0 Then
            Dim oNivel As New elteLix.frmNivel With {.Visible = False}

            oNivel.UcNivel1.Servidor = pSRV
            oNivel.UcNivel1.BaseDeDatos = pBDD
            oNivel.UcNivel1.ProcesoDeOperacion = 2
            oNivel.UcNivel1.Nivel = ""

            oNivel.UcNivel1.Usuario = pUsuario
            ' InitializeControl runs after all properties are set, so it sees the server,
            ' database, key, user and operation code.
            oNivel.UcNivel1.InicializarControl()
            oNivel.WindowState = FormWindowState.Normal
            oNivel.StartPosition = FormStartPosition.CenterScreen
            oNivel.Tag = Me.Tag
            ' Modal; the current page reloads only after the dialog closes, whatever the dialog's
            ' result.
            oNivel.ShowDialog(Me)

            AccionPaginaEspecifica()
        End If

    End Sub

    ''' <summary>
    ''' Passes the key from column dgv_Id of the remembered row with operation code 3.
    ''' </summary>
    Private Sub ClickEnBotonModificar()
        Dim lidRegistro = Nothing
        If dgvEmpleados.Rows.Count > 0 AndAlso gRenglon >= 0 Then

            lidRegistro = dgvEmpleados(dgv_Id, gRenglon).Value

            Dim oNivel As New elteLix.frmNivel With {
                 .Visible = False}
            oNivel.UcNivel1.Servidor = pSRV
            oNivel.UcNivel1.BaseDeDatos = pBDD
            oNivel.UcNivel1.Nivel = lidRegistro
            oNivel.UcNivel1.Usuario = pUsuario
            oNivel.UcNivel1.ProcesoDeOperacion = 3
            oNivel.UcNivel1.InicializarControl()

            oNivel.WindowState = FormWindowState.Normal
            oNivel.StartPosition = FormStartPosition.CenterScreen
            oNivel.Tag = Me.Tag
            oNivel.ShowDialog(Me)
            AccionPaginaEspecifica()
        End If
    End Sub

    ''' <summary>
    ''' Used by both the button and a grid double click. It opens the dialog with operation code 8
    ''' for the remembered row.
    ''' </summary>
    Private Sub ClickEnBotonConsultar()

        Dim lidRegistro As Object = 0
        'Genera forma en modo consultar
        If dgvEmpleados.Rows.Count > 0 AndAlso gRenglon >= 0 Then

            lidRegistro = dgvEmpleados(dgv_Id, gRenglon).Value
            Dim oCatalogo As New elteLix.frmNivel With {
                 .Visible = False}
            oCatalogo.UcNivel1.Servidor = pSRV
            oCatalogo.UcNivel1.BaseDeDatos = pBDD
            oCatalogo.UcNivel1.Usuario = pUsuario
            oCatalogo.UcNivel1.Nivel = lidRegistro
            oCatalogo.UcNivel1.ProcesoDeOperacion = 8

            oCatalogo.UcNivel1.InicializarControl()

            oCatalogo.WindowState = FormWindowState.Normal
            oCatalogo.Tag = Me.Tag
            oCatalogo.ShowDialog(Me)
            AccionPaginaEspecifica()
        End If

    End Sub

    ''' <summary>
    ''' Opens the dialog with operation code 4 for the remembered row, then reloads the page in
    ''' tbPagina so that any change made in the dialog appears.
    ''' </summary>
    Private Sub ClickEnBotonBorrar()
        Dim lidRegistro = Nothing
        If dgvEmpleados.Rows.Count > 0 AndAlso gRenglon >= 0 Then

            lidRegistro = dgvEmpleados(dgv_Id, gRenglon).Value

            Dim oCatalogo As New elteLix.frmNivel With {
                 .Visible = False}
            oCatalogo.UcNivel1.Servidor = pSRV
            oCatalogo.UcNivel1.BaseDeDatos = pBDD
            oCatalogo.UcNivel1.Usuario = pUsuario
            oCatalogo.UcNivel1.Nivel = lidRegistro
            oCatalogo.UcNivel1.ProcesoDeOperacion = 4
            oCatalogo.UcNivel1.InicializarControl()

            oCatalogo.WindowState = FormWindowState.Normal
            oCatalogo.Tag = Me.Tag
            oCatalogo.ShowDialog(Me)
            AccionPaginaEspecifica()
        End If
    End Sub


End Class
