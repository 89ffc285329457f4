Imports System.Data.SqlClient

''' <summary>
''' Maintains the codes of one level of a code structure. The host sets connection, structure,
''' level, table and user through write-only properties; on Load the control fills the level mask
''' labels, then fetches page 1. Every page fetch clears the grid, calls PaginarNiveles with the
''' search text as a description or code filter, refills the grid through LlenarGridNivelesCDP, and
''' writes the current and total pages back to tbPagina and tbPaginas. Each action button opens
''' frmCapturaNivel modally with an operation number, using the row last entered, then reloads the
''' typed page. The character type and length sent to the dialog are read back from the mask labels.
''' </summary>
Public Class ucCapturaNiveles
    Private pCargando As Boolean = True
    Private dsEstructura As New DataSet

    Private pBDD As String = Nothing
    Private pSRV As String = Nothing
    ''' <summary>
    ''' Passed unchanged to every dialog; the control itself never reads its contents, and the same
    ''' holds for pUsuario.
    ''' </summary>
    Private pDGyCP As DataSet = Nothing
    Private pTabla As String = Nothing
    ''' <summary>
    ''' Structure id used to read the level masks and handed to the dialog for new codes; existing
    ''' codes use the IdEstructura stored in their own row instead.
    ''' </summary>
    Private pEstructura As Integer = 0
    ''' <summary>
    ''' Level to highlight in orange and whose description fills lblCorrespondeA; 0 or a value above
    ''' 6 highlights nothing and leaves that label empty.
    ''' </summary>
    Private pNivel As Integer = 0
    Private pUsuario As String = Nothing
    ''' <summary>
    ''' Row and column of the cell last entered in the grid; pRenglon picks the record that
    ''' Modifica, Consultar and Borrar act on, and starts at 0 so the first row is used before any
    ''' RowEnter has fired.
    ''' </summary>
    Private pColumna As Integer = 0
    Private pRenglon As Integer = 0
    Private lPagina As Integer = 1
    ''' <summary>
    ''' Rows per page passed to every PaginarNiveles call.
    ''' </summary>
    Private lTamañoDePagina As Integer = 50

    ''' <summary>
    ''' Grid column indices, matching the order the columns were added in the designer: hidden
    ''' IdEstructura, then IdN, then Descripcion.
    ''' </summary>
    Private Const gn_IdEstructura = 0
    Private Const gn_Codigo As Integer = 1
    Private Const gn_Descripcion As Integer = 2
    ''' <summary>
    ''' Upper bound of the blank value array built for each new row in LlenarGridNivelesCDP.
    ''' </summary>
    Private Const gn_Columnas As Integer = 3

    Private oProcGenerales As New clsProcGenerales.clsProcGenerales
    Private oMantNivelesCDP As New clsALVIVIO.clsMantNivelesCDP
    Private oMantConfGDC As New clsAVI7N.clsMantConfGDC
    ''' <summary>
    ''' These write-only settings must be assigned before the control loads, because Load
    ''' immediately uses them to read the structure and fetch the first page.
    ''' </summary>
    Public WriteOnly Property Servidor() As String
        Set(ByVal value As String)
            pSRV = value
        End Set
    End Property
    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal value As String)
            pBDD = value
        End Set
    End Property
    Public WriteOnly Property DGyCP() As DataSet
        Set(ByVal value As DataSet)
            pDGyCP = value
        End Set
    End Property
    ''' <summary>
    ''' Besides naming the source table, its last character is read as a level number by
    ''' TipoYCantidadDeCaracteres, e.g. a name ending in 3 selects the mask in lblRN3.
    ''' </summary>
    Public WriteOnly Property Tabla() As String
        Set(ByVal value As String)
            pTabla = value
        End Set
    End Property
    Public WriteOnly Property Estructura() As Integer
        Set(ByVal value As Integer)
            pEstructura = value
        End Set
    End Property
    Public WriteOnly Property Nivel() As Integer
        Set(ByVal value As Integer)
            pNivel = value
        End Set
    End Property
    Public WriteOnly Property Usuario() As String
        Set(ByVal value As String)
            pUsuario = value
        End Set
    End Property
    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        ClickEnBotonNuevo()
    End Sub
    Private Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click
        ClickEnBotonModificar()
    End Sub
    Private Sub btnConsultar_Click(sender As Object, e As EventArgs) Handles btnConsultar.Click
        ClickEnBotonConsultar()
    End Sub
    Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnBorrar.Click
        ClickEnBotonBorrar()
    End Sub
    ''' <summary>
    ''' Searching always requests page 1 rather than the page in tbPagina, so a narrower filter is
    ''' not asked for a page it may not have.
    ''' </summary>
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        AccionTeclaInicio()
    End Sub
    ''' <summary>
    ''' Masks are loaded before the first page so the header labels are filled before any button
    ''' reads them; the radio default makes searches match on description.
    ''' </summary>
    Private Sub ucCapturaNiveles_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Any exception during loading is shown in a message, and a failed connection leaves the
        ' masks and grid empty.
        Try
            rbtnDescripcion.Checked = True
            tbPagina.Text = "1"
            CargarEstructuraActual()
            AccionTeclaInicio()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub dgvRegistros_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRegistros.RowEnter
        pRenglon = e.RowIndex
        pColumna = e.ColumnIndex
    End Sub

    ''' <summary>
    ''' Opens the capture dialog for a new code: no row is read, the code is left Nothing, the
    ''' structure comes from the Estructura property, and operation number 2 is passed.
    ''' </summary>
    Private Sub ClickEnBotonNuevo()
        Dim lCodigo
        Dim lTipoCaracteres As String = Nothing
        Dim lCantidadDeCaracteres As Integer = 0

        ' Type and length are worked out from the mask labels before the dialog is built, since
        ' the dialog receives them as plain values.
        TipoYCantidadDeCaracteres(lTipoCaracteres, lCantidadDeCaracteres)
        Dim vntana As New frmCapturaNivel With {.Visible = False}
        vntana.UcCapturaNivel1.Servidor = pSRV
        vntana.UcCapturaNivel1.BaseDeDatos = pBDD
        vntana.UcCapturaNivel1.DGyCP = pDGyCP
        vntana.UcCapturaNivel1.Tabla = pTabla
        vntana.UcCapturaNivel1.Estructura = pEstructura
        vntana.UcCapturaNivel1.Codigo = lCodigo
        vntana.UcCapturaNivel1.TipoDeCaracteres = lTipoCaracteres
        vntana.UcCapturaNivel1.CantidadDeCaracteres = lCantidadDeCaracteres
        vntana.UcCapturaNivel1.Usuario = pUsuario
        vntana.UcCapturaNivel1.ProcesoDeOperacion = 2
        ' Called only after every property is set, so the dialog control starts with the full
        ' configuration.
        vntana.UcCapturaNivel1.InicializarControl()
        vntana.WindowState = FormWindowState.Normal
        vntana.StartPosition = FormStartPosition.CenterScreen
        vntana.Tag = Me.Tag
        ' ShowDialog blocks until the dialog closes, so the refresh below runs only after the
        ' dialog is finished.
        vntana.ShowDialog(Me)
        vntana.Dispose()
        ' una vez cerrada la ventana, se actualiza el DataGridView
        AccionPaginaEspecifica()
    End Sub
    ''' <summary>
    ''' Same dialog set-up as ClickEnBotonNuevo, but with operation number 3 and the structure and
    ''' code taken from the selected row; nothing happens when the grid is empty.
    ''' </summary>
    Private Sub ClickEnBotonModificar()
        Dim lCodEst As Integer = 0
        Dim lCodigo
        Dim lTipoCaracteres As String = Nothing
        Dim lCantidadDeCaracteres As Integer = 0

        TipoYCantidadDeCaracteres(lTipoCaracteres, lCantidadDeCaracteres)
        If Me.dgvRegistros.Rows.Count > 0 Then
            If Me.pRenglon >= 0 Then
                ' Column 0 is the hidden IdEstructura and column 1 the code shown as IdN, so the
                ' dialog targets the row's own structure rather than pEstructura.
                lCodEst = dgvRegistros(0, pRenglon).Value
                lCodigo = dgvRegistros(1, pRenglon).Value
                Dim vntana As New frmCapturaNivel With {.Visible = False}
                vntana.UcCapturaNivel1.Servidor = pSRV
                vntana.UcCapturaNivel1.BaseDeDatos = pBDD
                vntana.UcCapturaNivel1.DGyCP = pDGyCP
                vntana.UcCapturaNivel1.Usuario = pUsuario
                vntana.UcCapturaNivel1.Tabla = pTabla
                vntana.UcCapturaNivel1.Estructura = lCodEst
                vntana.UcCapturaNivel1.Codigo = lCodigo
                vntana.UcCapturaNivel1.TipoDeCaracteres = lTipoCaracteres
                vntana.UcCapturaNivel1.CantidadDeCaracteres = lCantidadDeCaracteres
                vntana.UcCapturaNivel1.ProcesoDeOperacion = 3
                vntana.UcCapturaNivel1.InicializarControl()
                vntana.WindowState = FormWindowState.Normal
                vntana.StartPosition = FormStartPosition.CenterScreen
                vntana.Tag = Me.Tag
                vntana.ShowDialog(Me)
                vntana.Dispose()
                ' una vez cerrada la ventana, se actualiza el DataGridView
                AccionPaginaEspecifica()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Identical to ClickEnBotonModificar except that operation number 7 is passed.
    ''' </summary>
    Private Sub ClickEnBotonConsultar()
        Dim lCodEst As Integer = 0
        Dim lCodigo
        Dim lTipoCaracteres As String = Nothing
        Dim lCantidadDeCaracteres As Integer = 0

        TipoYCantidadDeCaracteres(lTipoCaracteres, lCantidadDeCaracteres)
        If Me.dgvRegistros.Rows.Count > 0 Then
            If Me.pRenglon >= 0 Then
                lCodEst = dgvRegistros(0, pRenglon).Value
                lCodigo = dgvRegistros(1, pRenglon).Value
                Dim vntana As New frmCapturaNivel With {.Visible = False}
                vntana.UcCapturaNivel1.Servidor = pSRV
                vntana.UcCapturaNivel1.BaseDeDatos = pBDD
                vntana.UcCapturaNivel1.DGyCP = pDGyCP
                vntana.UcCapturaNivel1.Usuario = pUsuario
                vntana.UcCapturaNivel1.Tabla = pTabla
                vntana.UcCapturaNivel1.Estructura = lCodEst
                vntana.UcCapturaNivel1.Codigo = lCodigo
                vntana.UcCapturaNivel1.TipoDeCaracteres = lTipoCaracteres
                vntana.UcCapturaNivel1.CantidadDeCaracteres = lCantidadDeCaracteres
                vntana.UcCapturaNivel1.ProcesoDeOperacion = 7
                vntana.UcCapturaNivel1.InicializarControl()
                vntana.WindowState = FormWindowState.Normal
                vntana.StartPosition = FormStartPosition.CenterScreen
                vntana.Tag = Me.Tag
                vntana.ShowDialog(Me)
                vntana.Dispose()
                ' una vez cerrada la ventana, se actualiza el DataGridView
                AccionPaginaEspecifica()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Identical to ClickEnBotonModificar except that operation number 4 is passed; the page is
    ''' reloaded afterwards whatever the dialog did.
    ''' </summary>
    Private Sub ClickEnBotonBorrar()
        Dim lCodEst As Integer = 0
        Dim lCodigo
        Dim lTipoCaracteres As String = Nothing
        Dim lCantidadDeCaracteres As Integer = 0

        TipoYCantidadDeCaracteres(lTipoCaracteres, lCantidadDeCaracteres)
        If dgvRegistros.Rows.Count > 0 Then
            If pRenglon >= 0 Then
                lCodEst = dgvRegistros(0, pRenglon).Value
                lCodigo = dgvRegistros(1, pRenglon).Value
                Dim vntana As New frmCapturaNivel With {.Visible = False}
                vntana.UcCapturaNivel1.Servidor = pSRV
                vntana.UcCapturaNivel1.BaseDeDatos = pBDD
                vntana.UcCapturaNivel1.DGyCP = pDGyCP
                vntana.UcCapturaNivel1.Usuario = pUsuario
                vntana.UcCapturaNivel1.Tabla = pTabla
                vntana.UcCapturaNivel1.Estructura = lCodEst
                vntana.UcCapturaNivel1.Codigo = lCodigo
                vntana.UcCapturaNivel1.TipoDeCaracteres = lTipoCaracteres
                vntana.UcCapturaNivel1.CantidadDeCaracteres = lCantidadDeCaracteres
                vntana.UcCapturaNivel1.ProcesoDeOperacion = 4
                vntana.UcCapturaNivel1.InicializarControl()
                vntana.WindowState = FormWindowState.Normal
                vntana.StartPosition = FormStartPosition.CenterScreen
                vntana.Tag = Me.Tag
                vntana.ShowDialog(Me)
                vntana.Dispose()
                ' una vez cerrada la ventana, se actualiza el DataGridView
                AccionPaginaEspecifica()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reloads the page typed in tbPagina with the current filter; every dialog path calls it so
    ''' the list is re-read from the data after changes.
    ''' </summary>
    Private Sub AccionPaginaEspecifica()
        Dim Dsx As New DataSet
        Dim lPagina As Integer = 0
        Dim TotalPaginas As Integer = 0
        Dim CodigoTemp = Nothing
        Dim DescripcionTemp = Nothing

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        ' Non-numeric text leaves the requested page at 0; a decimal is rounded by CInt, e.g. 2.6
        ' becomes page 3.
        If IsNumeric(tbPagina.Text) Then
            ' si el texto es numerico el valor se toma y se convierte donde mande el usario
            lPagina = CInt(tbPagina.Text.Trim)
        End If
        Me.dgvRegistros.DataSource = Nothing
        Me.dgvRegistros.Rows.Clear()
        ' Len serves as the condition, so any non-blank search text counts; only the filter chosen
        ' by the radio buttons is set and the other stays Nothing, while blank text sends both as
        ' Nothing.
        If Len(tbBuscar.Text.Trim) Then
            If rbtnDescripcion.Checked Then
                DescripcionTemp = tbBuscar.Text.Trim
            Else
                CodigoTemp = tbBuscar.Text.Trim
            End If
        End If
        ' empezamos a trabajar los datos de la paguina indicada
        Dsx = oMantNivelesCDP.PaginarNiveles(pSRV, pBDD, lPagina, lTamañoDePagina, TotalPaginas, pTabla, CodigoTemp, DescripcionTemp)
        ' Only a table named Registros is shown; if it is missing the grid stays cleared and
        ' tbPagina keeps the requested page, and if it is empty the page shown drops to 0.
        If Dsx.Tables.Contains("Registros") Then
            If Dsx.Tables("Registros").Rows.Count > 0 Then
                LlenarGridNivelesCDP(Dsx)
                Me.dgvRegistros.AutoResizeColumns()
            Else
                ' sino hay registros la linea de paginación se regresa 0
                lPagina = 0
            End If
        End If

        ' TotalPaginas is handed to PaginarNiveles as a variable, and whatever it holds afterwards
        ' is shown as the page count.
        Me.tbPagina.Text = lPagina
        Me.tbPaginas.Text = TotalPaginas
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Follows the same steps as AccionPaginaEspecifica but ignores tbPagina and always requests
    ''' page 1.
    ''' </summary>
    Private Sub AccionTeclaInicio()
        Dim Dsx As New DataSet
        Dim lPagina As Integer = 1
        Dim TotalPaginas As Integer = 0
        Dim CodigoTemp = Nothing
        Dim DescripcionTemp = Nothing

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Me.dgvRegistros.DataSource = Nothing
        Me.dgvRegistros.Rows.Clear()
        If Len(tbBuscar.Text.Trim) Then
            If rbtnDescripcion.Checked Then
                DescripcionTemp = tbBuscar.Text.Trim
            Else
                CodigoTemp = tbBuscar.Text.Trim
            End If
        End If
        ' empezamos a trabajar los datos de la paguina indicada
        Dsx = oMantNivelesCDP.PaginarNiveles(pSRV, pBDD, lPagina, lTamañoDePagina, TotalPaginas, pTabla, CodigoTemp, DescripcionTemp)
        If Dsx.Tables.Contains("Registros") Then
            If Dsx.Tables("Registros").Rows.Count > 0 Then
                Me.LlenarGridNivelesCDP(Dsx)
                Me.dgvRegistros.AutoResizeColumns()
            Else
                ' sino hay registros la linea de paginación se regresa 0
                lPagina = 0
            End If
        End If

        Me.tbPagina.Text = lPagina
        Me.tbPaginas.Text = TotalPaginas
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Requests the last page by using the count shown in tbPaginas as the page number, e.g. a
    ''' count of 4 requests page 4 and a count of 0 requests page 0.
    ''' </summary>
    Private Sub AccionTeclaFin()
        Dim Dsx As New DataSet
        Dim lPagina As Integer = 0
        Dim TotalPaginas As Integer = 0
        Dim CodigoTemp = Nothing
        Dim DescripcionTemp = Nothing

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        If IsNumeric(tbPaginas.Text) Then
            ' si el texto es numerico el valor se toma y se convierte donde mande el usario
            Int32.TryParse(tbPaginas.Text, lPagina)
        End If
        If IsNumeric(tbPaginas.Text) AndAlso lPagina > Integer.Parse(tbPaginas.Text.Trim) Then lPagina = Integer.Parse(tbPaginas.Text.Trim)
        Me.dgvRegistros.DataSource = Nothing
        Me.dgvRegistros.Rows.Clear()
        If Len(tbBuscar.Text.Trim) Then
            If rbtnDescripcion.Checked Then
                DescripcionTemp = tbBuscar.Text.Trim
            Else
                CodigoTemp = tbBuscar.Text.Trim
            End If
        End If
        ' empezamos a trabajar los datos de la paguina indicada
        Dsx = oMantNivelesCDP.PaginarNiveles(pSRV, pBDD, lPagina, lTamañoDePagina, TotalPaginas, pTabla, CodigoTemp, DescripcionTemp)
        If Dsx.Tables.Contains("Registros") Then
            If Dsx.Tables("Registros").Rows.Count > 0 Then
                LlenarGridNivelesCDP(Dsx)
                Me.dgvRegistros.AutoResizeColumns()
            Else
                ' sino hay registros la linea de paginación se regresa 0
                lPagina = 0
            End If
        End If

        Me.tbPagina.Text = lPagina
        Me.tbPaginas.Text = TotalPaginas
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Moves one page back and clamps at 1: from page 1 it computes 0 and requests page 1 again.
    ''' </summary>
    Private Sub AccionFlechaIzquierda()
        Dim Dsx As New DataSet
        Dim lPagina As Integer = 0
        Dim TotalPaginas As Integer = 0
        Dim CodigoTemp = Nothing
        Dim DescripcionTemp = Nothing

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        If IsNumeric(tbPagina.Text) Then
            ' si el texto es numerico el valor se toma y se convierte donde mande el usario
            Int32.TryParse(tbPagina.Text, lPagina)
        End If
        lPagina -= 1
        If lPagina < 1 Then lPagina = 1
        Me.dgvRegistros.DataSource = Nothing
        Me.dgvRegistros.Rows.Clear()
        If Len(tbBuscar.Text.Trim) Then
            If rbtnDescripcion.Checked Then
                DescripcionTemp = tbBuscar.Text.Trim
            Else
                CodigoTemp = tbBuscar.Text.Trim
            End If
        End If
        ' empezamos a trabajar los datos de la paguina indicada
        Dsx = oMantNivelesCDP.PaginarNiveles(pSRV, pBDD, lPagina, lTamañoDePagina, TotalPaginas, pTabla, CodigoTemp, DescripcionTemp)
        If Dsx.Tables.Contains("Registros") Then
            If Dsx.Tables("Registros").Rows.Count > 0 Then
                LlenarGridNivelesCDP(Dsx)
                Me.dgvRegistros.AutoResizeColumns()
            Else
                ' sino hay registros la linea de paginación se regresa 0
                lPagina = 0
            End If
        End If

        Me.tbPagina.Text = lPagina
        Me.tbPaginas.Text = TotalPaginas
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Moves one page forward and clamps at the displayed total: on page 5 of 5 it computes 6 and
    ''' requests 5, and with a total of 0 it requests page 0.
    ''' </summary>
    Private Sub AccionFlechaDerecha()
        Dim Dsx As New DataSet
        Dim lPagina As Integer = 0
        Dim TotalPaginas As Integer = 0
        Dim CodigoTemp = Nothing
        Dim DescripcionTemp = Nothing

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        If IsNumeric(tbPagina.Text) Then
            ' si el texto es numerico el valor se toma y se convierte donde mande el usario
            Int32.TryParse(tbPagina.Text, lPagina)
        End If
        lPagina += 1
        ' The total read here only serves the clamp; the same variable then goes to PaginarNiveles
        ' and its later value is what tbPaginas shows.
        If IsNumeric(tbPaginas.Text) Then
            ' si el texto es numerico el valor se toma y se convierte donde mande el usario
            Int32.TryParse(tbPaginas.Text, TotalPaginas)
        End If
        If lPagina > TotalPaginas Then lPagina = TotalPaginas
        Me.dgvRegistros.DataSource = Nothing
        Me.dgvRegistros.Rows.Clear()
        If Len(tbBuscar.Text.Trim) Then
            If rbtnDescripcion.Checked Then
                DescripcionTemp = tbBuscar.Text.Trim
            Else
                CodigoTemp = tbBuscar.Text.Trim
            End If
        End If
        ' empezamos a trabajar los datos de la paguina indicada
        Dsx = oMantNivelesCDP.PaginarNiveles(pSRV, pBDD, lPagina, lTamañoDePagina, TotalPaginas, pTabla, CodigoTemp, DescripcionTemp)
        If Dsx.Tables.Contains("Registros") Then
            If Dsx.Tables("Registros").Rows.Count > 0 Then
                LlenarGridNivelesCDP(Dsx)
                Me.dgvRegistros.AutoResizeColumns()
            Else
                ' sino hay registros la linea de paginación se regresa 0
                lPagina = 0
            End If
        End If

        Me.tbPagina.Text = lPagina
        Me.tbPaginas.Text = TotalPaginas
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub
    Private Sub AccionTeclaIntro(ByVal Esconder As Boolean)

    End Sub
    ''' <summary>
    ''' Reads the definition of structure pEstructura and builds each level's mask text with
    ''' ArmaNivel from that level's character count and type.
    ''' </summary>
    Private Sub CargarEstructuraActual()
        Dim rMantConfGDC As OleDb.OleDbDataReader = Nothing

        ' Arguments go database first, then server, the reverse of the order used for
        ' PaginarNiveles.
        rMantConfGDC = oMantConfGDC.DatosEstructuraDeCodigo(pBDD, pSRV, pEstructura)
        ' With no row, every mask label and lblCorrespondeA keep their designer text and no level
        ' is highlighted.
        If rMantConfGDC.HasRows Then
            ' Only the first row is read; a level whose count is 0 keeps an empty label, and
            ' TipoYCantidadDeCaracteres then gives it a length of 0.
            rMantConfGDC.Read()

            'armamos las estructuras
            If rMantConfGDC("CantidadDeCaracteresN1") > 0 Then _
                Me.lblRN1.Text = oProcGenerales.ArmaNivel(rMantConfGDC("CantidadDeCaracteresN1"), rMantConfGDC("TipoDeCaracteresN1"))
            If rMantConfGDC("CantidadDeCaracteresN2") > 0 Then _
                Me.lblRN2.Text = oProcGenerales.ArmaNivel(rMantConfGDC("CantidadDeCaracteresN2"), rMantConfGDC("TipoDeCaracteresN2"))
            If rMantConfGDC("CantidadDeCaracteresN3") > 0 Then _
                Me.lblRN3.Text = oProcGenerales.ArmaNivel(rMantConfGDC("CantidadDeCaracteresN3"), rMantConfGDC("TipoDeCaracteresN3"))
            If rMantConfGDC("CantidadDeCaracteresN4") > 0 Then _
                Me.lblRN4.Text = oProcGenerales.ArmaNivel(rMantConfGDC("CantidadDeCaracteresN4"), rMantConfGDC("TipoDeCaracteresN4"))
            If rMantConfGDC("CantidadDeCaracteresN5") > 0 Then _
                Me.lblRN5.Text = oProcGenerales.ArmaNivel(rMantConfGDC("CantidadDeCaracteresN5"), rMantConfGDC("TipoDeCaracteresN5"))
            If rMantConfGDC("CantidadDeCaracteresN6") > 0 Then _
                Me.lblRN6.Text = oProcGenerales.ArmaNivel(rMantConfGDC("CantidadDeCaracteresN6"), rMantConfGDC("TipoDeCaracteresN6"))

            ' The description shown is chosen by pNivel, while the type and length sent to the
            ' dialog follow the level digit at the end of the table name.
            If pNivel > 0 Then
                Select Case pNivel
                    Case 1
                        lblN1.BackColor = Color.Orange
                        lblRN1.BackColor = Color.Orange
                        lblCorrespondeA.Text = rMantConfGDC("DescripcionN1").ToString.Trim
                    Case 2
                        lblN2.BackColor = Color.Orange
                        lblRN2.BackColor = Color.Orange
                        lblCorrespondeA.Text = rMantConfGDC("DescripcionN2").ToString.Trim
                    Case 3
                        lblN3.BackColor = Color.Orange
                        lblRN3.BackColor = Color.Orange
                        lblCorrespondeA.Text = rMantConfGDC("DescripcionN3").ToString.Trim
                    Case 4
                        lblN4.BackColor = Color.Orange
                        lblRN4.BackColor = Color.Orange
                        lblCorrespondeA.Text = rMantConfGDC("DescripcionN4").ToString.Trim
                    Case 5
                        lblN5.BackColor = Color.Orange
                        lblRN5.BackColor = Color.Orange
                        lblCorrespondeA.Text = rMantConfGDC("DescripcionN5").ToString.Trim
                    Case 6
                        lblN6.BackColor = Color.Orange
                        lblRN6.BackColor = Color.Orange
                        lblCorrespondeA.Text = rMantConfGDC("DescripcionN6").ToString.Trim
                End Select
            End If
        End If
        rMantConfGDC.Close()
    End Sub
    ''' <summary>
    ''' Appends one grid row per record of the Registros table and relies on the caller having
    ''' cleared the grid first; the Codigo field goes into the IdN column.
    ''' </summary>
    Private Sub LlenarGridNivelesCDP(DS As DataSet)
        ' Carga el Grid con los registros existentes
        Dim Registro(Me.gn_Columnas) As String
        Dim DRG As DataGridView
        For Each drx As DataRow In DS.Tables("Registros").Rows
            With Me.dgvRegistros
                ' A blank row is added first, then its cells are filled by column index at the
                ' last row position, which is the row just added.
                .Rows.Add(Registro)
                DRG = Me.dgvRegistros
                DRG(Me.gn_IdEstructura, (Me.dgvRegistros.Rows.Count - 1)).Value = drx("IdEstructura")
                DRG(Me.gn_Codigo, (Me.dgvRegistros.Rows.Count - 1)).Value = drx("Codigo")
                DRG(Me.gn_Descripcion, (Me.dgvRegistros.Rows.Count - 1)).Value = drx("Descripcion")
            End With
        Next
    End Sub
    ''' <summary>
    ''' Gives the character type and length for the level named by the last character of pTabla,
    ''' reading that level's mask label filled by CargarEstructuraActual.
    ''' </summary>
    Private Sub TipoYCantidadDeCaracteres(ByRef TDC As String, ByRef DALRIVIK As Integer)
        ' regresa el primer nivel definido dentro del codigo
        Dim iNivel As Integer = 0
        Try
            ' E.g. a table name ending in 4 gives level 4; if pTabla is Nothing or ends in a
            ' non-digit, the exception is swallowed, iNivel stays 0 and TDC and DALRIVIK keep the
            ' caller's Nothing and 0.
            iNivel = CInt(Mid$(pTabla.Trim, Len(pTabla), 1))
        Catch ex As Exception

        End Try
        ' determina el tipo de caracteres y la Cantidad de caracteres
        If iNivel > 0 Then
            ' Levels above 6 match no case, so TDC and DALRIVIK are left unchanged.
            Select Case iNivel
                Case 1
                    ' Checks run A, then X, then 9, so a mask holding both letters and digits
                    ' reports A; e.g. a mask of 999 gives type N and length 3, while an empty mask
                    ' leaves the type unchanged and gives length 0.
                    If InStr(lblRN1.Text, "A") Then
                        TDC = "A"
                    ElseIf InStr(lblRN1.Text, "X") Then
                        TDC = "AN"
                    ElseIf InStr(lblRN1.Text, "9") Then
                        TDC = "N"
                    End If
                    DALRIVIK = lblRN1.Text.Trim.Length
                Case 2
                    If InStr(lblRN2.Text, "A") Then
                        TDC = "A"
                    ElseIf InStr(lblRN2.Text, "X") Then
                        TDC = "AN"
                    ElseIf InStr(lblRN2.Text, "9") Then
                        TDC = "N"
                    End If
                    DALRIVIK = lblRN2.Text.Trim.Length
                Case 3
                    If InStr(lblRN3.Text, "A") Then
                        TDC = "A"
                    ElseIf InStr(lblRN3.Text, "X") Then
                        TDC = "AN"
                    ElseIf InStr(lblRN3.Text, "9") Then
                        TDC = "N"
                    End If
                    DALRIVIK = lblRN3.Text.Trim.Length
                Case 4
                    If InStr(lblRN4.Text, "A") Then
                        TDC = "A"
                    ElseIf InStr(lblRN4.Text, "X") Then
                        TDC = "AN"
                    ElseIf InStr(lblRN4.Text, "9") Then
                        TDC = "N"
                    End If
                    DALRIVIK = lblRN4.Text.Trim.Length
                Case 5
                    If InStr(lblRN5.Text, "A") Then
                        TDC = "A"
                    ElseIf InStr(lblRN5.Text, "X") Then
                        TDC = "AN"
                    ElseIf InStr(lblRN5.Text, "9") Then
                        TDC = "N"
                    End If
                    DALRIVIK = lblRN5.Text.Trim.Length
                Case 6
                    If InStr(lblRN6.Text, "A") Then
                        TDC = "A"
                    ElseIf InStr(lblRN6.Text, "X") Then
                        TDC = "AN"
                    ElseIf InStr(lblRN6.Text, "9") Then
                        TDC = "N"
                    End If
                    DALRIVIK = lblRN6.Text.Trim.Length
            End Select
        End If
    End Sub
End Class
