Imports clsAVI7N
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Windows.Forms.DataVisualization.Charting

''' <summary>
''' Charts one month's sales as two horizontal bar charts, quantity per product and income per
''' product. A host sets SRV, BDD and DGyCP, then calls InicializarControl once; later the search
''' button repeats the same path for the month and warehouse the user picks. ObtenerInformacion
''' reads the two statistics readers into a DataSet with tables "CDP" (quantities) and "IXP"
''' (income). Each fill method clears its chart, rebuilds one chart area and one series, and reads
''' only its own table. The warehouse combo is bound to the "Almacenes" table of DGyCP.
''' </summary>
Public Class ucVentasMes
    ''' <summary>
    ''' Untyped fields. ObtenerInformacion passes pSRV and pBDD straight to both statistics calls,
    ''' so SRV and BDD must be set before any query runs.
    ''' </summary>
    Private pSRV = Nothing
    Private pBDD = Nothing
    Private pAlmacen = Nothing
    ''' <summary>
    ''' These hold the readers from the most recent query. DataTable.Load reads each one through to
    ''' its end.
    ''' </summary>
    Private rsDataC As OleDb.OleDbDataReader = Nothing
    Private rsDataI As OleDb.OleDbDataReader = Nothing

    Public WriteOnly Property SRV As String
        Set(value As String)
            pSRV = value
        End Set
    End Property

    Public WriteOnly Property BDD As String
        Set(value As String)
            pBDD = value
        End Set
    End Property

    Public WriteOnly Property Almacen As Integer
        Set(value As Integer)
            pAlmacen = value
        End Set
    End Property

    ''' <summary>
    ''' Must be set before InicializarControl, because LlenarComboAlmacenes reads its "Almacenes"
    ''' table to fill the warehouse combo.
    ''' </summary>
    Public Property DGyCP() As DataSet
        Get
            Return pDGyCP
        End Get
        Set(value As DataSet)
            pDGyCP = value
        End Set
    End Property

    ''' <summary>
    ''' Unlike InicializarControl, this always redraws both charts, even when nothing was found.
    ''' When "CDP" is absent, each chart is rebuilt with an empty series.
    ''' </summary>
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        Dim DS As DataSet = New DataSet

        Me.Cursor = Cursors.WaitCursor

        DS = Me.ObtenerInformacion()
        Me.LlenarGraficaDeProductos(DS)

        Me.LlenarGraficaDeIngresos(DS)

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Unchecking also sets SelectedIndex to -1, so ObtenerInformacion then sends warehouse 0
    ''' instead of the last one picked.
    ''' </summary>
    Private Sub chbAlmacen_CheckedChanged(sender As Object, e As EventArgs) Handles chbAlmacen.CheckedChanged
        If Me.chbAlmacen.Checked Then
            Me.cmbAlmacen.Visible = True
            Me.cmbAlmacen.Refresh()
        Else
            Me.cmbAlmacen.Visible = False
            Me.cmbAlmacen.SelectedIndex = -1
            Me.cmbAlmacen.Refresh()
        End If
    End Sub

#Region "Metodos Ejecutados"
    ''' <summary>
    ''' Only the year and month of the picker are used. For example, any day in March 2024 gives
    ''' piAño 2024 and piMes 3. The returned DataSet may hold no tables, only "CDP", or both tables.
    ''' </summary>
    Private Function ObtenerInformacion() As DataSet
        Dim DS As DataSet = New DataSet
        Dim piAlmacen As Integer = 0
        Dim pdFecha As DateTime = Nothing
        Dim piAño As Integer = 0
        Dim piMes As Integer = 0

        ' With the warehouse filter off or no selection, piAlmacen stays 0.
        If Me.chbAlmacen.Checked AndAlso Me.cmbAlmacen.SelectedIndex >= 0 Then
            piAlmacen = Me.cmbAlmacen.SelectedValue
        End If

        pdFecha = Me.dtpFecha.Value
        piAño = Year(Me.dtpFecha.Value)
        piMes = Month(Me.dtpFecha.Value)
        rsDataC = oMantOpCaja.EstadisticaProductosPorMes(pBDD, pSRV, piAlmacen, piAño, piMes)
        rsDataI = oMantOpCaja.EstadisticaIngresosProductosPorMes(pBDD, pSRV, piAlmacen, piAño, piMes)
        ' "CDP" is created only when the quantity reader has rows, so callers must check
        ' Tables.Contains before indexing it.
        If rsDataC.HasRows Then
            DS.Tables.Add("CDP")
            DS.Tables("CDP").Load(rsDataC)
        End If
        ' "IXP" is loaded only after "CDP" received rows. A month with no quantity rows therefore
        ' never gets an income table.
        If DS.Tables.Contains("CDP") AndAlso DS.Tables("CDP").Rows.Count > 0 Then
            DS.Tables.Add("IXP")
            DS.Tables("IXP").Load(rsDataI)
        End If
        rsDataC.Close()
        rsDataI.Close()

        Return DS
    End Function

    ''' <summary>
    ''' Binds the warehouse combo and sets the picker to the current month before the first query.
    ''' Charts are filled only when "CDP" has rows; otherwise they keep whatever they showed before.
    ''' </summary>
    Public Sub InicializarControl()
        Dim DS As DataSet = New DataSet

        Me.LlenarComboAlmacenes()
        Me.dtpFecha.Value = Now
        Me.Cursor = Cursors.WaitCursor

        DS = Me.ObtenerInformacion()
        If DS.Tables.Contains("CDP") AndAlso DS.Tables("CDP").Rows.Count > 0 Then
            Me.LlenarGraficaDeProductos(DS)
            Me.LlenarGraficaDeIngresos(DS)
        End If

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub LlenarComboAlmacenes()
        ' If the table is missing or empty, the combo stays unbound and the warehouse selection
        ' cannot change the query.
        If pDGyCP.Tables.Contains("Almacenes") AndAlso pDGyCP.Tables("Almacenes").Rows.Count > 0 Then
            With Me.cmbAlmacen
                .DataSource = pDGyCP.Tables("Almacenes")
                .DisplayMember = "Nombre"
                .ValueMember = "Almacen"
            End With
        End If
    End Sub

    ''' <summary>
    ''' Clearing first removes the old chart area, so the one added here is the only area. That is
    ''' why ChartAreas(0) below refers to it.
    ''' </summary>
    Private Sub LlenarGraficaDeProductos(ByVal DS As DataSet)
        Dim iIndex As Integer = 0

        Me.LimpiarChartProductoCantidad()

        Me.chrtPCantidad.BackColor = System.Drawing.Color.Gray

        Dim ChartArea1 As ChartArea = New ChartArea()
        ChartArea1.BorderWidth = 2
        ChartArea1.BackColor = System.Drawing.Color.LightGray
        Me.chrtPCantidad.ChartAreas.Add(ChartArea1)

        Dim Series1 As New Series
        Series1.ChartType = SeriesChartType.Bar
        Series1.IsValueShownAsLabel = True
        Series1.BorderWidth = 1
        Series1.BorderColor = Color.DarkBlue
        Series1.LabelBackColor = Color.Yellow

        If DS.Tables.Contains("CDP") AndAlso DS.Tables("CDP").Rows.Count > 0 Then
            ' A bar chart places its first point at the bottom of the category axis. Reversing the
            ' rows puts the first returned row at the top.
            Dim ordenados = DS.Tables("CDP").Rows.Cast(Of DataRow).Reverse
            For Each dato As DataRow In ordenados
                Dim Punto As DataPoint
                Dim Nombre As String
                Dim Valor As Double
                Punto = New DataPoint
                Nombre = dato("Producto")
                Valor = CDbl(dato("Cantidad"))
                ' The product name is the X value. AxisLabel repeats it trimmed so trailing spaces
                ' do not widen the axis labels.
                Punto.SetValueXY(Nombre, New Object() {Valor})
                Punto.AxisLabel = dato("Producto").ToString.Trim
                iIndex += 1
                Series1.Points.Add(Punto)
            Next
        End If

        ' An interval of 1 labels every bar instead of letting the chart skip names when products
        ' are many.
        Me.chrtPCantidad.ChartAreas(0).AxisX.Interval = 1
        Me.chrtPCantidad.ChartAreas(0).AxisX.LabelStyle.Angle = 0
        Me.chrtPCantidad.ChartAreas(0).AxisX.LabelStyle.IsStaggered = False
        Me.chrtPCantidad.ChartAreas(0).AxisX.MajorGrid.Enabled = False

        Me.chrtPCantidad.Series.Add(Series1)

        Dim az As Axis = Me.chrtPCantidad.ChartAreas(0).AxisX
        az.ScaleView.Zoomable = True
        az.ScrollBar.Enabled = True
        az.ScrollBar.IsPositionedInside = True
        az.ScrollBar.Size = 20
        az.ScrollBar.ButtonStyle = ScrollBarButtonStyles.SmallScroll
        ' Shows 30 products at a time from position 0. With 45 products, the scrollbar reaches the
        ' remaining 15.
        az.ScaleView.Size = 30
        az.ScaleView.Position = 0
        ChartArea1.RecalculateAxesScale()

    End Sub

    ''' <summary>
    ''' Mirrors LlenarGraficaDeProductos, but reads "IXP" and draws chrtPIngreso.
    ''' </summary>
    Private Sub LlenarGraficaDeIngresos(ByVal DS As DataSet)
        Dim iIndex As Integer = 0

        Me.LimpiarChartProductoIngreso()

        Me.chrtPIngreso.BackColor = System.Drawing.Color.Gray

        Dim ChartArea1 As ChartArea = New ChartArea()
        ChartArea1.BorderWidth = 2
        ChartArea1.BackColor = System.Drawing.Color.LightGray
        Me.chrtPIngreso.ChartAreas.Add(ChartArea1)

        Dim Series1 As New Series
        Series1.ChartType = SeriesChartType.Bar
        Series1.IsValueShownAsLabel = True
        Series1.BorderWidth = 1
        Series1.BorderColor = Color.DarkBlue
        Series1.LabelBackColor = Color.Yellow

        ' When "IXP" is absent, as happens when "CDP" was empty, the series stays empty.
        If DS.Tables.Contains("IXP") AndAlso DS.Tables("IXP").Rows.Count > 0 Then
            Dim ordenados = DS.Tables("IXP").Rows.Cast(Of DataRow).Reverse
            For Each dato As DataRow In ordenados
                Dim Punto As DataPoint
                Dim Nombre As String
                Dim Valor As String
                Punto = New DataPoint
                Nombre = dato("Producto")
                ' The pattern groups thousands and keeps 2 to 6 decimals. For example, 1234.5
                ' becomes "1,234.50" and 0.1234567 becomes "0.123457", with separators from the
                ' current culture.
                Valor = Format(dato("IngresoMN"), "###,###,###,##0.00####")
                Punto.SetValueXY(Nombre, New Object() {Valor})
                Punto.AxisLabel = dato("Producto").ToString.Trim
                iIndex += 1
                Series1.Points.Add(Punto)
            Next
        End If

        Me.chrtPIngreso.ChartAreas(0).AxisX.Interval = 1
        Me.chrtPIngreso.ChartAreas(0).AxisX.LabelStyle.Angle = 0
        Me.chrtPIngreso.ChartAreas(0).AxisX.LabelStyle.IsStaggered = False
        Me.chrtPIngreso.ChartAreas(0).AxisX.MajorGrid.Enabled = False

        Me.chrtPIngreso.Series.Add(Series1)

        Dim az As Axis = Me.chrtPIngreso.ChartAreas(0).AxisX
        az.ScaleView.Zoomable = True
        az.ScrollBar.Enabled = True
        az.ScrollBar.IsPositionedInside = True
        az.ScrollBar.Size = 20
        az.ScrollBar.ButtonStyle = ScrollBarButtonStyles.SmallScroll
        az.ScaleView.Size = 30
        az.ScaleView.Position = 0
        ChartArea1.RecalculateAxesScale()

    End Sub

    ''' <summary>
    ''' Each removal has its own empty Try so that a failure at one step does not stop the later
    ''' ones. Points are cleared before series are removed, and chart areas are removed last.
    ''' Legends are removed and never re-added, so these charts show no legend.
    ''' </summary>
    Private Sub LimpiarChartProductoCantidad()
        Try
            For i As Integer = Me.chrtPCantidad.Legends.Count - 1 To 0 Step -1
                Me.chrtPCantidad.Legends.RemoveAt(i)
            Next
        Catch ex As Exception

        End Try

        Try
            For i As Integer = Me.chrtPCantidad.Series.Count - 1 To 0 Step -1
                Me.chrtPCantidad.Series(i).Points.Clear()
            Next
        Catch ex As Exception

        End Try

        Try
            For i As Integer = Me.chrtPCantidad.Series.Count - 1 To 0 Step -1
                Me.chrtPCantidad.Series.RemoveAt(i)
            Next
        Catch ex As Exception

        End Try

        Try
            For i As Integer = Me.chrtPCantidad.ChartAreas.Count - 1 To 0 Step -1
                Me.chrtPCantidad.ChartAreas.RemoveAt(i)
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same clearing sequence as LimpiarChartProductoCantidad, applied to chrtPIngreso, which
    ''' LlenarGraficaDeIngresos relies on before adding its single chart area.
    ''' </summary>
    Private Sub LimpiarChartProductoIngreso()
        Try
            For i As Integer = Me.chrtPIngreso.Legends.Count - 1 To 0 Step -1
                Me.chrtPIngreso.Legends.RemoveAt(i)
            Next
        Catch ex As Exception

        End Try

        Try
            For i As Integer = Me.chrtPIngreso.Series.Count - 1 To 0 Step -1
                Me.chrtPIngreso.Series(i).Points.Clear()
            Next
        Catch ex As Exception

        End Try

        Try
            For i As Integer = Me.chrtPIngreso.Series.Count - 1 To 0 Step -1
                Me.chrtPIngreso.Series.RemoveAt(i)
            Next
        Catch ex As Exception

        End Try

        Try
            For i As Integer = Me.chrtPIngreso.ChartAreas.Count - 1 To 0 Step -1
                Me.chrtPIngreso.ChartAreas.RemoveAt(i)
            Next
        Catch ex As Exception

        End Try
    End Sub

#End Region


End Class
