' A user control that lists a customer's credit sales still to be collected, filtered by customer,
' an optional date range and currency. The host passes in server, database, store and user values
' through write-only properties, and calls InicializarControl to fill the currency list and reset
' the grids. A search resets the page to 1 and calls AccionTeclaInicio, then saves the filter
' under the "AVI7"/"CXC" registry keys; the Load handler reads those keys back to restore the last
' filter. LlenarGridCXC fills the receivables grid from the "CXC" table and computes its totals. A
' click on a row's pay cell opens the payment dialog with the values read from that row.
Imports clsBuscar.cComunes
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ToolBar

Partial Public Class ucCXCobrar
    Inherits System.Windows.Forms.UserControl

#Region " Variables Generales "

    ''' <summary>
    ''' Stored in pSRV and handed on to both the payment dialog and the customer search form.
    ''' </summary>
    Public WriteOnly Property Servidor() As String
        Set(ByVal Value As String)
            pSRV = Value
        End Set
    End Property

    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal Value As String)
            pBDD = Value
        End Set
    End Property

    ''' <summary>
    ''' Exposes the DataSet held in pDGyCP, so callers can both supply it and read it back.
    ''' </summary>
    Public Property DGyCP() As DataSet
        Get
            Return pDGyCP
        End Get
        Set(ByVal Value As DataSet)
            pDGyCP = Value
        End Set
    End Property

    Public WriteOnly Property Almacen() As Integer
        Set(ByVal Value As Integer)
            pAlmacen = Value
        End Set
    End Property

    ''' <summary>
    ''' Passed to the payment dialog as NombreDeUsuario.
    ''' </summary>
    Public WriteOnly Property Usuario() As String
        Set(ByVal Value As String)
            pUsuario = Value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' The pickers are only editable while dates are included; btnBuscar also reads them only in
    ''' that case.
    ''' </summary>
    Private Sub chbIncluirFechas_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbIncluirFechas.CheckedChanged
        If chbIncluirFechas.Checked Then
            dtpFechaDesde.Enabled = True
            dtpFechaHasta.Enabled = True
        Else
            dtpFechaDesde.Enabled = False
            dtpFechaHasta.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Clearing the selection makes SelectedValue Nothing, which btnBuscar saves as an empty
    ''' string. Unchecking selects index 0, so the combo must already hold at least one currency.
    ''' </summary>
    Private Sub chbMonedaNacional_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbMonedaNacional.CheckedChanged
        If chbMonedaNacional.Checked Then
            cmbMoneda.Enabled = False
            cmbMoneda.Visible = False
            cmbMoneda.SelectedIndex = -1
            tbMonedaNacional.Visible = True
        Else
            cmbMoneda.Enabled = True
            cmbMoneda.Visible = True
            cmbMoneda.SelectedIndex = 0
            tbMonedaNacional.Visible = False
        End If
    End Sub
    Private Sub dgvCreditosPorCobrar_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvCreditosPorCobrar.CellClick
        ' A negative index means the click landed on a header, so header clicks are ignored.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            If dgvCreditosPorCobrar.Columns(e.ColumnIndex).Name = "CXCPagar" Then
                Dim vrIdVenta As Integer = 0
                Dim vrFechaOriginal As Object = Nothing
                Dim vrCliente As Integer = 0
                Dim vrNombre As Object = Nothing
                Dim vrCredito As Integer = 0
                ' Cells are read by position, matching the order LlenarGridCXC writes them: 0 sale
                ' id, 3 customer, 4 customer name, 5 credit, 6 sale date. Non-numeric values leave
                ' 0 and a non-date leaves Nothing.
                If IsNumeric(dgvCreditosPorCobrar(0, e.RowIndex).Value) = True Then vrIdVenta = CInt(dgvCreditosPorCobrar(0, e.RowIndex).Value)
                If IsDate(dgvCreditosPorCobrar(6, e.RowIndex).Value) = True Then vrFechaOriginal = CObj(dgvCreditosPorCobrar(6, e.RowIndex).Value)
                If IsNumeric(dgvCreditosPorCobrar(3, e.RowIndex).Value) = True Then vrCliente = CInt(dgvCreditosPorCobrar(3, e.RowIndex).Value)
                ' A blank or whitespace-only name leaves vrNombre as Nothing rather than an empty
                ' string.
                If dgvCreditosPorCobrar(4, e.RowIndex).Value.ToString.Trim().Length > 0 Then vrNombre = dgvCreditosPorCobrar(4, e.RowIndex).Value.ToString.Trim()
                If IsNumeric(dgvCreditosPorCobrar(5, e.RowIndex).Value) = True Then vrCredito = CInt(dgvCreditosPorCobrar(5, e.RowIndex).Value)

                ' The dialog opens maximized and gets the process type "P" along with the row
                ' values and the connection values.
                Dim frmAbonosYProductos1 As frmAbonosYProductos = New frmAbonosYProductos With {.WindowState = FormWindowState.Maximized}
                With frmAbonosYProductos1.UcAbonosYProductos1

                    .Servidor = pSRV
                    .BaseDeDatos = pBDD
                    .IdVenta = vrIdVenta
                    .Cliente = vrCliente
                    .NombreCliente = vrNombre
                    .Credito = vrCredito
                    .FechaOrigen = vrFechaOriginal
                    .NombreDeUsuario = pUsuario
                    .TipoDeProceso = "P"
                End With
                ' ShowDialog blocks until the dialog closes; the form is then disposed, and this
                ' grid is not reloaded here.
                frmAbonosYProductos1.ShowDialog(Me)
                frmAbonosYProductos1.Dispose()
            ElseIf dgvCreditosPorCobrar.Columns(e.ColumnIndex).Name = "FPPConsultar" Then

            ElseIf dgvCreditosPorCobrar.Columns(e.ColumnIndex).Name = "CPPCancelar" Then
                ' The row is painted red on yellow while the confirmation box is up, so the user
                ' can see which line the question refers to.
                Dim vrI As Integer
                For vrI = 0 To dgvCreditosPorCobrar.Rows(e.RowIndex).Cells.Count - 1
                    dgvCreditosPorCobrar(vrI, e.RowIndex).Style.BackColor = Color.Red
                    dgvCreditosPorCobrar(vrI, e.RowIndex).Style.ForeColor = Color.Yellow
                Next

                ' The message shows the value of column 1. DefaultButton2 makes Cancel the
                ' default, so pressing Enter does not confirm. On cancel the colours are reverted;
                ' on OK the highlight stays.
                If MsgBox("El credito: [" & dgvCreditosPorCobrar(1, e.RowIndex).Value & "] será eliminado de la nota. Desea continuar?", MsgBoxStyle.Critical + MsgBoxStyle.OkCancel + MsgBoxStyle.DefaultButton2, "BORRAR PRODUCTO DE LA NOTA") <> MsgBoxResult.Ok Then
                    For vrI = 0 To dgvCreditosPorCobrar.Rows(e.RowIndex).Cells.Count - 1
                        dgvCreditosPorCobrar(vrI, e.RowIndex).Style.BackColor = Color.Empty
                        dgvCreditosPorCobrar(vrI, e.RowIndex).Style.ForeColor = Color.Black
                    Next
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Records the current cell of the receivables grid in fields shared with the rest of the
    ''' class.
    ''' </summary>
    Private Sub dgvCuentasPorPagar_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCreditosPorCobrar.CellEnter
        cpcColumna = e.ColumnIndex
        cpcRenglon = e.RowIndex
    End Sub

    Private Sub dgvCuentasPagadas_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCreditosPagados.CellEnter
        cpColumna = e.ColumnIndex

    End Sub

    Private Sub dgvCuentasSobrePagadas_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCreditosSobrePagados.CellEnter
        cspColumna = e.ColumnIndex
    End Sub

    ''' <summary>
    ''' The search runs before the filter is saved. A customer code that is not numeric is saved as
    ''' 0.
    ''' </summary>
    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        Dim vrs_IdCliente As Integer = 0
        Dim vrb_IncluirFechas As Boolean = False
        Dim vrs_FechaDesde As Object = Nothing
        Dim vrs_FechaHasta As Object = Nothing
        Dim vrb_MonedaNacional As Boolean = False
        Dim vrs_IdMoneda As Object
        BuscarInformacion()
        If IsNumeric(tbCliente.Text) Then vrs_IdCliente = CInt(tbCliente.Text)
        If chbIncluirFechas.Checked Then vrb_IncluirFechas = True
        If vrb_IncluirFechas Then
            ' Dates are saved as yyyy-MM-dd text, which the Load handler converts back when it
            ' assigns them to the pickers.
            vrs_FechaDesde = Format(dtpFechaDesde.Value, "yyyy-MM-dd")
            vrs_FechaHasta = Format(dtpFechaHasta.Value, "yyyy-MM-dd")
        End If
        If chbMonedaNacional.Checked Then vrb_MonedaNacional = True
        vrs_IdMoneda = Me.cmbMoneda.SelectedValue

        ' Any failure while saving is swallowed, so a registry problem never affects the search
        ' that already ran. Nothing values are stored as empty strings via If(x, "").
        Try
            SaveSetting("AVI7", "CXC", "CLI", vrs_IdCliente)
            SaveSetting("AVI7", "CXC", "IncFec", vrb_IncluirFechas)
            SaveSetting("AVI7", "CXC", "FecDsd", If(vrs_FechaDesde, ""))
            SaveSetting("AVI7", "CXC", "FecHst", If(vrs_FechaHasta, ""))
            SaveSetting("AVI7", "CXC", "MonNac", vrb_MonedaNacional)
            SaveSetting("AVI7", "CXC", "Moneda", If(vrs_IdMoneda, ""))

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Opens the generic lookup over table AVI023CLI, with key Cliente and description Nombre.
    ''' </summary>
    Private Sub btnBuscarCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscarCliente.Click
        Dim frmBuscar As New clsBuscar.frmBuscar
        With frmBuscar
            .UcBuscar1.BaseDeDatos = pBDD
            .UcBuscar1.Servidor = pSRV
            .UcBuscar1.TablaOVista = "AVI023CLI"
            .UcBuscar1.CampoLlave = "Cliente"
            .UcBuscar1.CampoDescripcion = "Nombre"
            .UcBuscar1.CampoFotografia = Nothing
            ' ShowDialog throws if the form is already visible, so it is hidden first.
            .Visible = False
            .ShowDialog(Me)
            Try
                ' Only a numeric record greater than 0 fills the customer box and loads the
                ' customer's data; any exception clears the box.
                If IsNumeric(.UcBuscar1.Registro) Then
                    Dim vrClienteSeleccionado As Integer = 0
                    If CObj(.UcBuscar1.Registro) > 0 Then
                        vrClienteSeleccionado = CInt(.UcBuscar1.Registro)
                        tbCliente.Text = vrClienteSeleccionado
                        BuscarInformacionCliente(vrClienteSeleccionado)

                    End If
                End If
            Catch ex As Exception
                tbCliente.Text = ""
            End Try
        End With
        frmBuscar.Dispose()
    End Sub

    Private Sub tbCliente_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbCliente.GotFocus
        oProcGenerales.PintaFondoDelObjeto(sender, Color.Yellow)
    End Sub

    ''' <summary>
    ''' Restores the last search filter saved by btnBuscar. Booleans were saved as "True"/"False".
    ''' The defaults "0" and 1 convert to False and True, so a first run starts without dates and in
    ''' national currency.
    ''' </summary>
    Private Sub ucCuentasPorCobrar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim vrs_IdCliente As Integer = 0
        Dim vrb_IncluirFechas As Boolean = False
        Dim vrs_FechaDesde As Object = Nothing
        Dim vrs_FechaHasta As Object = Nothing
        Dim vrb_MonedaNacional As Boolean = True
        Dim vrs_IdMoneda As Object = Nothing

        ' With no saved settings the defaults are returned; the Catch only covers failures while
        ' reading or converting.
        Try 'Obtener Ultimos parametros 
            vrs_IdCliente = GetSetting("AVI7", "CXC", "CLI", 0)
            vrb_IncluirFechas = GetSetting("AVI7", "CXC", "IncFec", 0)
            vrs_FechaDesde = GetSetting("AVI7", "CXC", "FecDsd", "")
            vrs_FechaHasta = GetSetting("AVI7", "CXC", "FecHst", "")
            vrb_MonedaNacional = GetSetting("AVI7", "CXC", "MonNac", 1)
            vrs_IdMoneda = GetSetting("AVI7", "CXC", "Moneda", "")
        Catch ex As Exception 'Ayuda por si trata de abrir la forma por primera vez.
        End Try
        Try 'Llenar Parametros obtenidos
            ' A saved customer such as 15 puts "15" in the box and loads that customer's name and
            ' data.
            If vrs_IdCliente > 0 Then
                tbCliente.Text = vrs_IdCliente
                BuscarInformacionCliente(vrs_IdCliente)
            End If
            If vrb_IncluirFechas Then
                ' Setting Checked fires chbIncluirFechas_CheckedChanged, which enables the
                ' pickers. The date strings are assigned only in this branch, where a saved date
                ' is expected.
                chbIncluirFechas.Checked = vrb_IncluirFechas
                dtpFechaDesde.Value = vrs_FechaDesde
                dtpFechaHasta.Value = vrs_FechaHasta
            End If
            ' Only the visibility of the two currency controls is restored here, not
            ' chbMonedaNacional.Checked. Any exception in this block skips the steps after it.
            If vrb_MonedaNacional = True Then
                tbMonedaNacional.Visible = True
                cmbMoneda.Visible = False
                cmbMoneda.SelectedIndex = -1
            Else
                tbMonedaNacional.Visible = False
                cmbMoneda.Visible = True
                cmbMoneda.SelectedValue = vrs_IdMoneda
            End If
        Catch ex As Exception
        End Try


    End Sub

    Private Sub tbCliente_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbCliente.LostFocus
        oProcGenerales.PintaFondoDelObjeto(sender, Color.White)
    End Sub

    Private Sub tbCliente_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbCliente.KeyPress
        ' The key is upper-cased before taking its code. Enter (13) looks up the typed customer,
        ' and text that is not numeric looks up customer 0.
        Dim KeyAscii As Short = CShort(Asc(UCase(e.KeyChar)))
        If KeyAscii = 13 Then
            Dim vrIdCliente As Integer = 0
            If IsNumeric(tbCliente.Text) Then vrIdCliente = CInt(tbCliente.Text)
            BuscarInformacionCliente(vrIdCliente)
        Else
            ' SoloNumeros returns 0 for a key to reject, and setting Handled keeps that character
            ' out of the box.
            KeyAscii = CShort(oProcGenerales.SoloNumeros(KeyAscii, True))
            If KeyAscii = 0 Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps the current row index up to date even when the row changes without a cell-enter on a
    ''' new column.
    ''' </summary>
    Private Sub dgvCuentasPorPagar_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCreditosPorCobrar.RowEnter
        cpcRenglon = e.RowIndex
    End Sub

    Private Sub dgvCuentasPagadas_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCreditosPagados.RowEnter
        cpRenglon = e.RowIndex
    End Sub

    Private Sub dgvCuentasSobrePagadas_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCreditosSobrePagados.RowEnter
        cspRenglon = e.RowIndex
    End Sub
    ''' <summary>
    ''' Moves the totals display to match the tab that is now selected.
    ''' </summary>
    Private Sub TabCreditos_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabCreditos.SelectedIndexChanged
        MoverTotalesSegunElTabSeleccionado(TabCreditos.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Clearing the customer code also blanks the displayed name, so a stale name is never left
    ''' showing.
    ''' </summary>
    Private Sub tbCliente_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbCliente.TextChanged
        If tbCliente.Text.Trim().Length = 0 Then
            tbNombreDelCliente.Text = ""
        End If
    End Sub

#Region " Funciones, Procedimientos y Metodos Generales "
    ''' <summary>
    ''' The page resets to 1 for a new search. DoEvents lets the wait cursor paint before
    ''' AccionTeclaInicio runs on the UI thread, and again after the cursor is restored.
    ''' </summary>
    Private Sub BuscarInformacion()
        tbPagina.Text = "1"
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        AccionTeclaInicio()
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    Private Sub HabilitarControles(ByVal Proteger As Boolean)

    End Sub

    ''' <summary>
    ''' Fills the currency combo first, then shows the national currency code pMON and clears the
    ''' grids and totals.
    ''' </summary>
    Public Sub InicializarControl()
        LLenarComboDeMonedas()
        tbMonedaNacional.Text = pMON
        LimpiarControles()
    End Sub

    ''' <summary>
    ''' The totals reset to "0.00", the same text the formatted totals show when there are no rows.
    ''' </summary>
    Private Sub LimpiarControles()
        dgvCreditosPorCobrar.Rows.Clear()
        dgvCreditosPagados.Rows.Clear()
        dgvCreditosSobrePagados.Rows.Clear()
        tbTotalACobrar.Text = "0.00"
        tbTotalCobrado.Text = "0.00"
        tbSaldo.Text = "0.00"
        tbTotalACobrarMN.Text = "0.00"
        tbTotalCobradoMN.Text = "0.00"
        tbSaldoMN.Text = "0.00"
    End Sub

    Private Sub LlenarGridCXC(ByVal DS As DataSet)
        ' The array gives each new row cp_Saldo empty cells, which are then filled by column
        ' index.
        Dim vreAyuda(cp_Saldo - 1) As String
        Dim vreAcumuladorDeVentas As Decimal = 0
        Dim vreAcumuladorDePagado As Decimal = 0
        Dim vreAcumuladorDeSaldo As Decimal = 0
        Dim vreAcumuladorDeVentasN As Decimal = 0
        Dim vreAcumuladorDePagadoN As Decimal = 0
        Dim vreAcumuladorDeSaldoN As Decimal = 0
        Dim Renglon As DataRow
        For Each Renglon In DS.Tables("CXC").Rows
            With dgvCreditosPorCobrar
                With .Rows
                    .Add(vreAyuda)
                End With
                ' Rows.Count - 1 points to the row just added only while the grid shows no new-row
                ' placeholder.
                .Item(0, dgvCreditosPorCobrar.Rows.Count - 1).Value = Renglon("IdVentaE")
                .Item(1, dgvCreditosPorCobrar.Rows.Count - 1).Value = Renglon("Almacen")
                .Item(2, dgvCreditosPorCobrar.Rows.Count - 1).Value = Renglon("AlmacenNombre").ToString.Trim
                .Item(3, dgvCreditosPorCobrar.Rows.Count - 1).Value = Renglon("Cliente")
                .Item(4, dgvCreditosPorCobrar.Rows.Count - 1).Value = Renglon("ClienteNombre").ToString.Trim
                .Item(5, dgvCreditosPorCobrar.Rows.Count - 1).Value = Renglon("CreditoCliente")
                .Item(6, dgvCreditosPorCobrar.Rows.Count - 1).Value = Renglon("Fecha de Venta")
                ' The sale time shows as 24-hour HH:mm:ss, for example 14:05:09.
                .Item(7, dgvCreditosPorCobrar.Rows.Count - 1).Value = Format(CDate(Renglon("Hora de Venta")), "HH:mm:ss")
                .Item(8, dgvCreditosPorCobrar.Rows.Count - 1).Value = Renglon("ImporteVenta")
                vreAcumuladorDeVentas += Renglon("ImporteVenta")
                .Item(9, dgvCreditosPorCobrar.Rows.Count - 1).Value = Renglon("ImporteVentaMN")
                vreAcumuladorDeVentasN += Renglon("ImporteVentaMN")
                .Item(10, dgvCreditosPorCobrar.Rows.Count - 1).Value = Renglon("CantidadDeAbonos")
                .Item(11, dgvCreditosPorCobrar.Rows.Count - 1).Value = Renglon("Abono")
                .Item(12, dgvCreditosPorCobrar.Rows.Count - 1).Value = Renglon("AbonoMN")
                .Item(13, dgvCreditosPorCobrar.Rows.Count - 1).Value = Renglon("Pagado")
                ' The amount paid is counted net of change. A sale of 1,000 paid with 600 and 50
                ' change adds 1,000 to sales and 550 to paid, which leaves a balance of 450.
                vreAcumuladorDePagado += (Renglon("Pagado") - Renglon("Cambio"))
                .Item(14, dgvCreditosPorCobrar.Rows.Count - 1).Value = Renglon("PagadoMN")
                vreAcumuladorDePagadoN += (Renglon("PagadoMN") - Renglon("CambioMN"))
                .Item(15, dgvCreditosPorCobrar.Rows.Count - 1).Value = Renglon("Cambio")
                .Item(16, dgvCreditosPorCobrar.Rows.Count - 1).Value = Renglon("CambioMN")
                .Item(17, dgvCreditosPorCobrar.Rows.Count - 1).Value = "Pagar"
                ' The balance is recomputed on every row from the running sums, so after the loop
                ' it equals total sales minus total paid.
                vreAcumuladorDeSaldo = CDec((vreAcumuladorDeVentas - vreAcumuladorDePagado))
                vreAcumuladorDeSaldoN = CDec((vreAcumuladorDeVentasN - vreAcumuladorDePagadoN))
            End With
        Next
        ' With "###,###,###,##0.00", 1234.5 shows as "1,234.50" and zero shows as "0.00", so an
        ' empty table gives all-zero totals.
        tbTotalACobrar.Text = Format(vreAcumuladorDeVentas, "###,###,###,##0.00")
        tbTotalCobrado.Text = Format(vreAcumuladorDePagado, "###,###,###,##0.00")
        tbSaldo.Text = Format(vreAcumuladorDeSaldo, "###,###,###,##0.00")
        tbTotalACobrarMN.Text = Format(vreAcumuladorDeVentasN, "###,###,###,##0.00")
        tbTotalCobradoMN.Text = Format(vreAcumuladorDePagadoN, "###,###,###,##0.00")
        tbSaldoMN.Text = Format(vreAcumuladorDeSaldoN, "###,###,###,##0.00")
        ' When the currency box shows the national code pMON, the grid hides columns 8, 11, 13 and
        ' 15 (sale amount, installment, paid and change) and the non-MN totals. Only the MN
        ' columns and totals stay visible.
        If tbMonedaNacional.Text.Trim = pMON Then
            dgvCreditosPorCobrar.Columns(8).Visible = False
            dgvCreditosPorCobrar.Columns(11).Visible = False
            dgvCreditosPorCobrar.Columns(13).Visible = False
            dgvCreditosPorCobrar.Columns(15).Visible = False
            lblTotalACobrar.Visible = False
            lblTotalCobrado.Visible = False
            lblSaldo.Visible = False
            tbTotalACobrar.Visible = False
            tbTotalCobrado.Visible = False
            tbSaldo.Visible = False
        Else
            dgvCreditosPorCobrar.Columns(8).Visible = True
            dgvCreditosPorCobrar.Columns(11).Visible = True
            dgvCreditosPorCobrar.Columns(13).Visible = True
            dgvCreditosPorCobrar.Columns(15).Visible = True
            lblTotalACobrar.Visible = True
            lblTotalCobrado.Visible = True
            lblSaldo.Visible = True
            tbTotalACobrar.Visible = True
            tbTotalCobrado.Visible = True
            tbSaldo.Visible = True
        End If

        ' Forces the grid to repaint right away, before control returns to the caller.
        dgvCreditosPorCobrar.Refresh()
        Application.DoEvents()
    End Sub

#End Region
End Class
