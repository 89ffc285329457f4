Imports System.Data.OleDb

Partial Public Class ucCompras
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Fills the supplier name box when the user leaves the supplier code box. A numeric code above
    ''' zero is looked up only while the name box is empty, so a name already shown stays even if
    ''' the code is changed. A code of zero or less, or any non-numeric text, blanks the name. The
    ''' event is never cancelled, so focus always moves on.
    ''' </summary>
    Private Sub tbProveedor_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbProveedor.Validating
        '31EN25 Modificada para buscar tb el Regimen y la persona fis o mor
        If IsNumeric(tbProveedor.Text) Then
            Dim iProveedor As Integer = 0

            If IsNumeric(tbProveedor.Text) Then
                iProveedor = CInt(tbProveedor.Text)
            End If

            If tbNombreProveedor.Text.Trim.Length = 0 Then
                If iProveedor > 0 Then
                    tbNombreProveedor.Text = BuscarNombreDelProveedor(pBaseDeDatos,
                                                                      pServidor,
                                                                      iProveedor,
                                                                      RFC, RegimenFiscal, PersonaFoM)
                Else
                    tbNombreProveedor.Text = ""
                End If
            End If
        Else
            tbNombreProveedor.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Always returns an empty string. With no return type declared, the function is typed as
    ''' Object.
    ''' </summary>
    Private Function BuscarProducto()

        Return ""

    End Function

    ''' <summary>
    ''' Checks the date options before a query and shows at most one warning. With the date filter
    ''' on, either the capture-date or the supply-date option must be chosen. The range order is
    ''' checked only if that first check passed. Returns True only when both checks pass.
    ''' </summary>
    Private Function ValidarInformacion() As Boolean
        Dim bRegresa As Boolean = True

        Dim iProveedor As Integer = 0
        Dim sTipoCompra As String = ""

        If IsNumeric(tbProveedor.Text) Then
            iProveedor = CInt(tbProveedor.Text)
        End If

        If cmbTipoDeDocumento.SelectedIndex >= 0 Then
            sTipoCompra = CType(cmbTipoDeDocumento.SelectedValue, String)
        End If

        Dim iPagos As Integer
        If cmbPagos.SelectedIndex >= 0 Then
            iPagos = CInt(cmbPagos.SelectedValue)
        End If

        If chbPorFecha.Checked Then
            If rbtnFechaCaptura.Checked = False And rbtnFechaSurtido.Checked = False Then
                MsgBox("Debe especificar la fecha a utilizar.", MsgBoxStyle.Exclamation, "FECHA CAPTURA/SURTIDO")
                bRegresa = False
            End If
        End If

        If bRegresa Then
            ' Runs whether or not chbPorFecha is checked. It compares full DateTime values, so two
            ' pickers on the same day still fail when the from-value carries a later time of day.
            If dtpFechaDesde.Value > dtpFechaHasta.Value Then
                MsgBox("La fecha desde no debe ser mayor que la fecha hasta. Corrija.", MsgBoxStyle.Exclamation, "FECHA CAPTURA/SURTIDO")
                bRegresa = False
            End If
        End If

        Return bRegresa
    End Function

    ''' <summary>
    ''' Builds the same filter set as the three paging methods and returns the reader from
    ''' ConsultaCompras, with no page number or page size. Here the database goes before the server,
    ''' the opposite order to PaginarCompras.
    ''' </summary>
    Private Function ObtenerInformacion() As OleDbDataReader

        Dim iProveedor As Integer = 0
        Dim sTCompra As String = ""
        Dim sPagos As String = ""
        Dim sEstado As String = ""
        Dim bPorFecha As Boolean = False
        Dim dfDesde As Object = Nothing
        Dim dfHasta As Object = Nothing
        Dim bFechaCaptura As Boolean = False
        Dim bFechaSurtido As Boolean = False

        ' Text that is not numeric sends supplier 0.
        If IsNumeric(tbProveedor.Text) Then
            iProveedor = CInt(tbProveedor.Text)
        End If

        ' With no selection, an empty type string is sent.
        If cmbTipoDeDocumento.SelectedIndex >= 0 Then
            sTCompra = CType(cmbTipoDeDocumento.SelectedValue, String)
        End If

        If cmbPagos.SelectedIndex >= 0 Then
            Select Case cmbPagos.Text
                Case "Todos"
                    sPagos = ""
                Case "No pagados"
                    sPagos = "SP"
                Case "Pago parcial"
                    sPagos = "PP"
                Case "Pagados"
                    sPagos = "PC"
            End Select
        End If

        ' "Ingresado a existencia" gives "I" and "Por ingresar" gives "C". These are the same
        ' Situacion codes that MoverInformacionAPantalla colours in the grid.
        If cmbEstadoRoF.SelectedIndex >= 0 Then
            Select Case cmbEstadoRoF.Text
                Case "Todos"
                    sEstado = ""
                Case "Ingresado a existencia"
                    sEstado = "I"
                Case "Por ingresar"
                    sEstado = "C"
            End Select
        End If

        ' With the date filter off, both dates go as DBNull.Value and both date-kind flags as
        ' False. With it on, the two radio states pass through as they stand.
        If chbPorFecha.Checked Then
            bPorFecha = True
            dfDesde = dtpFechaDesde.Value
            dfHasta = dtpFechaHasta.Value
            bFechaCaptura = rbtnFechaCaptura.Checked
            bFechaSurtido = rbtnFechaSurtido.Checked
        Else
            bPorFecha = False
            dfDesde = DBNull.Value
            dfHasta = DBNull.Value
            bFechaCaptura = False
            bFechaSurtido = False
        End If


        Return oMantCompras.ConsultaCompras(pBaseDeDatos,
                                        pServidor,
                                        pAlmacen,
                                        iProveedor,
                                        sTCompra,
                                        sPagos,
                                        sEstado,
                                        bPorFecha,
                                        dfDesde,
                                        dfHasta,
                                        bFechaCaptura,
                                        bFechaSurtido)

    End Function

    ''' <summary>
    ''' Runs the query for the page number typed in tbPagina.
    ''' </summary>
    Private Sub btnProcesarClick()
        Dim dsData As New DataSet


        AccionPaginaEspecifica()


    End Sub

    ''' <summary>
    ''' Opens the purchase at grid row pRenglon in its own detail window. Column 0 holds IdCompraE,
    ''' the first value MoverInformacionAPantalla adds to each row. A non-numeric value there sends
    ''' id 0. An empty grid stops here with a message and opens nothing.
    ''' </summary>
    Private Sub btnConsultarClick()
        Dim iNumeroDeRegistro As Integer = 0

        If dgvCompras.Rows.Count = 0 Then
            MsgBox("No hay ningun documumento registrado para consultar.", MsgBoxStyle.Information, "SIN DOCUMENTOS REGISTRADOS")
            Exit Sub
        End If

        If IsNumeric(dgvCompras.Item(0, pRenglon).Value) Then
            iNumeroDeRegistro = CInt(dgvCompras.Item(0, pRenglon).Value)
        End If


        ' The detail control receives the connection, warehouse, shared pDGyCP data set, user
        ' name, operation value 7 and the purchase id. All of these are assigned before its
        ' InicializarControl is called.
        Dim ofrmCompraSeleccionada As New frmCompraIndividual

        ofrmCompraSeleccionada.UcCompraIndividual1.BaseDeDatos = Me.pBaseDeDatos
        ofrmCompraSeleccionada.UcCompraIndividual1.Servidor = Me.pServidor
        ofrmCompraSeleccionada.UcCompraIndividual1.AlmacenCompra = Me.pAlmacen
        ofrmCompraSeleccionada.UcCompraIndividual1.AlmacenNombre = pAlmacenNombre.Trim
        ofrmCompraSeleccionada.UcCompraIndividual1.DGyCP = pDGyCP
        ofrmCompraSeleccionada.UcCompraIndividual1.ProcesoDeOperacion = 7
        ofrmCompraSeleccionada.UcCompraIndividual1.IdCompraE = iNumeroDeRegistro
        ofrmCompraSeleccionada.UcCompraIndividual1.NombreDeUsuario = pUsuario
        ofrmCompraSeleccionada.UcCompraIndividual1.InicializarControl()

        ofrmCompraSeleccionada.WindowState = FormWindowState.Maximized

        ' Show opens the window without blocking this screen, so several detail windows can be
        ' open at once.
        ofrmCompraSeleccionada.Show()

    End Sub

    ''' <summary>
    ''' Shows the warehouse name and binds the document-type combo to the rows of pDGyCP table "TDD"
    ''' whose MostrarEnCompras is true. Descripcion is displayed and TipoDeDocumento is used as the
    ''' value. If "TDD" is missing or has no rows, the combo stays unbound. pCargando stays True for
    ''' the whole combo setup and is cleared before the default currency is fetched.
    ''' </summary>
    Public Sub InicializarControl()
        tbAlmacenNombre.Text = pAlmacenNombre.Trim

        pCargando = True

        If pDGyCP.Tables.Contains("TDD") Then
            If pDGyCP.Tables("TDD").Rows.Count > 0 Then
                Dim vistaTDD As DataView = New DataView(pDGyCP.Tables("TDD"))
                vistaTDD.RowFilter = "MostrarEnCompras=true"
                cmbTipoDeDocumento.DataSource = vistaTDD
                cmbTipoDeDocumento.ValueMember = "TipoDeDocumento"
                cmbTipoDeDocumento.DisplayMember = "Descripcion"
            End If
        End If
        ' Clearing the selection makes every query builder send an empty document type until the
        ' user picks one.
        cmbTipoDeDocumento.SelectedIndex = -1

        ' Index 0 keeps SelectedIndex non-negative, so the query builders map this combo's text to
        ' a payment code from the start.
        cmbPagos.SelectedIndex = 0

        pCargando = False

        ObtenerMonedaPredeterminada()

    End Sub


    ''' <summary>
    ''' Rebuilds the grid from table "Compras". The grid is cleared first, then unbound, because
    ''' DataGridView refuses Rows.Add while a DataSource is set. Each record then becomes one row in
    ''' a fixed column order. The grid's columns, rc_TotalPagado and the column-0 id read by
    ''' btnConsultarClick all depend on that order.
    ''' </summary>
    Private Sub MoverInformacionAPantalla(ByVal dsData As DataSet)

        dgvCompras.Rows.Clear()
        dgvCompras.DataSource = Nothing

        For Each dr As DataRow In dsData.Tables("Compras").Rows

            ' Money columns use "###,###,###,##0.00####", which gives two to six decimals with
            ' thousands separators. For example, 1234.5 shows as "1,234.50" and 0.1234567 as
            ' "0.123457". Columns without Format keep their raw values.
            dgvCompras.Rows.Add(dr("IdCompraE"),
                                dr("Proveedor"),
                                dr("ProveedorNombre"),
                                dr("Fecha"),
                                dr("TipoDeDocumento"),
                                dr("TipoDeDocumentoDescripcion"),
                                dr("Situacion"),
                                dr("SFactura"),
                                dr("NFactura"),
                                dr("Remision"),
                                dr("OrdenDeCompra"),
                                dr("FechaSurtido"),
                                Format(dr("TotalSurtido"), "###,###,###,##0.00####"),
                                Format(dr("TotalSurtidoMN"), "###,###,###,##0.00####"),
                                dr("PorcentajeDescuento"),
                                Format(dr("ImporteDescuento"), "###,###,###,##0.00####"),
                                Format(dr("ImporteDescuentoMN"), "###,###,###,##0.00####"),
                                dr("ImpuestosIncluidos"),
                                Format(dr("ImpTraTotal"), "###,###,###,##0.00####"),
                                Format(dr("ImpTraTotalMN"), "###,###,###,##0.00####"),
                                Format(dr("CostoFinal"), "###,###,###,##0.00####"),
                                Format(dr("CostoFinalMN"), "###,###,###,##0.00####"),
                                Format(dr("ImporteCompra"), "###,###,###,##0.00####"),
                                Format(dr("ImporteCompraMN"), "###,###,###,##0.00####"),
                                Format(dr("ValorTotalVentaL0"), "###,###,###,##0.00####"),
                                Format(dr("ValorTotalVentaMNL0"), "###,###,###,##0.00####"),
                                dr("PiezasTSurtidas"),
                                dr("PiezasTExistencia"),
                                dr("MetodoDePago"),
                                dr("FormaDePago"),
                                Format(dr("Anticipo"), "###,###,###,##0.00####"),
                                Format(dr("ACredito"), "###,###,###,##0.00####"),
                                Format(dr("Pagado"), "###,###,###,##0.00####"),
                                Format(dr("PagadoMN"), "###,###,###,##0.00####"),
                                dr("Plazo"),
                                dr("APartirDe"),
                                dr("PeriodoDeTiempoDescripcion"),
                                dr("Equivalencia en dias"),
                                dr("Flete"),
                                dr("FleteMN"),
                                dr("Moneda"),
                                Format(dr("TipoCambio"), "###,###,###,##0.00####"),
                                dr("FechaIngreso"),
                                dr("UsuarioIngreso"),
                                dr("IdCompraEO"))

            ' Sets the whole-row colour from the stock-entry state: "C" is gold and "I" is
            ' chartreuse. Any other value keeps the default colour. Rows.Count - 1 is the row just
            ' added.
            If dr("Situacion") = "C" Then
                dgvCompras.Rows(dgvCompras.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Gold
            ElseIf dr("Situacion") = "I" Then
                dgvCompras.Rows(dgvCompras.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Chartreuse
            End If

            Dim dCreado As Date = Nothing
            Dim iDias As Integer = 0
            Dim dFechaLimite As Date = Nothing

            ' Colours only the rc_TotalPagado cell, by payment. When Pagado equals TotalSurtido,
            ' the cell is green with gold text.
            If dr.Item("TotalSurtido") = dr.Item("Pagado") Then
                dgvCompras.Item(rc_TotalPagado, dgvCompras.Rows.Count - 1).Style.BackColor = Color.Green
                dgvCompras.Item(rc_TotalPagado, dgvCompras.Rows.Count - 1).Style.ForeColor = Color.Gold
            Else
                ' Partly paid means Pagado is zero or more but below TotalSurtido. An overpaid
                ' purchase, a negative Pagado, or an APartirDe that is not a date leaves the cell
                ' unstyled.
                If dr.Item("TotalSurtido") > dr.Item("Pagado") And dr.Item("Pagado") >= 0 Then
                    If IsDate(dr.Item("APartirDe")) Then
                        iDias = dr.Item("Equivalencia en dias")
                        dCreado = dr.Item("APartirDe")
                        ' The deadline is APartirDe plus "Equivalencia en dias" days. For example,
                        ' 1 March plus 30 days gives 31 March.
                        dFechaLimite = DateAdd(DateInterval.Day, iDias, dCreado)

                        ' Now includes the time of day. Before the deadline the cell is red with
                        ' gold text. At or after the deadline it is gold with red text.
                        If dFechaLimite > Now Then
                            dgvCompras.Item(rc_TotalPagado, dgvCompras.Rows.Count - 1).Style.BackColor = Color.Red
                            dgvCompras.Item(rc_TotalPagado, dgvCompras.Rows.Count - 1).Style.ForeColor = Color.Gold
                        Else
                            dgvCompras.Item(rc_TotalPagado, dgvCompras.Rows.Count - 1).Style.BackColor = Color.Gold
                            dgvCompras.Item(rc_TotalPagado, dgvCompras.Rows.Count - 1).Style.ForeColor = Color.Red
                        End If
                    End If
                End If
            End If

        Next

        ' Sizes the columns to their content once all rows are in.
        dgvCompras.AutoResizeColumns()


    End Sub

    ''' <summary>
    ''' Queries the page typed in tbPagina with the current filters and the page size
    ''' lTamañoDePagina. Page text that is not numeric sends 0. The filter translation repeats
    ''' ObtenerInformacion's, so a change to one mapping must be copied into all four methods.
    ''' </summary>
    Private Sub AccionPaginaEspecifica()
        ' DoEvents lets the wait cursor paint before the blocking query. The same pair at the end
        ' restores the normal cursor.
        Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Dim iPagina As Integer = 0
        Dim iPaginas As Integer = 0

        If IsNumeric(tbPagina.Text) Then
            iPagina = CInt(tbPagina.Text.Trim)
        End If

        Dim dsData As New DataSet

        Dim iProveedor As Integer = 0
        Dim sTCompra As String = ""
        Dim sPagos As String = ""
        Dim sEstado As String = ""
        Dim bPorFecha As Boolean = False
        Dim dfDesde As Object = Nothing
        Dim dfHasta As Object = Nothing
        Dim bFechaCaptura As Boolean = False
        Dim bFechaSurtido As Boolean = False

        If IsNumeric(tbProveedor.Text) Then
            iProveedor = CInt(tbProveedor.Text)
        End If

        If cmbTipoDeDocumento.SelectedIndex >= 0 Then
            sTCompra = CType(cmbTipoDeDocumento.SelectedValue, String)
        End If

        If cmbPagos.SelectedIndex >= 0 Then
            Select Case cmbPagos.Text
                Case "Todos"
                    sPagos = ""
                Case "No pagados"
                    sPagos = "SP"
                Case "Pago parcial"
                    sPagos = "PP"
                Case "Pagados"
                    sPagos = "PC"
            End Select
        End If

        If cmbEstadoRoF.SelectedIndex >= 0 Then
            Select Case cmbEstadoRoF.Text
                Case "Todos"
                    sEstado = ""
                Case "Ingresado a existencia"
                    sEstado = "I"
                Case "Por ingresar"
                    sEstado = "C"
            End Select
        End If

        If chbPorFecha.Checked Then
            bPorFecha = True
            dfDesde = dtpFechaDesde.Value
            dfHasta = dtpFechaHasta.Value
            bFechaCaptura = rbtnFechaCaptura.Checked
            bFechaSurtido = rbtnFechaSurtido.Checked
        Else
            bPorFecha = False
            dfDesde = DBNull.Value
            dfHasta = DBNull.Value
            bFechaCaptura = False
            bFechaSurtido = False
        End If


        ' PaginarCompras takes the server first and the database second. It receives both iPagina
        ' and iPaginas along with the page size.
        dsData = oMantCompras.PaginarCompras(pServidor,
                                             pBaseDeDatos,
                                             pAlmacen,
                                             iProveedor,
                                             sTCompra,
                                             sPagos,
                                             sEstado,
                                             bPorFecha,
                                             dfDesde,
                                             dfHasta,
                                             bFechaCaptura,
                                             bFechaSurtido,
                                             iPagina,
                                             lTamañoDePagina,
                                             iPaginas)

        ' With no "Compras" table, or no rows in it, the grid is not touched and keeps the
        ' previous results. The page boxes below are still written.
        If dsData.Tables.Contains("Compras") Then
            If dsData.Tables("Compras").Rows.Count > 0 Then
                MoverInformacionAPantalla(dsData)
            End If
        End If

        ' Writes back iPagina and iPaginas as they stand after the PaginarCompras call.
        tbPagina.Text = CStr(iPagina)
        tbPaginas.Text = CStr(iPaginas)

        Cursor = Cursors.Default
        Application.DoEvents()

    End Sub


    ''' <summary>
    ''' Runs the same query as AccionPaginaEspecifica but always asks for page 1, ignoring tbPagina.
    ''' </summary>
    Private Sub AccionTeclaInicio()
        Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Dim iPagina As Integer = 1
        Dim iPaginas As Integer = 0

        Dim dsData As New DataSet

        Dim iProveedor As Integer = 0
        Dim sTCompra As String = ""
        Dim sPagos As String = ""
        Dim sEstado As String = ""
        Dim bPorFecha As Boolean = False
        Dim dfDesde As Object = Nothing
        Dim dfHasta As Object = Nothing
        Dim bFechaCaptura As Boolean = False
        Dim bFechaSurtido As Boolean = False

        If IsNumeric(tbProveedor.Text) Then
            iProveedor = CInt(tbProveedor.Text)
        End If

        If cmbTipoDeDocumento.SelectedIndex >= 0 Then
            sTCompra = CType(cmbTipoDeDocumento.SelectedValue, String)
        End If

        If cmbPagos.SelectedIndex >= 0 Then
            Select Case cmbPagos.Text
                Case "Todos"
                    sPagos = ""
                Case "No pagados"
                    sPagos = "SP"
                Case "Pago parcial"
                    sPagos = "PP"
                Case "Pagados"
                    sPagos = "PC"
            End Select
        End If

        If cmbEstadoRoF.SelectedIndex >= 0 Then
            Select Case cmbEstadoRoF.Text
                Case "Todos"
                    sEstado = ""
                Case "Ingresado a existencia"
                    sEstado = "I"
                Case "Por ingresar"
                    sEstado = "C"
            End Select
        End If

        If chbPorFecha.Checked Then
            bPorFecha = True
            dfDesde = dtpFechaDesde.Value
            dfHasta = dtpFechaHasta.Value
            bFechaCaptura = rbtnFechaCaptura.Checked
            bFechaSurtido = rbtnFechaSurtido.Checked
        Else
            bPorFecha = False
            dfDesde = DBNull.Value
            dfHasta = DBNull.Value
            bFechaCaptura = False
            bFechaSurtido = False
        End If


        dsData = oMantCompras.PaginarCompras(pServidor,
                                             pBaseDeDatos,
                                             pAlmacen,
                                             iProveedor,
                                             sTCompra,
                                             sPagos,
                                             sEstado,
                                             bPorFecha,
                                             dfDesde,
                                             dfHasta,
                                             bFechaCaptura,
                                             bFechaSurtido,
                                             iPagina,
                                             lTamañoDePagina,
                                             iPaginas)

        If dsData.Tables.Contains("Compras") Then
            If dsData.Tables("Compras").Rows.Count > 0 Then
                MoverInformacionAPantalla(dsData)
            End If
        End If

        ' The page box always shows 1 after this call, whatever it held before.
        tbPagina.Text = CStr(iPagina)
        tbPaginas.Text = CStr(iPaginas)

        Cursor = Cursors.Default
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Asks for the last page by using the page count shown in tbPaginas as the page number. A
    ''' count of 0, or text that is not numeric, leaves the page at 0.
    ''' </summary>
    Private Sub AccionTeclaFin()
        Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Dim iPagina As Integer = 0
        Dim iPaginas As Integer = 0

        If IsNumeric(tbPaginas.Text) Then
            Integer.TryParse(tbPaginas.Text, iPagina)
        End If

        ' Applies only when tbPaginas holds an integer. The bound comes from the same box that
        ' supplied the page number.
        If Integer.TryParse(tbPaginas.Text.Trim, Nothing) AndAlso iPagina > Integer.Parse(tbPaginas.Text.Trim) Then
            iPagina = Integer.Parse(tbPaginas.Text.Trim)
        End If

        Dim dsData As New DataSet

        Dim iProveedor As Integer = 0
        Dim sTCompra As String = ""
        Dim sPagos As String = ""
        Dim sEstado As String = ""
        Dim bPorFecha As Boolean = False
        Dim dfDesde As Object = Nothing
        Dim dfHasta As Object = Nothing
        Dim bFechaCaptura As Boolean = False
        Dim bFechaSurtido As Boolean = False

        ' The filters are read fresh from the controls, so the last page reflects any filter
        ' changes made since the previous query.
        If IsNumeric(tbProveedor.Text) Then
            iProveedor = CInt(tbProveedor.Text)
        End If

        If cmbTipoDeDocumento.SelectedIndex >= 0 Then
            sTCompra = CType(cmbTipoDeDocumento.SelectedValue, String)
        End If

        If cmbPagos.SelectedIndex >= 0 Then
            Select Case cmbPagos.Text
                Case "Todos"
                    sPagos = ""
                Case "No pagados"
                    sPagos = "SP"
                Case "Pago parcial"
                    sPagos = "PP"
                Case "Pagados"
                    sPagos = "PC"
            End Select
        End If

        If cmbEstadoRoF.SelectedIndex >= 0 Then
            Select Case cmbEstadoRoF.Text
                Case "Todos"
                    sEstado = ""
                Case "Ingresado a existencia"
                    sEstado = "I"
                Case "Por ingresar"
                    sEstado = "C"
            End Select
        End If

        If chbPorFecha.Checked Then
            bPorFecha = True
            dfDesde = dtpFechaDesde.Value
            dfHasta = dtpFechaHasta.Value
            bFechaCaptura = rbtnFechaCaptura.Checked
            bFechaSurtido = rbtnFechaSurtido.Checked
        Else
            bPorFecha = False
            dfDesde = DBNull.Value
            dfHasta = DBNull.Value
            bFechaCaptura = False
            bFechaSurtido = False
        End If


        ' Uses the same argument order as the other paging calls, with the page number taken from
        ' the previous page count.
        dsData = oMantCompras.PaginarCompras(pServidor,
                                             pBaseDeDatos,
                                             pAlmacen,
                                             iProveedor,
                                             sTCompra,
                                             sPagos,
                                             sEstado,
                                             bPorFecha,
                                             dfDesde,
                                             dfHasta,
                                             bFechaCaptura,
                                             bFechaSurtido,
                                             iPagina,
                                             lTamañoDePagina,
                                             iPaginas)

        If dsData.Tables.Contains("Compras") Then
            If dsData.Tables("Compras").Rows.Count > 0 Then
                MoverInformacionAPantalla(dsData)
            End If
        End If

        ' The page and page count shown after this call are the ones left after PaginarCompras,
        ' not the values read from tbPaginas.
        tbPagina.Text = CStr(iPagina)
        tbPaginas.Text = CStr(iPaginas)

        Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

End Class
