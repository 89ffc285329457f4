#Region " Opciones "
Option Explicit On
Option Strict On
#End Region

''' <summary>
''' Dialog that shows one page at a time of the purchases containing pPRO. On acceptance it copies
''' the chosen row's identifiers, currency and exchange rate into fields that the read-only
''' properties return. The caller must set the write-only properties before the form loads, because
''' Load and every page fetch read them.
''' </summary>
Public Class frmListaDeProductos

    ''' <summary>
    ''' Connection target and product key, passed on every PaginarProductoComprado call; pPRO
    ''' selects which product's purchases are listed.
    ''' </summary>
    Private pSRV As String = ""
    Private pBDD As String = ""
    Private pPRO As String = ""
    Private pDES As String = ""
    ''' <summary>
    ''' First page supplied by the caller. It starts as an empty DataSet, so the Tables.Contains
    ''' check in Load works even when ProductosDS is never set.
    ''' </summary>
    Private pDSPro As New DataSet
    ''' <summary>
    ''' Page number and page count that belong with the caller's DataSet. Load writes them to the
    ''' page boxes unchanged when it shows that DataSet, and both are zero by default.
    ''' </summary>
    Private pDSPag As Integer = 0
    Private pDSPags As Integer = 0

    ''' <summary>
    ''' Selection results, left at their defaults unless btnAceptarClick runs on a valid row.
    ''' </summary>
    Private pIdCompraE As Integer = 0
    Private pIdCompraD As Integer = 0
    Private pMON As String = ""
    Private pMOND As String = ""
    Private pTDC As Decimal = 0

    ''' <summary>
    ''' Grid position of the current cell, updated on CellEnter and on double click; btnAceptarClick
    ''' uses pRenglon to pick the row.
    ''' </summary>
    Private pRenglon As Integer = 0
    Private pColumna As Integer = 0

    ''' <summary>
    ''' Rows requested per page on every fetch, so the page count in tbPaginas follows from 50 rows
    ''' per page.
    ''' </summary>
    Private lTamañoDePagina As Integer = 50
    ''' <summary>
    ''' Holds the most recently fetched page. The grid binds directly to its Articulos table, so
    ''' replacing it is what changes the visible rows.
    ''' </summary>
    Private dsProductos As New DataSet

    ' --- Constantes para el dgvRegistros
    Private Const dgv_IdCompraE As Integer = 0
    ''' <summary>
    ''' Column positions in the bound Articulos table; they hold only while the query returns its
    ''' columns in this order.
    ''' </summary>
    Private Const dgv_IdCompraD As Integer = 1
    Private Const dgv_FechaSurtido As Integer = 2
    Private Const dgv_Producto As Integer = 3
    Private Const dgv_Descripcion As Integer = 4
    Private Const dgv_CodigoAlterno As Integer = 5
    Private Const dgv_Proveedor As Integer = 6
    Private Const dgv_ProveedorNombre As Integer = 7
    Private Const dgv_Marca As Integer = 8
    Private Const dgv_DescripcionMarca As Integer = 9
    Private Const dgv_Departamento As Integer = 10
    Private Const dgv_DescripcionDepartamento As Integer = 11
    Private Const dgv_Familia As Integer = 12
    Private Const dgv_DescripcionFamilia As Integer = 13
    Private Const dgv_PiezasSurtidas As Integer = 14
    Private Const dgv_CostoFinalMN As Integer = 15
    Private Const dgv_CostoTotalMN As Integer = 16
    Private Const dgv_Moneda As Integer = 17
    Private Const dgv_MonedaDescripcion As Integer = 18
    Private Const dgv_TipoCambio As Integer = 19

    ''' <summary>
    ''' Number of columns described above, indices 0 through 19.
    ''' </summary>
    Private Const dgv_Columnas As Integer = 20
    '


    WriteOnly Property Servidor() As String
        Set(ByVal value As String)
            pSRV = value
        End Set
    End Property


    WriteOnly Property BaseDeDatos() As String
        Set(ByVal value As String)
            pBDD = value
        End Set
    End Property


    WriteOnly Property Producto() As String
        Set(ByVal value As String)
            pPRO = value
        End Set
    End Property

    WriteOnly Property Descripcion() As String
        Set(ByVal value As String)
            pDES = value
        End Set
    End Property

    WriteOnly Property ProductosDS() As DataSet
        Set(ByVal value As DataSet)
            pDSPro = value
        End Set
    End Property

    WriteOnly Property PaginaDS() As Integer
        Set(ByVal value As Integer)
            pDSPag = value
        End Set
    End Property

    WriteOnly Property PaginasDS() As Integer
        Set(ByVal value As Integer)
            pDSPags = value
        End Set
    End Property

    ReadOnly Property IdCompraE() As Integer
        Get
            Return pIdCompraE
        End Get
    End Property

    ReadOnly Property IdCompraD() As Integer
        Get
            Return pIdCompraD
        End Get
    End Property

    ReadOnly Property Moneda() As String
        Get
            Return pMON
        End Get
    End Property

    ReadOnly Property MonedaDescripcion() As String
        Get
            Return pMOND
        End Get
    End Property

    ReadOnly Property TipoCambio() As Decimal
        Get
            Return pTDC
        End Get
    End Property


    ''' <summary>
    ''' A double click both selects and accepts. A double click on the column header gives RowIndex
    ''' -1, which btnAceptarClick rejects.
    ''' </summary>
    Private Sub dgvRegistros_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvRegistros.CellDoubleClick

        pRenglon = e.RowIndex
        pColumna = e.ColumnIndex

        btnAceptarClick()

    End Sub

    ''' <summary>
    ''' Tracks the current cell, so Aceptar acts on the row that the keyboard or mouse last entered.
    ''' </summary>
    Private Sub dgvRegistros_CellEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvRegistros.CellEnter

        pColumna = e.ColumnIndex
        pRenglon = e.RowIndex

    End Sub

    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAceptar.Click

        btnAceptarClick()

    End Sub

    Private Sub btnInicio_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnInicio.Click

        AccionTeclaInicio()

    End Sub

    Private Sub btnAtras_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAtras.Click

        AccionFlechaIzquierda()

    End Sub

    Private Sub btnAdelante_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAdelante.Click

        AccionFlechaDerecha()

    End Sub

    Private Sub btnFinal_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnFinal.Click

        AccionTeclaFin()

    End Sub

    ''' <summary>
    ''' Shows the caller's page when it has rows; otherwise fetches page 1 from the database itself.
    ''' </summary>
    Private Sub frmListaDeProductos_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        ' DoEvents lets the wait cursor paint before the blocking work starts.
        Me.Cursor = Cursors.WaitCursor : Application.DoEvents()

        lblProducto.Text = pDES.Trim

        ' Unbinding first is needed because Rows.Clear is not allowed while the grid has a
        ' DataSource.
        dgvRegistros.DataSource = Nothing : dgvRegistros.Rows.Clear()

        If pDSPro.Tables.Contains("Articulos") Then

            If pDSPro.Tables("Articulos").Rows.Count > 0 Then

                dgvRegistros.DataSource = pDSPro.Tables("Articulos")

                dgvRegistros.AutoResizeColumns()

                tbPagina.Text = CStr(pDSPag)

                tbPaginas.Text = CStr(pDSPags)

            Else

                AccionTeclaInicio()

            End If

        Else

            AccionTeclaInicio()

        End If

        Me.Cursor = Cursors.Default : Application.DoEvents()

    End Sub

#Region " Funciones del Generador de Codigos"

    Private Sub AccionPaginaEspecifica()

        Me.Cursor = Cursors.WaitCursor : Application.DoEvents()

        Dim lPaginaLocal As Integer = 0, lPaginasLocal As Integer = 0

        If IsNumeric(tbPagina.Text) Then lPaginaLocal = CInt(tbPagina.Text.Trim)

        dsProductos = oMantProductos.PaginarProductoComprado(pSRV, pBDD, lPaginaLocal, lTamañoDePagina, lPaginasLocal, pPRO)

        dgvRegistros.DataSource = Nothing : dgvRegistros.Rows.Clear()

        If dsProductos.Tables.Contains("Articulos") Then

            If dsProductos.Tables("Articulos").Rows.Count > 0 Then

                dgvRegistros.DataSource = dsProductos.Tables("Articulos")

                dgvRegistros.AutoResizeColumns()

            End If

        End If

        tbPagina.Text = CStr(lPaginaLocal)

        tbPaginas.Text = CStr(lPaginasLocal)

        Me.Cursor = Cursors.Default : Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Always requests page 1; tbPaginas then shows whatever value lPaginas holds after the call.
    ''' </summary>
    Private Sub AccionTeclaInicio()

        Me.Cursor = Cursors.WaitCursor : Application.DoEvents()

        Dim lPagina As Integer = 1, lPaginas As Integer = 0

        dsProductos = oMantProductos.PaginarProductoComprado(pSRV, pBDD, lPagina, lTamañoDePagina, lPaginas, pPRO)

        dgvRegistros.DataSource = Nothing : dgvRegistros.Rows.Clear()

        If dsProductos.Tables.Contains("Articulos") Then

            If dsProductos.Tables("Articulos").Rows.Count > 0 Then

                dgvRegistros.DataSource = dsProductos.Tables("Articulos")

                dgvRegistros.AutoResizeColumns()

            End If

        End If

        tbPagina.Text = CStr(lPagina)

        tbPaginas.Text = CStr(lPaginas)

        Me.Cursor = Cursors.Default : Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Jumps to the last page by reading the page count from tbPaginas and requesting that page
    ''' number.
    ''' </summary>
    Private Sub AccionTeclaFin()

        Me.Cursor = Cursors.WaitCursor : Application.DoEvents()

        Dim lPagina As Integer = 0, lPaginas As Integer = 0

        ' Example: if tbPaginas holds 7, lPagina becomes 7 and page 7 is requested, while lPaginas
        ' starts at 0 and is displayed as it stands after the call.
        If IsNumeric(tbPaginas.Text) Then Integer.TryParse(tbPaginas.Text, lPagina)

        If IsNumeric(tbPaginas.Text) AndAlso lPagina > Integer.Parse(tbPaginas.Text.Trim) Then lPagina = Integer.Parse(tbPaginas.Text.Trim)

        dsProductos = oMantProductos.PaginarProductoComprado(pSRV, pBDD, lPagina, lTamañoDePagina, lPaginas, pPRO)

        dgvRegistros.DataSource = Nothing : dgvRegistros.Rows.Clear()

        If dsProductos.Tables.Contains("Articulos") Then

            If dsProductos.Tables("Articulos").Rows.Count > 0 Then

                dgvRegistros.DataSource = dsProductos.Tables("Articulos")

                dgvRegistros.AutoResizeColumns()

            End If

        End If

        tbPagina.Text = CStr(lPagina)

        tbPaginas.Text = CStr(lPaginas)

        Me.Cursor = Cursors.Default : Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Steps back one page, never below 1. On page 1, lPagina drops to 0 and is raised back to 1,
    ''' so page 1 is fetched again.
    ''' </summary>
    Private Sub AccionFlechaIzquierda()

        Me.Cursor = Cursors.WaitCursor : Application.DoEvents()

        Dim lPagina As Integer = 0, lPaginas As Integer = 0

        If IsNumeric(tbPagina.Text) Then Integer.TryParse(tbPagina.Text, lPagina)

        lPagina -= 1
        If lPagina < 1 Then lPagina = 1

        dsProductos = oMantProductos.PaginarProductoComprado(pSRV, pBDD, lPagina, lTamañoDePagina, lPaginas, pPRO)

        dgvRegistros.DataSource = Nothing : dgvRegistros.Rows.Clear()

        If dsProductos.Tables.Contains("Articulos") Then

            If dsProductos.Tables("Articulos").Rows.Count > 0 Then

                dgvRegistros.DataSource = dsProductos.Tables("Articulos")

                dgvRegistros.AutoResizeColumns()

            End If

        End If

        tbPagina.Text = CStr(lPagina)

        tbPaginas.Text = CStr(lPaginas)

        Me.Cursor = Cursors.Default : Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Steps forward one page, clamped to the page count in tbPaginas. On page 4 of 4, lPagina
    ''' becomes 5 and is cut back to 4.
    ''' </summary>
    Private Sub AccionFlechaDerecha()

        Me.Cursor = Cursors.WaitCursor : Application.DoEvents()

        Dim lPagina As Integer = 0, lPaginas As Integer = 0

        If IsNumeric(tbPagina.Text) Then Integer.TryParse(tbPagina.Text, lPagina)

        lPagina += 1

        ' lPaginas first serves as the upper bound read from the box and is then passed to the
        ' fetch, and its value afterwards is displayed. If tbPaginas shows 0, the clamp sets
        ' lPagina to 0.
        If IsNumeric(tbPaginas.Text) Then Integer.TryParse(tbPaginas.Text, lPaginas)

        If lPagina > lPaginas Then lPagina = lPaginas

        dsProductos = oMantProductos.PaginarProductoComprado(pSRV, pBDD, lPagina, lTamañoDePagina, lPaginas, pPRO)

        dgvRegistros.DataSource = Nothing : dgvRegistros.Rows.Clear()

        If dsProductos.Tables.Contains("Articulos") Then

            If dsProductos.Tables("Articulos").Rows.Count > 0 Then

                dgvRegistros.DataSource = dsProductos.Tables("Articulos")

                dgvRegistros.AutoResizeColumns()

            End If

        End If

        tbPagina.Text = CStr(lPagina)

        tbPaginas.Text = CStr(lPaginas)

        Me.Cursor = Cursors.Default : Application.DoEvents()

    End Sub

    Private Sub AccionTeclaIntro(ByVal Esconder As Boolean)


    End Sub

#End Region

    ''' <summary>
    ''' Copies the selected row into the result fields, then hides and closes the form.
    ''' </summary>
    Private Sub btnAceptarClick()

        ' Rejects header clicks (-1) and any index past the last row, leaving the results
        ' unchanged.
        If pRenglon < 0 OrElse pRenglon >= dgvRegistros.RowCount Then Exit Sub

        ' tbSalir starts as "S" from the designer and is set to "A" only here, so it records that
        ' a row was accepted.
        tbSalir.Text = "A"

        ' Indices 0 and 1 are the same positions as dgv_IdCompraE and dgv_IdCompraD. Item
        ' addresses columns by Index, not DisplayIndex, so column reordering by the user does not
        ' change what is read.
        pIdCompraE = CInt(dgvRegistros.Item(0, pRenglon).Value)

        pIdCompraD = CInt(dgvRegistros.Item(1, pRenglon).Value)

        pMON = CStr(dgvRegistros.Item(dgv_Moneda, pRenglon).Value)

        pMOND = CStr(dgvRegistros.Item(dgv_MonedaDescripcion, pRenglon).Value)

        pTDC = CDec(dgvRegistros.Item(dgv_TipoCambio, pRenglon).Value)

        ' Closed after hiding (Mono re-enables the owner windows of a modal dialog only when it
        ' closes); a form closed from ShowDialog is not disposed, so the caller can still read
        ' IdCompraE, Moneda and the other results.
        Me.Hide()
        Me.Close()

    End Sub


End Class
