Public Class ucExistenciasPorVenta
    Dim DS As New DataSet
    Dim pSVR As String = ""
    Dim pBDD As String = ""
    Dim pDGyCP As DataSet = Nothing
    Dim pAlmacen As Integer = 0
    Dim pAlmacenNombre As String = Nothing
    Dim pUsuario = Nothing
    Dim pPFIJO = Nothing

    Dim RFC As String = Nothing
    Dim RegimenFiscal As Integer = Nothing
    Dim PersonaFoM As String = Nothing

    Dim pRenglonC As Integer = 0
    Dim pColumnaC As Integer = 0

    Dim pRenglonD As Integer = 0
    Dim pColumnaD As Integer = 0

    Dim oMantAlmacenes As New clsAVI7N.clsMantAlmacenes
    Dim oMantExistencias As New clsAVI7N.clsMantExistencias

    Public WriteOnly Property Servidor As String
        Set(value As String)
            pSVR = value
        End Set
    End Property

    Public WriteOnly Property BaseDeDatos As String
        Set(value As String)
            pBDD = value
        End Set
    End Property

    Public Property DGyCP As DataSet
        Get
            Return pDGyCP
        End Get
        Set(value As DataSet)
            pDGyCP = value
        End Set
    End Property

    Public WriteOnly Property Almacen As Integer
        Set(value As Integer)
            pAlmacen = value
        End Set
    End Property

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

    Public WriteOnly Property Prefijo As String
        Set(value As String)
            pPFIJO = value
        End Set
    End Property

    ''' <summary>
    ''' Runs one search and rebuilds the grid from scratch, then persists the filters so the next
    ''' Load can restore them. The local pAlmacen shadows the field of the same name: the local is
    ''' the filter warehouse, where 0 means all warehouses, and Me.pAlmacen is the control's own
    ''' warehouse.
    ''' </summary>
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        Dim RdDatosE As OleDb.OleDbDataReader = Nothing
        Dim RdDatosD As OleDb.OleDbDataReader = Nothing
        Dim pAlmacen As Integer = 0
        Dim pTodos As Boolean = True
        Dim pProducto As Integer = 0
        Dim pHistorico As Boolean = True
        Dim pFecha = Nothing

        If rbtnLocal.Checked Or rbtnOtro.Checked Then
            pTodos = False
            If cmbAlmacenes.SelectedIndex >= 0 Then
                pAlmacen = cmbAlmacenes.SelectedValue
            End If
        ElseIf rbtnTodos.Checked Then
            pTodos = True
            pAlmacen = 0
        End If

        ' The date goes to the stock query as day-month-year text with dashes, the same format
        ' saved under FECV and parsed back on Load.
        pFecha = Format(dtpFechaVenta.Value, "dd-MM-yyyy")

        dgvVentas.DataSource = Nothing
        dgvVentas.Rows.Clear()

        ' DS is replaced on every search because GenerarReporte binds the report to whatever the
        ' last search loaded.
        DS = New DataSet

        ' With no specific warehouse chosen, the report header falls back to the control's own
        ' warehouse from the Almacen property.
        If pAlmacen > 0 Then
            RdDatosD = oMantAlmacenes.EncabezadoDeReportes(pBDD, pSVR, pAlmacen)
        Else
            RdDatosD = oMantAlmacenes.EncabezadoDeReportes(pBDD, pSVR, Me.pAlmacen)
        End If
        ' A missing header only shows a message; the sales query below still runs, so a search can
        ' fill the grid while DS has no Encabezado table.
        If RdDatosD.HasRows Then
            DS.Tables.Add("Encabezado")
            DS.Tables("Encabezado").Load(RdDatosD)
        Else
            RdDatosD.Close()
            MsgBox("No se ha encontrado informacion con los parametros especificados.", vbInformation, "SIN INFORMACION")
        End If

        ' pProducto is always 0 and pHistorico always True on this path.
        RdDatosE = oMantExistencias.ConsultaExistenciasXAPFV(pBDD, pSVR, pAlmacen, pProducto, pFecha)
        If RdDatosE.HasRows Then
            DS.Tables.Add("Ventas")
            DS.Tables("Ventas").Load(RdDatosE)
            If DS.Tables.Contains("Ventas") Then
                If DS.Tables("Ventas").Rows.Count > 0 Then
                    ' Columns from a previous search are removed from index 26 down to 0 so each
                    ' RemoveAt leaves the lower indexes unchanged before the definition is
                    ' rebuilt.
                    If dgvVentas.ColumnCount > 0 Then
                        For I As Integer = 26 To 0 Step -1
                            dgvVentas.Columns.RemoveAt(I)
                        Next
                    End If
                    CrearDefinicionGridVentas(dgvVentas, pTodos, pHistorico)
                    LlenarGridDeVentas(DS)
                    dgvVentas.AutoResizeColumns()

                Else
                    MsgBox("No se ha encontrado informacion con los parametros especificados.", vbInformation, "SIN INFORMACION")
                End If
            Else
                MsgBox("No se ha encontrado informacion con los parametros especificados.", vbInformation, "SIN INFORMACION")
            End If
        Else
            RdDatosE.Close()
            MsgBox("No se ha encontrado informacion con los parametros especificados.", vbInformation, "SIN INFORMACION")
        End If

        SaveSetting("AVI7", "CEXV", "RBTNL", IIf(rbtnLocal.Checked = True, "1", "0"))
        SaveSetting("AVI7", "CEXV", "RBTNO", IIf(rbtnOtro.Checked = True, "1", "0"))
        SaveSetting("AVI7", "CEXV", "RBTNT", IIf(rbtnTodos.Checked = True, "1", "0"))
        SaveSetting("AVI7", "CEXV", "ALM", IIf(rbtnTodos.Checked = True, 0, cmbAlmacenes.SelectedValue))
        SaveSetting("AVI7", "CEXV", "FECV", Format(dtpFechaVenta.Value, "dd-MM-yyyy"))

    End Sub


    ''' <summary>
    ''' Selecting Local forces the combo to the control's own warehouse and locks it, so the search
    ''' uses that warehouse.
    ''' </summary>
    Private Sub rbtnLocal_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnLocal.CheckedChanged
        If rbtnLocal.Checked = True Then
            cmbAlmacenes.SelectedValue = pAlmacen
            cmbAlmacenes.Enabled = False
            cmbAlmacenes.Visible = True
        End If
    End Sub

    Private Sub rbtnOtro_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnOtro.CheckedChanged
        If rbtnOtro.Checked = True Then
            cmbAlmacenes.Enabled = True
            cmbAlmacenes.Visible = True
        End If
    End Sub

    Private Sub rbtnTodos_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnTodos.CheckedChanged
        If rbtnTodos.Checked = True Then
            cmbAlmacenes.Enabled = False
            cmbAlmacenes.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Clicking the sale id column opens the related document; clicking the product column passes
    ''' column 3's trimmed text on, but only when that cell is not blank.
    ''' </summary>
    Private Sub dgvCompras_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvVentas.CellClick
        If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 Then
            If dgvVentas.Columns(e.ColumnIndex).Name = "dgvIdVentaE" Then
                btnConsultarClick()
            ElseIf dgvVentas.Columns(e.ColumnIndex).Name = "dgvProducto" Then
                Dim dgvProducto = Nothing

                If dgvVentas.Item(3, e.RowIndex).Value.ToString.Trim.Length > 0 Then
                    dgvProducto = dgvVentas.Item(3, e.RowIndex).Value.ToString.Trim
                End If
                If dgvProducto > "" Then
                    ConsultarProducto(dgvProducto)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Restores the filters saved by the last search. LlenarComboAlmacenes must run before the
    ''' radios are set, because checking Local selects the combo's value through
    ''' rbtnLocal_CheckedChanged. DGyCP must already be assigned; otherwise the exception is caught
    ''' and every later restore step is skipped.
    ''' </summary>
    Private Sub ucExistenciasPorCompra_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim pRBTNL As Boolean = False
        Dim pRBTNO As Boolean = False
        Dim pRBTNT As Boolean = False
        Dim pALM As Integer = 0
        Dim pNALM = Nothing
        Dim pPRO As Integer = 0
        Dim pNPRO = Nothing
        Dim pFECV = Nothing

        ' GetSetting returns text, and "1" or "0" converts to True or False; the default 0 leaves
        ' a radio unchecked.
        pRBTNL = GetSetting("AVI7", "CEXV", "RBTNL", 0)
        pRBTNO = GetSetting("AVI7", "CEXV", "RBTNO", 0)
        pRBTNT = GetSetting("AVI7", "CEXV", "RBTNT", 0)
        pALM = GetSetting("AVI7", "CEXV", "ALM", 0)
        pNALM = GetSetting("AVI7", "CEXV", "NALM", "")
        pPRO = GetSetting("AVI7", "CEXV", "PRO", 0)
        pNPRO = GetSetting("AVI7", "CEXV", "NPRO", "")
        pFECV = GetSetting("AVI7", "CEXV", "FECV", Format(Now().Date, "dd-MM-yyyy"))

        Try
            LlenarComboAlmacenes()
            ' Only when no radio was saved as checked does the control default to Local.
            If pRBTNL Or pRBTNO Or pRBTNT Then
                rbtnLocal.Checked = pRBTNL
                rbtnOtro.Checked = pRBTNO
                rbtnTodos.Checked = pRBTNT
            Else
                rbtnLocal.Checked = True
            End If
            ' A saved warehouse is applied after the radios, so it overrides the selection that
            ' checking Local made.
            If pALM > 0 Then
                cmbAlmacenes.SelectedValue = pALM
            Else
                cmbAlmacenes.SelectedValue = pAlmacen
            End If
            ' The saved text is read as day-month-year; if parsing fails, the
            ' Catch leaves the picker at its current value.
            dtpFechaVenta.Value = Date.ParseExact(CStr(pFECV), "dd-MM-yyyy", System.Globalization.CultureInfo.InvariantCulture)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Remembers the row the user entered, which btnConsultarClick reads to find the sale id.
    ''' </summary>
    Private Sub dgvCompras_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvVentas.RowEnter
        pRenglonC = e.RowIndex
        pColumnaC = e.ColumnIndex
    End Sub

    Private Sub dgvDetalle_RowEnter(sender As Object, e As DataGridViewCellEventArgs)
        pRenglonD = e.RowIndex
        pColumnaD = e.ColumnIndex
    End Sub

    ''' <summary>
    ''' The report is rebuilt every time the Reporte tab is selected, always from the data of the
    ''' most recent search.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        If TabControl1.SelectedTab Is tpReporte Then
            GenerarReporte()
        End If
    End Sub

    ''' <summary>
    ''' Reads column 0 of the remembered row. Only sale header rows carry a numeric id there; detail
    ''' rows hold an empty string, so clicking one opens nothing.
    ''' </summary>
    Private Sub btnConsultarClick()
        If dgvVentas.Rows.Count = 0 Then
            MsgBox("No hay ningun documumento registrado para consultar.", vbInformation, "SIN DOCUMENTOS REGISTRADOS")
            Exit Sub
        End If
        Dim pIdCompraE As Integer = 0

        If IsNumeric(dgvVentas.Item(0, pRenglonC).Value) Then
            pIdCompraE = dgvVentas.Item(0, pRenglonC).Value
        End If
        If pIdCompraE > 0 Then
            With New velraTec.frmCompra
                .UcCompra1.BaseDeDatos = pBDD
                .UcCompra1.Servidor = pSVR
                .UcCompra1.AlmacenCompra = pAlmacen
                ' AlmacenNombre must have been set on this control before this point, because Trim
                ' is called on it directly.
                .UcCompra1.AlmacenNombre = pAlmacenNombre.Trim
                .UcCompra1.DGyCP = pDGyCP
                .UcCompra1.ProcesoDeOperacion = 7
                .UcCompra1.IdCompraE = pIdCompraE
                .UcCompra1.NombreDeUsuario = pUsuario
                .UcCompra1.InicializarControl()

                .WindowState = FormWindowState.Maximized
                .Show()
            End With
        End If

    End Sub
    Private Sub ConsultarProducto(Producto)
    End Sub

    ''' <summary>
    ''' Builds the report file name from the optional prefix and the application folder, then binds
    ''' the header subreport and the main report to the two tables of DS.
    ''' </summary>
    Private Sub GenerarReporte()
        Dim RPT As String = ""
        Dim FLE As Integer = 0
        Dim RutaYArchivo As String = ""

        Dim PrnSet As New System.Drawing.Printing.PrinterSettings
        Dim PrnName = PrnSet.PrinterName

        ' An unset prefix becomes empty, so the plain report name is used; a prefix of "A" would
        ' look for Arpt followed by the rest of the name.
        If IsNothing(pPFIJO) Then
            pPFIJO = ""
        End If

        RutaYArchivo = IO.Path.Combine(Application.StartupPath, pPFIJO.ToString.Trim & "rptExistenciasXV.rpt")

        If Not IO.File.Exists(RutaYArchivo) Then
            MsgBox("No se encuentra el archivo " & RutaYArchivo & " necesario para generar el reporte.", vbCritical, "ARCHIVO NO ENCONTRADO")
            FLE = 10
            Exit Sub
        End If

        CerrarElReporteAnterior(CrystalReportViewer1)

        If Not DS.Tables.Contains("Encabezado") OrElse Not DS.Tables.Contains("Ventas") Then
            MsgBox("No se ha encontrado informacion con los parametros especificados.", vbInformation, "SIN INFORMACION")
            Exit Sub
        End If

        Dim RptDoc As New CrystalDecisions.CrystalReports.Engine.ReportDocument

        RptDoc.Load(RutaYArchivo)

        RptDoc.Subreports("rptEncabezadoGV.rpt").SetDataSource(DS.Tables("Encabezado"))
        RptDoc.SetDataSource(DS.Tables("Ventas"))

        CrystalReportViewer1.ReportSource = RptDoc
        CrystalReportViewer1.Show()
        CrystalReportViewer1.Visible = True

    End Sub

    ''' <summary>
    ''' Binds the combo to the Almacenes table of DGyCP, showing Nombre and returning Almacen as
    ''' SelectedValue. If the table is missing or empty, the combo is left unbound.
    ''' </summary>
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
    ''' Turns the flat Ventas rows into a two-level grid: one header row per sale, followed by light
    ''' green detail rows for every product line of that sale.
    ''' </summary>
    Private Sub LlenarGridDeVentas(DS As DataSet)
        dgvVentas.Visible = False
        Dim iIdVentaE As Integer = 0

        If DS.Tables.Contains("Ventas") Then
            If DS.Tables("Ventas").Rows.Count > 0 Then
                For Each D As DataRow In DS.Tables("Ventas").Rows
                    ' A header is written whenever IdVentaE differs from the previous row's id, so
                    ' rows of one sale are expected to be adjacent. With ids 5, 5, 7 the grid gets
                    ' header 5, two details, header 7 and one detail, five rows in total. Because
                    ' iIdVentaE starts at 0, a sale whose id is 0 gets no header.
                    If D("IdVentaE") <> iIdVentaE Then
                        ' The array has 28 empty strings; every row starts blank, and only the
                        ' listed cells are then filled.
                        Dim Renglon_Nuevo(27) As String
                        dgvVentas.Rows.Add(Renglon_Nuevo)

                        dgvVentas.Item(0, dgvVentas.Rows.Count - 1).Value = D("IdVentaE")
                        dgvVentas.Item(1, dgvVentas.Rows.Count - 1).Value = D("Almacen")
                        dgvVentas.Item(2, dgvVentas.Rows.Count - 1).Value = D("AlmacenNombre").ToString.Trim
                        ' Header rows keep the product columns empty; this is what lets the
                        ' product click handler tell them apart.
                        dgvVentas.Item(3, dgvVentas.Rows.Count - 1).Value = ""
                        dgvVentas.Item(4, dgvVentas.Rows.Count - 1).Value = ""
                        dgvVentas.Item(5, dgvVentas.Rows.Count - 1).Value = D("Fecha de venta")
                        ' Keeps only the first eight characters of the time text.
                        dgvVentas.Item(6, dgvVentas.Rows.Count - 1).Value = Mid(D("Hora de venta"), 1, 8)
                        dgvVentas.Item(8, dgvVentas.Rows.Count - 1).Value = D("ImporteVentaG")
                        dgvVentas.Item(9, dgvVentas.Rows.Count - 1).Value = D("ImporteVentaGMN")
                        dgvVentas.Item(10, dgvVentas.Rows.Count - 1).Value = D("Moneda").ToString.Trim
                        dgvVentas.Item(11, dgvVentas.Rows.Count - 1).Value = D("TipoCambio")
                        dgvVentas.Item(12, dgvVentas.Rows.Count - 1).Value = D("MetodoDePago").ToString.Trim
                        dgvVentas.Item(13, dgvVentas.Rows.Count - 1).Value = D("FormaDePagoDescripcion").ToString.Trim

                        Dim DT As DataTable = Nothing
                        Dim DR() As DataRow = Nothing
                        DT = DS.Tables("Ventas").Clone
                        ' Selects all rows of the current sale, so the detail rows are added once,
                        ' when its header is written, not once per source row.
                        DR = DS.Tables("Ventas").Select("IdVentaE=" & D("IdVentaE"))
                        If DR.Count > 0 Then
                            For Each D2 As DataRow In DR
                                dgvVentas.Rows.Add(Renglon_Nuevo)
                                dgvVentas.Rows(dgvVentas.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightGreen

                                dgvVentas.Item(3, dgvVentas.Rows.Count - 1).Value = D2("Producto")
                                dgvVentas.Item(4, dgvVentas.Rows.Count - 1).Value = D2("Descripcion").ToString.Trim
                                dgvVentas.Item(8, dgvVentas.Rows.Count - 1).Value = D2("ImporteVenta")
                                dgvVentas.Item(9, dgvVentas.Rows.Count - 1).Value = D2("ImporteventaMN")
                                dgvVentas.Item(14, dgvVentas.Rows.Count - 1).Value = D2("PiezasSurtidas")
                                dgvVentas.Item(15, dgvVentas.Rows.Count - 1).Value = D2("PiezasDProveedor")
                                dgvVentas.Item(16, dgvVentas.Rows.Count - 1).Value = D2("PiezasATraspasadas")
                                dgvVentas.Item(17, dgvVentas.Rows.Count - 1).Value = D2("PiezasRTraspasadas")
                                dgvVentas.Item(18, dgvVentas.Rows.Count - 1).Value = D2("PiezasAConvertidas")
                                dgvVentas.Item(19, dgvVentas.Rows.Count - 1).Value = D2("PiezasRConvertidas")
                                dgvVentas.Item(20, dgvVentas.Rows.Count - 1).Value = D2("PiezasVendidas")
                                dgvVentas.Item(21, dgvVentas.Rows.Count - 1).Value = D2("PiezasDCliente")
                                dgvVentas.Item(22, dgvVentas.Rows.Count - 1).Value = D2("PiezasMerma")
                                dgvVentas.Item(23, dgvVentas.Rows.Count - 1).Value = D2("PiezasAInventario")
                                dgvVentas.Item(24, dgvVentas.Rows.Count - 1).Value = D2("PiezasRInventario")
                                dgvVentas.Item(25, dgvVentas.Rows.Count - 1).Value = D2("PiezasExistencia")
                                dgvVentas.Item(26, dgvVentas.Rows.Count - 1).Value = D2("PiezasApartado")
                            Next
                        End If
                        ' Recording the id after the details are written makes the remaining rows
                        ' of the same sale skip the header branch.
                        iIdVentaE = D("IdVentaE")
                    End If
                Next
            End If
        End If
        ' Freezing column 6 keeps it and the columns to its left in view while scrolling
        ' horizontally; column 25 holds PiezasExistencia and is tinted blue.
        dgvVentas.Columns(6).Frozen = True
        dgvVentas.Columns(25).DefaultCellStyle.BackColor = Color.LightBlue
        dgvVentas.Refresh()
        dgvVentas.Visible = True

    End Sub

End Class
