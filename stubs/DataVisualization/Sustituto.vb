' STAND-IN (stubs/DataVisualization): replaces MS Chart (System.Windows.Forms.DataVisualization.Charting),
' the chart control of 045's statistics panels. Mono ships that assembly, but its Chart throws
' NotImplementedException from BeginInit, ChartAreas.Add, Series.Add and the axes, so the panels cannot
' even be created under Mono, and no registry serves a build for the .NET Framework. A chart renderer is
' not rebuilt: this plain control keeps the areas, series and points it is given, with only the members
' the program calls, and shows the points in a plain grid (series, label, value). Axis, scroll and
' label settings are kept and draw nothing.

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Point = 0
        Line = 3
        Bar = 7
        Column = 10
        Pie = 17
    End Enum

    Public Enum ScrollBarButtonStyles
        None = 0
        SmallScroll = 1
        ResetZoom = 2
        All = 3
    End Enum

    Public Class LabelStyle
        Public Property Angle As Integer
        Public Property IsStaggered As Boolean
    End Class

    Public Class Grid
        Public Property Enabled As Boolean = True
    End Class

    Public Class AxisScaleView
        Public Property Zoomable As Boolean
        Public Property Size As Double = Double.NaN
        Public Property Position As Double = Double.NaN
    End Class

    Public Class AxisScrollBar
        Public Property Enabled As Boolean
        Public Property IsPositionedInside As Boolean
        Public Property Size As Double = 14
        Public Property ButtonStyle As ScrollBarButtonStyles = ScrollBarButtonStyles.All
    End Class

    Public Class Axis
        Public Property Interval As Double
        Public ReadOnly Property LabelStyle As New LabelStyle
        Public ReadOnly Property MajorGrid As New Grid
        Public ReadOnly Property ScaleView As New AxisScaleView
        Public ReadOnly Property ScrollBar As New AxisScrollBar
    End Class

    Public Class ChartArea
        Public Property BorderWidth As Integer = 1
        Public Property BackColor As Color
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis

        ''' <summary>Nothing to lay out: the stand-in draws no axes.</summary>
        Public Sub RecalculateAxesScale()
        End Sub
    End Class

    Public Class Legend
    End Class

    ''' <summary>A point: its X value, its Y values and its axis label.</summary>
    Public Class DataPoint
        Public Property XValue As Object
        Public Property YValues As Double() = {0}
        Public Property AxisLabel As String = ""

        ''' <summary>Y values given as numbers or as text (read in the current culture, as the chart does).</summary>
        Public Sub SetValueXY(ByVal xValue As Object, ByVal ParamArray yValue As Object())
            Me.XValue = xValue
            YValues = yValue.Select(Function(y) Convert.ToDouble(y, Global.System.Globalization.CultureInfo.CurrentCulture)).ToArray()
        End Sub
    End Class

    Public Class DataPointCollection
        Inherits List(Of DataPoint)
    End Class

    Public Class Series
        Public Property Name As String = ""
        Public Property ChartType As SeriesChartType = SeriesChartType.Column
        Public Property IsValueShownAsLabel As Boolean
        Public Property BorderWidth As Integer = 1
        Public Property BorderColor As Color
        Public Property LabelBackColor As Color
        Public ReadOnly Property Points As New DataPointCollection
    End Class

    ''' <summary>A list that tells its chart when an item is added or removed.</summary>
    Public Class ColeccionDelGrafico(Of T)
        Inherits Global.System.Collections.ObjectModel.Collection(Of T)
        Private ReadOnly pGrafico As Chart

        Friend Sub New(grafico As Chart)
            pGrafico = grafico
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As T)
            MyBase.InsertItem(index, item)
            pGrafico.MostrarPuntos()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            pGrafico.MostrarPuntos()
        End Sub
    End Class

    ''' <summary>The chart: it keeps its areas, series and legends and lists the series' points.</summary>
    Public Class Chart
        Inherits Control
        Implements Global.System.ComponentModel.ISupportInitialize

        Private ReadOnly pPuntos As New DataGridView With {.Dock = DockStyle.Fill, .Name = "dgvPuntos", .ReadOnly = True,
                                                           .AllowUserToAddRows = False, .RowHeadersVisible = False}

        Public ReadOnly Property ChartAreas As ColeccionDelGrafico(Of ChartArea)
        Public ReadOnly Property Series As ColeccionDelGrafico(Of Series)
        Public ReadOnly Property Legends As ColeccionDelGrafico(Of Legend)

        Public Sub New()
            ChartAreas = New ColeccionDelGrafico(Of ChartArea)(Me)
            Series = New ColeccionDelGrafico(Of Series)(Me)
            Legends = New ColeccionDelGrafico(Of Legend)(Me)
            pPuntos.Columns.Add("Serie", "Serie")
            pPuntos.Columns.Add("Etiqueta", "Etiqueta")
            pPuntos.Columns.Add("Valor", "Valor")
            Controls.Add(pPuntos)
        End Sub

        Public Sub BeginInit() Implements Global.System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements Global.System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        ''' <summary>Lists every point of every series, the last one first, as a bar chart stacks them.</summary>
        Friend Sub MostrarPuntos()
            pPuntos.Rows.Clear()
            For Each s In Series
                For Each p In Enumerable.Reverse(s.Points)
                    pPuntos.Rows.Add(s.Name, p.AxisLabel, String.Join(", ", p.YValues))
                Next
            Next
        End Sub
    End Class

End Namespace
