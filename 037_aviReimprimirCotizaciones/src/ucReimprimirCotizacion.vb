' Lists a warehouse's quotations in pages and reprints the one the user selects. Every search and
' navigation button goes through MostrarPagina, which reads the filters from the screen on each
' call, queries the data layer and binds the grid. The current page and the page count are kept
' only as text in tbPagina and tbPaginas, and the arrow and end buttons read them back from there.
' Servidor, BaseDeDatos and Almacen must be set before InicializarControl, because its first query
' uses them.
Imports melbeTor

''' <summary>
''' Reprints a quotation already made (Ventas > Reimprimir cotizaciones). The host sets the
''' connection, the warehouse and the user and calls InicializarControl. Buscar lists the
''' warehouse's quotations, newest first, a page of 50 at a time (042
''' clsMantOpCaja.PaginarCotizacionesParaReimpresion), optionally between two dates and for one
''' customer; Reimprimir prints the selected one full page through the quoting station's own
''' printout (clsRptCotizaciones.ImprimirCotizacionH).
''' </summary>
Public Class ucReimprimirCotizacion

    Private pServidor As String = ""
    Private pBaseDeDatos As String = ""
    Private pDGyCP As DataSet = Nothing
    Private pAlmacen As Integer = 0
    Private pUsuario As String = ""
    Private pPrefijo As String = ""
    ''' <summary>
    ''' Rows requested per page on every query, so changing it also changes the page count shown.
    ''' </summary>
    Private lTamañoDePagina As Integer = 50

    ''' <summary>
    ''' One instance serves every page request made by this control.
    ''' </summary>
    Private oMantOpCaja As New clsALVIVIO.clsMantOpCaja

    Public WriteOnly Property Servidor() As String
        Set(ByVal value As String)
            pServidor = value
        End Set
    End Property

    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal value As String)
            pBaseDeDatos = value
        End Set
    End Property

    Public Property DGyCP() As DataSet
        Get
            Return pDGyCP
        End Get
        Set(ByVal value As DataSet)
            pDGyCP = value
        End Set
    End Property

    Public WriteOnly Property Almacen() As Integer
        Set(ByVal value As Integer)
            pAlmacen = value
        End Set
    End Property

    Public WriteOnly Property Usuario() As String
        Set(ByVal value As String)
            pUsuario = value
        End Set
    End Property

    ''' <summary>
    ''' Starts on today's date, without the date filter, and lists the first page.
    ''' </summary>
    Public Sub InicializarControl()
        dtpFechaDesde.Value = Today
        dtpFechaHasta.Value = Today
        chbIncluirFechas.Checked = False
        ' Fills the grid right away with page 1 of the unfiltered list.
        AccionTeclaInicio()
    End Sub

    Private Sub chbIncluirFechas_CheckedChanged(sender As Object, e As EventArgs) Handles chbIncluirFechas.CheckedChanged
        ' MostrarPagina decides on the date filter from the checkbox, not from whether the pickers
        ' are enabled.
        dtpFechaDesde.Enabled = chbIncluirFechas.Checked
        dtpFechaHasta.Enabled = chbIncluirFechas.Checked
    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        ' An empty box means any customer. A value such as "12a" is rejected here, before any
        ' query runs.
        If tbCliente.Text.Trim <> "" AndAlso Not IsNumeric(tbCliente.Text) Then
            MsgBox("El número de cliente no es válido.", MsgBoxStyle.Exclamation, "CLIENTE")
            tbCliente.Focus()
            Exit Sub
        End If
        AccionTeclaInicio()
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

    Private Sub btnReimprimir_Click(sender As Object, e As EventArgs) Handles btnReimprimir.Click
        If dgvCotizaciones.CurrentRow Is Nothing Then
            MsgBox("Seleccione la cotización que desea reimprimir.", MsgBoxStyle.Exclamation, "SELECCIONE UNA COTIZACION")
            Exit Sub
        End If
        ' The grid row's index is used as the row index in the bound table, so the grid must show
        ' rows in the table's order.
        Dim IdCotizacionE As Integer = CType(dgvCotizaciones.DataSource, DataTable).Rows(dgvCotizaciones.CurrentRow.Index)("IdCotizacionE")
        Me.Cursor = Cursors.WaitCursor
        Dim oImpCotizacion As New clsRptCotizaciones
        oImpCotizacion.ImprimirCotizacionH(pServidor, pBaseDeDatos, IdCotizacionE, False, 1, pPrefijo)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub AccionTeclaInicio()
        MostrarPagina(1)
    End Sub

    Private Sub AccionFlechaIzquierda()
        ' Val returns 0 for empty or non-numeric text, so on page 1 this gives Max(0, 1) = 1 and
        ' page 1 is reloaded.
        MostrarPagina(Math.Max(CInt(Val(tbPagina.Text)) - 1, 1))
    End Sub

    Private Sub AccionFlechaDerecha()
        ' On page 5 of 5 this gives Min(6, 5) = 5, which reloads the last page. A page count of 0
        ' is raised to 1 inside MostrarPagina.
        MostrarPagina(Math.Min(CInt(Val(tbPagina.Text)) + 1, CInt(Val(tbPaginas.Text))))
    End Sub

    Private Sub AccionTeclaFin()
        MostrarPagina(CInt(Val(tbPaginas.Text)))
    End Sub

    ''' <summary>
    ''' Lists page Pagina of the quotations that meet the filters and shows the page count.
    ''' </summary>
    Private Sub MostrarPagina(ByVal Pagina As Integer)
        Dim Paginas As Integer = 1
        ' Nothing for both dates means no date range is applied. When the filter is on, .Date
        ' drops the time part.
        Dim FechaDesde As Object = Nothing
        Dim FechaHasta As Object = Nothing
        Dim Cliente As Integer = 0

        If chbIncluirFechas.Checked Then
            FechaDesde = dtpFechaDesde.Value.Date
            FechaHasta = dtpFechaHasta.Value.Date
        End If
        ' A blank or non-numeric box leaves Cliente at 0.
        If IsNumeric(tbCliente.Text) Then Cliente = CInt(tbCliente.Text)

        Me.Cursor = Cursors.WaitCursor
        ' The page is raised to at least 1. Paginas starts at 1, and whatever value it holds after
        ' the call is what tbPaginas shows.
        Dim DS As DataSet = oMantOpCaja.PaginarCotizacionesParaReimpresion(pBaseDeDatos, pServidor, Math.Max(Pagina, 1), lTamañoDePagina, Paginas,
                                                                           pAlmacen, FechaDesde, FechaHasta, Cliente, Nothing)
        dgvCotizaciones.DataSource = DS.Tables("Registros")
        tbPagina.Text = Math.Max(Pagina, 1)
        tbPaginas.Text = Paginas
        Me.Cursor = Cursors.Default
        ' An empty result is still bound, so the grid clears before the message appears.
        If DS.Tables("Registros").Rows.Count = 0 Then
            MsgBox("No se encontraron cotizaciones con los datos indicados.", MsgBoxStyle.Information, "COTIZACIONES NO ENCONTRADAS")
        End If
    End Sub
End Class
