''' <summary>
''' Shows one recorded sale read-only and opens detail windows for the items it references. The
''' caller sets the write-only properties and then calls InicializarFormulario. That call fills the
''' header from the first row of table "VE" in DS and the grid from table "VD". The header buttons
''' carry their ids in their Text or Tag, and each click handler reads that value back to decide
''' whether to open a modal form. Grid clicks depend on RenglonA, which the CellEnter and RowEnter
''' handlers keep current, so ConsultarProducto reads the clicked row.
''' </summary>
Public Class frmConsultaVenta
#Region "Inicio del Proyecto"
    ''' <summary>
    ''' Server name passed to every client, product and payment-forms control this form opens; it
    ''' stays empty until SVR is set.
    ''' </summary>
    Private pSVR As String = ""
    Public WriteOnly Property SVR() As String
        Set(ByVal value As String)
            pSVR = value
        End Set
    End Property
    ''' <summary>
    ''' Database name, passed on alongside pSVR.
    ''' </summary>
    Private pBDD As String = ""
    Public WriteOnly Property BDD() As String
        Set(ByVal value As String)
            pBDD = value
        End Set
    End Property
    ''' <summary>
    ''' Shared catalog DataSet. ConsultarProducto reads its "TdeMSAT" table for exchange rates, and
    ''' it is handed to the client and product controls. The default empty DataSet makes
    ''' Tables.Contains return False, so the lookup keeps its defaults.
    ''' </summary>
    Private pDGyCP As New DataSet
    Public WriteOnly Property DGyCP() As DataSet
        Set(ByVal value As DataSet)
            pDGyCP = value
        End Set
    End Property

    ''' <summary>
    ''' Must hold table "VE" with at least one row and table "VD" before InicializarFormulario runs.
    ''' The default empty DataSet has neither, and Tables("VE") then returns Nothing.
    ''' </summary>
    Private pDS As New DataSet
    Public WriteOnly Property DS() As DataSet
        Set(ByVal value As DataSet)
            pDS = value
        End Set
    End Property

    ''' <summary>
    ''' Passed to the product control as AlmacenCompra.
    ''' </summary>
    Private pAlmacen As Int32 = 0
    Public WriteOnly Property Almacen() As Int32
        Set(ByVal value As Int32)
            pAlmacen = value
        End Set
    End Property

    ''' <summary>
    ''' User name passed to the client and product controls; MostrarArticulo calls Trim on it, so it
    ''' must be set before a product is opened.
    ''' </summary>
    Private pUsuario = Nothing
    Public WriteOnly Property Usuario() As String
        Set(ByVal value As String)
            pUsuario = value
        End Set
    End Property
    Private pIdVentaE As Integer = 0
    Public WriteOnly Property IdVentaE() As Int32
        Set(ByVal value As Int32)
            pIdVentaE = value
        End Set
    End Property
    ''' <summary>
    ''' Passed to the payment-forms control together with the sale currency taken from tbMoneda.
    ''' </summary>
    Private pMonedaNacional As String = ""
    Public WriteOnly Property MonedaNacional() As String
        Set(ByVal value As String)
            pMonedaNacional = value
        End Set
    End Property
#End Region
    ' DataGridView - Detalles 
    Private Sub dgvArticulos_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvArticulos.CellClick
        ' Clicks on a header give a negative row or column index, so they never open anything.
        If e.ColumnIndex >= 0 And e.RowIndex >= 0 Then
            Select Case e.ColumnIndex
                ' Column 3 is the Producto button column. The grid is disabled while the lookup
                ' runs because ConsultarProducto calls Application.DoEvents, which could otherwise
                ' process a queued second click on the grid.
                Case 3
                    dgvArticulos.Enabled = False
                    ConsultarProducto()
                    dgvArticulos.Enabled = True
                Case Else

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Position of the current cell, recorded by CellEnter and RowEnter. ConsultarProducto uses
    ''' only RenglonA to pick the row whose cells it reads.
    ''' </summary>
    Private RenglonA As Integer = 0
    Private ColumnaA As Integer = 0
    Private Sub dgvArticulos_CellEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvArticulos.CellEnter
        RenglonA = e.RowIndex
        ColumnaA = e.ColumnIndex
    End Sub

    ''' <summary>
    ''' The button text holds the client number written by MoverInformacionVenta. Empty, non-numeric
    ''' or zero text opens nothing; text "125" gives aCliente 125 and opens the client in consult
    ''' mode.
    ''' </summary>
    Private Sub btnCliente_Click(sender As Object, e As System.EventArgs) Handles btnCliente.Click
        Dim aCliente As Integer = 0
        If IsNumeric(btnCliente.Text) Then aCliente = CInt(btnCliente.Text)
        If aCliente > 0 Then
            Dim aClienteNombre = Nothing
            aClienteNombre = tbClienteNombre.Text.Trim

            Dim Frm As New frmCliente
            Frm.Visible = False
            Frm.UcCliente1.Servidor = pSVR
            Frm.UcCliente1.BaseDeDatos = pBDD
            Frm.UcCliente1.DGyCP = pDGyCP
            Frm.UcCliente1.NombreDeUsuario = pUsuario
            Frm.UcCliente1.Cliente = aCliente
            Frm.UcCliente1.NombreCliente = aClienteNombre
            Frm.UcCliente1.ProcesoDeOperacion = TipoDeOperacion.Consultar
            Frm.UcCliente1.NombreDeUsuario = pUsuario
            ' Called after every property above is assigned, so the control starts with the full
            ' set of values.
            Frm.UcCliente1.InicializarControl()
            Frm.WindowState = FormWindowState.Normal
            Frm.StartPosition = FormStartPosition.CenterScreen
            Frm.Tag = Me.Tag
            Frm.ShowDialog(Me)
        End If
    End Sub

    ''' <summary>
    ''' Same guard on the quotation number: text "" fails IsNumeric, aCotizacion stays 0, and no
    ''' form opens.
    ''' </summary>
    Private Sub btnCotizacion_Click(sender As Object, e As System.EventArgs) Handles btnCotizacion.Click
        Dim aCotizacion As Integer = 0
        If IsNumeric(btnCotizacion.Text) Then aCotizacion = CInt(btnCotizacion.Text)
        If aCotizacion > 0 Then
            Dim Frm As New frmCotizacion
            Frm.Visible = False
            Frm.WindowState = FormWindowState.Normal
            Frm.StartPosition = FormStartPosition.CenterScreen
            Frm.Tag = Me.Tag
            Frm.ShowDialog(Me)
        End If
    End Sub
    ''' <summary>
    ''' The id is read from tbIdVentaE, which holds the zero-padded form ("00000042"); IsNumeric and
    ''' CInt still give 42. IdAbonoE 0 is passed.
    ''' </summary>
    Private Sub btnFormaDePago_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFormaDePago.Click
        Dim aIdVentaE As Integer = 0
        If IsNumeric(tbIdVentaE.Text) Then aIdVentaE = CInt(tbIdVentaE.Text)
        If aIdVentaE > 0 Then
            MostrarFormasDePago(aIdVentaE, 0)
        End If
    End Sub
    Private Sub btnMetodoDePago_Click(sender As System.Object, e As System.EventArgs) Handles btnMetodoDePago.Click
        ' The Tag holds the MetodoDePago code taken from the sale row, and an empty code opens
        ' nothing. "PPD" shows only the PPD labels; any other non-empty code shows the PUE labels.
        ' The form is disposed explicitly because a form shown with ShowDialog is not disposed
        ' when it closes.
        If btnMetodoDePago.Tag.ToString.Trim.Length > 0 Then
            Dim aIdentificador As String = btnMetodoDePago.Tag.ToString.Trim
            Dim Frm As New frmMetodoDePago
            With Frm
                If aIdentificador = "PPD" Then
                    .lblPUE.Visible = False
                    .lblPUEDescripcion.Visible = False
                    .lblPPD.Visible = True
                    .lblPPDDescripcion.Visible = True
                Else
                    .lblPUE.Visible = True
                    .lblPUEDescripcion.Visible = True
                    .lblPPD.Visible = False
                    .lblPPDDescripcion.Visible = False
                End If
                .StartPosition = FormStartPosition.CenterScreen
                .ShowDialog()
            End With
            Frm.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Same numeric guard on the seller number held in the button text.
    ''' </summary>
    Private Sub btnVendedor_Click(sender As Object, e As System.EventArgs) Handles btnVendedor.Click
        Dim aVendedor As Integer = 0
        If IsNumeric(btnVendedor.Text) Then aVendedor = CInt(btnVendedor.Text)
        If aVendedor > 0 Then
            Dim aVendedorNombre As String = tbVendedorNombre.Text.Trim

            Dim Frm As New frmVendedor
            Frm.Visible = False
            Frm.WindowState = FormWindowState.Normal
            Frm.StartPosition = FormStartPosition.CenterScreen
            Frm.Tag = Me.Tag
            Frm.ShowDialog(Me)
        End If
    End Sub
    Private Sub btnVoC_Click(sender As System.Object, e As System.EventArgs) Handles btnVoC.Click
    End Sub

    ''' <summary>
    ''' RowEnter also updates the stored position, so RenglonA follows row changes made with the
    ''' keyboard.
    ''' </summary>
    Private Sub dgvArticulos_RowEnter(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvArticulos.RowEnter
        RenglonA = e.RowIndex
        ColumnaA = e.ColumnIndex
    End Sub

#Region "ALVIVIO"
    ''' <summary>
    ''' Sizes the columns to the contents loaded when the form first appears.
    ''' </summary>
    Private Sub frmArticulos_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
        dgvArticulos.AutoResizeColumns()
        dgvArticulos.Refresh()
    End Sub
    ''' <summary>
    ''' Reads the hidden purchase ids (columns 13 and 14), the product code (column 3) and the
    ''' currency (column 7) from row RenglonA. It defaults to "MXN" with rate 1 when the currency
    ''' cell is empty or the catalog has no match. Example: currency "USD" matching a TdeMSAT row
    ''' whose ValorDeVenta is 17.5 gives aTipoDeCambio 17.5, and that row's Descripcion is also
    ''' passed on.
    ''' </summary>
    Private Sub ConsultarProducto()
        Dim aIdCompraE As Integer = 0
        Dim aIdCompraD As Integer = 0
        Dim aProducto As String = ""
        Dim aMoneda As String = "MXN"
        Dim aTipoDeCambio As Decimal = 1D
        Dim aDescripcionDeMoneda As String = Nothing

        Me.Cursor = Cursors.WaitCursor
        ' Lets the wait cursor paint before the lookup and dialog begin.
        Application.DoEvents()
        If IsNumeric(dgvArticulos.Item(13, RenglonA).Value) Then aIdCompraE = CInt(dgvArticulos.Item(13, RenglonA).Value)
        If IsNumeric(dgvArticulos.Item(14, RenglonA).Value) Then aIdCompraD = CInt(dgvArticulos.Item(14, RenglonA).Value)
        ' Columns 3 and 7 are filled with trimmed strings for every row by
        ' MoverInformacionArticulos, so ToString finds a value here.
        If dgvArticulos.Item(3, RenglonA).Value.ToString.Trim.Length > 0 Then aProducto = dgvArticulos.Item(3, RenglonA).Value
        If dgvArticulos.Item(7, RenglonA).Value.ToString.Trim.Length > 0 Then aMoneda = dgvArticulos.Item(7, RenglonA).Value

        Dim aDR() As DataRow = Nothing
        If pDGyCP.Tables.Contains("TdeMSAT") Then
            If pDGyCP.Tables("TdeMSAT").Rows.Count > 0 Then
                ' Single quotes are doubled so the currency code cannot break the Select filter
                ' expression; only the first matching row is used.
                aDR = pDGyCP.Tables("TdeMSAT").Select("Moneda='" & aMoneda.Trim.Replace("'", "''") & "'")
                If aDR.Length > 0 Then
                    aTipoDeCambio = aDR(0).Item("ValorDeVenta")
                    aDescripcionDeMoneda = aDR(0).Item("Descripcion")
                End If
            End If
        End If
        MostrarArticulo(aIdCompraE, aIdCompraD, aProducto, aMoneda, aTipoDeCambio, aDescripcionDeMoneda)
        ' This runs only after the product dialog has closed, because ShowDialog blocks until
        ' then.
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub
#End Region

    ''' <summary>
    ''' Public entry point, to be called after DS and the other properties are set. IdVentaD names
    ''' the detail line to compare against while the grid is filled.
    ''' </summary>
    Public Sub InicializarFormulario(ByVal IdVentaD As Integer)
        MoverInformacionVenta()
        MoverInformacionArticulos(IdVentaD)
    End Sub

    ''' <summary>
    ''' All settings except IdCompraD and Producto are assigned before InicializarControl; those two
    ''' are assigned after it. Keep this order when changing the call.
    ''' </summary>
    Private Sub MostrarArticulo(ByVal IdCompraE As Int32, ByVal IdCompraD As Int32, ByVal Producto As String, ByVal MON As String, ByVal TDC As Decimal, ByVal DDM As String)
        Dim Frm As New frmProducto
        With Frm
            .Text = "PRODUCTOS"
            .UcProducto1.ProcesoDeOperacion = TipoDeOperacion.Consultar
            .UcProducto1.SRV = pSVR
            .UcProducto1.BDD = pBDD
            .UcProducto1.AlmacenCompra = pAlmacen
            .UcProducto1.IdCompraE = IdCompraE
            .UcProducto1.TipoDeCambio = TDC
            .UcProducto1.Moneda = MON
            .UcProducto1.TipoMoneda = DDM
            .UcProducto1.DGyCP = pDGyCP
            .UcProducto1.FormaDeIngreso = "CP" '20250319
            .UcProducto1.NombreDeUsuario = pUsuario.Trim
            .UcProducto1.InicializarControl()
            .UcProducto1.IdCompraD = IdCompraD
            .UcProducto1.Producto = Producto.Trim()

            .StartPosition = FormStartPosition.CenterScreen
            .WindowState = FormWindowState.Normal
            .ShowDialog(Me)
            .Dispose()
        End With
    End Sub
    ''' <summary>
    ''' Sets the payment-forms control's inputs, initialises it, shows it modally and disposes the
    ''' form once the dialog closes.
    ''' </summary>
    Private Sub MostrarFormasDePago(ByVal IdVentaE As Int32, ByVal IdAbonoE As Int32)
        Dim Frm As New frmFormasDePago
        With Frm
            .UcConsultaFDPAbonoVenta1.Servidor = pSVR
            .UcConsultaFDPAbonoVenta1.BaseDeDatos = pBDD
            .UcConsultaFDPAbonoVenta1.IdVentaE = IdVentaE
            .UcConsultaFDPAbonoVenta1.IdAbonoE = IdAbonoE
            .UcConsultaFDPAbonoVenta1.MonedaNacional = pMonedaNacional
            .UcConsultaFDPAbonoVenta1.MonedaVenta = tbMoneda.Text
            .UcConsultaFDPAbonoVenta1.InicializarControl()
            .StartPosition = FormStartPosition.CenterScreen
            .WindowState = FormWindowState.Normal
            .ShowDialog(Me)
            .Dispose()
        End With
    End Sub
    Private Sub MoverInformacionVenta()
        Dim aDRVIV As DataRow = Nothing
        ' Only the first row of "VE" is used, and every column name read below, including those
        ' with spaces, must exist in it.
        aDRVIV = pDS.Tables("VE").Rows(0)
        ' The formats pad with zeros: Almacen 5 becomes "005", and Operacion 1234 becomes
        ' "00001234".
        tbAlmacen.Text = Format(aDRVIV("Almacen"), "000")
        tbCaja.Text = Format(aDRVIV("Caja"), "000")
        tbOperacion.Text = Format(aDRVIV("Operacion"), "00000000")
        tbIdVentaE.Text = Format(aDRVIV("IdVentaE"), "00000000")
        tbFecha.Text = aDRVIV("Fecha de venta")
        ' The stored hour is converted to a Date and shown on a 24-hour clock, for example
        ' "17:05:09".
        tbHora.Text = Format(CDate(aDRVIV("Hora de venta")), "HH:mm:ss")
        btnCotizacion.Text = aDRVIV("IdCotizacion").ToString.Trim '20230119
        tbODC.Text = aDRVIV("OrdenDeCompra").ToString.Trim '20220518
        tbMoneda.Text = aDRVIV("Moneda")
        tbTipoCambio.Text = aDRVIV("TipoCambio")
        btnVendedor.Text = aDRVIV("Vendedor").ToString.Trim
        tbVendedorNombre.Text = aDRVIV("VendedorNombre").ToString.Trim
        btnCliente.Text = aDRVIV("Cliente").ToString.Trim
        tbClienteNombre.Text = aDRVIV("ClienteNombre").ToString.Trim
        ' A cancelled sale turns the status button red with yellow text "CANCELADO"; otherwise it
        ' shows "VIGENTE" on light green.
        If CBool(aDRVIV("Operacion cancelada")) Then
            btnVoC.BackColor = Color.Red
            btnVoC.ForeColor = Color.Yellow
            btnVoC.Text = "CANCELADO"
        Else
            btnVoC.BackColor = Color.LightGreen
            btnVoC.Text = "VIGENTE"
        End If
        tbSFactura.Text = aDRVIV("Letra de Factura").ToString.Trim
        tbNFactura.Text = aDRVIV("Numero de Factura").ToString.Trim
        ' These Tags carry the payment codes that btnMetodoDePago_Click and any later reader use.
        btnMetodoDePago.Tag = aDRVIV("MetodoDePago").ToString.Trim
        btnFormaDePago.Tag = aDRVIV("FormaDePago").ToString.Trim
        ' This pattern shows at least 2 and at most 6 decimals: 1234.5 becomes "1,234.50", and
        ' 0.1234567 becomes "0.123457".
        tbValorVenta.Text = Format(aDRVIV("ImporteVenta"), "###,###,###,##0.00####")
        tbValorVentaMN.Text = Format(aDRVIV("ImporteVentaMN"), "###,###,###,##0.00####")
    End Sub
    Private Sub MoverInformacionArticulos(ByVal IdVentaD As Integer)
        'Restaurar el DataGridView
        dgvArticulos.Visible = False
        Dim aDRV(15) As String
        ' DataSource is cleared first because Rows.Clear is not allowed while the grid is
        ' data-bound.
        dgvArticulos.DataSource = Nothing
        dgvArticulos.Rows.Clear()
        Dim aDRVD As DataRow = Nothing
        For Each aDRVD In pDS.Tables("VD").Rows
            ' Each row is added empty and then filled cell by cell at the last row index,
            ' Rows.Count - 1.
            dgvArticulos.Rows.Add(aDRV)
            dgvArticulos.Item(0, dgvArticulos.Rows.Count - 1).Value = aDRVD("IdVentaE")
            dgvArticulos.Item(1, dgvArticulos.Rows.Count - 1).Value = aDRVD("IdVentaD")
            dgvArticulos.Item(2, dgvArticulos.Rows.Count - 1).Value = aDRVD("ClaveProdServ").ToString.Trim
            dgvArticulos.Item(3, dgvArticulos.Rows.Count - 1).Value = aDRVD("Producto").ToString.Trim
            dgvArticulos.Item(4, dgvArticulos.Rows.Count - 1).Value = aDRVD("Descripcion").ToString.Trim
            ' Quantities are written as text with 3 decimals, and returned pieces with 2.
            dgvArticulos.Item(5, dgvArticulos.Rows.Count - 1).Value = Format(aDRVD("Cantidad"), "###,###,###,##0.000")
            dgvArticulos.Item(6, dgvArticulos.Rows.Count - 1).Value = Format(aDRVD("PiezasDCliente"), "###,###,###,##0.00")
            dgvArticulos.Item(7, dgvArticulos.Rows.Count - 1).Value = aDRVD("Moneda").ToString.Trim
            dgvArticulos.Item(8, dgvArticulos.Rows.Count - 1).Value = Format(aDRVD("PrecioFinal"), "###,###,###,##0.00")
            dgvArticulos.Item(9, dgvArticulos.Rows.Count - 1).Value = Format(aDRVD("PrecioFinalMN"), "###,###,###,##0.00")
            dgvArticulos.Item(10, dgvArticulos.Rows.Count - 1).Value = Format(aDRVD("ImporteVenta"), "###,###,###,##0.00")
            dgvArticulos.Item(11, dgvArticulos.Rows.Count - 1).Value = Format(aDRVD("ImporteVentaMN"), "###,###,###,##0.00")
            dgvArticulos.Item(12, dgvArticulos.Rows.Count - 1).Value = aDRVD("Lista de precios")
            ' The hidden purchase ids are stored here so ConsultarProducto can read them back from
            ' columns 13 and 14.
            dgvArticulos.Item(13, dgvArticulos.Rows.Count - 1).Value = aDRVD("IdCompraE")
            dgvArticulos.Item(14, dgvArticulos.Rows.Count - 1).Value = aDRVD("IdCompraD")

            ' When any line's IdVentaD equals the requested one, the whole grid's background
            ' colour turns LawnGreen. If no line matches, for example with IdVentaD 0, it stays
            ' unchanged.
            If IdVentaD = aDRVD("IdVentaD") Then
                dgvArticulos.BackgroundColor = Color.LawnGreen
            End If
        Next aDRVD
        dgvArticulos.Columns(5).DefaultCellStyle.Format = "###,###,###,##0.000"
        dgvArticulos.Columns(6).DefaultCellStyle.Format = "###,###,###,##0.000"
        dgvArticulos.Columns(8).DefaultCellStyle.Format = "###,###,###,##0.00####"
        dgvArticulos.Columns(9).DefaultCellStyle.Format = "###,###,###,##0.00####"
        dgvArticulos.Columns(10).DefaultCellStyle.Format = "###,###,###,##0.00####"
        dgvArticulos.Columns(11).DefaultCellStyle.Format = "###,###,###,##0.00####"

        ' Right-aligns the visible quantity, price and amount columns; column 7 holds the currency
        ' and is hidden.
        dgvArticulos.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvArticulos.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvArticulos.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvArticulos.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvArticulos.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvArticulos.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvArticulos.Visible = True
    End Sub

End Class
