Imports clsProcGenerales

Imports clsGARLERA7N

#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de acceso de código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de acceso de código
Partial Public Class ucCXCobrar
    Inherits System.Windows.Forms.UserControl

#Disable Warning IDE1006
#Enable Warning IDE1006
#Disable Warning IDE1006
#Enable Warning IDE1006

    ''' <summary>
    ''' Copies the totals of the selected tab into the shared total boxes, in document currency and
    ''' in national currency. Each source box must hold text that CDec accepts, or the conversion
    ''' raises. Tab 3 and any other index leave the shared boxes as they were. With this pattern
    ''' 1234567.5 is shown as "1,234,567.50".
    ''' </summary>
    Private Sub MoverTotalesSegunElTabSeleccionado(ByVal Tab As Integer)
        'En los diferentes TABS se llena el grid de manera distinta
        'Por lo que hay que mover los totales, en pantalla, de acuerdo
        'al TAB que se seleccione
        Select Case Tab
            Case 0 'Cuentas por cobrar
                tbTotalACobrar.Text = Format(CDec(tbCXCTotalACobrar.Text), "###,###,###,##0.00")
                tbTotalCobrado.Text = Format(CDec(tbCXCTotalCobrado.Text), "###,###,###,##0.00")
                tbSaldo.Text = Format(CDec(tbCXCSaldo.Text), "###,###,###,##0.00")

                tbTotalACobrarMN.Text = Format(CDec(tbCXCTotalACobrarMN.Text), "###,###,###,##0.00")
                tbTotalCobradoMN.Text = Format(CDec(tbCXCTotalCobradoMN.Text), "###,###,###,##0.00")
                tbSaldoMN.Text = Format(CDec(tbCXCSaldoMN.Text), "###,###,###,##0.00")
            Case 1 'Cuentas pagadas parcialmente
                tbTotalACobrar.Text = Format(CDec(txtCPTotalACobrar.Text), "###,###,###,##0.00")
                tbTotalCobrado.Text = Format(CDec(txtCPTotalCobrado.Text), "###,###,###,##0.00")
                tbSaldo.Text = Format(CDec(txtCPSaldo.Text), "###,###,###,##0.00")

                tbTotalACobrarMN.Text = Format(CDec(txtCPTotalACobrarMN.Text), "###,###,###,##0.00")
                tbTotalCobradoMN.Text = Format(CDec(txtCPTotalCobradoMN.Text), "###,###,###,##0.00")
                tbSaldoMN.Text = Format(CDec(txtCPSaldoMN.Text), "###,###,###,##0.00")
            Case 2 'Cuentas por Saldar
                tbTotalACobrar.Text = Format(CDec(txtCSPTotalACobrar.Text), "###,###,###,##0.00")
                tbTotalCobrado.Text = Format(CDec(txtCSPTotalCobrado.Text), "###,###,###,##0.00")
                tbSaldo.Text = Format(CDec(txtCSPSaldo.Text), "###,###,###,##0.00")

                tbTotalACobrarMN.Text = Format(CDec(txtCSPTotalACobrarMN.Text), "###,###,###,##0.00")
                tbTotalCobradoMN.Text = Format(CDec(txtCSPTotalCobradoMN.Text), "###,###,###,##0.00")
                tbSaldoMN.Text = Format(CDec(txtCSPSaldoMN.Text), "###,###,###,##0.00")
            Case 3 'Total Activo
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Fills the query filters through ByRef arguments. When a control gives no usable value, the
    ''' argument keeps what the caller passed, which is 0 or Nothing in every caller here.
    ''' </summary>
    Private Sub ObtenerParametros(ByRef CLI As Integer, ByRef FD As Object, ByRef FH As Object, ByRef TM As Object)
        If IsNumeric(tbCliente.Text) = True Then
            CLI = CInt(tbCliente.Text)
        End If
        If chbIncluirFechas.Checked = True Then
            ' A date is taken only when its year is after 2020. Otherwise FD or FH keeps the
            ' caller's value.
            If Year(dtpFechaDesde.Value) > 2020 Then
                FD = dtpFechaDesde.Value
            End If
            If Year(dtpFechaHasta.Value) > 2020 Then
                FH = dtpFechaHasta.Value
            End If
        Else
            ' With the box unchecked, both dates go as Nothing, so no date range is applied.
            FD = Nothing
            FH = Nothing
        End If
        ' The national currency box takes priority over the combo. When nothing is selected in the
        ' combo, the currency falls back to pMON.
        If chbMonedaNacional.Checked = True Then
            TM = tbMonedaNacional.Text.Trim
        Else
            If cmbMoneda.SelectedIndex >= 0 Then
                TM = cmbMoneda.SelectedValue
            Else
                TM = pMON
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns False on every path. The lookup results reach the screen only through the text boxes
    ''' filled by BuscarNombreDelCliente. The IsNumeric and greater-than-zero checks keep blank or
    ''' zero customer numbers away from the Integer parameter.
    ''' </summary>
    Private Function BuscarInformacionCliente(ByVal Cliente) As Boolean
        Dim lRetorno As Boolean = False

        If IsNumeric(Cliente) = True Then
            If Cliente > 0 Then
                tbNombreDelCliente.Text = BuscarNombreDelCliente(Cliente)

            End If
        End If
        Return lRetorno
    End Function

    ''' <summary>
    ''' Reads only the first matching row. As a side effect it fills the person type, RFC and regime
    ''' boxes. When no row is found it shows the message and returns an empty name.
    ''' </summary>
    Private Function BuscarNombreDelCliente(ByVal NumeroDeCliente As Integer) As String
        Dim lRetorno As String = ""
        Dim oDatos As OleDb.OleDbDataReader
        oDatos = oMantClientes.ConsultaDatosClientes(pBDD, pSRV, NumeroDeCliente)
        If oDatos.HasRows = True Then
            'Tomar el nombre del proveedor
            oDatos.Read()
            lRetorno = oDatos("Nombre").ToString.Trim
            tbPersonaFoM.Text = oDatos("PersonaFisicaOMoral").ToString.Trim
            tbRFC.Text = oDatos("RFC").ToString.Trim
            tbRegimen.Text = oDatos("ClaveRegimenFiscal").ToString
        Else
            'Mostrar el mensaje localizado con el producto, que el número de cliente no está dado de alta
            MsgBox("No se ha encontrado el registro del proveedor especificado.", MsgBoxStyle.Exclamation, "PROVEEDOR")
        End If
        oDatos.Close()
        Return lRetorno
    End Function

    Private Sub AccionPaginaEspecifica()
        ' DoEvents lets the wait cursor paint before the query blocks the UI thread.
        Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Dim dts As New DataSet
        Dim lPagina As Integer = 0
        Dim lPaginas As Integer = 0
        Dim lCliente As Integer = 0
        Dim lFD = Nothing
        Dim lFH = Nothing
        Dim lTM = Nothing

        'Localizar las cuentas por cobrar vencidas que se tengan de acuerdo a la pàgina que se solicita
        'Se mostrarà solamente esa pàgina

        If IsNumeric(tbPagina.Text) = True Then
            lPagina = tbPagina.Text.Trim
        End If

        ' DataSource is cleared first because Rows.Clear raises on a data-bound DataGridView.
        dgvCreditosPorCobrar.DataSource = Nothing
        dgvCreditosPorCobrar.Rows.Clear()
        ObtenerParametros(lCliente, lFD, lFH, lTM)

        Dim lEstatus = "" 'Cuentas vencidas y cobrables, pero no pagadas o canceladas
        ' The control's Tag selects the status code sent to the paging query: "CXC" sends "-",
        ' "CPP" sends "*" and "SLD" sends "P". Any other Tag sends an empty code.
        Select Case Tag
            Case "CXC"
                lEstatus = "-"
            Case "CPP"
                lEstatus = "*"
            Case "SLD"
                lEstatus = "P"
        End Select

        dgvCreditosPorCobrar.DataSource = Nothing
        dgvCreditosPorCobrar.Rows.Clear()
        'Localizamos las cuentas por cobrar vencidas
        dts = oMantCXC.PaginarCuentasPorCobrar(pBDD, pSRV, lPagina, lTamañoDePagina, lPaginas, lFD, lFH, lCliente, lTM, lEstatus)

        If dts.Tables.Contains("CXC") = True Then
            If dts.Tables("CXC").Rows.Count > 0 Then
                LlenarGridCXC(dts)
                dgvCreditosPorCobrar.AutoResizeColumns()
            Else
                ' An empty result shows page 0. When the "CXC" table is missing, the requested
                ' page number stays on screen.
                lPagina = 0
            End If
        End If
        tbPagina.Text = lPagina
        tbPaginas.Text = lPaginas

        ' The totals are reloaded for the active tab only after the grid has been refilled.
        MoverTotalesSegunElTabSeleccionado(TabCreditos.SelectedIndex)


        Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    Private Sub AccionTeclaInicio()
        Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Dim dts As New DataSet
        Dim lPagina As Integer = 1
        Dim lPaginas As Integer = 0
        Dim lCliente As Integer = 0
        Dim lFD = Nothing
        Dim lFH = Nothing
        Dim lTM = Nothing

        'Localizar las cuentas por cobrar vencidas que se tengan de acuerdo a la pàgina que se solicita
        'Se mostrarà solamente esa pàgina

        dgvCreditosPorCobrar.DataSource = Nothing
        dgvCreditosPorCobrar.Rows.Clear()
        ObtenerParametros(lCliente, lFD, lFH, lTM)

        Dim lEstatus As String = "" 'Cuentas vencidas y cobrables, pero no pagadas o canceladas

        ' The first page is always requested with status "-", whatever the Tag.
        lEstatus = "-"

        dgvCreditosPorCobrar.DataSource = Nothing
        dgvCreditosPorCobrar.Rows.Clear()
        'Localizamos las cuentas por cobrar vencidas
        dts = oMantCXC.PaginarCuentasPorCobrar(pBDD, pSRV, lPagina, lTamañoDePagina, lPaginas, lFD, lFH, lCliente, lTM, lEstatus)

        If dts.Tables.Contains("CXC") = True Then
            If dts.Tables("CXC").Rows.Count > 0 Then
                LlenarGridCXC(dts)
                dgvCreditosPorCobrar.AutoResizeColumns()
            Else
                lPagina = 0
            End If
        End If
        tbPagina.Text = lPagina
        tbPaginas.Text = lPaginas

        Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    Private Sub AccionTeclaFin()
        Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Dim dts As New DataSet
        Dim lPagina As Integer = 0
        Dim lPaginas As Integer = 0
        Dim lCliente As Integer = 0
        Dim lFD = Nothing
        Dim lFH = Nothing
        Dim lTM = Nothing

        'Localizar las cuentas por cobrar vencidas que se tengan de acuerdo a la pàgina que se solicita
        'Se mostrarà solamente esa pàgina

        If IsNumeric(tbPaginas.Text) = True Then
            ' The last page is requested by using the page count as the page number.
            Integer.TryParse(tbPaginas.Text, lPagina)
        End If
        If IsNumeric(tbPaginas.Text) AndAlso lPagina > CInt(tbPaginas.Text.Trim) Then
            lPagina = CInt(tbPaginas.Text.Trim)
        End If

        dgvCreditosPorCobrar.DataSource = Nothing
        dgvCreditosPorCobrar.Rows.Clear()
        ObtenerParametros(lCliente, lFD, lFH, lTM)

        Dim lEstatus As String = "" 'Cuentas vencidas y cobrables, pero no pagadas o canceladas
        Select Case Tag
            Case "CXC"
                lEstatus = "-"
            Case "CPP"
                lEstatus = "*"
            Case "SLD"
                lEstatus = "P"
        End Select

        dgvCreditosPorCobrar.DataSource = Nothing
        dgvCreditosPorCobrar.Rows.Clear()
        'Localizamos las cuentas por cobrar vencidas
        dts = oMantCXC.PaginarCuentasPorCobrar(pBDD, pSRV, lPagina, lTamañoDePagina, lPaginas, lFD, lFH, lCliente, lTM, lEstatus)

        If dts.Tables.Contains("CXC") = True Then
            If dts.Tables("CXC").Rows.Count > 0 Then
                LlenarGridCXC(dts)
                dgvCreditosPorCobrar.AutoResizeColumns()
            Else
                lPagina = 0
            End If
        End If
        tbPagina.Text = lPagina
        tbPaginas.Text = lPaginas

        Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    Private Sub AccionFlechaIzquierda()
        Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Dim dts As New DataSet
        Dim lPagina As Integer = 0
        Dim lPaginas As Integer = 0
        Dim lCliente As Integer = 0
        Dim lFD = Nothing
        Dim lFH = Nothing
        Dim lTM = Nothing

        'Localizar las cuentas por cobrar vencidas que se tengan de acuerdo a la pàgina que se solicita
        'Se mostrarà solamente esa pàgina

        If IsNumeric(tbPagina.Text) = True Then
            Integer.TryParse(tbPagina.Text, lPagina)
        End If
        ' Moves back one page, never below 1. A blank page box gives 0 - 1, which becomes page 1.
        lPagina = lPagina - 1
        If lPagina < 1 Then
            lPagina = 1
        End If

        dgvCreditosPorCobrar.DataSource = Nothing
        dgvCreditosPorCobrar.Rows.Clear()
        ObtenerParametros(lCliente, lFD, lFH, lTM)

        Dim lEstatus As String = "" 'Cuentas vencidas y cobrables, pero no pagadas o canceladas
        Select Case Tag
            Case "CXC"
                lEstatus = "-"
            Case "CPP"
                lEstatus = "*"
            Case "SLD"
                lEstatus = "P"
        End Select

        dgvCreditosPorCobrar.DataSource = Nothing
        dgvCreditosPorCobrar.Rows.Clear()
        'Localizamos las cuentas por cobrar vencidas
        dts = oMantCXC.PaginarCuentasPorCobrar(pBDD, pSRV, lPagina, lTamañoDePagina, lPaginas, lFD, lFH, lCliente, lTM, lEstatus)

        If dts.Tables.Contains("CXC") = True Then
            If dts.Tables("CXC").Rows.Count > 0 Then
                LlenarGridCXC(dts)
                dgvCreditosPorCobrar.AutoResizeColumns()
            Else
                lPagina = 0
            End If
        End If
        tbPagina.Text = lPagina
        tbPaginas.Text = lPaginas

        Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    Private Sub AccionFlechaDerecha()
        Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Dim dts As New DataSet
        Dim lPagina As Integer = 0
        Dim lPaginas As Integer = 0
        Dim lCliente As Integer = 0
        Dim lFD = Nothing
        Dim lFH = Nothing
        Dim lTM = Nothing

        'Localizar las cuentas por cobrar vencidas que se tengan de acuerdo a la pàgina que se solicita
        'Se mostrarà solamente esa pàgina

        If IsNumeric(tbPagina.Text) = True Then
            Integer.TryParse(tbPagina.Text, lPagina)
        End If
        ' Moves forward one page, capped at the page count. For example, page 5 of 5 stays at 5. A
        ' page count of 0 or non-numeric text sends page 0.
        lPagina = lPagina + 1
        If IsNumeric(tbPaginas.Text) = True Then
            Integer.TryParse(tbPaginas.Text, lPaginas)
        End If
        If lPagina > lPaginas Then
            lPagina = lPaginas
        End If

        dgvCreditosPorCobrar.DataSource = Nothing
        dgvCreditosPorCobrar.Rows.Clear()
        ObtenerParametros(lCliente, lFD, lFH, lTM)

        Dim lEstatus As String = "" 'Cuentas vencidas y cobrables, pero no pagadas o canceladas
        Select Case Tag
            Case "CXC"
                lEstatus = "-"
            Case "CPP"
                lEstatus = "*"
            Case "SLD"
                lEstatus = "P"
        End Select

        dgvCreditosPorCobrar.DataSource = Nothing
        dgvCreditosPorCobrar.Rows.Clear()
        'Localizamos las cuentas por cobrar vencidas
        dts = oMantCXC.PaginarCuentasPorCobrar(pBDD, pSRV, lPagina, lTamañoDePagina, lPaginas, lFD, lFH, lCliente, lTM, lEstatus)

        If dts.Tables.Contains("CXC") = True Then
            If dts.Tables("CXC").Rows.Count > 0 Then
                LlenarGridCXC(dts)
                dgvCreditosPorCobrar.AutoResizeColumns()
            Else
                lPagina = 0
            End If
        End If
        tbPagina.Text = lPagina
        tbPaginas.Text = lPaginas

        Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

End Class
#Enable Warning BC42105 ' La función no devuelve un valor en todas las rutas de acceso de código
#Enable Warning BC42105 ' La función no devuelve un valor en todas las rutas de acceso de código
