' Lets the user page through a warehouse's inventory headers in dgvInventariosE, pick one to list
' its per-shelf totals in dgvInventariosA, and open frmAplicarInventario for the chosen shelf. The
' host sets the write-only properties and then calls InicializarControl. Every grid load goes
' through oAccBDD.ProcesarCatalogo with a view name, a field list, WHERE text and ORDER BY text
' (built by ArmaCamposParaConsulta or ArmaCamposParaConsultaA), the target grid, a page number and
' the 50-row page size. Each paging routine reads the current page and page count from its text
' boxes, clamps the target page, reloads the grid, reapplies number formats and row colors, and
' writes the page boxes back. Grid events store the selected inventory and shelf in fields that
' the shelf query and the apply-shelf button read.
Imports clsAVI7N

''' <summary>
'''     Control de usuario para aplicar inventarios físicos.
''' </summary>
Public Class ucAplicarInventarios
    Private pCargando As Boolean = True

    ''' <summary>
    ''' Connection values passed as the first two arguments of every ProcesarCatalogo call, so
    ''' Servidor and BaseDeDatos must be set before any search runs.
    ''' </summary>
    Private pSRV As String = Nothing
    Private pBDD As String = Nothing
    ''' <summary>
    ''' Not read by this control except to forward it to the child control in
    ''' btnAplicarAnaquel_Click.
    ''' </summary>
    Private pDGyCP As DataSet = Nothing
    ''' <summary>
    ''' Warehouse number placed at the start of both WHERE clauses, so each grid only shows rows
    ''' whose Almacen equals it; left at 0, the filter becomes "Almacen = 0".
    ''' </summary>
    Private pAlmacen As Integer = 0
    ''' <summary>
    ''' Trimmed into tbAlmacenNombre by InicializarControl and forwarded to the child control.
    ''' </summary>
    Private pAlmacenNombre As String = Nothing
    ''' <summary>
    ''' Only forwarded to the child control.
    ''' </summary>
    Private pUsuario As String = Nothing

    ''' <summary>
    ''' Row and column last entered in a grid, written by the RowEnter handlers: the ...I pair
    ''' tracks dgvInventariosE and the ...A pair tracks dgvInventariosA. dgvInventariosE_CellClick
    ''' reads pRenglonI.
    ''' </summary>
    Private pColumnaI As Integer = 0
    Private pRenglonI As Integer = 0
    Private pColumnaA As Integer = 0
    Private pRenglonA As Integer = 0

    ''' <summary>
    ''' Selected inventory number. dgvInventariosE_CellClick sets it, and so does each row entry in
    ''' dgvInventariosA. It is the IdInventarioE filter of the shelf query and is handed to the
    ''' child control.
    ''' </summary>
    Private pInventarioE As Integer = 0

    ''' <summary>
    ''' Location of the shelf row last entered in dgvInventariosA, kept so btnAplicarAnaquel_Click
    ''' can pass it on without reading the grid again.
    ''' </summary>
    Private pNave As Integer = 0
    Private pNaveDescripcion As String = Nothing
    Private pZona As Integer = 0
    Private pZonaDescripcion As String = Nothing
    Private pAnaquel As Integer = 0
    Private pAnaquelDescripcion As String = Nothing

    Private lPagina As Integer = 1
    ''' <summary>
    ''' Rows per page for both grids, passed to every ProcesarCatalogo call.
    ''' </summary>
    Private lTamañoDePagina As Integer = 50

    ''' <summary>
    ''' Column positions in dgvInventariosE. They follow the order of the field list in
    ''' ArmaCamposParaConsulta (Almacen at 0 through UsuarioDeAplicacion at 15), and the formatting
    ''' and coloring code indexes cells by these numbers, so reordering that list requires
    ''' renumbering these.
    ''' </summary>
    Private Const dgv_Almacen As Integer = 0
    Private Const dgv_AlmacenNombre As Integer = 1
    Private Const dgv_IdInventarioE As Integer = 2
    Private Const dgv_Fecha As Integer = 3
    Private Const dgv_Descripcion As Integer = 4
    Private Const dgv_TipoDeInventario As Integer = 5
    Private Const dgv_TDIDescripcion As Integer = 6
    Private Const dgv_ExistenciaSistema As Integer = 7
    Private Const dgv_ExistenciaCaptura As Integer = 8
    Private Const dgv_ExistenciaVerificacion As Integer = 9
    Private Const dgv_TotalCompra As Integer = 10
    Private Const dgv_TotalVenta As Integer = 11
    Private Const dgv_UsuarioApertura As Integer = 12
    Private Const dgv_Aplicado As Integer = 13
    Private Const dgv_FechaAplicacion As Integer = 14
    Private Const dgv_UsuarioAplicacion As Integer = 15
    ''' <summary>
    ''' Field count of the header query. It is passed to ProcesarCatalogo for both grids;
    ''' ana_Columnas has the same value, 16.
    ''' </summary>
    Private Const dgv_Columnas As Integer = 16

    ''' <summary>
    ''' Column positions in dgvInventariosA, matching the field order of ArmaCamposParaConsultaA
    ''' (IdInventarioE at 0 through Aplicado at 15). dgvInventariosA_RowEnter, the formatting and
    ''' the coloring code all read cells by these numbers.
    ''' </summary>
    Private Const ana_IdInventarioE As Integer = 0
    Private Const ana_Almacen As Integer = 1
    Private Const ana_AlmacenNombre As Integer = 2
    Private Const ana_Nave As Integer = 3
    Private Const ana_NaveDescripcion As Integer = 4
    Private Const ana_Zona As Integer = 5
    Private Const ana_ZonaDescripcion As Integer = 6
    Private Const ana_Anaquel As Integer = 7
    Private Const ana_AnaquelDescripcion As Integer = 8
    Private Const ana_Articulos As Integer = 9
    Private Const ana_ExistenciaSistema As Integer = 10
    Private Const ana_ExistenciaCaptura As Integer = 11
    Private Const ana_ExistenciaVerificacion As Integer = 12
    Private Const ana_TotalCompra As Integer = 13
    Private Const ana_TotalVenta As Integer = 14
    Private Const ana_Aplicado As Integer = 15
    Private Const ana_Columnas As Integer = 16

#Region " Propiedades "

    ''' <summary>
    ''' Write-only; the value is stored as given and read only when a query runs.
    ''' </summary>
    Public WriteOnly Property Servidor As String
        Set(value As String)
            pSRV = value
        End Set
    End Property

    Public WriteOnly Property BaseDeDatos As String
        Set(value As String)
            pBDD = value
        End Set
    End Property

    Public WriteOnly Property DGyCP As DataSet
        Set(value As DataSet)
            pDGyCP = value
        End Set
    End Property

    ''' <summary>
    ''' Must be set before the first search because it goes into every WHERE clause.
    ''' </summary>
    Public WriteOnly Property Almacen As Integer
        Set(value As Integer)
            pAlmacen = value
        End Set
    End Property

    ''' <summary>
    ''' Must be non-Nothing before InicializarControl runs, since that method calls Trim on it.
    ''' </summary>
    Public WriteOnly Property AlmacenNombre As String
        Set(value As String)
            pAlmacenNombre = value
        End Set
    End Property

    Public WriteOnly Property Usuario As String
        Set(value As String)
            pUsuario = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Clicking a header row selects its inventory and reloads the shelf grid at page 1 for it.
    ''' Clicks on column headers (RowIndex -1) are ignored.
    ''' </summary>
    Private Sub dgvInventariosE_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvInventariosE.CellClick
        If e.RowIndex >= 0 Then
            ' Reads the row stored by dgvInventariosE_RowEnter in pRenglonI rather than
            ' e.RowIndex, so the result depends on RowEnter having already recorded the clicked
            ' row. If the cell is not numeric, pInventarioE keeps its previous value and the shelf
            ' grid is still reloaded with that value.
            If IsNumeric(dgvInventariosE.Item(dgv_IdInventarioE, pRenglonI).Value) Then
                pInventarioE = dgvInventariosE.Item(dgv_IdInventarioE, pRenglonI).Value
            End If

            AccionTeclaInicioA()
        End If
    End Sub

    Private Sub btnInicioA_Click(sender As Object, e As EventArgs) Handles btnInicioA.Click
        AccionTeclaInicioA()
    End Sub

    Private Sub btnAtrasA_Click(sender As Object, e As EventArgs) Handles btnAtrasA.Click
        AccionFlechaIzquierdaA()
    End Sub

    Private Sub btnAdelanteA_Click(sender As Object, e As EventArgs) Handles btnAdelanteA.Click
        AccionFlechaDerechaA()
    End Sub

    Private Sub btnFinalA_Click(sender As Object, e As EventArgs) Handles btnFinalA.Click
        AccionTeclaFinA()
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
    ''' A new search always restarts at page 1 with the current filter controls.
    ''' </summary>
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        AccionTeclaInicio()
    End Sub

    ''' <summary>
    ''' Default filters before the first search: cmbMIM at index 3, inventory number 0 and the first
    ''' status entry, which ArmaCamposParaConsulta treats as no status filter.
    ''' </summary>
    Private Sub ucAplicarInventario_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cmbMIM.SelectedIndex = 3
        ' The Integer is converted to the text "0", which ArmaCamposParaConsulta parses back as
        ' the inventory number to compare with.
        tbInventario.Text = 0
        cmbEstatus.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Centers the header panel and both pager panels horizontally. Any exception is discarded, and
    ''' the panels stay where they were.
    ''' </summary>
    Private Sub ucAplicarInventario_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        Try
            ' "/" yields a Double that is rounded when assigned to Left. For example, a width of
            ' 1000 and a panel of 601 gives 199.5, which banker's rounding turns into 200.
            pnlEncabezado.Left = (Me.Width - pnlEncabezado.Width) / 2
            pnlPaginarI.Left = (Me.Width - pnlPaginarI.Width) / 2
            pnlPaginarA.Left = (Me.Width - pnlPaginarA.Width) / 2
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Stores the entered shelf row's inventory and location so btnAplicarAnaquel_Click can forward
    ''' them. The cell values are converted implicitly into the Integer and String fields.
    ''' </summary>
    Private Sub dgvInventariosA_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvInventariosA.RowEnter
        pRenglonA = e.RowIndex
        pColumnaA = e.ColumnIndex

        pInventarioE = dgvInventariosA.Item(ana_IdInventarioE, e.RowIndex).Value
        pNave = dgvInventariosA.Item(ana_Nave, e.RowIndex).Value
        pNaveDescripcion = dgvInventariosA.Item(ana_NaveDescripcion, e.RowIndex).Value
        pZona = dgvInventariosA.Item(ana_Zona, e.RowIndex).Value
        pZonaDescripcion = dgvInventariosA.Item(ana_ZonaDescripcion, e.RowIndex).Value
        pAnaquel = dgvInventariosA.Item(ana_Anaquel, e.RowIndex).Value
        pAnaquelDescripcion = dgvInventariosA.Item(ana_AnaquelDescripcion, e.RowIndex).Value
    End Sub

    Private Sub dgvInventariosE_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvInventariosE.RowEnter
        pRenglonI = e.RowIndex
        pColumnaI = e.ColumnIndex
    End Sub

    ''' <summary>
    ''' Loads the page number typed in tbPagina into dgvInventariosA. A non-numeric entry leaves the
    ''' page at 0, and the page is not clamped against tbPaginasA before the query.
    ''' </summary>
    Private Sub AccionPaginaEspecificaA()
        Dim lPagina As Integer = 0
        Dim lRenglonesEnCatalogo As Integer = 0

        Dim Campos As String = Nothing
        Dim Condiciones As String = Nothing
        Dim OrdenadoPor As String = Nothing

        Me.Cursor = Cursors.WaitCursor
        ' Lets the wait cursor paint before the blocking query starts.
        Application.DoEvents()

        ' IsNumeric accepts decimals and CInt rounds them, so "2.5" becomes page 2.
        If IsNumeric(tbPagina.Text) Then
            lPagina = CInt(tbPagina.Text.Trim)
        End If

        ArmaCamposParaConsultaA(Campos, Condiciones, OrdenadoPor)

        oAccBDD.ProcesarCatalogo(pSRV, pBDD,
                                 "vw_AVI016INVAxIcT",
                                 Campos, Condiciones, OrdenadoPor,
                                 dgvInventariosA,
                                 dgv_Columnas,
                                 lPagina,
                                 lTamañoDePagina,
                                 lRenglonesEnCatalogo)

        ' Formatting and coloring run after the query because they work on the columns and rows
        ' that the query has just loaded.
        AplicaFormatoACamposNumericosA()

        AplicarColorAInventariosA()

        ' tbPaginaA receives whatever lPagina holds after the call. tbPaginasA receives the count
        ' returned in lRenglonesEnCatalogo, which the other pager routines later read as the last
        ' page number.
        tbPaginaA.Text = lPagina
        tbPaginasA.Text = lRenglonesEnCatalogo

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

#Region " -  Acciones para tecla A.... dgvInventariosA "

    ''' <summary>
    ''' Reloads the shelf grid at page 1 for the inventory in pInventarioE. Both the click on a
    ''' header row and the first-page button use it.
    ''' </summary>
    Private Sub AccionTeclaInicioA()
        Dim lPagina As Integer = 1
        Dim lRenglonesEnCatalogo As Integer = 0

        Dim Campos As String = Nothing
        Dim Condiciones As String = Nothing
        Dim OrdenadoPor As String = Nothing

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        ArmaCamposParaConsultaA(Campos, Condiciones, OrdenadoPor)

        oAccBDD.ProcesarCatalogo(pSRV, pBDD,
                                 "vw_AVI016INVAxIcT",
                                 Campos, Condiciones, OrdenadoPor,
                                 dgvInventariosA,
                                 dgv_Columnas,
                                 lPagina,
                                 lTamañoDePagina,
                                 lRenglonesEnCatalogo)

        AplicaFormatoACamposNumericosA()

        AplicarColorAInventariosA()

        tbPaginaA.Text = lPagina
        tbPaginasA.Text = lRenglonesEnCatalogo

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Jumps to the last page, taken from the count that the previous load wrote into tbPaginasA.
    ''' </summary>
    Private Sub AccionTeclaFinA()
        Dim lPagina As Integer = 0
        Dim lRenglonesEnCatalogo As Integer = 0

        Dim Campos As String = Nothing
        Dim Condiciones As String = Nothing
        Dim OrdenadoPor As String = Nothing

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        ' Starts from the page count shown; when tbPaginasA is not numeric the page stays 0.
        If IsNumeric(tbPaginasA.Text) Then
            Integer.TryParse(tbPaginasA.Text, lPagina)
        End If

        ' Val reads tbPaginasA as 0 when it is empty or not a number. The designer leaves it
        ' empty until a shelf list has been loaded.
        If (lPagina > Val(tbPaginasA.Text.Trim())) Then
            lPagina = CInt(Val(tbPaginasA.Text.Trim()))
        End If

        ArmaCamposParaConsultaA(Campos, Condiciones, OrdenadoPor)

        oAccBDD.ProcesarCatalogo(pSRV, pBDD,
                                 "vw_AVI016INVAxIcT",
                                 Campos, Condiciones, OrdenadoPor,
                                 dgvInventariosA,
                                 dgv_Columnas,
                                 lPagina,
                                 lTamañoDePagina,
                                 lRenglonesEnCatalogo)

        AplicaFormatoACamposNumericosA()

        AplicarColorAInventariosA()

        tbPaginaA.Text = lPagina
        tbPaginasA.Text = lRenglonesEnCatalogo

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Previous page, clamped so it never goes below 1. For example, page 1 gives 0 and is set back
    ''' to 1, so the first page is reloaded.
    ''' </summary>
    Private Sub AccionFlechaIzquierdaA()
        Dim lPagina As Integer = 1
        Dim lRenglonesEnCatalogo As Integer = 0

        Dim Campos As String = Nothing
        Dim Condiciones As String = Nothing
        Dim OrdenadoPor As String = Nothing

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        If IsNumeric(tbPaginaA.Text) Then
            Integer.TryParse(tbPaginaA.Text, lPagina)
        End If

        lPagina -= 1
        If lPagina < 1 Then
            lPagina = 1
        End If

        ArmaCamposParaConsultaA(Campos, Condiciones, OrdenadoPor)

        oAccBDD.ProcesarCatalogo(pSRV, pBDD,
                                 "vw_AVI016INVAxIcT",
                                 Campos, Condiciones, OrdenadoPor,
                                 dgvInventariosA,
                                 dgv_Columnas,
                                 lPagina,
                                 lTamañoDePagina,
                                 lRenglonesEnCatalogo)

        AplicaFormatoACamposNumericosA()

        AplicarColorAInventariosA()

        tbPaginaA.Text = lPagina
        tbPaginasA.Text = lRenglonesEnCatalogo

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Next page, clamped to the page count in tbPaginasA. For example, page 3 of 3 gives 4, which
    ''' is cut back to 3, so the last page reloads.
    ''' </summary>
    Private Sub AccionFlechaDerechaA()
        Dim lPagina As Integer = 1
        Dim lRenglonesEnCatalogo As Integer = 0

        Dim Campos As String = Nothing
        Dim Condiciones As String = Nothing
        Dim OrdenadoPor As String = Nothing

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        If IsNumeric(tbPaginaA.Text) Then
            Integer.TryParse(tbPaginaA.Text, lPagina)
        End If

        lPagina += 1
        ' If tbPaginasA is empty or not numeric, the count stays 0 and the clamp below sets the
        ' page to 0.
        If IsNumeric(tbPaginasA.Text) Then
            Integer.TryParse(tbPaginasA.Text, lRenglonesEnCatalogo)
        End If

        If lPagina > lRenglonesEnCatalogo Then
            lPagina = lRenglonesEnCatalogo
        End If

        ArmaCamposParaConsultaA(Campos, Condiciones, OrdenadoPor)

        oAccBDD.ProcesarCatalogo(pSRV, pBDD,
                                 "vw_AVI016INVAxIcT",
                                 Campos, Condiciones, OrdenadoPor,
                                 dgvInventariosA,
                                 dgv_Columnas,
                                 lPagina,
                                 lTamañoDePagina,
                                 lRenglonesEnCatalogo)

        AplicaFormatoACamposNumericosA()

        AplicarColorAInventariosA()

        tbPaginaA.Text = lPagina
        tbPaginasA.Text = lRenglonesEnCatalogo

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    Private Sub AccionTeclaIntroA(Esconder As Boolean)

    End Sub
#End Region

    ''' <summary>
    ''' Same flow as AccionPaginaEspecificaA but for the header grid: the typed page is read from
    ''' tbPagina, and view vw_AVI016INVE is filtered by ArmaCamposParaConsulta.
    ''' </summary>
    Private Sub AccionPaginaEspecifica()
        Dim lPagina As Integer = 0
        Dim lRenglonesEnCatalogo As Integer = 0

        Dim Campos As String = Nothing
        Dim Condiciones As String = Nothing
        Dim OrdenadoPor As String = Nothing

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        ' Non-numeric input leaves the page at 0; decimal input is rounded by CInt.
        If IsNumeric(tbPagina.Text) Then
            lPagina = CInt(tbPagina.Text.Trim)
        End If

        ArmaCamposParaConsulta(Campos, Condiciones, OrdenadoPor)

        oAccBDD.ProcesarCatalogo(pSRV, pBDD,
                                 "vw_AVI016INVE",
                                 Campos, Condiciones, OrdenadoPor,
                                 dgvInventariosE,
                                 dgv_Columnas,
                                 lPagina,
                                 lTamañoDePagina,
                                 lRenglonesEnCatalogo)

        AplicaFormatoACamposNumericos()

        AplicarColorAInventarios()

        tbPagina.Text = lPagina
        tbPaginas.Text = lRenglonesEnCatalogo

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

#Region " -  Acciones para tecla E....  "
    ''' <summary>
    ''' Loads page 1 of the header grid with the current filters; btnBuscar and the first-page
    ''' button both call it.
    ''' </summary>
    Private Sub AccionTeclaInicio()
        Dim lPagina As Integer = 1
        Dim lRenglonesEnCatalogo As Integer = 0

        Dim Campos As String = Nothing
        Dim Condiciones As String = Nothing
        Dim OrdenadoPor As String = Nothing

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        ArmaCamposParaConsulta(Campos, Condiciones, OrdenadoPor)

        oAccBDD.ProcesarCatalogo(pSRV, pBDD,
                                "vw_AVI016INVE",
                                Campos, Condiciones, OrdenadoPor,
                                dgvInventariosE,
                                dgv_Columnas,
                                lPagina,
                                lTamañoDePagina,
                                lRenglonesEnCatalogo)

        AplicaFormatoACamposNumericos()

        AplicarColorAInventarios()

        tbPagina.Text = lPagina
        tbPaginas.Text = lRenglonesEnCatalogo

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Jumps to the last header page, using the count written into tbPaginas by the previous load.
    ''' </summary>
    Private Sub AccionTeclaFin()
        Dim lPagina As Integer = 0
        Dim lRenglonesEnCatalogo As Integer = 0

        Dim Campos As String = Nothing
        Dim Condiciones As String = Nothing
        Dim OrdenadoPor As String = Nothing

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        ' Before any search tbPaginas is not numeric, so the page stays 0 and is passed as 0.
        If IsNumeric(tbPaginas.Text) Then
            Integer.TryParse(tbPaginas.Text, lPagina)
        End If

        ' Val reads tbPaginas as 0 when it is empty or not a number. The designer leaves it
        ' empty until the first search.
        If (lPagina > Val(tbPaginas.Text.Trim())) Then
            lPagina = CInt(Val(tbPaginas.Text.Trim()))
        End If

        ArmaCamposParaConsulta(Campos, Condiciones, OrdenadoPor)

        oAccBDD.ProcesarCatalogo(pSRV, pBDD,
                                "vw_AVI016INVE",
                                Campos, Condiciones, OrdenadoPor,
                                dgvInventariosE,
                                dgv_Columnas,
                                lPagina,
                                lTamañoDePagina,
                                lRenglonesEnCatalogo)

        AplicaFormatoACamposNumericos()

        AplicarColorAInventarios()

        tbPagina.Text = lPagina
        tbPaginas.Text = lRenglonesEnCatalogo

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Previous header page, never below 1; for example page 2 gives 1 and page 1 stays 1.
    ''' </summary>
    Private Sub AccionFlechaIzquierda()
        Dim lPagina As Integer = 1
        Dim lRenglonesEnCatalogo As Integer = 0

        Dim Campos As String = Nothing
        Dim Condiciones As String = Nothing
        Dim OrdenadoPor As String = Nothing

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        If IsNumeric(tbPagina.Text) Then
            Integer.TryParse(tbPagina.Text, lPagina)
        End If

        ' Text that failed IsNumeric leaves lPagina at its initial 1, which becomes 0 here and is
        ' raised back to 1.
        lPagina -= 1
        If lPagina < 1 Then
            lPagina = 1
        End If

        ArmaCamposParaConsulta(Campos, Condiciones, OrdenadoPor)

        oAccBDD.ProcesarCatalogo(pSRV, pBDD,
                             "vw_AVI016INVE",
                             Campos, Condiciones, OrdenadoPor,
                             dgvInventariosE,
                             dgv_Columnas,
                             lPagina,
                             lTamañoDePagina,
                             lRenglonesEnCatalogo)

        AplicaFormatoACamposNumericos()

        AplicarColorAInventarios()

        tbPagina.Text = lPagina
        tbPaginas.Text = lRenglonesEnCatalogo

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Next header page, clamped to the count in tbPaginas; for example page 5 of 7 gives 6.
    ''' </summary>
    Private Sub AccionFlechaDerecha()
        Dim lPagina As Integer = 1
        Dim lRenglonesEnCatalogo As Integer = 0

        Dim Campos As String = Nothing
        Dim Condiciones As String = Nothing
        Dim OrdenadoPor As String = Nothing

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        If IsNumeric(tbPagina.Text) Then
            Integer.TryParse(tbPagina.Text, lPagina)
        End If

        lPagina += 1
        If IsNumeric(tbPaginas.Text) Then
            Integer.TryParse(tbPaginas.Text, lRenglonesEnCatalogo)
        End If

        ' With no count shown, lRenglonesEnCatalogo is 0 and the requested page becomes 0.
        If lPagina > lRenglonesEnCatalogo Then
            lPagina = lRenglonesEnCatalogo
        End If

        ArmaCamposParaConsulta(Campos, Condiciones, OrdenadoPor)

        oAccBDD.ProcesarCatalogo(pSRV, pBDD,
                                 "vw_AVI016INVE",
                                 Campos, Condiciones, OrdenadoPor,
                                 dgvInventariosE,
                                 dgv_Columnas,
                                 lPagina,
                                 lTamañoDePagina,
                                 lRenglonesEnCatalogo)

        AplicaFormatoACamposNumericos()

        AplicarColorAInventarios()

        tbPagina.Text = lPagina
        tbPaginas.Text = lRenglonesEnCatalogo

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    Private Sub AccionTeclaIntro(Esconder As Boolean)

    End Sub
#End Region

#Region " -  Para aplicar color a renglones de los grids "
    ''' <summary>
    ''' Colors each header row by its Aplicado cell: light goldenrod yellow when it converts to
    ''' False, light green when it converts to True. CBool of Nothing is False, so a row with an
    ''' empty cell is shown yellow.
    ''' </summary>
    Private Sub AplicarColorAInventarios()
        For Each lRenglon As DataGridViewRow In dgvInventariosE.Rows
            If Not CBool(lRenglon.Cells(dgv_Aplicado).Value) Then
                dgvInventariosE.Rows(lRenglon.Index).DefaultCellStyle.BackColor = Color.LightGoldenrodYellow
            Else
                dgvInventariosE.Rows(lRenglon.Index).DefaultCellStyle.BackColor = Color.LightGreen
            End If
        Next
    End Sub

    ''' <summary>
    ''' Colors each shelf row by its Aplicado cell: 0 gives light goldenrod yellow and any other
    ''' number gives light green. Rows whose cell is not numeric are left unchanged by this pass.
    ''' </summary>
    Private Sub AplicarColorAInventariosA()
        For Each lRenglon As DataGridViewRow In dgvInventariosA.Rows
            If IsNumeric(lRenglon.Cells(ana_Aplicado).Value) Then
                If lRenglon.Cells(ana_Aplicado).Value = 0 Then
                    dgvInventariosA.Rows(lRenglon.Index).DefaultCellStyle.BackColor = Color.LightGoldenrodYellow
                Else
                    dgvInventariosA.Rows(lRenglon.Index).DefaultCellStyle.BackColor = Color.LightGreen
                End If
            End If
        Next
    End Sub
#End Region

    ''' <summary>
    ''' Right-aligns and formats the six numeric shelf columns; it assumes the load left at least 15
    ''' columns in the grid.
    ''' </summary>
    Private Sub AplicaFormatoACamposNumericosA()
        dgvInventariosA.Columns.Item(ana_Articulos).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvInventariosA.Columns.Item(ana_ExistenciaSistema).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvInventariosA.Columns.Item(ana_ExistenciaCaptura).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvInventariosA.Columns.Item(ana_ExistenciaVerificacion).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvInventariosA.Columns.Item(ana_TotalCompra).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvInventariosA.Columns.Item(ana_TotalVenta).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        ' Quantities show three decimals and money two, with group separators. For example, 1234.5
        ' is shown as 1,234.500 in a quantity column and as 1,234.50 in a total column.
        dgvInventariosA.Columns.Item(ana_Articulos).DefaultCellStyle.Format = "###,###,###,##0.000"
        dgvInventariosA.Columns.Item(ana_ExistenciaSistema).DefaultCellStyle.Format = "###,###,###,##0.000"
        dgvInventariosA.Columns.Item(ana_ExistenciaCaptura).DefaultCellStyle.Format = "###,###,###,##0.000"
        dgvInventariosA.Columns.Item(ana_ExistenciaVerificacion).DefaultCellStyle.Format = "###,###,###,##0.000"
        dgvInventariosA.Columns.Item(ana_TotalCompra).DefaultCellStyle.Format = "###,###,###,##0.00"
        dgvInventariosA.Columns.Item(ana_TotalVenta).DefaultCellStyle.Format = "###,###,###,##0.00"
    End Sub

    ''' <summary>
    ''' Same treatment for the five numeric header columns, indexed by the dgv_ positions.
    ''' </summary>
    Private Sub AplicaFormatoACamposNumericos()
        dgvInventariosE.Columns.Item(dgv_ExistenciaSistema).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvInventariosE.Columns.Item(dgv_ExistenciaCaptura).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvInventariosE.Columns.Item(dgv_ExistenciaVerificacion).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvInventariosE.Columns.Item(dgv_TotalCompra).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvInventariosE.Columns.Item(dgv_TotalVenta).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        dgvInventariosE.Columns.Item(dgv_ExistenciaSistema).DefaultCellStyle.Format = "###,###,###,##0.000"
        dgvInventariosE.Columns.Item(dgv_ExistenciaCaptura).DefaultCellStyle.Format = "###,###,###,##0.000"
        dgvInventariosE.Columns.Item(dgv_ExistenciaVerificacion).DefaultCellStyle.Format = "###,###,###,##0.000"
        dgvInventariosE.Columns.Item(dgv_TotalCompra).DefaultCellStyle.Format = "###,###,###,##0.00"
        dgvInventariosE.Columns.Item(dgv_TotalVenta).DefaultCellStyle.Format = "###,###,###,##0.00"
    End Sub

    ''' <summary>
    ''' Builds the field list, WHERE text and ORDER BY text for the header view from pAlmacen and
    ''' the filter controls, returning them through the ByRef arguments.
    ''' </summary>
    Private Sub ArmaCamposParaConsulta(ByRef Campos As String, ByRef Condiciones As String, ByRef OrdenadoPor As String)
        Dim lFechaDesde As DateTime = Nothing
        Dim lFechaHasta As DateTime = Nothing
        Dim lInventario As Integer = 0

        ' LTRIM(RTRIM()) results are aliased back to their column names, so the grid keeps the
        ' same column names; cells are read by position through the dgv_ constants.
        Campos = "[Almacen]," +
                 "LTRIM(RTRIM([Nombre])) as Nombre," +
                 "[IdInventarioE]," +
                 "[Fecha]," +
                 "LTRIM(RTRIM([Descripcion])) as Descripcion," +
                 "[TipoDeInventario]," +
                 "LTRIM(RTRIM([TipoDeInventarioDescripcion])) as [TipoDeInventarioDescripcion]," +
                 "[ExistenciaSistema],[ExistenciaCaptura],[ExistenciaVerificacion],[TotalCompra],[TotalVenta]," +
                 "[UsuarioDeApertura],[Aplicado],[FechaDeAplicacion],[UsuarioDeAplicacion]"

        ' When the box is unchecked, both dates stay at DateTime.MinValue, and the date filter
        ' below is skipped.
        If chbUsarFechas.Checked Then
            lFechaDesde = dtpFechaDesde.Value
            lFechaHasta = dtpFechaHasta.Value
        End If

        'Campos restrictivos del SELECT
        Condiciones = "Almacen = " + CStr(pAlmacen)

        'cmbMIM Inventario
        If cmbMIM.SelectedIndex >= 0 Then
            ' If the text does not parse, lInventario stays 0, so the comparison is made against
            ' 0.
            Integer.TryParse(tbInventario.Text.Trim, lInventario)
            Condiciones += " And "
            ' The combo's text is inserted as the comparison operator. For example, pAlmacen 5,
            ' tbInventario "120" and combo text "=" give "Almacen = 5 And  [IdInventarioE] = 120".
            Condiciones += " [IdInventarioE] " + cmbMIM.Text.Trim + " " + lInventario.ToString()
        End If

        'Estatus busqueda
        If cmbEstatus.SelectedIndex <> 0 Then
            ' Index 1 keeps only rows with Aplicado = 0 and index 2 only rows with Aplicado = 1;
            ' index 0 or any other index adds no status condition.
            If cmbEstatus.SelectedIndex = 1 Then
                Condiciones += " And "
                Condiciones += " [Aplicado] = 0"
            ElseIf cmbEstatus.SelectedIndex = 2 Then
                Condiciones += " And "
                Condiciones += " [Aplicado] = 1"
            End If
        End If

        'FechaApertura
        If lFechaDesde <> DateTime.MinValue Then
            Condiciones += " And "
            ' Only the date part of each picker is used, written as yyyy-MM-dd text, and both ends
            ' are inclusive.
            Condiciones += "Fecha >= '" + Format(lFechaDesde, "yyyy-MM-dd") + "' and Fecha <= '" + Format(lFechaHasta, "yyyy-MM-dd") + "'"
        End If

        'Ordenamiento DESC() / ASC()
        OrdenadoPor = "[IdInventarioE] desc"
    End Sub

    ''' <summary>
    ''' Shelf query: the totals of every shelf in the selected inventory of this warehouse, ordered
    ''' by Nave, Zona and Anaquel so the rows of each location stay together.
    ''' </summary>
    Private Sub ArmaCamposParaConsultaA(ByRef Campos As String, ByRef Condiciones As String, ByRef OrdenadoPor As String)
        Campos = "IdInventarioE, Almacen, LTRIM(RTRIM(AlmacenNombre)) as AlmacenNombre, Nave, LTRIM(RTRIM(NaveDescripcion)) as NaveDescripcion, Zona, LTRIM(RTRIM(ZonaDescripcion)) as ZonaDescripcion, Anaquel, LTRIM(RTRIM(AnaquelDescripcion)) as AnaquelDescripcion, Articulos, ExistenciaSistema, ExistenciaCaptura, ExistenciaVerificacion, TotalCompra, TotalVenta, Aplicado"

        'Campos restrictivos del SELECT
        Condiciones = "Almacen = " + CStr(pAlmacen)

        Condiciones += " And "
        ' Uses pInventarioE as it stands, which is 0 until a header row or shelf row has been
        ' selected. For example, warehouse 5 and inventory 120 give "Almacen = 5 And
        ' [IdInventarioE] = 120".
        Condiciones += " [IdInventarioE] = " + pInventarioE.ToString()

        OrdenadoPor = "Nave, Zona, Anaquel"
    End Sub

    ''' <summary>
    ''' Sets the date range to run from the first day of the current year up to now, and shows the
    ''' warehouse name. Call it only after AlmacenNombre has been set.
    ''' </summary>
    Public Sub InicializarControl()
        Dim lFecha As Date = Now()
        Dim lFechaStr As String = ""

        ' The text "YYYY/01/01" for the current year is converted implicitly when assigned to the
        ' picker's Date value.
        lFechaStr = Year(lFecha).ToString.Trim + "/01/01"
        dtpFechaDesde.Value = lFechaStr
        dtpFechaHasta.Value = Now()
        tbAlmacenNombre.Text = pAlmacenNombre.Trim
    End Sub

    ''' <summary>
    ''' Opens frmAplicarInventario for the shelf last entered in dgvInventariosA, forwarding the
    ''' connection values, warehouse, user, inventory number and shelf location held in this
    ''' control's fields.
    ''' </summary>
    Private Sub btnAplicarAnaquel_Click(sender As Object, e As EventArgs) Handles btnAplicarAnaquel.Click
        frmAplicarInventario.UcAplicarInventario1.Servidor = pSRV
        frmAplicarInventario.UcAplicarInventario1.BaseDeDatos = pBDD
        frmAplicarInventario.UcAplicarInventario1.DGyCP = pDGyCP
        frmAplicarInventario.UcAplicarInventario1.Almacen = pAlmacen
        frmAplicarInventario.UcAplicarInventario1.AlmacenNombre = pAlmacenNombre
        frmAplicarInventario.UcAplicarInventario1.Usuario = pUsuario

        ' If no shelf row has been entered yet, the default 0 values and Nothing descriptions are
        ' forwarded.
        frmAplicarInventario.UcAplicarInventario1.IdInventarioE = pInventarioE

        frmAplicarInventario.UcAplicarInventario1.Nave = pNave
        frmAplicarInventario.UcAplicarInventario1.NaveDescripcion = pNaveDescripcion
        frmAplicarInventario.UcAplicarInventario1.Zona = pZona
        frmAplicarInventario.UcAplicarInventario1.ZonaDescripcion = pZonaDescripcion
        frmAplicarInventario.UcAplicarInventario1.Anaquel = pAnaquel
        frmAplicarInventario.UcAplicarInventario1.AnaquelDescripcion = pAnaquelDescripcion

        ' Called after all properties are set, so the child control initializes with the forwarded
        ' values.
        frmAplicarInventario.UcAplicarInventario1.InicializarControl()

        frmAplicarInventario.WindowState = FormWindowState.Maximized
        ' ShowDialog blocks until the form closes, so the Dispose below runs only afterwards.
        frmAplicarInventario.ShowDialog()

        ' Disposing the default form instance means the next click works with a newly created
        ' frmAplicarInventario rather than the closed one.
        Call frmAplicarInventario.Dispose()
    End Sub

End Class
