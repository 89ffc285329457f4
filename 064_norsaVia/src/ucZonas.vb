''' <summary>
''' Lists the zones of one nave in the warehouse pAlmacen, fifty rows per page, and opens frmZona to
''' add, edit, view or delete a zone. The host sets the write-only properties and calls
''' InicializarControl, which fills the nave combo while pCargando holds back reloads; the Load
''' handler then shows page one and applies the button permissions. Every listing builds its field
''' list, filter and order in ArmaCamposParaConsulta and passes them to oAccBDD.ProcesarCatalogo,
''' which fills dgvZonas for one page. tbPagina and tbPaginas carry the paging state between calls,
''' and gRenglon holds the row that the dialog actions read.
''' </summary>
Public Class ucZonas

    ''' <summary>
    ''' Stays True until InicializarControl has filled the combo, so the SelectedValueChanged events
    ''' raised while binding do not query the grid.
    ''' </summary>
    Private pCargando As Boolean = True
    Private pSRV As String = Nothing
    Private pBDD As String = Nothing
    Private pDGyCP As New DataSet
    ''' <summary>
    ''' Warehouse number used both in the nave query and in every zone filter.
    ''' </summary>
    Private pAlmacen As Integer = 0
    Private pAlmacenNombre As String = Nothing
    Private pMostrarBotones As String = Nothing
    Private pNombreDeUsuario As String = Nothing

    ''' <summary>
    ''' Current grid cell, set on CellEnter and double-click; the row is -1 when a header is
    ''' clicked, which the dialog actions check for.
    ''' </summary>
    Private gRenglon As Integer = 0
    Private gColumna As Integer = 0

    Private lPagina As Integer = 1
    ''' <summary>
    ''' Rows per page, passed to every ProcesarCatalogo call.
    ''' </summary>
    Private lTamañoDePagina As Integer = 50
    '**** BOTONES
    Private pBotonNuevo As Boolean = False
    ''' <summary>
    ''' Permission flags set by MostrarBotones and copied to the buttons' Enabled state on Load.
    ''' </summary>
    Private pBotonModifica As Boolean = False
    Private pBotonBorra As Boolean = False

    ''' <summary>
    ''' One instance shared by all paging methods.
    ''' </summary>
    Dim oAccBDD As New clsAVI7N.clsAccesarBdD
    Dim oProcGenerales As New clsProcGenerales.clsProcGenerales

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
    Public WriteOnly Property DGyCP() As DataSet
        Set(ByVal value As DataSet)
            pDGyCP = value

        End Set
    End Property
    Public WriteOnly Property Almacen() As Integer
        Set(ByVal value As Integer)
            pAlmacen = value

        End Set
    End Property
    Public WriteOnly Property AlmacenNombre() As String
        Set(ByVal value As String)
            pAlmacenNombre = value

        End Set
    End Property
    Public WriteOnly Property MostrarBotones() As String
        Set(ByVal value As String)
            pMostrarBotones = value
            ' Reads three 1-based characters, each turned into a Boolean by Visual Basic
            ' conversion: "101" enables Nuevo and Borrar and disables Modifica. A shorter string
            ' gives an empty piece, and an empty or non-numeric piece makes the conversion throw.
            If pMostrarBotones.ToString.Trim.Length > 0 Then
                pBotonNuevo = Mid(pMostrarBotones, 1, 1)
                pBotonModifica = Mid(pMostrarBotones, 2, 1)
                pBotonBorra = Mid(pMostrarBotones, 3, 1)
            Else
                ' A blank value turns all three actions off.
                pBotonNuevo = False
                pBotonModifica = False
                pBotonBorra = False
            End If
        End Set
    End Property
    Public WriteOnly Property NombreDeUsuario() As String
        Set(ByVal value As String)
            pNombreDeUsuario = value

        End Set
    End Property
    ''' <summary>
    ''' Opens the zone in consult mode; a double-click on the column header gives RowIndex -1, so
    ''' ClickEnBotonConsultar shows nothing.
    ''' </summary>
    Private Sub dgvZonas_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvZonas.CellDoubleClick
        gRenglon = e.RowIndex
        gColumna = e.ColumnIndex
        ClickEnBotonConsultar()

    End Sub
    ''' <summary>
    ''' Keeps gRenglon on the row reached by mouse or keyboard, so the Modifica, Consultar and
    ''' Borrar buttons act on it.
    ''' </summary>
    Private Sub dgvZonas_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvZonas.CellEnter
        gColumna = e.ColumnIndex
        gRenglon = e.RowIndex
    End Sub
    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        BuscarInformacion()

    End Sub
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
    ''' <summary>
    ''' The button stays disabled and the wait cursor shows while the modal dialog is open; DoEvents
    ''' lets the cursor and button state repaint before the call blocks.
    ''' </summary>
    Private Sub btnNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNuevo.Click
        btnNuevo.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()
        ClickEnBotonNuevo()
        btnNuevo.Enabled = True
        Me.Cursor = Cursors.Default
        System.Windows.Forms.Application.DoEvents()

    End Sub
    Private Sub btnModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModificar.Click
        btnModificar.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()
        ClickEnBotonModificar()
        btnModificar.Enabled = True
        Me.Cursor = Cursors.Default
        System.Windows.Forms.Application.DoEvents()

    End Sub
    Private Sub btnConsultar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConsultar.Click
        btnConsultar.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()
        ClickEnBotonConsultar()
        btnConsultar.Enabled = True
        Me.Cursor = Cursors.Default
        System.Windows.Forms.Application.DoEvents()

    End Sub
    ''' <summary>
    ''' btnBorrar is enabled again at the end of ClickEnBotonBorrar, after the grid has been
    ''' reloaded, not here.
    ''' </summary>
    Private Sub btnBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorrar.Click
        btnBorrar.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()
        ClickEnBotonBorrar()
        Me.Cursor = Cursors.Default
        System.Windows.Forms.Application.DoEvents()

    End Sub
    ''' <summary>
    ''' Hands a fixed tutorial video address to clsVideoTutorial to play.
    ''' </summary>
    Private Sub pbVideoTutorial_Click(sender As Object, e As EventArgs) Handles pbVideoTutorial.Click
        Dim lVideoTutorial As New clsVideoTutorial.clsVideoTutorial
        lVideoTutorial.Video = "https://www.youtube.com/watch?v=QYuBuCG-7dA"
        lVideoTutorial.VideoTutorial()
    End Sub
    Private Sub ucNaves_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            btnNuevo.Enabled = pBotonNuevo
            btnModificar.Enabled = pBotonModifica
            btnBorrar.Enabled = pBotonBorra

            ' Any exception, such as index 0 on a combo with no naves, goes to the empty Catch,
            ' and the loading that follows is then skipped.
            cmbNave.SelectedIndex = 0
            tbPagina.Text = "1"
            AccionTeclaInicio()

            tbBuscar.Text = ""

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Each nave change starts again at page one, since the page count depends on the nave; changes
    ''' made while pCargando is set are ignored.
    ''' </summary>
    Private Sub cmbNave_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbNave.SelectedValueChanged
        If Not pCargando Then
            tbPagina.Text = "1"
            AccionTeclaInicio()

        End If

    End Sub

    ''' <summary>
    ''' SRV, BDD, Almacen and AlmacenNombre must be set first, because LlenarCombos queries with
    ''' them.
    ''' </summary>
    Public Sub InicializarControl()
        pCargando = True
        tbAlmacenNombre.Text = pAlmacenNombre

        LlenarCombos()

        pCargando = False
    End Sub
    Private Sub LlenarCombos()
        Dim lReader As OleDb.OleDbDataReader = Nothing
        Dim lDataSet As New DataSet

        ' Gets the naves of pAlmacen as a reader; the table is created only when the reader has
        ' rows.
        lReader = oMantAnaqueles.ConsultaNavesPorAlmacen(pBDD, pSRV, pAlmacen)
        If lReader.HasRows Then
            lDataSet.Tables.Add("Naves")
            lDataSet.Tables("Naves").Load(lReader)

        End If
        lReader.Close()
        If lDataSet.Tables.Contains("Naves") Then
            If lDataSet.Tables("Naves").Rows.Count > 0 Then
                ' Binding needs the Descripcion and IdNave columns from the query; SelectedValue
                ' then yields IdNave for the filter.
                cmbNave.DataSource = lDataSet.Tables("Naves")
                cmbNave.DisplayMember = "Descripcion"
                cmbNave.ValueMember = "IdNave"

            End If
            ' Leaves no nave selected after binding, so the Load handler picks the first one
            ' itself.
            cmbNave.SelectedIndex = -1

        End If

    End Sub
    ''' <summary>
    ''' A new search text changes the result size, so the list restarts at page one.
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
    ''' The nave comes from the combo and not from the grid, so a zone can be added even when the
    ''' list is empty.
    ''' </summary>
    Private Sub ClickEnBotonNuevo()
        Dim lNave As Integer = 0
        Dim lNaveDescripcion As String = Nothing

        If dgvZonas.Rows.Count >= 0 Then
            ' Without a chosen nave there is no IdNave to give the dialog.
            If cmbNave.SelectedIndex = -1 Then
                MsgBox("Seleccione una NAVE a la cual quiere agregar una zona.", MsgBoxStyle.Information, "SELECCIONE ALMACEN Y NAVE")
                Exit Sub
            End If

            lNave = cmbNave.SelectedValue
            lNaveDescripcion = cmbNave.Text.Trim

            If cmbNave.SelectedIndex >= 0 Then
                Dim oFrmZ As New frmZona

                With oFrmZ
                    .UcZona1.BaseDeDatos = pBDD
                    .UcZona1.Servidor = pSRV
                    .UcZona1.Almacen = pAlmacen
                    .UcZona1.AlmacenNombre = pAlmacenNombre
                    .UcZona1.Nave = lNave
                    .UcZona1.NaveDescripcion = lNaveDescripcion
                    ' This method passes 2 as the operation; modify passes 3, delete 4 and consult
                    ' 5.
                    .UcZona1.ProcesoDeOperacion = 2
                    .UcZona1.NombreDeUsuario = pNombreDeUsuario

                    .UcZona1.InicializarControl()

                    .StartPosition = FormStartPosition.CenterScreen
                    .WindowState = FormWindowState.Normal
                    .ShowDialog()

                End With
                oFrmZ.Dispose()

            End If

        End If

        ' Reloads the page in tbPagina so a new zone shows without going back to page one.
        AccionPaginaEspecifica()

    End Sub
    Private Sub ClickEnBotonModificar()
        Dim lNave As Integer = 0
        Dim lRegistro As Integer = 0

        If dgvZonas.Rows.Count > 0 Then
            If gRenglon >= 0 Then
                ' Column indexes 2 and 6 match IdNave and IdZona in the field list built by
                ' ArmaCamposParaConsulta; Item uses the column index and not its display order, so
                ' columns the user drags keep working, but reordering that field list would shift
                ' them.
                lNave = dgvZonas.Item(2, gRenglon).Value.ToString.Trim
                lRegistro = dgvZonas.Item(6, gRenglon).Value.ToString.Trim

                Dim oFrmZ As New frmZona
                With oFrmZ
                    .UcZona1.BaseDeDatos = pBDD
                    .UcZona1.Servidor = pSRV
                    .UcZona1.Almacen = pAlmacen
                    .UcZona1.AlmacenNombre = pAlmacenNombre
                    .UcZona1.Nave = lNave
                    .UcZona1.Registro = lRegistro
                    .UcZona1.ProcesoDeOperacion = 3
                    .UcZona1.NombreDeUsuario = pNombreDeUsuario

                    .UcZona1.InicializarControl()

                    .StartPosition = FormStartPosition.CenterScreen
                    .WindowState = FormWindowState.Normal
                    .ShowDialog(Me)

                    ' Reloads the same page once the dialog closes so the edited values show.
                    AccionPaginaEspecifica()

                End With
                oFrmZ.Dispose()

            End If

        End If

    End Sub
    ''' <summary>
    ''' Same as modify, but passes operation 5 and is also the target of a row double-click.
    ''' </summary>
    Private Sub ClickEnBotonConsultar()
        Dim lNave As Integer = 0
        Dim lRegistro As Integer = 0

        If dgvZonas.Rows.Count > 0 Then
            If gRenglon >= 0 Then
                lNave = dgvZonas.Item(2, gRenglon).Value.ToString.Trim
                lRegistro = dgvZonas.Item(6, gRenglon).Value.ToString.Trim

                Dim oFrmZ As New frmZona
                With oFrmZ
                    .UcZona1.Servidor = pSRV
                    .UcZona1.BaseDeDatos = pBDD
                    .UcZona1.ProcesoDeOperacion = 5
                    .UcZona1.Almacen = pAlmacen
                    .UcZona1.AlmacenNombre = pAlmacenNombre
                    .UcZona1.Nave = lNave
                    .UcZona1.Registro = lRegistro
                    .UcZona1.NombreDeUsuario = pNombreDeUsuario

                    .UcZona1.InicializarControl()

                    .StartPosition = FormStartPosition.CenterScreen
                    .WindowState = FormWindowState.Normal
                    .ShowDialog(Me)

                    AccionPaginaEspecifica()
                End With
                oFrmZ.Dispose()

            End If

        End If

    End Sub
    ''' <summary>
    ''' Requires at least one row, so an empty grid never opens the delete dialog.
    ''' </summary>
    Private Sub ClickEnBotonBorrar()
        Dim lNave As Integer = 0
        Dim lRegistro As Integer = 0

        If dgvZonas.Rows.Count > 0 Then
            If gRenglon >= 0 Then
                lNave = dgvZonas.Item(2, gRenglon).Value.ToString.Trim
                lRegistro = dgvZonas.Item(6, gRenglon).Value.ToString.Trim

                Dim oFrmZ As New frmZona
                With oFrmZ
                    .UcZona1.BaseDeDatos = pBDD
                    .UcZona1.Servidor = pSRV
                    .UcZona1.Almacen = pAlmacen
                    .UcZona1.Nave = lNave
                    .UcZona1.AlmacenNombre = pAlmacenNombre
                    .UcZona1.Registro = lRegistro
                    .UcZona1.ProcesoDeOperacion = 4
                    .UcZona1.NombreDeUsuario = pNombreDeUsuario

                    .UcZona1.InicializarControl()

                    .StartPosition = FormStartPosition.CenterScreen
                    .WindowState = FormWindowState.Normal
                    .ShowDialog(Me)

                End With
                oFrmZ.Dispose()

            End If

        End If

        ' Runs even when no dialog opened, so the grid always reflects the current data after a
        ' delete attempt.
        AccionPaginaEspecifica()

        btnBorrar.Enabled = True
        System.Windows.Forms.Application.DoEvents()

    End Sub
    ''' <summary>
    ''' Reloads the page typed in tbPagina; text that is not numeric leaves the page at 0 for the
    ''' call. The page and count written back come from ProcesarCatalogo.
    ''' </summary>
    Private Sub AccionPaginaEspecifica()
        Dim lTabla As String
        Dim lNumeroDePaginas As Integer = 0
        Dim lPagina As Integer = 0
        Dim lCampos = Nothing
        Dim lCondiciones = Nothing
        Dim lOrdenadoPor = Nothing

        Me.Cursor = Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()

        lTabla = "vw_ZonasDatosCompletos"

        If IsNumeric(tbPagina.Text) Then
            lPagina = tbPagina.Text.Trim
        End If

        ArmaCamposParaConsulta(lCampos, lCondiciones, lOrdenadoPor)

        oAccBDD.ProcesarCatalogo(pSRV, pBDD, lTabla, lCampos, lCondiciones, lOrdenadoPor, dgvZonas, lPagina, lTamañoDePagina, lNumeroDePaginas)

        tbPagina.Text = lPagina
        tbPaginas.Text = lNumeroDePaginas

        Me.Cursor = Cursors.Default
        System.Windows.Forms.Application.DoEvents()

    End Sub
    ''' <summary>
    ''' Always asks for page 1 and shows the page count that the call leaves in lNumeroDePaginas.
    ''' </summary>
    Private Sub AccionTeclaInicio()
        Dim lTabla As String
        Dim lPrimerRegistro As Integer = 1
        Dim lNumeroDePaginas As Integer = 0

        Dim lCampos = Nothing
        Dim lCondiciones = Nothing
        Dim lOrdenadoPor = Nothing

        Me.Cursor = Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()

        lTabla = "vw_ZonasDatosCompletos"

        ArmaCamposParaConsulta(lCampos, lCondiciones, lOrdenadoPor)

        oAccBDD.ProcesarCatalogo(pSRV, pBDD, lTabla, lCampos, lCondiciones, lOrdenadoPor, dgvZonas, lPrimerRegistro, lTamañoDePagina, lNumeroDePaginas)

        tbPagina.Text = lPrimerRegistro
        tbPaginas.Text = lNumeroDePaginas

        Me.Cursor = Cursors.Default
        System.Windows.Forms.Application.DoEvents()

    End Sub
    ''' <summary>
    ''' Goes to the last page by taking tbPaginas as the target: with 7 pages it loads page 7.
    ''' </summary>
    Private Sub AccionTeclaFin()
        Dim lTabla As String
        Dim lPrimerRegistro As Integer = 0
        Dim lNumeroDePaginas As Integer = 0

        Dim lCampos = Nothing
        Dim lCondiciones = Nothing
        Dim lOrdenadoPor = Nothing

        Me.Cursor = Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()

        lTabla = "vw_ZonasDatosCompletos"

        If IsNumeric(tbPaginas.Text) Then
            Integer.TryParse(tbPaginas.Text, lPrimerRegistro)
        End If
        If IsNumeric(tbPaginas.Text) AndAlso lPrimerRegistro > Integer.Parse(tbPaginas.Text.Trim) Then
            lPrimerRegistro = Integer.Parse(tbPaginas.Text.Trim)
        End If

        ArmaCamposParaConsulta(lCampos, lCondiciones, lOrdenadoPor)

        oAccBDD.ProcesarCatalogo(pSRV, pBDD, lTabla, lCampos, lCondiciones, lOrdenadoPor, dgvZonas, lPrimerRegistro, lTamañoDePagina, lNumeroDePaginas)

        tbPagina.Text = lPrimerRegistro
        tbPaginas.Text = lNumeroDePaginas

        Me.Cursor = Cursors.Default
        System.Windows.Forms.Application.DoEvents()

    End Sub
    Private Sub AccionFlechaIzquierda()
        Dim lTabla As String
        Dim lPrimerRegistro As Integer = 0
        Dim lNumeroDePaginas As Integer = 0

        Dim lCampos = Nothing
        Dim lCondiciones = Nothing
        Dim lOrdenadoPor = Nothing

        Me.Cursor = Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()

        lTabla = "vw_ZonasDatosCompletos"
        If IsNumeric(tbPagina.Text) Then
            Integer.TryParse(tbPagina.Text, lPrimerRegistro)
        End If
        ' One page back, never below 1: from page 1 it reloads page 1.
        lPrimerRegistro = lPrimerRegistro - 1
        If lPrimerRegistro < 1 Then
            lPrimerRegistro = 1
        End If

        ArmaCamposParaConsulta(lCampos, lCondiciones, lOrdenadoPor)

        oAccBDD.ProcesarCatalogo(pSRV, pBDD, lTabla, lCampos, lCondiciones, lOrdenadoPor, dgvZonas, lPrimerRegistro, lTamañoDePagina, lNumeroDePaginas)

        tbPagina.Text = lPrimerRegistro
        tbPaginas.Text = lNumeroDePaginas

        Me.Cursor = Cursors.Default
        System.Windows.Forms.Application.DoEvents()

    End Sub
    ''' <summary>
    ''' One page forward, capped at the known page count: page 3 of 3 reloads page 3.
    ''' </summary>
    Private Sub AccionFlechaDerecha()
        Dim lTabla As String
        Dim lPrimerRegistro As Integer = 0
        Dim lNumeroDePaginas As Integer = 0

        Dim lCampos = Nothing
        Dim lCondiciones = Nothing
        Dim lOrdenadoPor = Nothing

        Me.Cursor = Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()

        lTabla = "vw_ZonasDatosCompletos"
        If IsNumeric(tbPagina.Text) Then
            Integer.TryParse(tbPagina.Text, lPrimerRegistro)
        End If
        lPrimerRegistro = lPrimerRegistro + 1
        If IsNumeric(tbPaginas.Text) Then
            Integer.TryParse(tbPaginas.Text, lNumeroDePaginas)
        End If
        If lPrimerRegistro > lNumeroDePaginas Then
            lPrimerRegistro = lNumeroDePaginas
        End If

        ArmaCamposParaConsulta(lCampos, lCondiciones, lOrdenadoPor)

        oAccBDD.ProcesarCatalogo(pSRV, pBDD, lTabla, lCampos, lCondiciones, lOrdenadoPor, dgvZonas, lPrimerRegistro, lTamañoDePagina, lNumeroDePaginas)

        tbPagina.Text = lPrimerRegistro
        tbPaginas.Text = lNumeroDePaginas

        Me.Cursor = Cursors.Default
        System.Windows.Forms.Application.DoEvents()

    End Sub
    Private Sub AccionTeclaIntro(ByVal Esconder As Boolean)


    End Sub
    ''' <summary>
    ''' Fills the three ByRef strings only when a numeric nave is selected; otherwise they stay
    ''' Nothing.
    ''' </summary>
    Private Sub ArmaCamposParaConsulta(ByRef Campos As String, ByRef Condiciones As String, ByRef OrdenadoPor As String)
        Dim lNave As Object = Nothing
        lNave = cmbNave.SelectedValue

        ' The selected nave's IdNave, from the combo's ValueMember, and pAlmacen restrict the
        ' rows.
        If IsNumeric(lNave) Then
            Campos = "[Almacen],LTRIM(RTRIM([Nombre])) as Nombre,[IdNave],[NaveDescripcion],[NaveUbicacion],[NaveActivo],[IdZona],[ZonaDescripcion],[ZonaActivo]"
            Dim lZona As Long = 0
            ' Search text that parses as an invariant integer is taken as an exact zone id, so
            ' "12" matches IdZona = 12 only.
            If Long.TryParse(tbBuscar.Text.Trim, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture, lZona) Then
                Condiciones = " Almacen = " & pAlmacen.ToString.Trim & " And IdNave = " & lNave.ToString.Trim & " and IdZona = " & lZona.ToString(System.Globalization.CultureInfo.InvariantCulture)
            Else
                ' Other text matches part of the description; single quotes are doubled, so O'NEIL
                ' becomes like '%O''NEIL%'.
                Condiciones = " Almacen = " & pAlmacen.ToString.Trim & " And IdNave = " & lNave.ToString.Trim & " and ZonaDescripcion like '%" & tbBuscar.Text.Replace("'", "''") & "%'"
            End If
            ' Ordering by warehouse, nave and zone keeps page contents stable between calls.
            OrdenadoPor = "[Almacen],[IdNave],[IdZona]"

        End If

    End Sub

End Class
