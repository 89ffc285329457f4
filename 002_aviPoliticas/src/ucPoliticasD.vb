Imports clsProcGenerales
''' <summary>
''' User control that lists the detail lines of one policy from table pTabla, filtered by
''' pIdPoliticaE and loaded 50 rows at a time through oAccBDD.ProcesarCatalogo. The host must set
''' SRV, BDD, IdPoliticaE, txPoliticaE, MostrarBotones and NombreDeUsuario before the control loads,
''' because Load reads them to fill the grid, the title box and the button states.
''' </summary>
Public Class ucPoliticasD

    'Controlar las variables publicas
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
    Public WriteOnly Property IdPoliticaE As Integer
        Set(ByVal value As Integer)
            pIdPoliticaE = value
        End Set
    End Property
    Public WriteOnly Property txPoliticaE As String
        Set(ByVal value As String)
            ptxPoliticaE = value
        End Set
    End Property
    ''' <summary>
    ''' Each of the first four characters is a flag converted with CBool, in the order New, Modify,
    ''' Consult, Delete. For example, "1101" enables New, Modify and Delete and disables Consult.
    ''' The value must hold at least four numeric characters, since Mid returns an empty string past
    ''' the end and a non-numeric character cannot be converted.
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
                ' An empty or blank value turns all four buttons off.
                pBotonNuevo = False
                pBotonModifica = False
                pBotonConsulta = False
                pBotonBorra = False
            End If

        End Set
    End Property
    Public WriteOnly Property NombreDeUsuario As String
        Set(ByVal value As String)
            pNombreDeUsuario = value
        End Set
    End Property

    Dim pBDD As String = ""
    Dim pSRV As String = ""
    Dim pIdPoliticaE As Integer = 0
    Dim ptxPoliticaE As String = ""
    ''' <summary>
    ''' The default "1111" is never parsed on its own, and the pBoton flags start False. Unless
    ''' MostrarBotones is set, Load disables all four buttons.
    ''' </summary>
    Dim pMostrarBotones As String = "1111"
    Dim pNombreDeUsuario As String = Nothing
    Dim pBotonNuevo As Boolean = False
    Dim pBotonModifica As Boolean = False
    Dim pBotonConsulta As Boolean = False
    Dim pBotonBorra As Boolean = False

    ''' <summary>
    ''' gColumna and gRenglon hold the cell last entered or double-clicked. gRenglon is the row
    ''' whose column 0 the button handlers read as the detail id.
    ''' </summary>
    Dim gColumna As Integer = 0
    Dim gRenglon As Integer = 0

    Dim lPagina As Integer = 1
    ''' <summary>
    ''' This page size is passed to every ProcesarCatalogo call, so each grid page shows at most 50
    ''' rows.
    ''' </summary>
    Dim lTamañoDePagina As Integer = 50

    Const pTabla As String = "AVI026DDD"

    Dim oProcGenerales As New clsProcGenerales.clsProcGenerales
    Dim oAccBDD As New clsAVI7N.clsAccesarBdD

    ''' <summary>
    ''' A double-click opens the modify dialog for that row when the Modify button is enabled. A
    ''' double-click on a column header gives RowIndex -1, and the gRenglon &gt;= 0 check in
    ''' ClickEnBotonModificar then skips it.
    ''' </summary>
    Private Sub dgvPoliticas_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPoliticas.CellDoubleClick
        gRenglon = e.RowIndex
        gColumna = e.ColumnIndex

        If btnModificar.Enabled Then
            ClickEnBotonModificar()
        End If
    End Sub

    Private Sub dgvPoliticas_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPoliticas.CellEnter
        gColumna = e.ColumnIndex
        gRenglon = e.RowIndex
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

    Private Sub pbVideoTutorial_Click(sender As Object, e As EventArgs) Handles pbVideoTutorial.Click
        Dim oVideoTutorial As New clsVideoTutorial.clsVideoTutorial With {
            .Video = "https://www.youtube.com/watch?v=G2_O9i5CJpg"
        }
        oVideoTutorial.VideoTutorial()
    End Sub

    ''' <summary>
    ''' Any text typed into a grid cell is forced to upper case. This matches the read-only title
    ''' box, which also uses upper case.
    ''' </summary>
    Private Sub dgvPoliticas_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgvPoliticas.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            CType(e.Control, TextBox).CharacterCasing = CharacterCasing.Upper
        End If
    End Sub

    ''' <summary>
    ''' Keys on the control map to paging: End/NumPad1 goes to the last page, Home/NumPad7 to the
    ''' first, PageUp/Left/NumPad4/NumPad9 to the previous page, and PageDown/Right/NumPad6/NumPad3
    ''' to the next. Enter calls AccionTeclaIntro, which has an empty body, and the vertical keys do
    ''' nothing.
    ''' </summary>
    Private Sub frmCatalogos_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.End, Keys.NumPad1
                AccionTeclaFin()

            Case Keys.Home, Keys.NumPad7
                AccionTeclaInicio()

            Case Keys.PageUp, Keys.Left, Keys.NumPad4, Keys.NumPad9
                AccionFlechaIzquierda()

            Case Keys.PageDown, Keys.Right, Keys.NumPad6, Keys.NumPad3
                AccionFlechaDerecha()

            Case Keys.Enter
                AccionTeclaIntro(True)

            Case Keys.NumPad8, Keys.Up, Keys.NumPad2, Keys.NumPad5

        End Select

    End Sub
    Private Sub tbBuscar_KeyPress(sender As Object, e As KeyPressEventArgs)
        If e.KeyChar = Chr(13) Then
            Call BuscarInformacion()
        End If
    End Sub
    ''' <summary>
    ''' When Enter is pressed, the typed page is clamped into the range before loading. With 4
    ''' pages, typing 9 loads page 4, and typing 0 or non-numeric text loads page 1.
    ''' </summary>
    Private Sub tbPagina_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbPagina.KeyPress
        If e.KeyChar = Chr(13) Then
            Dim PaginaCapturada As Integer = 0
            Dim PaginaTotal As Integer = 0

            If IsNumeric(tbPagina.Text) Then
                PaginaCapturada = CInt(tbPagina.Text)
            End If

            If IsNumeric(tbPaginas.Text) Then
                PaginaTotal = CInt(tbPaginas.Text)
            End If

            If PaginaCapturada > 0 Then
                If PaginaCapturada > PaginaTotal Then
                    ' Assigning an Integer to Text relies on implicit conversion. If tbPaginas is
                    ' empty, PaginaTotal stays 0 and the box shows "0".
                    tbPagina.Text = PaginaTotal
                End If
            Else
                tbPagina.Text = 1
            End If

            ' Setting the wait cursor and calling DoEvents lets the cursor repaint before the
            ' blocking database call.
            Cursor = Cursors.WaitCursor
            System.Windows.Forms.Application.DoEvents()

            Call AccionPaginaEspecifica()

            Cursor = Cursors.Default
            System.Windows.Forms.Application.DoEvents()

            Exit Sub
        End If

        ' Any key other than Enter is passed through oProcGenerales.SoloNumeros. When it returns
        ' 0, the keystroke is marked handled and never reaches the box.
        Dim Tecla As Short = Asc(UCase(e.KeyChar))
        Tecla = oProcGenerales.SoloNumeros(Tecla, False)

        If Tecla = 0 Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Load shows the policy text, loads page 1 and then applies the button flags parsed from
    ''' MostrarBotones.
    ''' </summary>
    Private Sub frmCatalogoGenerico_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        tbPagina.Text = "1"
        tbPoliticaDescripcion.Text = ptxPoliticaE

        ' Any exception from the first load is swallowed, so the control still appears, with an
        ' empty grid, and the buttons still get their states.
        Try
            Call AccionTeclaInicio()

        Catch ex As Exception

        End Try

        btnNuevo.Enabled = pBotonNuevo
        btnModificar.Enabled = pBotonModifica
        btnConsultar.Enabled = pBotonConsulta
        btnBorrar.Enabled = pBotonBorra

    End Sub

    Private Sub dgvPoliticas_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles dgvPoliticas.PreviewKeyDown
        Select Case e.KeyCode
            Case Keys.NumPad1, Keys.NumPad4

            Case Else
                If Not (e.KeyCode = Keys.NumPad5 OrElse e.KeyCode = Keys.NumPad6 OrElse e.KeyCode = Keys.NumPad7 OrElse
                        e.KeyCode = Keys.Left OrElse e.KeyCode = Keys.Right OrElse
                        e.KeyCode = Keys.Enter OrElse e.KeyCode = Keys.PageDown OrElse e.KeyCode = Keys.PageUp OrElse
                        e.KeyCode = Keys.End OrElse e.KeyCode = Keys.Home) AndAlso
                        e.IsInputKey Then

                End If
        End Select
    End Sub

    Private Sub dgvPoliticas_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPoliticas.RowEnter
        gColumna = e.ColumnIndex
        gRenglon = e.RowIndex
    End Sub
    ''' <summary>
    ''' Resize keeps fixed margins from the right and bottom edges. At the designer size of 752 x
    ''' 462, the pager box sits at left 464, the grid is 742 x 315 and the action buttons sit at top
    ''' 402.
    ''' </summary>
    Private Sub ucPoliticas_Resize(sender As System.Object, e As System.EventArgs) Handles Me.Resize
        pbVideoTutorial.Left = Me.Width - 30

        tbPoliticaDescripcion.Width = Me.Width - 138

        gbPaginar.Left = Me.Width - 288

        dgvPoliticas.Height = Me.Height - 147
        dgvPoliticas.Width = Me.Width - 10

        btnNuevo.Top = Me.Height - 60
        btnModificar.Top = Me.Height - 60
        btnConsultar.Top = Me.Height - 60
        btnBorrar.Top = Me.Height - 60
    End Sub

#Region "Carga de catalogos"
    ''' <summary>
    ''' Appends a button column titled "Modificar detalle" to the grid after whatever columns it
    ''' already holds.
    ''' </summary>
    Private Sub AgregarColumnaBotonAlGrid()

        Dim clmBoton As New DataGridViewButtonColumn

        clmBoton.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        clmBoton.HeaderText = "Modificar detalle"
        clmBoton.Name = "dgvModificarDetalle"
        clmBoton.ReadOnly = False

        dgvPoliticas.Columns.Add(clmBoton)

    End Sub
    ''' <summary>
    ''' The three strings are handed to ProcesarCatalogo as the field list, filter and sort.
    ''' IdPoliticaD comes first, and the button handlers read it from column 0. Sorting by it keeps
    ''' the page contents stable between calls.
    ''' </summary>
    Private Sub ArmaCamposParaConsulta(ByRef Campos As String,
                                        ByRef Condiciones As String,
                                        ByRef OrdenadoPor As String)

        Campos = "[IdPoliticaD],[Descripcion],[Bold],[Underline],[FechaActualizacion]"
        ' The filter is built by concatenating the integer id, so it always contains a number. An
        ' unset id gives "IdPoliticaE = 0".
        Condiciones = "IdPoliticaE = " & pIdPoliticaE
        OrdenadoPor = "[IdPoliticaD]"

    End Sub
    ''' <summary>
    ''' Reloads the page number currently typed in tbPagina. Every dialog handler calls it after the
    ''' dialog closes, so changes show up on the page the user was on.
    ''' </summary>
    Private Sub AccionPaginaEspecifica()
        Cursor = Cursors.WaitCursor

        System.Windows.Forms.Application.DoEvents()

        Dim xPagina As Integer = 0
        Dim xPaginas As Integer = 0
        Dim Campos As Object = Nothing
        Dim Condiciones As Object = Nothing
        Dim OrdenadoPor As Object = Nothing

        If IsNumeric(tbPagina.Text) Then
            ' Text that is not numeric leaves xPagina at 0, and that 0 is what gets passed to
            ' ProcesarCatalogo.
            xPagina = Integer.Parse(tbPagina.Text.Trim)
        End If

        ArmaCamposParaConsulta(Campos, Condiciones, OrdenadoPor)

        oAccBDD.ProcesarCatalogo(pSRV, pBDD, pTabla, Campos, Condiciones, OrdenadoPor, dgvPoliticas, xPagina, lTamañoDePagina, xPaginas)

        ' Both boxes are rewritten from xPagina and xPaginas as they stand after the call, so the
        ' page count refreshes on every load.
        tbPagina.Text = xPagina
        tbPaginas.Text = xPaginas.ToString

        Cursor = Cursors.Default
        System.Windows.Forms.Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Always requests page 1, regardless of what tbPagina holds.
    ''' </summary>
    Private Sub AccionTeclaInicio()
        Cursor = Cursors.WaitCursor

        System.Windows.Forms.Application.DoEvents()

        Dim xPagina As Integer = 1
        Dim xPaginas As Integer = 0
        Dim Campos As Object = Nothing
        Dim Condiciones As Object = Nothing
        Dim OrdenadoPor As Object = Nothing

        ArmaCamposParaConsulta(Campos, Condiciones, OrdenadoPor)

        oAccBDD.ProcesarCatalogo(pSRV, pBDD, pTabla, Campos, Condiciones, OrdenadoPor, dgvPoliticas, xPagina, lTamañoDePagina, xPaginas)

        tbPagina.Text = xPagina
        tbPaginas.Text = xPaginas.ToString

        Cursor = Cursors.Default
        System.Windows.Forms.Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Requests the last page by using the total shown in tbPaginas as the page number. With "7" in
    ''' the box, page 7 is loaded.
    ''' </summary>
    Private Sub AccionTeclaFin()
        Cursor = Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()

        Dim xPagina As Integer = 0
        Dim xPaginas As Integer = 0
        Dim Campos As Object = Nothing
        Dim Condiciones As Object = Nothing
        Dim OrdenadoPor As Object = Nothing

        If IsNumeric(tbPaginas.Text) Then
            Integer.TryParse(tbPaginas.Text, xPagina)
        End If

        If IsNumeric(tbPaginas.Text) AndAlso xPagina > Integer.Parse(tbPaginas.Text.Trim) Then
            xPagina = Integer.Parse(tbPaginas.Text.Trim)
        End If

        ArmaCamposParaConsulta(Campos, Condiciones, OrdenadoPor)

        oAccBDD.ProcesarCatalogo(pSRV, pBDD, pTabla, Campos, Condiciones, OrdenadoPor, dgvPoliticas, xPagina, lTamañoDePagina, xPaginas)

        tbPagina.Text = xPagina
        tbPaginas.Text = xPaginas.ToString

        Cursor = Cursors.Default
        System.Windows.Forms.Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Moves back one page, with a floor of 1. On page 3 it loads page 2; on page 1 it reloads page
    ''' 1.
    ''' </summary>
    Private Sub AccionFlechaIzquierda()
        Cursor = Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()

        Dim xPagina As Integer = 0
        Dim xPaginas As Integer = 0
        Dim Campos As Object = Nothing
        Dim Condiciones As Object = Nothing
        Dim OrdenadoPor As Object = Nothing

        If IsNumeric(tbPagina.Text) Then
            Integer.TryParse(tbPagina.Text, xPagina)
        End If

        xPagina = xPagina - 1

        If xPagina < 1 Then
            xPagina = 1
        End If

        ArmaCamposParaConsulta(Campos, Condiciones, OrdenadoPor)

        oAccBDD.ProcesarCatalogo(pSRV, pBDD, pTabla, Campos, Condiciones, OrdenadoPor, dgvPoliticas, xPagina, lTamañoDePagina, xPaginas)

        tbPagina.Text = xPagina
        tbPaginas.Text = xPaginas.ToString

        Cursor = Cursors.Default
        System.Windows.Forms.Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Moves forward one page, capped at the total shown in tbPaginas. On page 7 of 7 it reloads
    ''' page 7.
    ''' </summary>
    Private Sub AccionFlechaDerecha()
        Cursor = Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()

        Dim xPagina As Integer = 0
        Dim xPaginas As Integer = 0
        Dim Campos As Object = Nothing
        Dim Condiciones As Object = Nothing
        Dim OrdenadoPor As Object = Nothing

        If IsNumeric(tbPagina.Text) Then
            Integer.TryParse(tbPagina.Text, xPagina)
        End If

        xPagina = xPagina + 1

        If IsNumeric(tbPaginas.Text) Then
            Integer.TryParse(tbPaginas.Text, xPaginas)
        End If

        ' If tbPaginas is empty or not numeric, xPaginas stays 0, and the cap then drops the
        ' request to page 0.
        If xPagina > xPaginas Then
            xPagina = xPaginas
        End If

        ArmaCamposParaConsulta(Campos, Condiciones, OrdenadoPor)

        oAccBDD.ProcesarCatalogo(pSRV, pBDD, pTabla, Campos, Condiciones, OrdenadoPor, dgvPoliticas, xPagina, lTamañoDePagina, xPaginas)

        tbPagina.Text = xPagina
        tbPaginas.Text = xPaginas.ToString

        Cursor = Cursors.Default
        System.Windows.Forms.Application.DoEvents()
    End Sub
    Private Sub AccionTeclaIntro(ByVal Esconder As Boolean)

    End Sub
    ''' <summary>
    ''' Resets the page box to 1 and reloads from the first page.
    ''' </summary>
    Private Sub BuscarInformacion()
        tbPagina.Text = "1"
        Cursor = Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()

        AccionTeclaInicio()

        Cursor = Cursors.Default
        System.Windows.Forms.Application.DoEvents()
    End Sub
#End Region

#Region "clic en botones"
    ''' <summary>
    ''' Opens the detail dialog with IdPoliticaD 0 and operation code 2. The dialog's control
    ''' receives server, database, user and policy before InicializarControl runs.
    ''' </summary>
    Private Sub ClickEnBotonNuevo()
        Dim PoliticaD As Integer = 0

        If dgvPoliticas.Rows.Count >= 0 Then

            ' The dialog is created hidden, so InicializarControl can run before ShowDialog
            ' displays it.
            Dim frmPoliticasD = New frmPoliticaD With {
                .Visible = False
            }

            With frmPoliticasD.UcPoliticaD1
                .Servidor = pSRV
                .BaseDeDatos = pBDD
                .Usuario = pNombreDeUsuario
                .IdPoliticaE = pIdPoliticaE
                .tbPoliticaE = ptxPoliticaE
                .IdPoliticaD = PoliticaD
                .ProcesoDeOperacion = 2
                .InicializarControl()
            End With

            frmPoliticasD.WindowState = FormWindowState.Normal
            frmPoliticasD.StartPosition = FormStartPosition.CenterScreen
            frmPoliticasD.Tag = Me.Tag

            ' ShowDialog blocks until the dialog closes. Only then does the current page reload.
            frmPoliticasD.ShowDialog(Me)
            frmPoliticasD.Dispose()

            AccionPaginaEspecifica()

        End If
    End Sub
    ''' <summary>
    ''' Opens the detail dialog with operation code 3 for the detail id in column 0 of the selected
    ''' row. The row must exist, so an empty grid opens nothing.
    ''' </summary>
    Private Sub ClickEnBotonModificar()
        Dim IdPoliticaD As Integer = 0
        If dgvPoliticas.Rows.Count > 0 AndAlso
            gRenglon >= 0 Then

            ' The cell value is converted implicitly to Integer. A null or non-numeric value in
            ' column 0 would throw here.
            IdPoliticaD = dgvPoliticas.Item(0, gRenglon).Value
            Dim frmPoliticasD = New frmPoliticaD With {
                .Visible = False
            }

            With frmPoliticasD.UcPoliticaD1
                .Servidor = pSRV
                .BaseDeDatos = pBDD
                .Usuario = pNombreDeUsuario
                .IdPoliticaE = pIdPoliticaE
                .tbPoliticaE = ptxPoliticaE
                .IdPoliticaD = IdPoliticaD
                .ProcesoDeOperacion = 3
                .InicializarControl()
            End With

            frmPoliticasD.WindowState = FormWindowState.Normal
            frmPoliticasD.StartPosition = FormStartPosition.CenterScreen
            frmPoliticasD.Tag = Me.Tag

            frmPoliticasD.ShowDialog(Me)
            frmPoliticasD.Dispose()

            AccionPaginaEspecifica()
        End If


    End Sub
    ''' <summary>
    ''' Same flow as modify but with operation code 5. The dialog keeps its default start position,
    ''' because StartPosition is not set.
    ''' </summary>
    Private Sub ClickEnBotonConsultar()
        Dim IdPoliticaD As Integer = 0
        If dgvPoliticas.Rows.Count > 0 AndAlso
            gRenglon >= 0 Then

            IdPoliticaD = dgvPoliticas.Item(0, gRenglon).Value
            Dim frmPoliticasD = New frmPoliticaD With {
                .Visible = False
            }

            With frmPoliticasD.UcPoliticaD1
                .Servidor = pSRV
                .BaseDeDatos = pBDD
                .Usuario = pNombreDeUsuario
                .IdPoliticaE = pIdPoliticaE
                .tbPoliticaE = ptxPoliticaE
                .IdPoliticaD = IdPoliticaD
                .ProcesoDeOperacion = 5
                .InicializarControl()
            End With

            frmPoliticasD.WindowState = FormWindowState.Normal
            frmPoliticasD.Tag = Me.Tag
            frmPoliticasD.ShowDialog(Me)
            frmPoliticasD.Dispose()

            AccionPaginaEspecifica()
        End If

    End Sub
    ''' <summary>
    ''' Passes the selected row's id with operation code 4, then reloads the current page after the
    ''' dialog closes.
    ''' </summary>
    Private Sub ClickEnBotonBorrar()
        Dim IdPoliticaD As Integer = 0
        If dgvPoliticas.Rows.Count > 0 AndAlso
           gRenglon >= 0 Then

            IdPoliticaD = dgvPoliticas.Item(0, gRenglon).Value
            Dim frmPoliticasD = New frmPoliticaD With {
                .Visible = False
            }

            With frmPoliticasD.UcPoliticaD1
                .Servidor = pSRV
                .BaseDeDatos = pBDD
                .Usuario = pNombreDeUsuario
                .IdPoliticaE = pIdPoliticaE
                .tbPoliticaE = ptxPoliticaE
                .IdPoliticaD = IdPoliticaD
                .ProcesoDeOperacion = 4
                .InicializarControl()
            End With

            frmPoliticasD.WindowState = FormWindowState.Normal
            frmPoliticasD.Tag = Me.Tag
            frmPoliticasD.ShowDialog(Me)
            frmPoliticasD.Dispose()

            AccionPaginaEspecifica()
        End If

    End Sub
#End Region

End Class
