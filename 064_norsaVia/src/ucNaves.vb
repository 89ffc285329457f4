Imports clsAVI7N.clsAccesarBdD
Imports clsProcGenerales.clsProcGenerales
Imports clsVideoTutorial.clsVideoTutorial
''' <summary>
''' Lists the bays of one warehouse from table AVI002NAV in pages of 50 rows and opens the frmNave
''' dialog to add, edit, view or delete the selected bay. The host must set the write-only
''' properties (server, database, warehouse, user, button permissions) before the control loads,
''' because Load reads them to fetch page 1 and enable the buttons. Every navigation routine builds
''' the same field list, filter and order through ArmaCamposParaConsulta and passes them, with the
''' requested page, to oAccBDD.ProcesarCatalogo, which fills dgvNaves. The page and page count left
''' after that call are written to tbPagina and tbPaginas, and later navigation reads these boxes
''' back as its paging state. The grid's current row is tracked in gRenglon, and the current page is
''' reloaded after each dialog closes.
''' </summary>
Public Class ucNaves

    Private pCargando As Boolean = True
    'Parametros recibidos en propiedades
    Private pSRV As String = Nothing
    Public WriteOnly Property SRV As String
        Set(value As String)
            pSRV = value
        End Set
    End Property

    Private pBDD As String = Nothing
    Public WriteOnly Property BDD As String
        Set(value As String)
            pBDD = value
        End Set
    End Property

    Private pDGyCP As New DataSet
    Public WriteOnly Property DGyCP As DataSet
        Set(value As DataSet)
            pDGyCP = value
        End Set
    End Property

    Private pAlmacen As Integer = 0
    Public WriteOnly Property Almacen As Integer
        Set(value As Integer)
            pAlmacen = value
        End Set
    End Property

    Private pAlmacenNombre As String = Nothing
    Public WriteOnly Property AlmacenNombre As String
        Set(value As String)
            pAlmacenNombre = value
        End Set
    End Property

    Private pMostrarBotones As String = Nothing
    ''' <summary>
    ''' Each of the first three characters is converted with CBool to grant the New, Modify and
    ''' Delete buttons, in that order. For example, "101" allows New and Delete but not Modify, and
    ''' a blank value grants none. The flags only take effect when Load runs, so this must be set
    ''' before the control loads.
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

    Private pNombreDeUsuario As String = Nothing
    Public WriteOnly Property NombreDeUsuario As String
        Set(value As String)
            pNombreDeUsuario = value
        End Set
    End Property

    ''' <summary>
    ''' Holds the grid cell last entered or double-clicked. The action routines read gRenglon to
    ''' find the selected bay. A double-click on the column header gives row -1, which their
    ''' gRenglon &gt;= 0 check skips.
    ''' </summary>
    Private gRenglon As Integer = 0
    Private gColumna As Integer = 0

    Private lPagina As Integer = 1
    ''' <summary>
    ''' Rows per page, passed to every ProcesarCatalogo call.
    ''' </summary>
    Private lTamañoDePagina As Integer = 50

    ''' <summary>
    ''' Set only through MostrarBotones. They default to False, so the New, Modify and Delete
    ''' buttons stay disabled unless granted.
    ''' </summary>
    Private pBotonNuevo As Boolean = False
    Private pBotonModifica As Boolean = False
    Private pBotonBorra As Boolean = False

    Private oAccBDD As New clsAVI7N.clsAccesarBdD
    Private oProcGenerales As New clsProcGenerales.clsProcGenerales
    ''' <summary>
    ''' A double-click records the cell and opens the read-only detail dialog for that row.
    ''' </summary>
    Private Sub dgvNaves_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvNaves.CellDoubleClick
        gRenglon = e.RowIndex
        gColumna = e.ColumnIndex
        ClickEnBotonConsultar()
    End Sub
    Private Sub dgvNaves_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvNaves.CellEnter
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
    ''' The button is disabled and the wait cursor shown while the dialog runs. DoEvents lets that
    ''' state repaint before the modal dialog blocks, and both are restored afterwards.
    ''' </summary>
    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        btnNuevo.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        ClickEnBotonNuevo()

        btnNuevo.Enabled = True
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
    Private Sub btnConsultar_Click(sender As Object, e As EventArgs) Handles btnConsultar.Click

        btnConsultar.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        ClickEnBotonConsultar()

        btnConsultar.Enabled = True
        Me.Cursor = Cursors.Default
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Unlike the other handlers, this one does not re-enable its button. ClickEnBotonBorrar does
    ''' that after reloading the page.
    ''' </summary>
    Private Sub btnBorrar_Click(sender As Object, e As EventArgs) Handles btnBorrar.Click

        btnBorrar.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        ClickEnBotonBorrar()

        Me.Cursor = Cursors.Default
        Application.DoEvents()

    End Sub
    ''' <summary>
    ''' Applies the permission flags from MostrarBotones to the three action buttons first, then
    ''' loads page 1.
    ''' </summary>
    Private Sub ucNaves_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            btnNuevo.Enabled = pBotonNuevo
            btnModificar.Enabled = pBotonModifica
            btnBorrar.Enabled = pBotonBorra

            tbPagina.Text = "1"

            AccionTeclaInicio()

            tbBuscar.Text = ""

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The AlmacenNombre setter only stores the value, so the header box shows the warehouse name
    ''' only once this is called after the property is set.
    ''' </summary>
    Public Sub InicializarControl()
        pCargando = True

        tbAlmacenNombre.Text = pAlmacenNombre

        pCargando = False
    End Sub
    ''' <summary>
    ''' A new search restarts at page 1 because the filter can change the page count.
    ''' AccionTeclaInicio rebuilds the filter from tbBuscar.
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
    ''' New passes the warehouse id and name instead of a record, so the dialog creates a bay in
    ''' this warehouse. The page is reloaded afterwards so the new row appears.
    ''' </summary>
    Private Sub ClickEnBotonNuevo()
        If Me.dgvNaves.Rows.Count >= 0 Then
            Dim lAlmacen As Integer = 0
            Dim lAlmacenNombre As String = Nothing
            lAlmacen = pAlmacen
            lAlmacenNombre = pAlmacenNombre

            Dim oFrmNaves As New frmNave
            With oFrmNaves
                .UcNave1.BaseDeDatos = pBDD
                .UcNave1.Servidor = pSRV
                .UcNave1.Almacen = lAlmacen
                .UcNave1.AlmacenNombre = lAlmacenNombre
                .UcNave1.ProcesoDeOperacion = ModoDeOperacion.Agregar_Registro
                .UcNave1.NombreDeUsuario = Me.pNombreDeUsuario
                .UcNave1.InicializarControl()
                .StartPosition = FormStartPosition.CenterScreen
                .WindowState = FormWindowState.Normal
                .ShowDialog()
            End With
            oFrmNaves.Dispose()
        End If

        AccionPaginaEspecifica()
    End Sub
    Private Sub ClickEnBotonModificar()
        Dim lRegistro As Integer = 0
        If Me.dgvNaves.Rows.Count > 0 Then
            If gRenglon >= 0 Then
                ' The bay id is read from column index 1 of the selected row, which is the
                ' position of IdNave in the field list built by ArmaCamposParaConsulta.
                lRegistro = CInt(Me.dgvNaves.Item(1, gRenglon).Value.ToString.Trim)
                Dim oFrmNaves As New frmNave
                With oFrmNaves
                    .UcNave1.BaseDeDatos = pBDD
                    .UcNave1.Servidor = pSRV
                    .UcNave1.ProcesoDeOperacion = ModoDeOperacion.Modificar_Registro
                    .UcNave1.Registro = lRegistro
                    .UcNave1.NombreDeUsuario = Me.pNombreDeUsuario
                    .UcNave1.InicializarControl()
                    .StartPosition = FormStartPosition.CenterScreen
                    .WindowState = FormWindowState.Normal
                    .ShowDialog(Me)
                End With
                oFrmNaves.Dispose()
                ' Reloads the current page so the edited values show in the grid.
                AccionPaginaEspecifica()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens the dialog in view-only mode. This is reached both from the Consultar button and from
    ''' a double-click on the grid.
    ''' </summary>
    Private Sub ClickEnBotonConsultar()
        Dim lRegistro As Integer = 0
        If Me.dgvNaves.Rows.Count > 0 Then
            If gRenglon >= 0 Then
                lRegistro = CInt(Me.dgvNaves.Item(1, gRenglon).Value.ToString.Trim)
                Dim oFrmNaves As New frmNave
                With oFrmNaves
                    .UcNave1.Servidor = pSRV
                    .UcNave1.BaseDeDatos = pBDD
                    .UcNave1.ProcesoDeOperacion = ModoDeOperacion.Ver_Detalles_del_Registro
                    .UcNave1.Registro = lRegistro
                    .UcNave1.NombreDeUsuario = Me.pNombreDeUsuario
                    .UcNave1.InicializarControl()
                    .StartPosition = FormStartPosition.CenterScreen
                    .WindowState = FormWindowState.Normal
                    .ShowDialog(Me)
                End With
                oFrmNaves.Dispose()
                AccionPaginaEspecifica()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens the dialog in delete mode for the selected bay. The page is reloaded even if no row
    ''' was selected, and the Delete button, disabled by its click handler, is re-enabled here.
    ''' </summary>
    Private Sub ClickEnBotonBorrar()
        Dim lRegistro As Integer = 0
        If Me.dgvNaves.Rows.Count > 0 Then
            If gRenglon >= 0 Then
                lRegistro = CInt(Me.dgvNaves.Item(1, gRenglon).Value.ToString.Trim)
                Dim oFrmNaves As New frmNave
                With oFrmNaves
                    .UcNave1.Servidor = pSRV
                    .UcNave1.BaseDeDatos = pBDD
                    .UcNave1.ProcesoDeOperacion = ModoDeOperacion.Borrar_Registro
                    .UcNave1.Registro = lRegistro
                    .UcNave1.NombreDeUsuario = Me.pNombreDeUsuario
                    .UcNave1.InicializarControl()
                    .StartPosition = FormStartPosition.CenterScreen
                    .WindowState = FormWindowState.Normal
                    .ShowDialog(Me)
                End With
                oFrmNaves.Dispose()
            End If
        End If
        AccionPaginaEspecifica()

        btnBorrar.Enabled = True
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Reloads whatever page number is in tbPagina, after a dialog closes. If the text is not
    ''' numeric, lPagina stays 0 and page 0 is requested. The values that lPagina and lPaginas hold
    ''' after ProcesarCatalogo returns are written to the two boxes.
    ''' </summary>
    Private Sub AccionPaginaEspecifica()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Dim lTabla As String = "AVI002NAV"
        Dim lPagina As Integer = 0
        Dim lPaginas As Integer = 0
        Dim lCampos As Object = Nothing
        Dim lCondiciones As Object = Nothing
        Dim pOrdenadoPor As Object = Nothing

        If IsNumeric(tbPagina.Text) Then
            lPagina = CInt(tbPagina.Text.Trim)
        End If

        ArmaCamposParaConsulta(lCampos, lCondiciones, pOrdenadoPor)

        oAccBDD.ProcesarCatalogo(pSRV, pBDD, lTabla, lCampos, lCondiciones, pOrdenadoPor, Me.dgvNaves, lPagina, lTamañoDePagina, lPaginas)
        tbPagina.Text = lPagina
        tbPaginas.Text = lPaginas

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Always requests page 1, whatever tbPagina holds, and then shows the page and page count from
    ''' the query.
    ''' </summary>
    Private Sub AccionTeclaInicio()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Dim lTabla As String = "AVI002NAV"
        Dim lPagina As Integer = 1
        Dim lPaginas As Integer = 0
        Dim lCampos As Object = Nothing
        Dim lCondiciones As Object = Nothing
        Dim pOrdenadoPor As Object = Nothing

        ArmaCamposParaConsulta(lCampos, lCondiciones, pOrdenadoPor)
        oAccBDD.ProcesarCatalogo(pSRV, pBDD, lTabla, lCampos, lCondiciones, pOrdenadoPor, Me.dgvNaves, lPagina, lTamañoDePagina, lPaginas)
        tbPagina.Text = lPagina
        tbPaginas.Text = lPaginas

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Requests the page equal to the total shown in tbPaginas. For example, "7" requests page 7,
    ''' the last one.
    ''' </summary>
    Private Sub AccionTeclaFin()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Dim lTabla As String = "AVI002NAV"
        Dim lPagina As Integer = 0
        Dim lPaginas As Integer = 0
        Dim lCampos As Object = Nothing
        Dim lCondiciones As Object = Nothing
        Dim pOrdenadoPor As Object = Nothing

        If IsNumeric(tbPaginas.Text) Then
            Integer.TryParse(tbPaginas.Text, lPagina)
        End If
        If IsNumeric(tbPaginas.Text) AndAlso lPagina > Integer.Parse(tbPaginas.Text.Trim) Then
            lPagina = Integer.Parse(tbPaginas.Text.Trim)
        End If
        ArmaCamposParaConsulta(lCampos, lCondiciones, pOrdenadoPor)
        oAccBDD.ProcesarCatalogo(pSRV, pBDD, lTabla, lCampos, lCondiciones, pOrdenadoPor, Me.dgvNaves, lPagina, lTamañoDePagina, lPaginas)
        tbPagina.Text = lPagina
        tbPaginas.Text = lPaginas

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Steps back one page, never below 1. For example, on page 1 the value becomes 0, is clamped
    ''' to 1, and page 1 is simply reloaded.
    ''' </summary>
    Private Sub AccionFlechaIzquierda()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Dim lTabla As String = "AVI002NAV"
        Dim lPagina As Integer = 0
        Dim lPaginas As Integer = 0
        Dim lCampos As Object = Nothing
        Dim lCondiciones As Object = Nothing
        Dim pOrdenadoPor As Object = Nothing

        If IsNumeric(tbPagina.Text) Then
            Integer.TryParse(tbPagina.Text, lPagina)
        End If
        lPagina = lPagina - 1
        If lPagina < 1 Then
            lPagina = 1
        End If
        ArmaCamposParaConsulta(lCampos, lCondiciones, pOrdenadoPor)
        oAccBDD.ProcesarCatalogo(pSRV, pBDD, lTabla, lCampos, lCondiciones, pOrdenadoPor, Me.dgvNaves, lPagina, lTamañoDePagina, lPaginas)
        tbPagina.Text = lPagina
        tbPaginas.Text = lPaginas

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Steps forward one page, capped at the total in tbPaginas. For example, page 3 of 3 becomes 4
    ''' and is clamped back to 3. If tbPaginas is not numeric, lPaginas stays 0 and page 0 is
    ''' requested.
    ''' </summary>
    Private Sub AccionFlechaDerecha()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Dim lTabla As String = "AVI002NAV"
        Dim lPagina As Integer = 0
        Dim lPaginas As Integer = 0
        Dim lCampos As Object = Nothing
        Dim lCondiciones As Object = Nothing
        Dim pOrdenadoPor As Object = Nothing

        If IsNumeric(tbPagina.Text) Then
            Integer.TryParse(tbPagina.Text, lPagina)
        End If
        lPagina = lPagina + 1
        If IsNumeric(tbPaginas.Text) Then
            Integer.TryParse(tbPaginas.Text, lPaginas)
        End If
        If lPagina > lPaginas Then
            lPagina = lPaginas
        End If
        ArmaCamposParaConsulta(lCampos, lCondiciones, pOrdenadoPor)
        oAccBDD.ProcesarCatalogo(pSRV, pBDD, lTabla, lCampos, lCondiciones, pOrdenadoPor, Me.dgvNaves, lPagina, lTamañoDePagina, lPaginas)
        tbPagina.Text = lPagina
        tbPaginas.Text = lPaginas

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub
    Private Sub AccionTeclaIntro(Esconder As Boolean)
    End Sub
    ''' <summary>
    ''' Callers pass Object variables to these ByRef String parameters, and VB copies the results
    ''' back into them. Integer search text selects one exact IdNave: with warehouse 5 and "12"
    ''' typed, the filter is " Almacen = 5 and IdNave = 12". Other text becomes a substring match on
    ''' Descripcion with single quotes doubled, so "A'B" gives Like '%A''B%'. Empty text is not an
    ''' integer and gives Like '%%', which lists the warehouse's bays whose description is not null.
    ''' Results are always ordered by IdNave.
    ''' </summary>
    Private Sub ArmaCamposParaConsulta(ByRef Campos As String, ByRef Condiciones As String, ByRef OrdenadoPor As String)
        Campos = "[Almacen],[IdNave],[Descripcion],[Ubicacion],[Activo]"
        Dim lIdNave As Integer = 0
        If Integer.TryParse(tbBuscar.Text.Trim, lIdNave) Then
            Condiciones = " Almacen = " & pAlmacen.ToString.Trim & " and IdNave = " & lIdNave.ToString
        Else
            Condiciones = " Almacen = " & pAlmacen.ToString.Trim & " And Descripcion Like '%" & tbBuscar.Text.Replace("'", "''") & "%'"
        End If
        OrdenadoPor = "[IdNave]"
    End Sub

    ''' <summary>
    ''' Gives the tutorial address to clsVideoTutorial and calls its VideoTutorial method to open
    ''' it.
    ''' </summary>
    Private Sub pbVideoTutorial_Click(sender As Object, e As EventArgs) Handles pbVideoTutorial.Click
        Dim oVideoTutorial As New clsVideoTutorial.clsVideoTutorial
        With oVideoTutorial
            .Video = "https://www.youtube.com/watch?v=qGhDTfTojUw"
        End With
        oVideoTutorial.VideoTutorial()
    End Sub
End Class
