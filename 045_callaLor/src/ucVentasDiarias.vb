Imports System.Linq
Imports System.Windows.Forms.DataVisualization.Charting
Public Class ucVentasDiarias
    'Nombre del Lic_Name
    Private pSRV As Object = Nothing
    'Nombre de la BDD
    Private pBDD As Object = Nothing
    'Identificador del Almacén
    Private pAlmacen As Object = Nothing

    ''' <summary>
    ''' Holds the quantity reader that ObtenerInformacion fills on every refresh. Each call replaces
    ''' the reader left by the previous call.
    ''' </summary>
    Private rsDataC As OleDb.OleDbDataReader = Nothing
    Private rsDataI As OleDb.OleDbDataReader = Nothing

    ''' <summary>
    ''' Stores the value passed as the server argument to both statistics queries. Set it before
    ''' InicializarControl, because that method runs the first query.
    ''' </summary>
    Public WriteOnly Property SRV() As String
        Set(ByVal Value As String)
            pSRV = Value
        End Set
    End Property

    ''' <summary>
    ''' Stores the value passed as the database argument to both statistics queries. Like SRV, it is
    ''' needed before the first refresh.
    ''' </summary>
    Public WriteOnly Property BDD() As String
        Set(ByVal Value As String)
            pBDD = Value
        End Set
    End Property

    Public WriteOnly Property Almacen() As Integer
        Set(ByVal Value As Integer)
            pAlmacen = Value
        End Set
    End Property

    ''' <summary>
    ''' Supplies the "Almacenes" table that LlenarComboAlmacenes binds to the warehouse combo. It
    ''' must be assigned before InicializarControl, since that method reads it without a null check.
    ''' </summary>
    Public Property DGyCP As DataSet
        Get
            Return pDGyCP
        End Get
        Set(ByVal Value As DataSet)
            pDGyCP = Value
        End Set
    End Property

    ''' <summary>
    ''' Switches between a fixed view and automatic refresh. Turning refresh on loads data at once,
    ''' then starts Timer1, which reloads the charts, and Timer2, which advances the countdown bar.
    ''' </summary>
    Private Sub chbActualizar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbActualizar.CheckedChanged
        If chbActualizar.Checked Then
            Dim Datos As New DataSet

            chbActualizar.Text = "Actualizar cada"
            chbActualizar.BackColor = Color.LightGreen
            chbActualizar.Refresh()
            nudMinutos.Visible = True
            lblMinutos.Visible = True
            pbTiempoTranscurrido.Visible = True

            Me.Cursor = Cursors.WaitCursor
            Datos = ObtenerInformacion()
            LlenarGraficaDeProductos(Datos)
            LlenarGraficaDeIngresos(Datos)
            Me.Cursor = Cursors.Default

            ' Converts minutes to the millisecond interval a WinForms timer expects. For example,
            ' 10 minutes times 60000 gives 600000 ms.
            Timer1.Interval = nudMinutos.Value * 60000
            ' Restarts the countdown so the bar and Timer1 begin together. Timer2 then adds one
            ' step per second until the next reload.
            pbTiempoTranscurrido.Value = pbTiempoTranscurrido.Minimum

            Timer1.Start()
            Timer2.Start()
        Else
            chbActualizar.Text = "Fijo"
            chbActualizar.BackColor = Color.Orange
            nudMinutos.Visible = False
            lblMinutos.Visible = False
            pbTiempoTranscurrido.Visible = False

            Timer2.Stop()
            Timer1.Stop()
        End If
    End Sub

    ''' <summary>
    ''' When the warehouse filter is turned off, the selection is cleared. ObtenerInformacion then
    ''' sees SelectedIndex -1 and sends 0 instead of a warehouse value.
    ''' </summary>
    Private Sub chbAlmacen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbAlmacen.CheckedChanged
        If chbAlmacen.Checked Then
            cmbAlmacen.Visible = True
            cmbAlmacen.Refresh()
        Else
            cmbAlmacen.Visible = False
            cmbAlmacen.SelectedIndex = -1
            cmbAlmacen.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Fires once per refresh interval and rebuilds both charts from a fresh query. It uses the
    ''' same sequence as the initial load in chbActualizar_CheckedChanged.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim Datos As New DataSet

        Me.Cursor = Cursors.WaitCursor
        Datos = ObtenerInformacion()
        LlenarGraficaDeProductos(Datos)
        LlenarGraficaDeIngresos(Datos)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Runs every 1000 ms and moves the bar one step. With 10 minutes and a range of 1 to 600, the
    ''' bar fills in about 600 ticks and then wraps back to 1.
    ''' </summary>
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        If pbTiempoTranscurrido.Value + 1 <= pbTiempoTranscurrido.Maximum Then
            pbTiempoTranscurrido.Value = pbTiempoTranscurrido.Value + 1
        Else
            pbTiempoTranscurrido.Value = pbTiempoTranscurrido.Minimum
        End If

        pbTiempoTranscurrido.Refresh()
        ' Lets pending window messages run, so the bar repaints while the panel is busy.
        Application.DoEvents()
    End Sub


    ''' <summary>
    ''' Keeps the bar range equal to the chosen interval in seconds. For example, 30 minutes gives a
    ''' Maximum of 30 × 60 = 1800.
    ''' </summary>
    Private Sub nudSegundos_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudMinutos.ValueChanged
        pbTiempoTranscurrido.Minimum = 1
        pbTiempoTranscurrido.Maximum = nudMinutos.Value * 60
        Timer1.Interval = nudMinutos.Value * 60000
        pbTiempoTranscurrido.Value = pbTiempoTranscurrido.Minimum
    End Sub

    ''' <summary>
    ''' Builds a DataSet with a "CDP" table of quantity rows and an "IXP" table of revenue rows.
    ''' Both tables come from the selected day and the optional warehouse.
    ''' </summary>
    Private Function ObtenerInformacion() As DataSet
        Dim Datos As New DataSet
        Dim almacen As Integer = 0
        Dim fecha

        If chbAlmacen.Checked AndAlso cmbAlmacen.SelectedIndex >= 0 Then
            ' SelectedValue comes from the "Almacen" column bound in LlenarComboAlmacenes.
            almacen = cmbAlmacen.SelectedValue
        End If
        fecha = dtpFecha.Value

        rsDataC = oMantOpCaja.EstadisticaProductosPorFecha(pBDD, pSRV, almacen, fecha)
        rsDataI = oMantOpCaja.EstadisticaIngresosProductosPorFecha(pBDD, pSRV, almacen, fecha)

        ' "CDP" is added only when the quantity reader returns rows. If the day has no sales, the
        ' DataSet comes back with no tables.
        If rsDataC.HasRows Then
            Datos.Tables.Add("CDP")
            Datos.Tables("CDP").Load(rsDataC)
        End If

        ' Revenue rows are loaded only if quantity rows exist. When "CDP" is missing, "IXP" is
        ' missing too, and both charts end up empty.
        If Datos.Tables.Contains("CDP") AndAlso Datos.Tables("CDP").Rows.Count > 0 Then
            Datos.Tables.Add("IXP")
            Datos.Tables("IXP").Load(rsDataI)
        End If

        rsDataC.Close()
        rsDataI.Close()

        Return Datos
    End Function

    ''' <summary>
    ''' Entry point for the host. It binds warehouses, sets the date to today, puts the refresh
    ''' toggle in its fixed state, sizes the countdown bar and draws the first charts.
    ''' </summary>
    Public Sub InicializarControl()
        Dim Datos As New DataSet

        'Inicializar combo de almacenes
        LlenarComboAlmacenes()
        'Inicializar fecha con la fecha del sistema.
        dtpFecha.Value = Now
        'Inicializar checkbox de actualizar al estado en que se carga.
        chbActualizar.Text = "Fijo"
        chbActualizar.BackColor = Color.Orange
        nudMinutos.Visible = False
        lblMinutos.Visible = False
        pbTiempoTranscurrido.Visible = False
        'Inicializar la barra de tiempo transcurrido en segundos
        pbTiempoTranscurrido.Minimum = 1
        ' The range is set here because nudMinutos_ValueChanged fires only when the value changes.
        ' The default of 10 minutes therefore needs this explicit setup.
        pbTiempoTranscurrido.Maximum = nudMinutos.Value * 60

        Me.Cursor = Cursors.WaitCursor
        Datos = ObtenerInformacion()
        ' The charts are drawn only when quantity rows exist. Otherwise they keep whatever they
        ' showed before.
        If Datos.Tables.Contains("CDP") AndAlso Datos.Tables("CDP").Rows.Count > 0 Then
            LlenarGraficaDeProductos(Datos)
            LlenarGraficaDeIngresos(Datos)
        End If


        Me.Cursor = Cursors.Default
    End Sub

    Private Sub LlenarComboAlmacenes()
        ' Binding is skipped when the table is missing or empty. In that case the combo has no
        ' items, and the warehouse stays unselected.
        If pDGyCP.Tables.Contains("Almacenes") AndAlso pDGyCP.Tables("Almacenes").Rows.Count > 0 Then
            cmbAlmacen.DataSource = pDGyCP.Tables("Almacenes")
            cmbAlmacen.DisplayMember = "Nombre"
            cmbAlmacen.ValueMember = "Almacen"
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the quantity chart from scratch with a new chart area and series. That is why
    ''' ChartAreas(0) below is always the area created here.
    ''' </summary>
    Private Sub LlenarGraficaDeProductos(ByVal DS As DataSet)
        Dim puntos As Integer = 0

        LimpiarChartProductoCantidad()

        chrtPCantidad.BackColor = Color.Gray
        Dim areaDeGrafica As New ChartArea
        areaDeGrafica.BorderWidth = 2
        areaDeGrafica.BackColor = Color.LightGray

        chrtPCantidad.ChartAreas.Add(areaDeGrafica)

        Dim serieDeGrafica As New Series()
        serieDeGrafica.ChartType = SeriesChartType.Bar
        serieDeGrafica.IsValueShownAsLabel = True
        serieDeGrafica.BorderWidth = 1
        serieDeGrafica.BorderColor = Color.DarkBlue
        serieDeGrafica.LabelBackColor = Color.Yellow

        If DS.Tables.Contains("CDP") AndAlso DS.Tables("CDP").Rows.Count > 0 Then
            Dim miEnumerable As IEnumerable(Of DataRow)
            ' The rows are reversed because a Bar chart draws its first point at the bottom.
            ' Reversing puts the first row returned by the query at the top.
            miEnumerable = DS.Tables("CDP").Rows.Cast(Of DataRow)().Reverse()

            For Each row As DataRow In miEnumerable
                Dim aPunto As New DataVisualization.Charting.DataPoint
                Dim pX As String = row("Producto")
                Dim pY As Double = row("Cantidad")

                aPunto.SetValueXY(pX, pY)
                ' The axis label is the product name with spaces trimmed. The X value keeps the
                ' untrimmed text.
                aPunto.AxisLabel = row("Producto").ToString().Trim()

                puntos = puntos + 1

                serieDeGrafica.Points.Add(aPunto)
            Next
        End If

        chrtPCantidad.ChartAreas(0).AxisX.Interval = 1
        chrtPCantidad.ChartAreas(0).AxisX.LabelStyle.Angle = 0
        chrtPCantidad.ChartAreas(0).AxisX.LabelStyle.IsStaggered = False
        chrtPCantidad.ChartAreas(0).AxisX.MajorGrid.Enabled = False

        chrtPCantidad.Series.Add(serieDeGrafica)

        ' Axis limits are recalculated first, so the scale view and scrollbar set below apply to
        ' the new points.
        areaDeGrafica.RecalculateAxesScale()

        With chrtPCantidad.ChartAreas(0).AxisX
            .ScaleView.Zoomable = True
            .ScrollBar.Enabled = True
            .ScrollBar.IsPositionedInside = True
            .ScrollBar.Size = 15
            .ScrollBar.ButtonStyle = ScrollBarButtonStyles.SmallScroll
            ' Shows 30 products at a time. When there are more, the scrollbar moves through them,
            ' with position 0 as the start.
            .ScaleView.Size = 30
            .ScaleView.Position = 0
        End With
    End Sub

    ''' <summary>
    ''' Mirrors LlenarGraficaDeProductos, but for the "IXP" table and its IngresoMN column.
    ''' </summary>
    Private Sub LlenarGraficaDeIngresos(ByVal DS As DataSet)
        Dim puntos As Integer = 0
        LimpiarChartProductoIngreso()

        chrtPIngreso.BackColor = Color.Gray

        Dim areaDeGrafica As New ChartArea
        areaDeGrafica.BorderWidth = 2
        areaDeGrafica.BackColor = Color.LightGray

        chrtPIngreso.ChartAreas.Add(areaDeGrafica)

        Dim serieDeGrafica As New Series
        serieDeGrafica.ChartType = SeriesChartType.Bar
        serieDeGrafica.IsValueShownAsLabel = True
        serieDeGrafica.BorderWidth = 1
        serieDeGrafica.BorderColor = Color.DarkBlue
        serieDeGrafica.LabelBackColor = Color.Yellow

        If DS.Tables.Contains("IXP") AndAlso DS.Tables("IXP").Rows.Count > 0 Then
            Dim miEnumerable As IEnumerable(Of DataRow)
            miEnumerable = DS.Tables("IXP").Rows.Cast(Of DataRow)().Reverse()

            For Each row As DataRow In miEnumerable
                Dim aPunto As New DataVisualization.Charting.DataPoint
                Dim pX As String = row("Producto")
                ' Revenue is formatted as text with thousands separators and at least two
                ' decimals. For example, 1234.5 becomes "1,234.50".
                Dim pY As String = Format(row("IngresoMN"), "###,###,###,##0.00####")

                aPunto.SetValueXY(pX, pY)
                aPunto.AxisLabel = row("Producto").ToString().Trim()

                puntos = puntos + 1
                serieDeGrafica.Points.Add(aPunto)
            Next
        End If

        With chrtPIngreso
            .ChartAreas(0).AxisX.Interval = 1
            .ChartAreas(0).AxisX.LabelStyle.Angle = 0
            .ChartAreas(0).AxisX.LabelStyle.IsStaggered = False
            .ChartAreas(0).AxisX.MajorGrid.Enabled = False
            .ChartAreas(0).AxisX.ScaleView.Position = 0
        End With

        chrtPIngreso.Series.Add(serieDeGrafica)

        areaDeGrafica.RecalculateAxesScale()

        With chrtPIngreso.ChartAreas(0).AxisX
            .ScaleView.Zoomable = True
            .ScrollBar.Enabled = True
            .ScrollBar.IsPositionedInside = True
            .ScrollBar.Size = 15
            .ScrollBar.ButtonStyle = ScrollBarButtonStyles.SmallScroll
            .ScaleView.Size = 30
            .ScaleView.Position = 0
        End With
    End Sub

    ''' <summary>
    ''' Removes legends, points, series and chart areas, so each refresh starts with an empty chart.
    ''' The loops run backward so that RemoveAt does not shift indices still to be visited.
    ''' </summary>
    Private Sub LimpiarChartProductoCantidad()
        Try
            For index As Integer = chrtPCantidad.Legends.Count - 1 To 0 Step -1
                chrtPCantidad.Legends.RemoveAt(index)
            Next
        Catch ex As Exception : End Try

        ' Each stage has its own Try, so an exception in one stage does not stop the later stages
        ' from running.
        Try
            For index As Integer = chrtPCantidad.Series.Count - 1 To 0 Step -1
                chrtPCantidad.Series(index).Points.Clear()
            Next
        Catch ex As Exception : End Try

        Try
            For index As Integer = chrtPCantidad.Series.Count - 1 To 0 Step -1
                chrtPCantidad.Series.RemoveAt(index)
            Next
        Catch ex As Exception : End Try

        Try
            For index As Integer = chrtPCantidad.ChartAreas.Count - 1 To 0 Step -1
                chrtPCantidad.ChartAreas.RemoveAt(index)
            Next
        Catch ex As Exception : End Try
    End Sub

    ''' <summary>
    ''' Same teardown as LimpiarChartProductoCantidad, applied to the revenue chart.
    ''' </summary>
    Private Sub LimpiarChartProductoIngreso()

        Try
            For index As Integer = chrtPIngreso.Legends.Count - 1 To 0 Step -1
                chrtPIngreso.Legends.RemoveAt(index)
            Next
        Catch ex As Exception : End Try

        Try
            For index As Integer = chrtPIngreso.Series.Count - 1 To 0 Step -1
                chrtPIngreso.Series(index).Points.Clear()
            Next
        Catch ex As Exception : End Try

        Try
            For index As Integer = chrtPIngreso.Series.Count - 1 To 0 Step -1
                chrtPIngreso.Series.RemoveAt(index)
            Next
        Catch ex As Exception : End Try

        Try
            For index As Integer = chrtPIngreso.ChartAreas.Count - 1 To 0 Step -1
                chrtPIngreso.ChartAreas.RemoveAt(index)
            Next
        Catch ex As Exception : End Try
    End Sub

End Class
