Public Class ucPoliticas

    Private pBDD As String = ""
    Private pSRV As String = ""
    Private pPolitica As Integer = 0
    ''' <summary>
    ''' Four characters read left to right as the flags for new, modify, view and delete. This
    ''' default does not set the flags below; only the MostrarBotones setter does.
    ''' </summary>
    Private pMostrarBotones As String = "1111"  'Si o No indica si mostrar los 4 botones basicos. Alta/Cambio/Consultar/Baja
    Private pNombreDeUsuario As String = Nothing 'Nombre del usuario que ingresó al sistema

    ''' <summary>
    ''' All four flags start False. If the host never assigns MostrarBotones, Load disables the new,
    ''' modify, view and delete buttons even though pMostrarBotones holds "1111".
    ''' </summary>
    Private pBotonNuevo As Boolean = False      'Indica si se puede mostrar el boton de Alta
    Private pBotonModifica As Boolean = False   'Indica si se puede mostrar el boton de Cambio
    Private pBotonConsulta As Boolean = False   'Indica si se puede mostrar el boton de Consulta
    Private pBotonBorra As Boolean = False      'Indica si se puede mostrar el boton de Baja

    ''' <summary>
    ''' gColumna and gRenglon hold the grid position last entered or double-clicked.
    ''' ClickEnBotonModificar, ClickEnBotonConsultar and ClickEnBotonBorrar read the policy id from
    ''' row gRenglon.
    ''' </summary>
    Private gColumna As Integer = 0
    Private gRenglon As Integer = 0
    Private lPagina As Integer = 1
    ''' <summary>
    ''' Rows per page requested from ProcesarCatalogoSimple by every paging method.
    ''' </summary>
    Private lTamañoDePagina As Integer = 50
    ''' <summary>
    ''' dgv_Id and dgv_Descripcion are column indexes that match the order of the designer's
    ''' AddRange: id first, description second.
    ''' </summary>
    Private Const dgv_Id As Integer = 0
    Private Const dgv_Descripcion As Integer = 1
    Private Const dgv_Seleccionar As Integer = 2
    Private Const dgv_Columnas As Integer = 3

    ''' <summary>
    ''' One shared instance of each helper serves every key filter and every page query made by this
    ''' control.
    ''' </summary>
    Private oProcGenerales As New clsProcGenerales.clsProcGenerales()
    Private oAccBDD As New clsAVI7N.clsAccesarBdD()

    ''' <summary>
    ''' The table name is passed as-is to every ProcesarCatalogoSimple call.
    ''' </summary>
    Private Const pTabla = "AVI026PDD"  'Tabla de políticas

    ''' <summary>
    ''' SRV and BDD need to be set before the control loads, because Load runs the first query with
    ''' pSRV and pBDD.
    ''' </summary>
    Public WriteOnly Property SRV As String
        Set(ByVal value As String)
            pSRV = value
        End Set
    End Property

    Public WriteOnly Property BDD As String
        Set(ByVal value As String)
            pBDD = value
        End Set
    End Property

    ''' <summary>
    ''' Each character goes through CBool, so "1" gives True and "0" gives False. For example,
    ''' "1010" enables new and view but not modify or delete. A non-empty value needs at least four
    ''' such characters. A blank value turns all four flags off.
    ''' </summary>
    Public WriteOnly Property MostrarBotones As String
        Set(ByVal value As String)
            pMostrarBotones = value
            If pMostrarBotones.ToString.Trim.Length > 0 Then
                pBotonNuevo = CBool(Mid(pMostrarBotones, 1, 1))
                pBotonModifica = CBool(Mid(pMostrarBotones, 2, 1))
                pBotonConsulta = CBool(Mid(pMostrarBotones, 3, 1))
                pBotonBorra = CBool(Mid(pMostrarBotones, 4, 1))
            Else
                pBotonNuevo = False
                pBotonModifica = False
                pBotonConsulta = False
                pBotonBorra = False
            End If
        End Set
    End Property

    ''' <summary>
    ''' Stored in pPolitica; no method shown here reads it.
    ''' </summary>
    Public WriteOnly Property Politica As Integer
        Set(ByVal value As Integer)
            pPolitica = value
        End Set
    End Property

    Public WriteOnly Property NombreDeUsuario As String
        Set(ByVal value As String)
            pNombreDeUsuario = value
        End Set
    End Property

    ''' <summary>
    ''' A negative row or column index means a header was clicked, so only body cells go on to open
    ''' the detail form.
    ''' </summary>
    Private Sub dgvRegistros_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRegistros.CellClick
        If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 Then

            'Mostrar el detalle de la politica
            If Me.dgvRegistros.Columns(e.ColumnIndex).Name = "dgvModificarPolitica" Then
                Dim lId As Integer = 0
                Dim lPoliticaE As String = ""

                lId = dgvRegistros(dgv_Id, e.RowIndex).Value
                lPoliticaE = dgvRegistros(dgv_Descripcion, e.RowIndex).Value

                ' The detail form receives this control's own button mask.
                ' It is shown modally, and the grid is not reloaded afterwards.
                Dim oCapDetalle = New frmPoliticasD()
                With oCapDetalle
                    .UcPoliticasD1.SRV = Me.pSRV
                    .UcPoliticasD1.BDD = Me.pBDD
                    .UcPoliticasD1.IdPoliticaE = lId
                    .UcPoliticasD1.txPoliticaE = lPoliticaE
                    .UcPoliticasD1.MostrarBotones = Me.pMostrarBotones
                    .UcPoliticasD1.NombreDeUsuario = Me.pNombreDeUsuario
                    .WindowState = FormWindowState.Normal
                    Call .ShowDialog()
                    .Dispose()
                End With
                Me.Cursor = Cursors.Default
            End If
        End If
    End Sub

    ''' <summary>
    ''' The position is recorded before ClickEnBotonModificar runs. On a header double-click
    ''' gRenglon becomes -1, and the guard in that method then skips opening the form.
    ''' </summary>
    Private Sub dgvRegistros_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRegistros.CellDoubleClick
        'Click de doble en la celda?
        gRenglon = e.RowIndex
        gColumna = e.ColumnIndex
        If pBotonModifica Then ClickEnBotonModificar()
    End Sub

    ''' <summary>
    ''' CellEnter and RowEnter keep gRenglon in step with keyboard and mouse navigation, so the
    ''' toolbar buttons act on the row the user is on.
    ''' </summary>
    Private Sub dgvRegistros_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRegistros.CellEnter
        'Entrada al Cell?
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

    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        ClickEnBotonNuevo()
    End Sub

    Private Sub btnBorrar_Click(sender As Object, e As EventArgs) Handles btnBorrar.Click
        ClickEnBotonBorrar()
    End Sub

    Private Sub btnConsultar_Click(sender As Object, e As EventArgs) Handles btnConsultar.Click
        ClickEnBotonConsultar()
    End Sub

    Private Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click
        ClickEnBotonModificar()
    End Sub

    'Poner el Video Tutorial
    Private Sub pbVideoTutorial_Click(sender As Object, e As EventArgs) Handles pbVideoTutorial.Click
        Dim oVideo As New clsVideoTutorial.clsVideoTutorial
        With oVideo
            .Video = "https://www.youtube.com/watch?v=G2_O9i5CJpg"
            .VideoTutorial()
        End With
    End Sub

    ''' <summary>
    ''' Any text cell put into edit mode is forced to upper case, the same casing tbBuscar uses for
    ''' search text.
    ''' </summary>
    Private Sub dgvRegistros_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgvRegistros.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            DirectCast(e.Control, TextBox).CharacterCasing = CharacterCasing.Upper
        End If
    End Sub

    Private Sub tbBuscar_GotFocus(sender As Object, e As EventArgs) Handles tbBuscar.GotFocus
        tbBuscar.BackColor = Color.Yellow
    End Sub

    ''' <summary>
    ''' PageUp goes one page back and PageDown one page forward, just like the left and right
    ''' arrows. Enter calls AccionTeclaIntro, which does nothing, and the up-style keys leave at
    ''' once.
    ''' </summary>
    Private Sub frmCatalogos_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.End, Keys.NumPad1
                AccionTeclaFin()
            Case Keys.Home, Keys.NumPad7
                AccionTeclaInicio()
            Case Keys.Left, Keys.PageUp, Keys.NumPad4, Keys.NumPad9
                AccionFlechaIzquierda()
            Case Keys.Right, Keys.PageDown, Keys.NumPad6, Keys.NumPad3
                AccionFlechaDerecha()
            Case Keys.Enter
                AccionTeclaIntro(True)
            Case Keys.Up, Keys.NumPad2, Keys.NumPad5, Keys.NumPad8
                Exit Sub
            Case Else
        End Select
    End Sub

    Private Sub tbBuscar_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbBuscar.KeyPress
        If e.KeyChar = Chr(13) Then
            BuscarInformacion()
        End If
    End Sub

    ''' <summary>
    ''' On Enter, the typed page is clamped before loading. For example, "9" with "4" pages becomes
    ''' 4, and "0" or blank text becomes 1. The local lPagina hides the field of the same name.
    ''' AccionPaginaEspecifica then reads the corrected tbPagina text.
    ''' </summary>
    Private Sub tbPagina_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbPagina.KeyPress
        If e.KeyChar = Chr(13) Then
            Dim lPagina As Integer = 0
            Dim lPaginas As Integer = 0

            If IsNumeric(tbPagina.Text) Then
                lPagina = CInt(tbPagina.Text)
            End If

            If IsNumeric(tbPaginas.Text) Then
                lPaginas = CInt(tbPaginas.Text)
            End If

            If lPagina > 0 Then
                If lPagina > lPaginas Then
                    tbPagina.Text = lPaginas
                End If
            Else
                tbPagina.Text = 1
            End If

            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            AccionPaginaEspecifica()
            Me.Cursor = Cursors.Default
            Application.DoEvents()
        Else
            ' Any other key goes through SoloNumeros. A returned zero marks the key as handled, so
            ' it never reaches the box.
            Dim lKey As Short = Asc(UCase(e.KeyChar))   'Si no presionó el ENTER valida que sean sólo numeros
            lKey = oProcGenerales.SoloNumeros(lKey, False)
            If lKey = 0 Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' The first page is loaded with the current search text. A failure in that query is reported,
    ''' and the button states below are still applied even when the grid stays empty.
    ''' </summary>
    Private Sub frmCatalogoGenerico_Load(sender As Object, e As EventArgs) Handles Me.Load
        tbPagina.Text = "1"
        Try
            AccionTeclaInicio()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message)
        End Try

        ' All four button states come from the MostrarBotones flags.
        btnNuevo.Enabled = pBotonNuevo
        btnConsultar.Enabled = pBotonConsulta
        btnModificar.Enabled = pBotonModifica
        btnBorrar.Enabled = pBotonBorra
    End Sub

    Private Sub tbBuscar_LostFocus(sender As Object, e As EventArgs) Handles tbBuscar.LostFocus
        tbBuscar.BackColor = Control.DefaultBackColor
    End Sub

    Private Sub dgvRegistros_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles dgvRegistros.PreviewKeyDown
        Select Case e.KeyCode
            Case Keys.NumPad1, Keys.NumPad4
                Exit Sub
            Case Keys.NumPad5, Keys.NumPad6, Keys.NumPad7, Keys.Left, Keys.Right, Keys.Enter, Keys.PageUp, Keys.PageDown, Keys.End, Keys.Home
                Exit Sub
        End Select
    End Sub

    Private Sub dgvRegistros_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRegistros.RowEnter
        gColumna = e.ColumnIndex
        gRenglon = e.RowIndex
    End Sub

    ''' <summary>
    ''' Offsets keep the search, paging and video controls pinned to the right edge and the action
    ''' buttons to the bottom. At the default size of 804 by 462, the grid becomes 796 wide and 345
    ''' tall, and the buttons sit at top 406.
    ''' </summary>
    Private Sub ucPoliticas_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        pbVideoTutorial.Left = Me.Width - 30
        btnBuscar.Left = Me.Width - 365
        tbBuscar.Width = Me.Width - 455
        gbPaginar.Left = Me.Width - 315
        dgvRegistros.Height = Me.Height - 117
        dgvRegistros.Width = Me.Width - 8
        btnNuevo.Top = Me.Height - 56
        btnModificar.Top = Me.Height - 56
        btnConsultar.Top = Me.Height - 56
        btnBorrar.Top = Me.Height - 56
    End Sub

    Private Sub tbActualizar_TextChanged(sender As Object, e As EventArgs) Handles tbActualizar.TextChanged
    End Sub

    ''' <summary>
    ''' Every keystroke filters the rows already on the current page without querying the database.
    ''' Enter or btnBuscar runs the database search instead.
    ''' </summary>
    Private Sub tbBuscar_TextChanged(sender As Object, e As EventArgs) Handles tbBuscar.TextChanged
        FiltrarGrid()
    End Sub

    ''' <summary>
    ''' Appends a button column named dgvModificarDetalle after the designer columns. Its index
    ''' would be 5, beyond the cells that LlenarGridDePoliticas fills.
    ''' </summary>
    Private Sub AgregarColumnaBotonAlGrid()
        'Agrega la columna de Modificacion
        Dim button As New DataGridViewButtonColumn()
        button.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        button.HeaderText = "Modificar detalle"
        button.Name = "dgvModificarDetalle"
        button.ReadOnly = False
        dgvRegistros.Columns.Add(button)
    End Sub

    ''' <summary>
    ''' Returns all three query pieces through ByRef, so every paging method sends the same columns,
    ''' filter and order.
    ''' </summary>
    Private Sub ArmaCamposParaConsulta(ByRef Campos As String, ByRef Condiciones As String, ByRef OrdenadoPor As String)

        '--- Campos que se van a consultar
        Campos = "[IdPoliticaE],[Descripcion],[Fecha],[Vigente]"

        '--- Condiciones / Filtro
        If IsNumeric(tbBuscar.Text.Trim) Then
            Condiciones = "IdPoliticaE = " & CLng(tbBuscar.Text)
        Else
            ' Single quotes are doubled so the text stays inside the literal, for example AB'C
            ' becomes '%AB''C%'.
            Condiciones = "Descripcion like '%" & tbBuscar.Text.Trim.Replace("'", "''") & "%'"
        End If

        '--- Ordenado por:
        OrdenadoPor = "[IdPoliticaE]"

    End Sub

    ''' <summary>
    ''' Filters only the rows of the page currently loaded; rows on other pages are not considered.
    ''' </summary>
    Private Sub FiltrarGrid()

        ' This is a string comparison, so it is true for any non-blank search text.
        If tbBuscar.Text.Trim > "" Then
            ' The grid is hidden while rows are toggled, so it repaints once instead of once per
            ' row.
            dgvRegistros.Visible = False

            For lCont As Integer = 0 To dgvRegistros.Rows.Count - 1
                Try
                    ' Contains is case-sensitive. Because tbBuscar forces upper case, only
                    ' descriptions stored in upper case match. A row whose description value
                    ' cannot be read is skipped by the empty Catch.
                    If dgvRegistros.Item(dgv_Descripcion, lCont).Value.Contains(tbBuscar.Text.Trim) Then
                        dgvRegistros.Rows.Item(lCont).Visible = True
                    Else
                        ' The current cell is cleared first because DataGridView refuses to hide
                        ' the row that holds the current cell.
                        dgvRegistros.CurrentCell = Nothing
                        dgvRegistros.Rows.Item(lCont).Visible = False
                    End If
                Catch ex As Exception
                End Try
            Next
            dgvRegistros.Visible = True

        Else
            ' With blank search text, every row on the page is shown again.
            For lCont As Integer = 0 To dgvRegistros.Rows.Count - 1
                Try
                    dgvRegistros.Rows.Item(lCont).Visible = True
                Catch ex As Exception
                End Try
            Next

        End If

    End Sub

    ''' <summary>
    ''' Public, so a caller can fill the grid from its own DataSet. The rows must be in a table
    ''' named "Articulos" with the columns IdPoliticaE, Descripcion, Fecha and Vigente.
    ''' </summary>
    Public Sub LlenarGridDePoliticas(DS As DataSet)
        Dim oRow As DataRow

        '--- Borrado de los datos que presenta el grid
        dgvRegistros.Rows.Clear()                       'Borra los datos
        dgvRegistros.DataSource = Nothing               'Quita los datos del grid
        dgvRegistros.Visible = False                    'Lo apaga

        '--- Recorre los datos que trajo la consulta
        If DS.Tables.Contains("Articulos") AndAlso DS.Tables("Articulos").Rows.Count > 0 Then
            For Each oRow In DS.Tables("Articulos").Rows
                ' A blank row is added first and then filled cell by cell through the index of the
                ' last row. The array has six slots, one more than the five designer columns.
                Dim oArreglo(5) As Object
                dgvRegistros.Rows.Add(oArreglo)
                dgvRegistros.Item(dgv_Id, dgvRegistros.Rows.Count - 1).Value = oRow("IdPoliticaE")
                dgvRegistros.Item(dgv_Descripcion, dgvRegistros.Rows.Count - 1).Value = oRow("Descripcion").ToString.Trim
                dgvRegistros.Item(2, dgvRegistros.Rows.Count - 1).Value = oRow("Fecha")
                ' Vigente is written as trimmed text into the check box column.
                dgvRegistros.Item(3, dgvRegistros.Rows.Count - 1).Value = oRow("Vigente").ToString.Trim
                ' An empty string is written to the Modificar button cell, which CellClick uses to
                ' open the detail form.
                dgvRegistros.Item(4, dgvRegistros.Rows.Count - 1).Value = ""

            Next
        End If

        dgvRegistros.Visible = True                     'Lo prende
        dgvRegistros.AutoResizeColumns()                'Le ajusta el ancho a todas las columnas
    End Sub

    ''' <summary>
    ''' Reloads the page number typed in tbPagina with the current search filter. Non-numeric text
    ''' is sent as page 0. After a form closes, the add, modify, view and delete methods call this
    ''' so the same page is shown again.
    ''' </summary>
    Private Sub AccionPaginaEspecifica()
        'Me va a traer los datos de una pagina especifica
        Me.Cursor = Cursors.WaitCursor      'Cambia el icono del mouse por uno que indica que está trabajando
        Application.DoEvents()              'Obliga a procesar las intrucciones de mouse y teclados pendientes

        Dim oDs As New DataSet
        Dim lPagina As Integer = 0
        Dim lPaginas As Integer = 0

        If IsNumeric(tbPagina.Text) Then
            lPagina = CInt(tbPagina.Text.Trim)
        End If

        '--- Consulta la informacion
        Dim Campos As String = Nothing                      'Campos que quiero traer de información (Opcional, por defecto trae todos)
        Dim Condiciones As String = Nothing                 'Condiciones / Filtro (Opcional, por defecto trae todo, pero es sin filtro)
        Dim OrdenarPor As String = Nothing                  'Ordenado por (Opcional, por defecto se ordena por el campo Nombre)

        '--- Indica los campos de la consulta, las condiciones y por que se va ordenar
        ArmaCamposParaConsulta(Campos, Condiciones, OrdenarPor)

        ' lPagina and lPaginas are written back to the two text boxes after this call, so whatever
        ' the call leaves in them becomes the displayed page and total.
        oDs = oAccBDD.ProcesarCatalogoSimple(pSRV,
                                             pBDD,
                                             pTabla,
                                             Campos,
                                             Condiciones,
                                             OrdenarPor,
                                             lPagina,
                                             lTamañoDePagina,
                                             lPaginas)

        Call LlenarGridDePoliticas(oDs)

        tbPagina.Text = CStr(lPagina)
        tbPaginas.Text = CStr(lPaginas)

        Me.Cursor = Cursors.Default         'Cambia el icono del mouse a su valor original
        Application.DoEvents()              'Obliga a procesar las intrucciones de mouse y teclados pendientes
    End Sub

    ''' <summary>
    ''' Always asks for page 1. It is used at load and by BuscarInformacion, and for the Home and
    ''' NumPad7 keys.
    ''' </summary>
    Private Sub AccionTeclaInicio()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Dim oDs As New DataSet
        Dim lPagina As Integer = 1
        Dim lPaginas As Integer = 0

        '--- Consulta la informacion
        Dim Campos As String = Nothing                      'Campos que quiero traer de información (Opcional, por defecto trae todos)
        Dim Condiciones As String = Nothing                 'Condiciones / Filtro (Opcional, por defecto trae todo, pero es sin filtro)
        Dim OrdenarPor As String = Nothing                  'Ordenado por (Opcional, por defecto se ordena por el campo Nombre)

        '--- Indica los campos de la consulta, las condiciones y por que se va ordenar
        ArmaCamposParaConsulta(Campos, Condiciones, OrdenarPor)

        oDs = oAccBDD.ProcesarCatalogoSimple(pSRV,
                                             pBDD,
                                             pTabla,
                                             Campos,
                                             Condiciones,
                                             OrdenarPor,
                                             lPagina,
                                             lTamañoDePagina,
                                             lPaginas)

        Call LlenarGridDePoliticas(oDs)

        tbPagina.Text = CStr(lPagina)
        tbPaginas.Text = CStr(lPaginas)

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Asks for the page number shown in tbPaginas, that is, the last page of the previous query.
    ''' </summary>
    Private Sub AccionTeclaFin()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Dim oDs As New DataSet
        Dim lPagina As Integer = 0
        Dim lPaginas As Integer = 0

        '--- Busca cual es la ultima página
        If IsNumeric(tbPaginas.Text) Then
            lPagina = tbPaginas.Text
        End If

        If IsNumeric(tbPaginas.Text) AndAlso lPagina > CInt(tbPaginas.Text.Trim) Then
            lPagina = CInt(tbPaginas.Text.Trim)
        End If

        '--- Consulta la informacion
        Dim Campos As String = Nothing                      'Campos que quiero traer de información (Opcional, por defecto trae todos)
        Dim Condiciones As String = Nothing                 'Condiciones / Filtro (Opcional, por defecto trae todo, pero es sin filtro)
        Dim OrdenarPor As String = Nothing                  'Ordenado por (Opcional, por defecto se ordena por el campo Nombre)

        '--- Indica los campos de la consulta, las condiciones y por que se va ordenar
        ArmaCamposParaConsulta(Campos, Condiciones, OrdenarPor)

        oDs = oAccBDD.ProcesarCatalogoSimple(pSRV,
                                             pBDD,
                                             pTabla,
                                             Campos,
                                             Condiciones,
                                             OrdenarPor,
                                             lPagina,
                                             lTamañoDePagina,
                                             lPaginas)

        Call LlenarGridDePoliticas(oDs)

        tbPagina.Text = CStr(lPagina)
        tbPaginas.Text = CStr(lPaginas)

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Goes one page back and never below 1. For example, page 1 gives 0, which is raised back to 1
    ''' and reloads the same page.
    ''' </summary>
    Private Sub AccionFlechaIzquierda()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Dim oDs As New DataSet
        Dim lPagina As Integer = 0
        Dim lPaginas As Integer = 0

        '--- Busca en que pagina va
        If IsNumeric(tbPagina.Text) Then
            lPagina = tbPagina.Text
        End If

        lPagina -= 1
        If lPagina < 1 Then
            lPagina = 1
        End If

        '--- Consulta la informacion
        Dim Campos As String = Nothing                      'Campos que quiero traer de información (Opcional, por defecto trae todos)
        Dim Condiciones As String = Nothing                 'Condiciones / Filtro (Opcional, por defecto trae todo, pero es sin filtro)
        Dim OrdenarPor As String = Nothing                  'Ordenado por (Opcional, por defecto se ordena por el campo Nombre)

        '--- Indica los campos de la consulta, las condiciones y por que se va ordenar
        ArmaCamposParaConsulta(Campos, Condiciones, OrdenarPor)

        oDs = oAccBDD.ProcesarCatalogoSimple(pSRV,
                                             pBDD,
                                             pTabla,
                                             Campos,
                                             Condiciones,
                                             OrdenarPor,
                                             lPagina,
                                             lTamañoDePagina,
                                             lPaginas)

        Call LlenarGridDePoliticas(oDs)

        tbPagina.Text = CStr(lPagina)
        tbPaginas.Text = CStr(lPaginas)

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Goes one page forward, capped at the total shown. For example, page 4 of 4 gives 5, which is
    ''' lowered to 4. With a total of 0, the request is for page 0.
    ''' </summary>
    Private Sub AccionFlechaDerecha()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Dim oDs As New DataSet
        Dim lPagina As Integer = 0
        Dim lPaginas As Integer = 0

        '--- Busca en que pagina va
        If IsNumeric(tbPagina.Text) Then
            lPagina = tbPagina.Text
        End If

        lPagina = lPagina + 1

        If IsNumeric(tbPaginas.Text) Then
            lPaginas = tbPaginas.Text
        End If

        If lPagina > lPaginas Then
            lPagina = lPaginas
        End If

        '--- Consulta la informacion
        Dim Campos As String = Nothing                      'Campos que quiero traer de información (Opcional, por defecto trae todos)
        Dim Condiciones As String = Nothing                 'Condiciones / Filtro (Opcional, por defecto trae todo, pero es sin filtro)
        Dim OrdenarPor As String = Nothing                  'Ordenado por (Opcional, por defecto se ordena por el campo Nombre)

        '--- Indica los campos de la consulta, las condiciones y por que se va ordenar
        ArmaCamposParaConsulta(Campos, Condiciones, OrdenarPor)

        oDs = oAccBDD.ProcesarCatalogoSimple(pSRV,
                                             pBDD,
                                             pTabla,
                                             Campos,
                                             Condiciones,
                                             OrdenarPor,
                                             lPagina,
                                             lTamañoDePagina,
                                             lPaginas)

        Call LlenarGridDePoliticas(oDs)


        tbPagina.Text = CStr(lPagina)
        tbPaginas.Text = CStr(lPaginas)

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    Private Sub AccionTeclaIntro(Esconder As Boolean)
    End Sub

    ''' <summary>
    ''' A new search always restarts at page 1, because the old page number may not exist under the
    ''' new filter.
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
    ''' Opens the capture form in add mode with id 0. The Rows.Count test is always true, so the
    ''' form always opens. The form is shown modally and owned by this
    ''' control, and the current page is reloaded after it closes.
    ''' </summary>
    Private Sub ClickEnBotonNuevo()
        'Abre el programa de capturar un nueva articulo y cuando regrese actualiza el grid
        If dgvRegistros.Rows.Count >= 0 Then
            Dim ofrmSolicitud = New frmPolitica()
            With ofrmSolicitud

                .Visible = False
                .UcPolitica1.Servidor = pSRV
                .UcPolitica1.BaseDeDatos = pBDD
                .UcPolitica1.Usuario = pNombreDeUsuario
                .UcPolitica1.IdPoliticaE = 0
                ' All connection, user, id and mode values are assigned before InicializarControl
                ' is called, so it runs with them already set.
                .UcPolitica1.ProcesoDeOperacion = AVIconstantes.EnumCapturas.eAlta
                .UcPolitica1.InicializarControl()
                .WindowState = FormWindowState.Normal
                .StartPosition = FormStartPosition.CenterScreen
                .Tag = Me.Tag
                Call .ShowDialog(Me)
            End With
            AccionPaginaEspecifica()
        End If
    End Sub
    ''' <summary>
    ''' Opens the capture form in change mode for the row at gRenglon. The grid needs at least one
    ''' row, and the id must be readable as an Integer.
    ''' </summary>
    Private Sub ClickEnBotonModificar()
        'Abre el programa de capturar un nueva articulo y cuando regrese actualiza el grid
        Dim lId As Integer = 0
        If dgvRegistros.Rows.Count > 0 AndAlso gRenglon >= 0 Then
            lId = Me.dgvRegistros(dgv_Id, gRenglon).Value
            Dim ofrmSolicitud = New frmPolitica()
            With ofrmSolicitud
                .Visible = False
                .UcPolitica1.Servidor = pSRV
                .UcPolitica1.BaseDeDatos = pBDD
                .UcPolitica1.Usuario = pNombreDeUsuario
                .UcPolitica1.IdPoliticaE = lId
                .UcPolitica1.ProcesoDeOperacion = AVIconstantes.EnumCapturas.eCambio
                .UcPolitica1.InicializarControl()
                .WindowState = FormWindowState.Normal
                .StartPosition = FormStartPosition.CenterScreen
                .Tag = Me.Tag
                Call .ShowDialog(Me)
                .Dispose()
            End With
            AccionPaginaEspecifica()
        End If
    End Sub
    ''' <summary>
    ''' Same flow as modify but in view mode. StartPosition is not set here, so the form keeps its
    ''' own default position.
    ''' </summary>
    Private Sub ClickEnBotonConsultar()
        'Abre el programa de capturar un nueva articulo y cuando regrese actualiza el grid
        Dim lId As Integer = 0
        If dgvRegistros.Rows.Count > 0 AndAlso gRenglon >= 0 Then
            lId = Me.dgvRegistros(dgv_Id, gRenglon).Value
            Dim ofrmSolicitud = New frmPolitica()
            With ofrmSolicitud
                .Visible = False
                .UcPolitica1.Servidor = pSRV
                .UcPolitica1.BaseDeDatos = pBDD
                .UcPolitica1.Usuario = pNombreDeUsuario
                .UcPolitica1.IdPoliticaE = lId
                .UcPolitica1.ProcesoDeOperacion = AVIconstantes.EnumCapturas.eConsultar
                .UcPolitica1.InicializarControl()
                .WindowState = FormWindowState.Normal
                .Tag = Me.Tag
                Call .ShowDialog(Me)
                .Dispose()
            End With
            AccionPaginaEspecifica()
        End If
    End Sub

    ''' <summary>
    ''' Same flow in delete mode. The reload after the form closes removes the deleted policy from
    ''' the page if the deletion went through.
    ''' </summary>
    Private Sub ClickEnBotonBorrar()
        'Abre el programa de capturar un nueva articulo y cuando regrese actualiza el grid
        Dim lId As Integer = 0
        If dgvRegistros.Rows.Count > 0 AndAlso gRenglon >= 0 Then
            lId = Me.dgvRegistros(dgv_Id, gRenglon).Value
            Dim ofrmSolicitud = New frmPolitica()
            With ofrmSolicitud
                .Visible = False
                .UcPolitica1.Servidor = pSRV
                .UcPolitica1.BaseDeDatos = pBDD
                .UcPolitica1.Usuario = pNombreDeUsuario
                .UcPolitica1.IdPoliticaE = lId
                .UcPolitica1.ProcesoDeOperacion = AVIconstantes.EnumCapturas.eEliminar
                .UcPolitica1.InicializarControl()
                .WindowState = FormWindowState.Normal
                .Tag = Me.Tag
                Call .ShowDialog(Me)
                .Dispose()
            End With
            AccionPaginaEspecifica()
        End If
    End Sub

End Class
