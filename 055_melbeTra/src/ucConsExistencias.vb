Option Explicit On

Imports norraNix.ClsOpcionePMXtabla
Imports norraNix.frmSeleccionarAlmacenes
Imports clsBuscar
Imports aviProveedores.frmBusqueProveedor

Public Class ucConsExistencias
    Inherits System.Windows.Forms.UserControl

    Public Event SeleccionTerminada()

    ''' <summary>
    ''' Connection values and the data set handed in by the host. Every query sends pServidor and
    ''' pBaseDeDatos, so they must be set before a search or photo lookup runs.
    ''' </summary>
    Private pServidor As String = Nothing
    Private pBaseDeDatos As String = Nothing
    Private pAlmacen As Integer = Nothing
    Private pDGyCP As New DataSet
    Private pNombreDeUsuario As String = Nothing

    Private pRegistro As String

    ''' <summary>
    ''' Rows per page is fixed at 50 and is passed with every paging call. Each paging method
    ''' declares its own local lPagina, so the page it sends never comes from this field.
    ''' </summary>
    Private lPagina As Integer = 1, lTamañoDePagina As Integer = 50

    ''' <summary>
    ''' These are loaded from the saved settings by LlenarDatosAdicionales. cCadena is the last
    ''' search text that found rows, and Load runs it again.
    ''' </summary>
    Private BEProducto As Boolean = False
    Private BECodigoA As Boolean = False
    Private cFotografia As Integer = 0
    Private cCadena As String = ""

    Dim oProcGenerales As New clsProcGenerales.clsProcGenerales
    Dim oConsGenerica As New clsAVI7N.clsAccesarBdD
    Dim oMantProductos As New clsAVI7N.clsMantProductos
    Dim oAccBDD As New clsAVI7N.clsAccesarBdD
    ''' <summary>
    ''' pCargando stays True until Load finishes, so binding and preselecting the store combo do not
    ''' overwrite the saved store settings.
    ''' </summary>
    Dim ClicEnAceptar As Boolean = False
    Dim PermitirSeleccionarAlmacen As Boolean = False
    Dim AlmacenPoliticas As Integer = 0
    Dim pCargando As Boolean = True

    ''' <summary>
    ''' Column positions in dgvProductos follow the order of the designer columns and of the field
    ''' list built in ArmaCamposParaConsulta. gp_Columnas is the column count passed to
    ''' ProcesarCatalogo.
    ''' </summary>
    Private Const gp_Almacen As Integer = 0
    Private Const gp_Producto As Integer = 1
    Private Const gp_Descripcion As Integer = 2
    Private Const gp_Existencia As Integer = 3
    Private Const gp_Apartado As Integer = 4
    Private Const gp_Columnas As Integer = 5

    Public WriteOnly Property Servidor() As String
        Set(ByVal varServidor As String)
            pServidor = varServidor
        End Set
    End Property

    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal varBaseDeDatos As String)
            pBaseDeDatos = varBaseDeDatos
        End Set
    End Property

    ''' <summary>
    ''' Keeps the store both as pAlmacen and as AlmacenPoliticas. AlmacenPoliticas is the value the
    ''' store combo is set to by InicializarControl and whenever Local is chosen.
    ''' </summary>
    Public WriteOnly Property Almacen() As Integer
        Set(ByVal Value As Integer)
            pAlmacen = Value
            AlmacenPoliticas = Value
        End Set
    End Property

    ''' <summary>
    ''' Expected to carry an "Almacenes" table with Nombre and Almacen columns for the combo, and a
    ''' "Generales" table whose first row has PermitirSeleccionarAlmacen. A missing or empty table
    ''' leaves the related step undone.
    ''' </summary>
    Public WriteOnly Property DGyCP() As DataSet
        Set(ByVal Value As DataSet)
            pDGyCP = Value
        End Set
    End Property

    Public WriteOnly Property NombreDeUsuario() As String
        Set(ByVal varNombreDeUsuario As String)
            pNombreDeUsuario = varNombreDeUsuario
        End Set
    End Property

    Public ReadOnly Property NumeroDeRegistro() As String
        Get
            NumeroDeRegistro = pRegistro
        End Get
    End Property

    ''' <summary>
    ''' Unless ClicEnAceptar is True, clears the search box and pRegistro, so NumeroDeRegistro
    ''' returns an empty string after disposal.
    ''' </summary>
    Private Sub ucConsExistencias_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        If Not ClicEnAceptar Then
            tbCadena.Text = ""
            pRegistro = ""
        End If
    End Sub

    Private Sub ucConsExistencias_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Any nonzero cFotografia checks the box. Setting it here raises
        ' chbVerFotografia_CheckedChanged, which writes the state back to the settings.
        chbVerFotografia.CheckState = IIf(cFotografia = 0, System.Windows.Forms.CheckState.Unchecked, System.Windows.Forms.CheckState.Checked)
        ClicEnAceptar = False
        rbtnLocal.Checked = True
        dgvProductos.Rows.Clear()
        tbIdCompraE.Text = ""
        ' cCadena only holds a saved search if InicializarControl ran before Load, since it is
        ' read there. A saved search is run at once; otherwise the empty box gets focus.
        If Len(cCadena.Trim) > 0 Then
            tbCadena.Text = cCadena
            btnBuscarClick()
        Else
            tbCadena.Text = ""
            tbCadena.Focus()
        End If
        pCargando = False
    End Sub

    ''' <summary>
    ''' Choosing Local always returns the combo to the host's store, dropping any store picked
    ''' earlier. The combo can be changed only when the general data allow choosing a store.
    ''' </summary>
    Private Sub rbtnLocal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnLocal.CheckedChanged
        If rbtnLocal.Checked Then
            cmbAlmacenes.SelectedValue = AlmacenPoliticas
            cmbAlmacenes.Visible = True
            If PermitirSeleccionarAlmacen Then
                cmbAlmacenes.Enabled = True
            Else
                cmbAlmacenes.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Otro keeps whatever store the combo shows, so the user picks the other store there.
    ''' </summary>
    Private Sub rbtnOtro_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnOtro.CheckedChanged
        If rbtnOtro.Checked Then
            cmbAlmacenes.Visible = True
            If PermitirSeleccionarAlmacen Then
                cmbAlmacenes.Enabled = True
            Else
                cmbAlmacenes.Enabled = False
            End If
        End If
    End Sub

    Private Sub rbtnTodos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnTodos.CheckedChanged
        If rbtnTodos.Checked Then
            If PermitirSeleccionarAlmacen Then
                cmbAlmacenes.Enabled = True
            Else
                cmbAlmacenes.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Turning the photo on loads the image for the current row at once, instead of waiting for the
    ''' next row change.
    ''' </summary>
    Private Sub chbVerFotografia_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbVerFotografia.CheckedChanged
        If chbVerFotografia.CheckState = System.Windows.Forms.CheckState.Checked Then
            chbVerFotografia.Text = "Si"
            VerFotografia()
        Else
            chbVerFotografia.Text = "No"
        End If
        ' Stores the CheckState as a number: 0 for unchecked, 1 for checked.
        SaveSetting("AVI7", "OLEDB", "DCFotografia", chbVerFotografia.CheckState)
    End Sub

    Private Sub chbBuscarEnProducto_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chbBuscarEnProducto.CheckedChanged
        SaveSetting("AVI7", "CNFG", "BuscarEnProducto", chbBuscarEnProducto.Checked)
    End Sub

    Private Sub chbBuscarEnCodigoAlterno_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chbBuscarEnCodigoAlterno.CheckedChanged
        SaveSetting("AVI7", "CNFG", "BuscarCodigoAlterno", chbBuscarEnCodigoAlterno.Checked)
    End Sub

    Private Sub cmbAlmacenes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAlmacenes.SelectedIndexChanged
        ' Skipped while loading. Afterwards the first two columns of the chosen Almacenes row are
        ' saved as the store number and description.
        If Not pCargando Then
            If cmbAlmacenes.SelectedIndex >= 0 Then
                Dim drAlmacenView As Data.DataRowView = TryCast(cmbAlmacenes.SelectedItem, Data.DataRowView)
                If (drAlmacenView IsNot Nothing) Then
                    Dim drAlmacen As Data.DataRow = drAlmacenView.Row

                    SaveSetting("AVI7", "OLEDB", "DCAlmacenN", drAlmacen(0).ToString())
                    SaveSetting("AVI7", "OLEDB", "DCAlmacenD", drAlmacen(1).ToString())
                    drAlmacen = Nothing
                End If
            End If
        End If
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

    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        btnBuscarClick()
    End Sub

    ''' <summary>
    ''' Every letter button shares this handler. The button's own text, for example "Ñ", becomes the
    ''' search text, and because it is one character the query matches descriptions that start with
    ''' it.
    ''' </summary>
    Private Sub btnAbecedario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnM.Click, btnJ.Click, btnD.Click, btnY.Click, btnX.Click, btnW.Click, btnV.Click, btnU.Click, btnT.Click, btnS.Click, btnR.Click, btnQ.Click, btnP.Click, btnO.Click, btnÑ.Click, btnN.Click, btnL.Click, btnK.Click, btnI.Click, btnH.Click, btnG.Click, btnF.Click, btnE.Click, btnC.Click, btnB.Click, btnA.Click, btnZ.Click
        BuscarRegistros(sender.text.trim)
        If dgvProductos.Rows.Count > 0 Then
            dgvProductos.Focus()
        End If
    End Sub

    Private Sub tbCadena_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbCadena.GotFocus
        oProcGenerales.PintaFondoDelObjeto(tbCadena, Color.Yellow)
    End Sub

    ''' <summary>
    ''' Copying the product code into the hidden tbIdCompraE raises its TextChanged whenever the
    ''' code differs, which is how a row change reaches VerFotografia.
    ''' </summary>
    Private Sub dgvProductos_RowEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvProductos.RowEnter
        tbIdCompraE.Text = dgvProductos.Item(gp_Producto, e.RowIndex).Value
    End Sub

    ''' <summary>
    ''' Enter runs the same search as the search button; a null character is swallowed.
    ''' </summary>
    Private Sub tbCadena_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbCadena.KeyPress
        Select Case Asc(e.KeyChar)
            Case 0
                e.Handled = True
            Case 13
                btnBuscar_Click(sender, e)
        End Select
    End Sub

    Private Sub tbCadena_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbCadena.LostFocus
        oProcGenerales.PintaFondoDelObjeto(sender, Color.White)
    End Sub

    ''' <summary>
    ''' Runs on every product code change made by dgvProductos_RowEnter. The photo is fetched only
    ''' while the photo box is checked.
    ''' </summary>
    Private Sub tbRegistro_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbIdCompraE.TextChanged
        If chbVerFotografia.CheckState = System.Windows.Forms.CheckState.Checked Then
            VerFotografia()
        End If
    End Sub

    ''' <summary>
    ''' Builds the query pieces that every paging method passes to ProcesarCatalogo, reading the
    ''' radio buttons, the store combo and tbCadena at call time. For example, Local with store 4
    ''' and search text "TOR" gives the view vw_ExistenciasPorProductoPorAlmacen and the conditions
    ''' "Producto &gt; '' And Almacen = 4  And (Descripcion like '%TOR%') ".
    ''' </summary>
    Private Sub ArmaCamposParaConsulta(ByRef Tabla As String, ByRef Campos As String, ByRef Condiciones As String, ByRef OrdenadoPor As String)
        Dim CodigoAlmacen As Integer = 0

        ' With no selection CodigoAlmacen stays 0 and no store condition is added, so Local and
        ' Otro then cover every store in the per-store view.
        If Not cmbAlmacenes.SelectedIndex < 0 Then
            CodigoAlmacen = cmbAlmacenes.SelectedValue
        End If

        Campos = "[Almacen],[Producto],[Descripcion],[PiezasExistencia],[PiezasApartado] "

        If rbtnLocal.Checked Or rbtnOtro.Checked Then
            Tabla = "vw_ExistenciasPorProductoPorAlmacen "
        ElseIf rbtnTodos.Checked Then
            Tabla = "vw_ExistenciasTotalesProducto "
        End If

        Condiciones = "Producto > '' "

        If rbtnLocal.Checked Or rbtnOtro.Checked Then
            If CodigoAlmacen > 0 Then
                Condiciones = Condiciones & "And Almacen = " & CodigoAlmacen & " "
            End If
        ElseIf rbtnTodos.Checked Then
            Condiciones = Condiciones & " "
        End If

        ' A single character, as the letter buttons send, matches only at the start of the
        ' description; longer text matches anywhere. Single quotes are doubled so the text stays
        ' inside the SQL literal.
        If tbCadena.Text.Trim.Length = 1 Then
            Condiciones = Condiciones & " And (Descripcion like '" & tbCadena.Text.Trim.Replace("'", "''") & "%') "
        Else
            Condiciones = Condiciones & " And (Descripcion like '%" & tbCadena.Text.Trim.Replace("'", "''") & "%') "
        End If

        OrdenadoPor = " Descripcion"
    End Sub

    ''' <summary>
    ''' Saves the search text for the next Load only when it found rows. A search with no rows
    ''' clears the saved text, so an empty result is not replayed.
    ''' </summary>
    Private Sub btnBuscarClick()
        BuscarRegistros(tbCadena.Text)
        If dgvProductos.Rows.Count > 0 Then
            SaveSetting("AVI7", "OLEDB", "DCCadena", tbCadena.Text.Trim)
            dgvProductos.Focus()
        Else
            SaveSetting("AVI7", "OLEDB", "DCCadena", "")
        End If
    End Sub

    ''' <summary>
    ''' Texto is written into tbCadena first because ArmaCamposParaConsulta reads the box, not a
    ''' parameter; the letter buttons therefore replace the box contents. The search always restarts
    ''' on page 1.
    ''' </summary>
    Private Sub BuscarRegistros(ByVal Texto As String)
        tbPagina.Text = "1"
        Cursor = Cursors.WaitCursor
        Application.DoEvents()

        tbCadena.Text = Texto

        AccionTeclaInicio()

        Cursor = Cursors.Default
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Marks every row whose stock is zero or negative in red with yellow text. It runs after each
    ''' page load because ProcesarCatalogo refills the grid.
    ''' </summary>
    Private Sub ColoreaRenglones()
        Dim mRegistro As DataGridViewRow
        For Each mRegistro In dgvProductos.Rows
            If mRegistro.Cells(gp_Existencia).Value <= 0 Then
                mRegistro.DefaultCellStyle.BackColor = Color.Red
                mRegistro.DefaultCellStyle.ForeColor = Color.Yellow
            End If
        Next
    End Sub

    ''' <summary>
    ''' PermitirSeleccionarAlmacen stays False, keeping the combo disabled, when the Generales table
    ''' is missing or empty.
    ''' </summary>
    Private Sub ConsultaDatosGenerales()
        If pDGyCP.Tables.Contains("Generales") Then
            If pDGyCP.Tables("Generales").Rows.Count > 0 Then
                PermitirSeleccionarAlmacen = CBool(pDGyCP.Tables("Generales").Rows(0)("PermitirSeleccionarAlmacen"))
            End If
        End If
    End Sub

    ''' <summary>
    ''' The host calls this after setting the properties, and it needs to run before Load for the
    ''' saved search and photo choice to apply. It binds the combo before setting its value, then
    ''' reads the permission, loads the saved settings and preselects the host's store.
    ''' </summary>
    Public Sub InicializarControl()
        LlenarComboAlmacenes()
        ConsultaDatosGenerales()
        LlenarDatosAdicionales()
        cmbAlmacenes.SelectedValue = AlmacenPoliticas
        If PermitirSeleccionarAlmacen Then
            cmbAlmacenes.Enabled = True
        Else
            cmbAlmacenes.Enabled = False
        End If
        rbtnLocal.Checked = True
    End Sub

    Private Sub LlenarComboAlmacenes()
        If pDGyCP.Tables.Contains("Almacenes") Then
            If pDGyCP.Tables("Almacenes").Rows.Count > 0 Then
                cmbAlmacenes.DataSource = pDGyCP.Tables("Almacenes")
                cmbAlmacenes.DisplayMember = "Nombre"
                cmbAlmacenes.ValueMember = "Almacen"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads the saved search options, photo choice and last search text from the settings under
    ''' AVI7, using the given defaults when a key is absent.
    ''' </summary>
    Private Sub LlenarDatosAdicionales()
        BEProducto = GetSetting("AVI7", "CNFG", "BuscarEnProducto", False)
        BECodigoA = GetSetting("AVI7", "CNFG", "BuscarCodigoAlterno", False)
        cFotografia = GetSetting("AVI7", "OLEDB", "DCFotografia", 0)
        cCadena = GetSetting("AVI7", "OLEDB", "DCCadena", "")
        chbBuscarEnProducto.Checked = BEProducto
        chbBuscarEnCodigoAlterno.Checked = BECodigoA
    End Sub

    ''' <summary>
    ''' Queries the photo for the product codes held in the two hidden boxes and shows the first
    ''' row's Fotografia bytes as an image. A null photo or any exception clears the picture; when
    ''' the reader has no rows the picture keeps its previous image.
    ''' </summary>
    Private Sub VerFotografia()
        Dim mDatosFotografia As OleDb.OleDbDataReader
        Dim lCodigoProducto As String

        ' buscar la fotografia del producto seleccionado
        lCodigoProducto = ""

        ' sacar la fotografia del producto
        mDatosFotografia = oMantProductos.ObtenerFotografia(pBaseDeDatos, pServidor, tbIdCompraE.Text, tbIdCompraD.Text)
        Try
            If mDatosFotografia.HasRows Then
                mDatosFotografia.Read()

                pbFotografia.Image = Nothing

                If Not IsDBNull(mDatosFotografia("Fotografia")) Then
                    pbFotografia.Image = IIf(IsDBNull(mDatosFotografia("Fotografia")), Nothing, oProcGenerales.Bytes2Image(mDatosFotografia("Fotografia")))
                Else
                    pbFotografia.Image = Nothing
                End If
            End If
        Catch
            pbFotografia.Image = Nothing
        Finally
            If mDatosFotografia IsNot Nothing Then
                mDatosFotografia.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Loads the page typed into tbPagina; text that is not numeric sends page 0. The page and
    ''' total left after the call are shown in the two boxes.
    ''' </summary>
    Private Sub AccionPaginaEspecifica()
        Dim lPagina As Integer = 0
        Dim lPaginas As Integer = 0

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        If IsNumeric(tbPagina.Text) Then
            lPagina = tbPagina.Text.Trim
        End If

        Dim llTabla, llCampos, llCondiciones, llOrdenadoPor
        ArmaCamposParaConsulta(llTabla, llCampos, llCondiciones, llOrdenadoPor)

        With oAccBDD
            .ProcesarCatalogo(pServidor, pBaseDeDatos, llTabla, llCampos, llCondiciones, llOrdenadoPor, dgvProductos, gp_Columnas, lPagina, lTamañoDePagina, lPaginas)
        End With

        ColoreaRenglones()

        tbPagina.Text = lPagina
        tbPaginas.Text = lPaginas

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Always requests page 1 with the current query. BuscarRegistros calls it, so every new search
    ''' starts at the first page.
    ''' </summary>
    Private Sub AccionTeclaInicio()
        Dim lPagina As Integer = 1
        Dim lPaginas As Integer = 0

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Dim llTabla, llCampos, llCondiciones, llOrdenadoPor
        ArmaCamposParaConsulta(llTabla, llCampos, llCondiciones, llOrdenadoPor)

        With oAccBDD
            .ProcesarCatalogo(pServidor, pBaseDeDatos, llTabla, llCampos, llCondiciones, llOrdenadoPor, dgvProductos, gp_Columnas, lPagina, lTamañoDePagina, lPaginas)
        End With

        ColoreaRenglones()

        tbPagina.Text = lPagina
        tbPaginas.Text = lPaginas

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Requests the last page by using the total page count shown in tbPaginas as the page number;
    ''' for example, a total of "7" asks for page 7.
    ''' </summary>
    Private Sub AccionTeclaFin()
        Dim lPagina As Integer = 0
        Dim lPaginas As Integer = 0

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        If IsNumeric(tbPaginas.Text) Then
            Integer.TryParse(tbPaginas.Text, lPagina)
        End If

        If IsNumeric(tbPaginas.Text) AndAlso lPagina > Integer.Parse(tbPaginas.Text.Trim) Then
            lPagina = Integer.Parse(tbPaginas.Text.Trim)
        End If

        Dim llTabla, llCampos, llCondiciones, llOrdenadoPor
        ArmaCamposParaConsulta(llTabla, llCampos, llCondiciones, llOrdenadoPor)

        With oAccBDD
            .ProcesarCatalogo(pServidor, pBaseDeDatos, llTabla, llCampos, llCondiciones, llOrdenadoPor, dgvProductos, gp_Columnas, lPagina, lTamañoDePagina, lPaginas)
        End With

        ColoreaRenglones()

        tbPagina.Text = lPagina
        tbPaginas.Text = lPaginas

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Steps back one page, never below 1; for example, page "1" becomes 0 and is raised back to 1.
    ''' </summary>
    Private Sub AccionFlechaIzquierda()
        Dim lPagina As Integer = 0
        Dim lPaginas As Integer = 0

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        If IsNumeric(tbPagina.Text) Then
            Integer.TryParse(tbPagina.Text, lPagina)
        End If

        lPagina = lPagina - 1

        If lPagina < 1 Then
            lPagina = 1
        End If

        Dim llTabla, llCampos, llCondiciones, llOrdenadoPor
        ArmaCamposParaConsulta(llTabla, llCampos, llCondiciones, llOrdenadoPor)

        With oAccBDD
            .ProcesarCatalogo(pServidor, pBaseDeDatos, llTabla, llCampos, llCondiciones, llOrdenadoPor, dgvProductos, gp_Columnas, lPagina, lTamañoDePagina, lPaginas)
        End With

        ColoreaRenglones()

        tbPagina.Text = lPagina
        tbPaginas.Text = lPaginas

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Steps forward one page, capped at the total in tbPaginas; for example, on page 3 of 3 the
    ''' request for 4 is lowered back to 3.
    ''' </summary>
    Private Sub AccionFlechaDerecha()
        Dim lPagina As Integer = 0
        Dim lPaginas As Integer = 0

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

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

        Dim llTabla, llCampos, llCondiciones, llOrdenadoPor
        ArmaCamposParaConsulta(llTabla, llCampos, llCondiciones, llOrdenadoPor)

        With oAccBDD
            .ProcesarCatalogo(pServidor, pBaseDeDatos, llTabla, llCampos, llCondiciones, llOrdenadoPor, dgvProductos, gp_Columnas, lPagina, lTamañoDePagina, lPaginas)
        End With

        ColoreaRenglones()

        tbPagina.Text = lPagina
        tbPaginas.Text = lPaginas

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    Private Sub AccionTeclaIntro(Esconder As Boolean)
        Dim lResult As Boolean = True
        Dim lFecha As String = ""
        Dim lHora As String = ""

    End Sub
End Class
