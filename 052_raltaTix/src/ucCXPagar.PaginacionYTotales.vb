Imports clsAVI7N
Imports clsBuscar
Imports clsCapturaDePago
Imports clsProcGenerales

Partial Public Class ucCXPagar
    Inherits UserControl

    ''' <summary>
    ''' Enunciador para la columnas
    ''' </summary>
    Enum ColumnasCXP

        ''' <summary>
        ''' Each member is the index of a grid column; the trailing comments name the "Registros"
        ''' field that LlenarGridFacturas copies into that column.
        ''' </summary>
        cxp_Orden = 0 'IdCompraE
        cxp_RFCProveedor = 1 'Proveedor
        cxp_NombreProveedor = 2 'ProveedorNombre
        cxp_FechaRecepcion = 3 'Fecha
        cxp_Remision = 4 'Remision
        cxp_SFactura = 5 'SFactura
        cxp_NFactura = 6 'NFactura
        cxp_FechaFactura = 7 'FechaFactura
        cxp_Moneda = 8 'MonedaCompra
        cxp_TipoDeCambio = 9 'TipoCambioCompra
        cxp_TotalFinalMN = 10 'ImporteCompraMN
        cxp_TotalPagado = 11 'PagadoMN
        cxp_Saldo = 12 'Saldo
        ''' <summary>
        ''' This is the column count, used as the upper bound of AData in LlenarGridFacturas, so
        ''' each row array has 14 slots (0 to 13), one more than the 13 data columns.
        ''' </summary>
        cxp_NumeroColumnas = 13

    End Enum

    ''' <summary>
    ''' Adds one grid row per record of the "Registros" table and sums the amount, paid and balance
    ''' fields into the three total labels. Rows are only added, so callers empty the grid first and
    ''' check that the table exists and has rows before calling.
    ''' </summary>
    Private Sub LlenarGridFacturas(ByRef Grid As DataGridView, ByVal DS As DataSet)

        ' Running totals start at zero, so each call reports only the rows in DS, which is the
        ' current page and not the whole result.
        Dim dTotalAPagar As Decimal = 0
        Dim dTotalPagado As Decimal = 0
        Dim dTotalSaldo As Decimal = 0

        ' DS.Tables("Registros") gives Nothing when the table is absent, so this loop depends on
        ' the callers' Contains check.
        For Each Drw As DataRow In DS.Tables("Registros").Rows

            ' A new array for each row, so no value from an earlier record can be carried into the
            ' next row.
            Dim AData(ColumnasCXP.cxp_NumeroColumnas) As String

            ' A value that IsNumeric rejects, such as DBNull or text, counts as 0 in the totals.
            ' For example, balances of 100, DBNull and 50.25 add up to 150.25.
            Dim PrecioCompraMN As Decimal = IIf(IsNumeric(Drw("ImporteCompraMN")), (Drw("ImporteCompraMN")), 0)
            Dim PagadoMN As Decimal = IIf(IsNumeric(Drw("PagadoMN")), (Drw("PagadoMN")), 0)
            Dim Saldo As Decimal = IIf(IsNumeric(Drw("Saldo")), (Drw("Saldo")), 0)

            ' Text fields are trimmed before display. Dates, currency and exchange rate go in as
            ' they come from the row.
            AData(ColumnasCXP.cxp_Orden) = Drw("IdCompraE") 'IdCompraE
            AData(ColumnasCXP.cxp_RFCProveedor) = Drw("Proveedor") 'Proveedor
            AData(ColumnasCXP.cxp_NombreProveedor) = Drw("ProveedorNombre").ToString.Trim 'Proveedor
            AData(ColumnasCXP.cxp_FechaRecepcion) = Drw("Fecha") 'Fecha
            AData(ColumnasCXP.cxp_Remision) = Drw("Remision").ToString.Trim 'Remision
            AData(ColumnasCXP.cxp_SFactura) = Drw("SFactura").ToString.Trim 'SFactura
            AData(ColumnasCXP.cxp_NFactura) = Drw("NFactura").ToString.Trim 'NFactura
            AData(ColumnasCXP.cxp_FechaFactura) = Drw("FechaFactura") 'FechaFactura
            AData(ColumnasCXP.cxp_Moneda) = Drw("MonedaCompra") 'MonedaCompra
            AData(ColumnasCXP.cxp_TipoDeCambio) = Drw("TipoCambioCompra") 'TipoCambioCompra
            AData(ColumnasCXP.cxp_FechaFactura) = Drw("FechaFactura") 'FechaFactura
            ' The pattern groups thousands and shows at least two and at most six decimals. For
            ' example, 1234.5 shows as 1,234.50 and 0.1234567 shows as 0.123457.
            AData(cxp_TotalFinalMN) = Format(Drw("ImporteCompraMN"), "###,###,###,##0.00####") 'ImporteCompraMN
            AData(cxp_TotalPagado) = Format(Drw("PagadoMN"), "###,###,###,##0.00####") 'PagadoMN
            AData(cxp_Saldo) = Format(Drw("Saldo"), "###,###,###,##0.00####") 'Saldo

            ' The string array becomes the cell values of the new row, in enum order.
            Grid.Rows.Add(AData)

            'aqui va el proceso de calculo de totales
            dTotalAPagar = dTotalAPagar + PrecioCompraMN
            dTotalPagado = dTotalPagado + PagadoMN
            dTotalSaldo = dTotalSaldo + Saldo

        Next

        ' The labels are overwritten after the loop, so an empty page shows 0.00 in all three. A
        ' later call to MoverTotalesSegunElTabSeleccionado replaces this format with its own "$"
        ' format.
        lblAPagar.Text = Format(dTotalAPagar, "###,###,###,##0.00####")
        lblPagado.Text = Format(dTotalPagado, "###,###,###,##0.00####")
        lblSaldo.Text = Format(dTotalSaldo, "###,###,###,##0.00####")

    End Sub

    ''' <summary>
    ''' Sets the total labels and the split layout for a tab index. For tabs 0 to 3 the totals come
    ''' from that tab's own text boxes (FPP, FP, FSP, FC), not from the grid rows, and tab 4
    ''' switches to a print layout.
    ''' </summary>
    Private Sub MoverTotalesSegunElTabSeleccionado(ByVal Tab As Integer)

        ' Each total stays 0 unless its text box holds a numeric value, so an empty or non-numeric
        ' box shows $0.00.
        Dim dTotalAPagar As Decimal = 0
        Dim dTotalPagado As Decimal = 0
        Dim dTotalSaldo As Decimal = 0

        Select Case Tab

            Case 0

                ' The Decimal variable takes the text through implicit conversion. IsNumeric is
                ' checked first, so text such as "abc" is never converted.
                If IsNumeric(tbFPPAPagar.Text) Then dTotalAPagar = tbFPPAPagar.Text
                If IsNumeric(tbFPPAnticipo.Text) Then Dim TotalAnticipo As Decimal = tbFPPAnticipo.Text
                If IsNumeric(tbFPPPagado.Text) Then dTotalPagado = tbFPPPagado.Text
                If IsNumeric(tbFPPSaldo.Text) Then dTotalSaldo = tbFPPSaldo.Text

                ' Tabs 0 to 3 show the lower panel with the payments grid at a splitter distance
                ' of 257. Only tabs 3 and 4 set IsSplitterFixed; tabs 0 to 2 leave it as it was.
                Me.SplitContainer1.Panel2Collapsed = False
                Me.SplitContainer1.SplitterDistance = 257

                Me.dgvPagosCXP.Visible = True
                Me.btnImprimir.Enabled = False

            Case 1

                If IsNumeric(tbFPAPagar.Text) Then dTotalAPagar = tbFPAPagar.Text
                If IsNumeric(tbFPAnticipo.Text) Then Dim TotalAnticipo As Decimal = tbFPAnticipo.Text
                If IsNumeric(tbFPPagado.Text) Then dTotalPagado = tbFPPagado.Text
                If IsNumeric(tbFPSaldo.Text) Then dTotalSaldo = tbFPSaldo.Text

                Me.SplitContainer1.Panel2Collapsed = False
                Me.SplitContainer1.SplitterDistance = 257

                Me.dgvPagosCXP.Visible = True
                Me.btnImprimir.Enabled = False

            Case 2

                If IsNumeric(tbFSPAPagar.Text) Then dTotalAPagar = tbFSPAPagar.Text
                If IsNumeric(tbFSPAnticipo.Text) Then Dim TotalAnticipo As Decimal = tbFSPAnticipo.Text
                If IsNumeric(tbFSPPagado.Text) Then dTotalPagado = tbFSPPagado.Text
                If IsNumeric(tbFSPSaldo.Text) Then dTotalSaldo = tbFSPSaldo.Text

                Me.SplitContainer1.Panel2Collapsed = False
                Me.SplitContainer1.SplitterDistance = 257

                Me.dgvPagosCXP.Visible = True
                Me.btnImprimir.Enabled = False

            Case 3

                If IsNumeric(tbFCAPagar.Text) Then dTotalAPagar = tbFCAPagar.Text
                If IsNumeric(tbFCAnticipo.Text) Then Dim TotalAnticipo As Decimal = tbFCAnticipo.Text
                If IsNumeric(tbFCPagado.Text) Then dTotalPagado = tbFCPagado.Text
                If IsNumeric(tbFCSaldo.Text) Then dTotalSaldo = tbFCSaldo.Text

                Me.SplitContainer1.Panel2Collapsed = False
                Me.SplitContainer1.SplitterDistance = 257
                Me.SplitContainer1.IsSplitterFixed = True

                Me.dgvPagosCXP.Visible = True
                Me.btnImprimir.Enabled = False

            Case 4

                ' Tab 4 collapses the lower panel, hides the payments grid and enables printing.
                ' Its totals are not read from any box, so all three labels show $0.00.
                Me.SplitContainer1.Panel2Collapsed = True
                Me.SplitContainer1.SplitterDistance = 0
                Me.SplitContainer1.IsSplitterFixed = True

                Me.dgvPagosCXP.Visible = False
                Me.btnImprimir.Enabled = True

            ' Any other index leaves the layout untouched and still writes $0.00 to all three
            ' labels below.
            Case Else

        End Select

        ' This format has a dollar sign and exactly two decimals. For example, 1234.567 shows as
        ' $1,234.57.
        lblAPagar.Text = Format(dTotalAPagar, "$###,###,###,##0.00")
        lblPagado.Text = Format(dTotalPagado, "$###,###,###,##0.00")
        lblSaldo.Text = Format(dTotalSaldo, "$###,###,###,##0.00")

    End Sub

    ''' <summary>
    ''' Reloads the page already stored for the selected tab. It uses the same query and
    ''' grid-filling path as AccionTeclaInicio and AccionTeclaFin and differs only in where the page
    ''' number comes from.
    ''' </summary>
    Private Sub AccionPaginaEspecifica()
        ' DoEvents handles pending window messages, so the wait cursor is painted before the query
        ' blocks the UI thread.
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Dim ds As New DataSet

        Dim pagina As Integer = 0
        Dim paginas As Integer = 0

        Dim Proveedor As Object = Nothing
        Dim SignoOrden As Object = Nothing
        Dim SignoEstadoCXP As Object = Nothing

        ' DataSource is detached before Rows.Clear because a grid with a bound source does not
        ' allow its rows to be cleared.
        dgvCuentasCanceladas.DataSource = Nothing
        dgvCuentasCanceladas.Rows.Clear()

        dgvCuentasPorPagar.DataSource = Nothing
        dgvCuentasPorPagar.Rows.Clear()

        dgvCuentasPagadas.DataSource = Nothing
        dgvCuentasPagadas.Rows.Clear()

        dgvCuentasSobrePagadas.DataSource = Nothing
        dgvCuentasSobrePagadas.Rows.Clear()

        'tomamos datos para el where de la consulta
        Proveedor = Me.tbProveedor.Text.Trim

        Select Case tabSeleccionado

            Case 0

                'seteamos los signos de acuerdo al estado del CXP 
                SignoOrden = "-"
                ' The sign and the status list are sent to the query as they are. The status list
                ' already holds its single quotes, so it passes as one string, for example
                ' 'PPD','PUE'.
                SignoEstadoCXP = "'PPD'"
                ' The request uses the page last stored for this tab, and paginas is reset so the
                ' value it holds after the call becomes the stored page count.
                pagina = Me.PaginaFPP
                paginas = 0

                'llamamos a la consulta del Stored Procedure dependiendo si es numerica o alfanumerica
                If IsNumeric(Proveedor) Then
                    ' The numeric query is used when the supplier text passes IsNumeric, for
                    ' example "1045". Text such as "ABC", and also an empty box, goes to the
                    ' alphanumeric query.
                    ds = oMantCXP.ConsultaCuentasPorPagarNumerico(pSRV, pBDD, pagina, Me.lTamañoDePagina, paginas, Proveedor, SignoOrden, SignoEstadoCXP)
                Else
                    ds = oMantCXP.ConsultaCuentasPorPagarAlfanumerico(pSRV, pBDD, pagina, Me.lTamañoDePagina, paginas, Proveedor, SignoOrden, SignoEstadoCXP)
                End If

                'chamos el dataset
                'Si la consulta existe y tiene filas cargamos el grid
                If ds.Tables.Contains("Registros") Then
                    ' The grid is filled and the page state stored only when the page has rows.
                    ' Otherwise the grid stays empty and the old PaginaFPP and PaginasFPP are
                    ' kept.
                    If ds.Tables("Registros").Rows.Count > 0 Then
                        LlenarGridFacturas(Me.dgvCuentasPorPagar, ds)
                        Me.dgvCuentasPorPagar.AutoResizeColumns()

                        Me.PaginaFPP = pagina
                        Me.PaginasFPP = paginas

                    Else
                        ' An empty result shows page 0 in tbPagina. When the table is missing
                        ' altogether, the requested page number is shown instead.
                        pagina = 0
                    End If
                End If

            ' Tabs 1 and 2 repeat the tab 0 steps with their own sign, status list, grid and page
            ' fields (FP and FSP).
            Case 1

                'seteamos los signos de acuerdo al estado del CXP
                SignoOrden = "="
                SignoEstadoCXP = "'PPD','PUE'"
                pagina = Me.PaginaFP
                paginas = 0

                'llamamos a la consulta del Stored Procedure dependiendo si es numerica o alfanumerica
                If IsNumeric(Proveedor) Then
                    ds = oMantCXP.ConsultaCuentasPorPagarNumerico(pSRV, pBDD, pagina, Me.lTamañoDePagina, paginas, Proveedor, SignoOrden, SignoEstadoCXP)
                Else
                    ds = oMantCXP.ConsultaCuentasPorPagarAlfanumerico(pSRV, pBDD, pagina, Me.lTamañoDePagina, paginas, Proveedor, SignoOrden, SignoEstadoCXP)
                End If

                'chamos el dataset
                'Si la consulta existe y tiene filas cargamos el grid
                If ds.Tables.Contains("Registros") Then
                    If ds.Tables("Registros").Rows.Count > 0 Then
                        LlenarGridFacturas(Me.dgvCuentasPagadas, ds)
                        Me.dgvCuentasPagadas.AutoResizeColumns()

                        Me.PaginaFP = pagina
                        Me.PaginasFP = paginas

                    Else
                        pagina = 0
                    End If
                End If

            Case 2

                'seteamos los signos de acuerdo al estado del CXP
                SignoOrden = "+"
                SignoEstadoCXP = "'PPD','PUE'"
                pagina = Me.PaginaFSP
                paginas = 0

                'llamamos a la consulta del Stored Procedure dependiendo si es numerica o alfanumerica
                If IsNumeric(Proveedor) Then
                    ds = oMantCXP.ConsultaCuentasPorPagarNumerico(pSRV, pBDD, pagina, Me.lTamañoDePagina, paginas, Proveedor, SignoOrden, SignoEstadoCXP)
                Else
                    ds = oMantCXP.ConsultaCuentasPorPagarAlfanumerico(pSRV, pBDD, pagina, Me.lTamañoDePagina, paginas, Proveedor, SignoOrden, SignoEstadoCXP)
                End If

                'chamos el dataset
                'Si la consulta existe y tiene filas cargamos el grid
                If ds.Tables.Contains("Registros") Then
                    If ds.Tables("Registros").Rows.Count > 0 Then
                        LlenarGridFacturas(Me.dgvCuentasSobrePagadas, ds)
                        Me.dgvCuentasSobrePagadas.AutoResizeColumns()

                        Me.PaginaFSP = pagina
                        Me.PaginasFSP = paginas

                    Else
                        pagina = 0
                    End If
                End If

            ' Tab 3 uses no stored page. Here pagina stays at its initial 0, its page state is
            ' never saved, and its grid columns are not auto-resized.
            Case 3

                'seteamos los signos de acuerdo al estado del CXP
                SignoOrden = "*"
                SignoEstadoCXP = "'PPD','PUE'"

                'llamamos a la consulta del Stored Procedure dependiendo si es numerica o alfanumerica
                If IsNumeric(Proveedor) Then
                    ds = oMantCXP.ConsultaCuentasPorPagarNumerico(pSRV, pBDD, pagina, Me.lTamañoDePagina, paginas, Proveedor, SignoOrden, SignoEstadoCXP)
                Else
                    ds = oMantCXP.ConsultaCuentasPorPagarAlfanumerico(pSRV, pBDD, pagina, Me.lTamañoDePagina, paginas, Proveedor, SignoOrden, SignoEstadoCXP)
                End If

                'chamos el dataset
                'Si la consulta existe y tiene filas cargamos el grid
                If ds.Tables.Contains("Registros") Then
                    If ds.Tables("Registros").Rows.Count > 0 Then
                        LlenarGridFacturas(Me.dgvCuentasCanceladas, ds)
                    End If
                End If

            Case Else

        End Select

        ' Page number and page count are shown through implicit Integer-to-String conversion.
        ' These boxes are the source that AccionTeclaFin reads.
        Me.tbPagina.Text = pagina
        Me.tbPaginas.Text = paginas

        ' The cursor is restored only when the method reaches its end. An exception from the query
        ' leaves the wait cursor showing.
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Loads the first page of the selected tab and stores it as the tab's current page. Unlike the
    ''' other loaders, it also empties the payments grid.
    ''' </summary>
    Private Sub AccionTeclaInicio()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Dim ds As New DataSet

        ' Starting at 1 requests the first page for tabs 0 to 3, tab 3 included.
        Dim pagina As Integer = 1
        Dim paginas As Integer = 0
        Dim Proveedor As Object = Nothing
        Dim SignoOrden As Object = Nothing
        Dim SignoEstadoCXP As Object = Nothing

        dgvCuentasPorPagar.DataSource = Nothing
        dgvCuentasPorPagar.Rows.Clear()

        dgvCuentasPagadas.DataSource = Nothing
        dgvCuentasPagadas.Rows.Clear()

        dgvCuentasSobrePagadas.DataSource = Nothing
        dgvCuentasSobrePagadas.Rows.Clear()

        dgvCuentasCanceladas.DataSource = Nothing
        dgvCuentasCanceladas.Rows.Clear()

        ' Clearing the payments grid here means that going to the first page never leaves payment
        ' rows from an earlier selection on screen.
        dgvPagosCXP.DataSource = Nothing
        dgvPagosCXP.Rows.Clear()

        'tomamos datos para el where de la consulta
        Proveedor = Me.tbProveedor.Text.Trim

        Select Case tabSeleccionado

            Case 0

                'seteamos los signos de acuerdo al estado del CXP 
                SignoOrden = "-"
                SignoEstadoCXP = "'PPD'"

                'llamamos a la consulta del Stored Procedure dependiendo si es numerica o alfanumerica
                If IsNumeric(Proveedor) Then
                    ds = oMantCXP.ConsultaCuentasPorPagarNumerico(pSRV, pBDD, pagina, Me.lTamañoDePagina, paginas, Proveedor, SignoOrden, SignoEstadoCXP)
                Else
                    ds = oMantCXP.ConsultaCuentasPorPagarAlfanumerico(pSRV, pBDD, pagina, Me.lTamañoDePagina, paginas, Proveedor, SignoOrden, SignoEstadoCXP)
                End If

                'chamos el dataset
                'Si la consulta existe y tiene filas cargamos el grid
                If ds.Tables.Contains("Registros") Then
                    If ds.Tables("Registros").Rows.Count > 0 Then
                        LlenarGridFacturas(Me.dgvCuentasPorPagar, ds)
                        Me.dgvCuentasPorPagar.AutoResizeColumns()

                        ' Storing pagina and paginas lets AccionPaginaEspecifica reload this same
                        ' first page later.
                        Me.PaginaFPP = pagina
                        Me.PaginasFPP = paginas

                    Else
                        ' No rows means tbPagina shows 0 rather than 1, although page 1 was
                        ' requested.
                        pagina = 0
                    End If
                End If

            Case 1

                'seteamos los signos de acuerdo al estado del CXP
                SignoOrden = "="
                SignoEstadoCXP = "'PPD','PUE'"

                'llamamos a la consulta del Stored Procedure dependiendo si es numerica o alfanumerica
                If IsNumeric(Proveedor) Then
                    ds = oMantCXP.ConsultaCuentasPorPagarNumerico(pSRV, pBDD, pagina, Me.lTamañoDePagina, paginas, Proveedor, SignoOrden, SignoEstadoCXP)
                Else
                    ds = oMantCXP.ConsultaCuentasPorPagarAlfanumerico(pSRV, pBDD, pagina, Me.lTamañoDePagina, paginas, Proveedor, SignoOrden, SignoEstadoCXP)
                End If

                'chamos el dataset
                'Si la consulta existe y tiene filas cargamos el grid
                If ds.Tables.Contains("Registros") Then
                    If ds.Tables("Registros").Rows.Count > 0 Then
                        LlenarGridFacturas(Me.dgvCuentasPagadas, ds)
                        Me.dgvCuentasPagadas.AutoResizeColumns()

                        Me.PaginaFP = pagina
                        Me.PaginasFP = paginas

                    Else
                        pagina = 0
                    End If
                End If

            Case 2

                'seteamos los signos de acuerdo al estado del CXP
                SignoOrden = "+"
                SignoEstadoCXP = "'PPD','PUE'"

                'llamamos a la consulta del Stored Procedure dependiendo si es numerica o alfanumerica
                If IsNumeric(Proveedor) Then
                    ds = oMantCXP.ConsultaCuentasPorPagarNumerico(pSRV, pBDD, pagina, Me.lTamañoDePagina, paginas, Proveedor, SignoOrden, SignoEstadoCXP)
                Else
                    ds = oMantCXP.ConsultaCuentasPorPagarAlfanumerico(pSRV, pBDD, pagina, Me.lTamañoDePagina, paginas, Proveedor, SignoOrden, SignoEstadoCXP)
                End If

                'chamos el dataset
                'Si la consulta existe y tiene filas cargamos el grid
                If ds.Tables.Contains("Registros") Then
                    If ds.Tables("Registros").Rows.Count > 0 Then
                        LlenarGridFacturas(Me.dgvCuentasSobrePagadas, ds)
                        Me.dgvCuentasSobrePagadas.AutoResizeColumns()

                        Me.PaginaFSP = pagina
                        Me.PaginasFSP = paginas

                    Else
                        pagina = 0
                    End If
                End If

            ' As in the other loaders, tab 3 fills dgvCuentasCanceladas but stores no page state.
            Case 3

                'seteamos los signos de acuerdo al estado del CXP
                SignoOrden = "*"
                SignoEstadoCXP = "'PPD','PUE'"

                'llamamos a la consulta del Stored Procedure dependiendo si es numerica o alfanumerica
                If IsNumeric(Proveedor) Then
                    ds = oMantCXP.ConsultaCuentasPorPagarNumerico(pSRV, pBDD, pagina, Me.lTamañoDePagina, paginas, Proveedor, SignoOrden, SignoEstadoCXP)
                Else
                    ds = oMantCXP.ConsultaCuentasPorPagarAlfanumerico(pSRV, pBDD, pagina, Me.lTamañoDePagina, paginas, Proveedor, SignoOrden, SignoEstadoCXP)
                End If

                'chamos el dataset
                'Si la consulta existe y tiene filas cargamos el grid
                If ds.Tables.Contains("Registros") Then
                    If ds.Tables("Registros").Rows.Count > 0 Then
                        LlenarGridFacturas(Me.dgvCuentasCanceladas, ds)
                    End If
                End If

            Case Else

        End Select

        ' After this call tbPaginas holds the count returned for page 1, which AccionTeclaFin
        ' later uses as the last page number.
        Me.tbPagina.Text = pagina
        Me.tbPaginas.Text = paginas

        Me.Cursor = Cursors.Default
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Loads the last page of the selected tab. It takes the page number from the count already
    ''' shown in tbPaginas, so a first or specific page must have been loaded before it.
    ''' </summary>
    Private Sub AccionTeclaFin()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Dim ds As New DataSet

        ' pagina starts at 0 and is replaced only when tbPaginas holds a whole number.
        Dim pagina As Integer = 0
        Dim paginas As Integer = 0
        Dim Proveedor As Object = Nothing
        Dim SignoOrden As Object = Nothing
        Dim SignoEstadoCXP As Object = Nothing

        dgvCuentasPorPagar.DataSource = Nothing
        dgvCuentasPorPagar.Rows.Clear()

        dgvCuentasPagadas.DataSource = Nothing
        dgvCuentasPagadas.Rows.Clear()

        dgvCuentasSobrePagadas.DataSource = Nothing
        dgvCuentasSobrePagadas.Rows.Clear()

        dgvCuentasCanceladas.DataSource = Nothing
        dgvCuentasCanceladas.Rows.Clear()

        'cosignamos la pagina con el numero de las paginas para irnos a la ultima
        If IsNumeric(tbPaginas.Text) Then Int32.TryParse(tbPaginas.Text, pagina)
        ' pagina takes the count shown in tbPaginas, so "7" requests page 7. When tbPaginas is
        ' empty or not a whole number (for example "" or "1.5"), pagina stays 0.

        'tomamos datos para el where de la consulta
        Proveedor = Me.tbProveedor.Text.Trim

        Select Case tabSeleccionado

            Case 0

                'seteamos los signos de acuerdo al estado del CXP 
                SignoOrden = "-"
                SignoEstadoCXP = "'PPD'"

                'llamamos a la consulta del Stored Procedure dependiendo si es numerica o alfanumerica
                If IsNumeric(Proveedor) Then
                    ds = oMantCXP.ConsultaCuentasPorPagarNumerico(pSRV, pBDD, pagina, Me.lTamañoDePagina, paginas, Proveedor, SignoOrden, SignoEstadoCXP)
                Else
                    ds = oMantCXP.ConsultaCuentasPorPagarAlfanumerico(pSRV, pBDD, pagina, Me.lTamañoDePagina, paginas, Proveedor, SignoOrden, SignoEstadoCXP)
                End If

                'chamos el dataset
                'Si la consulta existe y tiene filas cargamos el grid
                If ds.Tables.Contains("Registros") Then
                    If ds.Tables("Registros").Rows.Count > 0 Then
                        LlenarGridFacturas(Me.dgvCuentasPorPagar, ds)
                        Me.dgvCuentasPorPagar.AutoResizeColumns()

                        ' The last page becomes the tab's stored page, so a later
                        ' AccionPaginaEspecifica reloads this one.
                        Me.PaginaFPP = pagina
                        Me.PaginasFPP = paginas

                    Else
                        ' An empty last page leaves the earlier stored page state unchanged and
                        ' shows 0 in tbPagina.
                        pagina = 0
                    End If
                End If

            Case 1

                'seteamos los signos de acuerdo al estado del CXP
                SignoOrden = "="
                SignoEstadoCXP = "'PPD','PUE'"

                'llamamos a la consulta del Stored Procedure dependiendo si es numerica o alfanumerica
                If IsNumeric(Proveedor) Then
                    ds = oMantCXP.ConsultaCuentasPorPagarNumerico(pSRV, pBDD, pagina, Me.lTamañoDePagina, paginas, Proveedor, SignoOrden, SignoEstadoCXP)
                Else
                    ds = oMantCXP.ConsultaCuentasPorPagarAlfanumerico(pSRV, pBDD, pagina, Me.lTamañoDePagina, paginas, Proveedor, SignoOrden, SignoEstadoCXP)
                End If

                'chamos el dataset
                'Si la consulta existe y tiene filas cargamos el grid
                If ds.Tables.Contains("Registros") Then
                    If ds.Tables("Registros").Rows.Count > 0 Then
                        LlenarGridFacturas(Me.dgvCuentasPagadas, ds)
                        Me.dgvCuentasPagadas.AutoResizeColumns()

                        Me.PaginaFP = pagina
                        Me.PaginasFP = paginas

                    Else
                        pagina = 0
                    End If
                End If

            Case 2

                'seteamos los signos de acuerdo al estado del CXP
                SignoOrden = "+"
                SignoEstadoCXP = "'PPD','PUE'"

                'llamamos a la consulta del Stored Procedure dependiendo si es numerica o alfanumerica
                If IsNumeric(Proveedor) Then
                    ds = oMantCXP.ConsultaCuentasPorPagarNumerico(pSRV, pBDD, pagina, Me.lTamañoDePagina, paginas, Proveedor, SignoOrden, SignoEstadoCXP)
                Else
                    ds = oMantCXP.ConsultaCuentasPorPagarAlfanumerico(pSRV, pBDD, pagina, Me.lTamañoDePagina, paginas, Proveedor, SignoOrden, SignoEstadoCXP)
                End If

                'chamos el dataset
                'Si la consulta existe y tiene filas cargamos el grid
                If ds.Tables.Contains("Registros") Then
                    If ds.Tables("Registros").Rows.Count > 0 Then
                        LlenarGridFacturas(Me.dgvCuentasSobrePagadas, ds)
                        Me.dgvCuentasSobrePagadas.AutoResizeColumns()

                        Me.PaginaFSP = pagina
                        Me.PaginasFSP = paginas

                    Else
                        pagina = 0
                    End If
                End If

            ' Tab 3 requests the page read from tbPaginas but, as elsewhere, keeps no page state
            ' of its own.
            Case 3

                'seteamos los signos de acuerdo al estado del CXP
                SignoOrden = "*"
                SignoEstadoCXP = "'PPD','PUE'"

                'llamamos a la consulta del Stored Procedure dependiendo si es numerica o alfanumerica
                If IsNumeric(Proveedor) Then
                    ds = oMantCXP.ConsultaCuentasPorPagarNumerico(pSRV, pBDD, pagina, Me.lTamañoDePagina, paginas, Proveedor, SignoOrden, SignoEstadoCXP)
                Else
                    ds = oMantCXP.ConsultaCuentasPorPagarAlfanumerico(pSRV, pBDD, pagina, Me.lTamañoDePagina, paginas, Proveedor, SignoOrden, SignoEstadoCXP)
                End If

                'chamos el dataset
                'Si la consulta existe y tiene filas cargamos el grid
                If ds.Tables.Contains("Registros") Then
                    If ds.Tables("Registros").Rows.Count > 0 Then
                        LlenarGridFacturas(Me.dgvCuentasCanceladas, ds)
                    End If
                End If

            Case Else

        End Select

        ' tbPaginas is rewritten with the count returned by this call, so the next AccionTeclaFin
        ' starts from that value.
        Me.tbPagina.Text = pagina
        Me.tbPaginas.Text = paginas

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

End Class
