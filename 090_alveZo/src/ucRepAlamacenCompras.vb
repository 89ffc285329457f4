Imports System.IO
Imports System.Drawing.Printing
Imports clsAVI7N.clsRptsCompras
Imports clsAVI7N.clsConsEncabezados
''' <summary>
''' Hosts a filter control, a purchases grid with a totals panel, and a Crystal Reports viewer. The
''' write-only properties must be set first, then InicializarControl passes them to the filter. The
''' filter's BuscandoInformacion event then drives each query. The grid and the printed report are
''' always filled from the same DataSet.
''' </summary>
Public Class ucRepAlamacenCompras
    Private pCargando As Boolean = True
    Private pSRV As String = Nothing
    Private pBDD As String = Nothing
    Private pDGyCP As New DataSet
    Private pAlmacen As Integer = 0
    Private pAlmacenNombre As String = Nothing
    Private pNombreDeUsuario As String = Nothing
    ''' <summary>
    ''' Text put in front of the report file name. For example, "A " is trimmed and gives
    ''' "ArptAlmacenCompras.rpt" in the application's startup folder.
    ''' </summary>
    Private pPFIJO = ""
    ''' <summary>
    ''' Row index recorded by RowEnter. CellClick reads the purchase or supplier id from this row,
    ''' not from e.RowIndex.
    ''' </summary>
    Private gRenglon As Integer = 0
    Private gColumna As Integer = 0
    Private lPagina As Integer = 1
    Private lTamañoDePagina As Integer = 50
    ''' <summary>
    ''' Column indexes in the same order as the designer's Columns.AddRange list, IdCompraE through
    ''' Pagado. Reordering or inserting grid columns in the designer requires renumbering these, or
    ''' MostrarEnPantalla writes values into the wrong cells.
    ''' </summary>
    Private Const dgc_IdCompraE = 0
    Private Const dgc_Proveedor = 1
    Private Const dgc_ProveedorNombre = 2
    Private Const dgc_TDD = 3
    Private Const dgc_FechaSurtido = 4
    Private Const dgc_PiezasTSurtidas = 5
    Private Const dgc_TotalSurtidoMN = 6
    Private Const dgc_ValorTotalVentaL0 = 7
    Private Const dgc_MDP = 8
    Private Const dgc_FDP = 9
    Private Const dgc_Moneda = 10
    Private Const dgc_MonedaDescripcion = 11
    Private Const dgc_TipoCambio = 12
    Private Const dgc_Anticipo = 13
    Private Const dgc_ACredito = 14
    Private Const dgc_PagadoMN = 15
    ''' <summary>
    ''' Total number of grid columns, one past the last index.
    ''' </summary>
    Private Const dgc_Columnas = 16
    ''' <summary>
    ''' Server name. It is passed unchanged to the filter, the queries and the purchase and supplier
    ''' forms, so it must be set before InicializarControl.
    ''' </summary>
    Public WriteOnly Property SRV() As String
        Set(value As String)
            pSRV = value
        End Set
    End Property
    Public WriteOnly Property BDD() As String
        Set(value As String)
            pBDD = value
        End Set
    End Property
    ''' <summary>
    ''' DataSet passed through to the filter and to the child forms opened from the grid. This
    ''' control never reads it.
    ''' </summary>
    Public WriteOnly Property DGyCP() As DataSet
        Set(value As DataSet)
            pDGyCP = value
        End Set
    End Property
    Public WriteOnly Property Almacen() As Integer
        Set(value As Integer)
            pAlmacen = value
        End Set
    End Property

    ''' <summary>
    ''' Warehouse name. It must be set before a purchase is opened from the grid, because CellClick
    ''' calls Trim on it.
    ''' </summary>
    Public WriteOnly Property AlmacenNombre As String
        Set(value As String)
            pAlmacenNombre = value
        End Set
    End Property
    Public WriteOnly Property NombreDeUsuario As String
        Set(value As String)
            pNombreDeUsuario = value
        End Set
    End Property
    Public WriteOnly Property Prefijo As String
        Set(value As String)
            pPFIJO = value
        End Set
    End Property

    ''' <summary>
    ''' Opens the document behind a clicked button cell. The IdCompraE column opens the purchase in
    ''' a maximized, non-modal window. The Proveedor column opens the supplier as a modal dialog
    ''' centered on screen. Clicks on headers (index -1) and on other columns do nothing.
    ''' </summary>
    Private Sub dgvCompras_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCompras.CellClick
        If dgvCompras.Rows.Count = 0 Then
            MsgBox("No hay ningun documumento registrado para consultar.", MsgBoxStyle.Information, "SIN DOCUMENTOS REGISTRADOS")
            Exit Sub
        End If
        If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 Then
            If dgvCompras.Columns(e.ColumnIndex).Name = "dgvIdCompraE" Then
                ' A cell value that is not numeric leaves the id at 0, and the form is still
                ' opened with that id.
                Dim iCompra As Integer = 0
                If IsNumeric(dgvCompras.Item(dgc_IdCompraE, gRenglon).Value) Then
                    iCompra = CInt(dgvCompras.Item(dgc_IdCompraE, gRenglon).Value)
                End If
                ' The wait form is visible only while the child form initializes, because
                ' initializing may take time. It is hidden before the child is shown and disposed
                ' afterwards.
                Dim Espere As New clsEspere.frmEspere
                Espere.BringToFront()
                Espere.Show()
                Espere.Refresh()
                Dim Formulario As New frmCompra
                With Formulario.UcCompra1
                    .BaseDeDatos = pBDD
                    .Servidor = pSRV
                    .AlmacenCompra = pAlmacen
                    .AlmacenNombre = pAlmacenNombre.Trim
                    .DGyCP = pDGyCP
                    .ProcesoDeOperacion = 7
                    .IdCompraE = iCompra
                    .NombreDeUsuario = pNombreDeUsuario
                End With
                ' The child control is initialized only after all of its properties are assigned,
                ' so initialization sees this control's connection and warehouse.
                Formulario.UcCompra1.InicializarControl()
                Formulario.WindowState = FormWindowState.Maximized
                Espere.Hide()
                Formulario.Show()
                Espere.Dispose()
            ElseIf dgvCompras.Columns(e.ColumnIndex).Name = "dgvProveedor" Then
                Dim iProveedor As Integer = 0
                If IsNumeric(dgvCompras.Item(dgc_Proveedor, gRenglon).Value) Then
                    iProveedor = CInt(dgvCompras.Item(dgc_Proveedor, gRenglon).Value)
                End If

                Dim Espere As New clsEspere.frmEspere
                Espere.BringToFront()
                Espere.Show()
                Espere.Refresh()

                Dim FrmProveedores As New frmProveedor
                With FrmProveedores.UcProveedores1
                    .Servidor = pSRV
                    .BaseDeDatos = pBDD
                    .DGyCP = pDGyCP
                    .NombreDeUsuario = pNombreDeUsuario
                    .ProcesoDeOperacion = 7
                End With
                FrmProveedores.UcProveedores1.InicializarControl()
                ' The supplier id is assigned after InicializarControl, and as text, unlike the
                ' purchase id, which is set before initialization.
                FrmProveedores.UcProveedores1.Proveedor = CStr(iProveedor)
                FrmProveedores.StartPosition = FormStartPosition.CenterScreen
                FrmProveedores.WindowState = FormWindowState.Normal
                FrmProveedores.Tag = Me.Tag
                Espere.Hide()
                ' Modal, so Espere.Dispose runs only after the supplier dialog closes. The
                ' purchase form above is shown non-modally and the wait form is disposed at once.
                FrmProveedores.ShowDialog(Me)

                Espere.Dispose()

            End If
        End If

    End Sub

    Private Sub btnGenerarReporte_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub ucRepAlmacenesCompras_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub dgvOfertas_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCompras.RowEnter
        gRenglon = e.RowIndex
        gColumna = e.ColumnIndex
    End Sub

    ''' <summary>
    ''' Keeps the filter and tab control sized to the control, and the paging panel 275 pixels from
    ''' the right edge. Exceptions are discarded, so a size too small for these offsets leaves the
    ''' layout as it was.
    ''' </summary>
    Private Sub ucRepAlamacenCompras_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Try

            UcFiltroDivInt1.Width = Me.Width - 5
            pnlPaginar.Left = Me.Width - 275

            TabControl1.Width = Me.Width - 7
            TabControl1.Height = Me.Height - 195
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs a search with the filter's current settings. It reads the selection type, the period or
    ''' the date range, and the year. It runs the report header query and the purchases query. Each
    ''' reader is loaded into the table "Encabezado" or "RDC". Both the grid and the report are
    ''' rebuilt from that result.
    ''' </summary>
    Private Sub UcFiltroDivInt1_BuscandoInformacion() Handles UcFiltroDivInt1.BuscandoInformacion

        Dim lTipoDeSeleccion As Integer = UcFiltroDivInt1.TipoDeSeleccion
        Dim lTipoPeriodo As Object = UcFiltroDivInt1.TipoDePeriodo
        Dim lPeriodo As Object = UcFiltroDivInt1.Periodo
        Dim lAño As Integer = UcFiltroDivInt1.Año

        Dim lFechaInicial As Object = UcFiltroDivInt1.FechaDeInicio
        Dim lFechaTermino As Object = UcFiltroDivInt1.FechaDeTermino

        Dim lProducto As Object = UcFiltroDivInt1.Producto

        Dim dsRDC As New DataSet
        Dim lEN = New clsGARLERA7N.clsConsEncabezados
        Dim lRDC = New clsAVI7N.clsRptsCompras

        Cursor = Cursors.WaitCursor
        ' Lets the wait cursor paint before the queries block the UI thread.
        Application.DoEvents()

        Dim drTemp As OleDb.OleDbDataReader
        Dim drEncabezado As OleDb.OleDbDataReader = lEN.RSEncabezadoDeReportes(pBDD, pSRV, pAlmacen)
        drTemp = lRDC.ReporteDeCompras(pBDD, pSRV, pAlmacen, lTipoDeSeleccion, CInt(lTipoPeriodo), CInt(lPeriodo), lAño, lFechaInicial, lFechaTermino)

        Cursor = Cursors.Default
        Application.DoEvents()

        ' A table is added only when its reader has rows. A missing "RDC" table is how
        ' MostrarEnPantalla and GenerarReporte tell that no purchases were found.
        If drEncabezado.HasRows Then
            dsRDC.Tables.Add("Encabezado")
            dsRDC.Tables("Encabezado").Load(drEncabezado)
        Else
            drEncabezado.Close()
        End If

        If drTemp.HasRows Then
            dsRDC.Tables.Add("RDC")
            dsRDC.Tables("RDC").Load(drTemp)
        Else
            drTemp.Close()
        End If

        MostrarEnPantalla(dsRDC)
        GenerarReporte(dsRDC, lTipoDeSeleccion, CInt(lTipoPeriodo), CInt(lPeriodo), lAño, lFechaInicial, lFechaTermino)

    End Sub

    ''' <summary>
    ''' Copies the connection, warehouse and user settings into the filter, then initializes it.
    ''' Call this after setting this control's properties, and before any search can happen.
    ''' </summary>
    Public Sub InicializarControl()

        UcFiltroDivInt1.SRV = pSRV
        UcFiltroDivInt1.BDD = pBDD
        UcFiltroDivInt1.DGyCP = pDGyCP
        UcFiltroDivInt1.Formulario = "CPA"
        UcFiltroDivInt1.VideoTutorial = ""
        UcFiltroDivInt1.Almacen = pAlmacen
        UcFiltroDivInt1.AlmacenNombre = pAlmacenNombre
        UcFiltroDivInt1.NombreDeUsuario = pNombreDeUsuario
        UcFiltroDivInt1.InicializarControl()
    End Sub

    ''' <summary>
    ''' Builds the period caption, passes it to the report as the DescripcionPeriodo parameter, and
    ''' binds the "RDC" and "Encabezado" tables to the report file. When there is no "RDC" table,
    ''' the parameter is still set but the report source is left unchanged.
    ''' </summary>
    Private Sub GenerarReporte(ByVal DS As DataSet,
                               ByVal TDS As Integer, ByVal TDP As Integer,
                               ByVal PER As Integer, ByVal AÑO As Integer,
                               ByVal FDI As Object, ByVal FDT As Object)
        Dim lRutaDelReporte As String = ""
        Dim Impresora As New PrinterSettings
        Dim lImpresora As String = Impresora.PrinterName
        Dim lDescripcionDelPeriodo As String = ""
        Dim lMes() As String = [Enum].GetNames(GetType(Meses))
        Dim lBimestre() As String = [Enum].GetNames(GetType(Bimestres))
        Dim lTrimestre() As String = [Enum].GetNames(GetType(Trimestres))
        Dim lCuatrimestre() As String = [Enum].GetNames(GetType(Cuatrimestres))
        Dim lSemestre() As String = [Enum].GetNames(GetType(Semestres))

        lRutaDelReporte = Path.Combine(Application.StartupPath, pPFIJO.Trim & "rptAlmacenCompras.rpt")

        ' A missing report file ends the method before the cursor changes, so the grid still shows
        ' the new results.
        If Not File.Exists(lRutaDelReporte) Then
            MsgBox("No se encuentra el archivo " + lRutaDelReporte + " necesario para generar el reporte.", vbCritical, "ARCHIVO NO ENCONTRADO")
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        ' For a period, PER is one-based and indexes the enum names. For example, Bimestres with
        ' PER 2 takes the second name in Bimestres, upper-cased, followed by a space and the year.
        ' Anuales ignores PER. A range produces "PERIODO: " followed by both dates joined by " al
        ' ".
        Select Case TDS
            Case TiposDeSeleccion.PeriodoDefinido
                Select Case TDP
                    Case TiposDePeriodo.Mensual
                        lDescripcionDelPeriodo = lMes(PER - 1)
                    Case TiposDePeriodo.Bimestral
                        lDescripcionDelPeriodo = lBimestre(PER - 1)
                    Case TiposDePeriodo.Trimestral
                        lDescripcionDelPeriodo = lTrimestre(PER - 1)
                    Case TiposDePeriodo.Cuatrimestral
                        lDescripcionDelPeriodo = lCuatrimestre(PER - 1)
                    Case TiposDePeriodo.Semestral
                        lDescripcionDelPeriodo = lSemestre(PER - 1)
                    Case TiposDePeriodo.Anual
                        lDescripcionDelPeriodo = "ANUAL"
                End Select
                lDescripcionDelPeriodo = UCase(lDescripcionDelPeriodo) + " " + CStr(AÑO)
            Case TiposDeSeleccion.RangoDeFechas
                lDescripcionDelPeriodo = "PERIODO: " & FDI & " al " & FDT
        End Select

        Dim ParamFields As New CrystalDecisions.Shared.ParameterFields()
        Dim paramField As New CrystalDecisions.Shared.ParameterField()
        Dim discreteVal As New CrystalDecisions.Shared.ParameterDiscreteValue()
        paramField.ParameterFieldName = "DescripcionPeriodo"
        discreteVal.Value = lDescripcionDelPeriodo
        paramField.CurrentValues.Add(discreteVal)
        ParamFields.Add(paramField)

        ' The parameter is set on the viewer rather than on the document, and is assigned before
        ' the report source.
        CrystalReportViewer1.ParameterFieldInfo = ParamFields

        If DS.Tables.Contains("RDC") Then

            Dim crReportDocument As New CrystalDecisions.CrystalReports.Engine.ReportDocument
            crReportDocument.Load(lRutaDelReporte)

            ' The header subreport is bound by its embedded file name. It receives the
            ' "Encabezado" table, and the main report receives the purchase rows.
            crReportDocument.Subreports.Item("rptEncabezadoGH.rpt").SetDataSource(DS.Tables("Encabezado"))
            crReportDocument.SetDataSource(DS.Tables("RDC"))

            CrystalReportViewer1.ReportSource = crReportDocument

            CrystalReportViewer1.Show()
            CrystalReportViewer1.Visible = True

        End If
        Me.Cursor = Cursors.Default
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Sets the six total boxes to zero, using the three-decimal quantity format.
    ''' </summary>
    Private Sub LimpiarTotales()
        tbPiezasSurtidas.Text = Format(0, "###,###,###,##0.000")
        tbTotalSurtido.Text = Format(0, "###,###,###,##0.000")
        tbVentaEstimada.Text = Format(0, "###,###,###,##0.000")
        tbAnticipo.Text = Format(0, "###,###,###,##0.000")
        tbACredito.Text = Format(0, "###,###,###,##0.000")
        tbPagado.Text = Format(0, "###,###,###,##0.000")

    End Sub


    ''' <summary>
    ''' Refills the grid from the "RDC" table and sums six columns into the totals panel. Each
    ''' DataRow adds one grid row, and its cells are filled through the dgc_ indexes on the row just
    ''' added. Quantities show three decimals. Money and exchange rate show at least two and up to
    ''' six decimals: for example, 1234.5 shows as "1,234.50" and 0.1234567 as "0.123457".
    ''' </summary>
    Private Sub MostrarEnPantalla(ByVal DS As DataSet)

        Dim TotalPiezasSurtidas As Decimal = 0
        Dim TotalDocumento As Decimal = 0
        Dim TotalEstimadoDeVenta As Decimal = 0
        Dim TotalAnticipo As Decimal = 0
        Dim TotalACredito As Decimal = 0
        Dim TotalPagado As Decimal = 0

        ' The grid is filled row by row, so any earlier binding is removed and old rows are
        ' cleared before the new result is added.
        dgvCompras.DataSource = Nothing
        dgvCompras.Rows.Clear()

        LimpiarTotales()

        If DS.Tables.Contains("RDC") Then
            If DS.Tables("RDC").Rows.Count > 0 Then
                ' The grid is hidden while rows are added, so it is not redrawn for every cell. It
                ' is shown again after the loop, and columns are resized once at the end.
                dgvCompras.Visible = False
                For Each R As DataRow In DS.Tables("RDC").Rows
                    dgvCompras.Rows.Add()
                    dgvCompras.Item(dgc_IdCompraE, dgvCompras.Rows.Count - 1).Value = R("IdCompraE")
                    dgvCompras.Item(dgc_Proveedor, dgvCompras.Rows.Count - 1).Value = R("Proveedor")
                    dgvCompras.Item(dgc_ProveedorNombre, dgvCompras.Rows.Count - 1).Value = R("ProveedorNombre")
                    dgvCompras.Item(dgc_TDD, dgvCompras.Rows.Count - 1).Value = R("TipoDeDocumentoDescripcion")
                    dgvCompras.Item(dgc_FechaSurtido, dgvCompras.Rows.Count - 1).Value = R("FechaSurtido")
                    dgvCompras.Item(dgc_PiezasTSurtidas, dgvCompras.Rows.Count - 1).Value = Format(R("PiezasTSurtidas"), "###,###,###,##0.000")
                    dgvCompras.Item(dgc_TotalSurtidoMN, dgvCompras.Rows.Count - 1).Value = Format(R("TotalSurtidoMN"), "###,###,###,##0.00####")
                    dgvCompras.Item(dgc_ValorTotalVentaL0, dgvCompras.Rows.Count - 1).Value = Format(R("ValorTotalVentaL0"), "###,###,###,##0.00####")
                    dgvCompras.Item(dgc_MDP, dgvCompras.Rows.Count - 1).Value = R("MetodoDePagoDescripcion")
                    dgvCompras.Item(dgc_FDP, dgvCompras.Rows.Count - 1).Value = R("FormaDePagoDescripcion")
                    dgvCompras.Item(dgc_Moneda, dgvCompras.Rows.Count - 1).Value = R("Moneda")
                    dgvCompras.Item(dgc_MonedaDescripcion, dgvCompras.Rows.Count - 1).Value = R("MonedaDescripcion")
                    dgvCompras.Item(dgc_TipoCambio, dgvCompras.Rows.Count - 1).Value = Format(R("TipoCambio"), "###,###,###,##0.00####")
                    dgvCompras.Item(dgc_Anticipo, dgvCompras.Rows.Count - 1).Value = Format(R("Anticipo"), "###,###,###,##0.00####")
                    dgvCompras.Item(dgc_ACredito, dgvCompras.Rows.Count - 1).Value = Format(R("ACredito"), "###,###,###,##0.00####")
                    dgvCompras.Item(dgc_PagadoMN, dgvCompras.Rows.Count - 1).Value = Format(R("PagadoMN"), "###,###,###,##0.00####")

                    ' Totals add up the raw row values, not the formatted text, so the grouping
                    ' separators in the cells do not affect the sums.
                    TotalPiezasSurtidas += R("PiezasTSurtidas")
                    TotalDocumento += R("TotalSurtidoMN")
                    TotalEstimadoDeVenta += R("ValorTotalVentaL0")
                    TotalAnticipo += R("Anticipo")
                    TotalACredito += R("ACredito")
                    TotalPagado += R("PagadoMN")
                Next
                dgvCompras.Visible = True
                dgvCompras.AutoResizeColumns()
            End If

        End If
        ' The totals are written on every call. With no "RDC" table or no rows they stay at zero,
        ' and money totals then show as "0.00" instead of the three decimals set by
        ' LimpiarTotales.
        tbPiezasSurtidas.Text = Format(TotalPiezasSurtidas, "###,###,###,##0.000")
        tbTotalSurtido.Text = Format(TotalDocumento, "###,###,###,##0.00####")
        tbVentaEstimada.Text = Format(TotalEstimadoDeVenta, "###,###,###,##0.00####")
        tbAnticipo.Text = Format(TotalAnticipo, "###,###,###,##0.00####")
        tbACredito.Text = Format(TotalACredito, "###,###,###,##0.00####")
        tbPagado.Text = Format(TotalPagado, "###,###,###,##0.00####")

    End Sub


End Class
