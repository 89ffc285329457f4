Public Class ucReporteVXCLI
    Dim pCargando As Boolean = False
    ''' <summary>
    ''' The values below are only stored by the write-only properties. The ones forwarded to the
    ''' filter control must be set before InicializarControl runs, because it copies them once and
    ''' later changes are not passed on.
    ''' </summary>
    Dim pSVR As String = Nothing
    Dim pBDD As String = Nothing
    Dim pDGyCP As New DataSet
    Dim pAlmacen As Integer = 0
    Dim pAlmacenNombre As String = Nothing
    Dim pNombreDeUsuario As String = Nothing
    Dim pFormulario As String = Nothing
    ''' <summary>
    ''' The default empty string lets GenerarReporte call Trim when Prefijo was never set; the
    ''' trimmed prefix is put in front of rptVentasXCLI.rpt to form the report file name.
    ''' </summary>
    Dim pPFIJO = ""
    Dim pMoneda = ""
    Dim pTipoCambio As Decimal = 1
    Dim pFechaDeOperacion As Date = Nothing

#Region "Propiedades"

    Public WriteOnly Property SVR() As String
        Set(ByVal value As String)
            pSVR = value
        End Set
    End Property

    Public WriteOnly Property BDD() As String
        Set(ByVal value As String)
            pBDD = value
        End Set
    End Property

    Public WriteOnly Property DGyCP() As DataSet
        Set(ByVal value As DataSet)
            pDGyCP = value
        End Set
    End Property

    Public WriteOnly Property Almacen() As Integer
        Set(ByVal value As Integer)
            pAlmacen = value
        End Set
    End Property

    Public WriteOnly Property AlmacenNombre() As String
        Set(ByVal value As String)
            pAlmacenNombre = value
        End Set
    End Property

    Public WriteOnly Property NombreDeUsuario() As String
        Set(ByVal value As String)
            pNombreDeUsuario = value
        End Set
    End Property

    Public WriteOnly Property Formulario() As String
        Set(ByVal value As String)
            pFormulario = value
        End Set
    End Property

    Public WriteOnly Property Prefijo() As String
        Set(ByVal value As String)
            pPFIJO = value
        End Set
    End Property

    Public WriteOnly Property Moneda()
        Set(ByVal value)
            pMoneda = value
        End Set
    End Property

    Public WriteOnly Property TipoCambio() As Decimal
        Set(ByVal value As Decimal)
            pTipoCambio = value
        End Set
    End Property

    Public WriteOnly Property FechaDeOperacion() As Date
        Set(ByVal value As Date)
            pFechaDeOperacion = value
        End Set
    End Property

#End Region

    Private Sub ucReporteCXP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    Private Sub ucReporteCXP_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

    End Sub

    ''' <summary>
    ''' Hands the connection and context values to the filter control, clears its video tutorial,
    ''' and only then calls its own InicializarControl, so the filter starts with these values
    ''' already in place.
    ''' </summary>
    Public Sub InicializarControl()

        UcFiltroVentas11.SRV = pSVR
        UcFiltroVentas11.BDD = pBDD
        UcFiltroVentas11.DGyCP = pDGyCP
        UcFiltroVentas11.Formulario = pFormulario
        UcFiltroVentas11.VideoTutorial = ""
        UcFiltroVentas11.Almacen = pAlmacen
        UcFiltroVentas11.AlmacenNombre = pAlmacenNombre
        UcFiltroVentas11.NombreDeUsuario = pNombreDeUsuario
        UcFiltroVentas11.InicializarControl()

    End Sub

    ''' <summary>
    ''' Runs when the filter control raises BuscandoInformacion. It reads every current selection,
    ''' queries the report header for pAlmacen and the sales by client for the chosen filters,
    ''' collects the rows into a DataSet, and shows the viewer only when sales came back.
    ''' </summary>
    Private Sub UcFiltroVentas11_BuscandoInformacion() Handles UcFiltroVentas11.BuscandoInformacion
        Dim Almacen = UcFiltroVentas11.AlmacenSeleccionado
        Dim Cliente = UcFiltroVentas11.ClienteSeleccionado
        Dim MDP = UcFiltroVentas11.MDPSeleccionado
        Dim FDP = UcFiltroVentas11.FDPSeleccionado
        Dim TDD = UcFiltroVentas11.TDDSeleccionado

        Dim TDA = UcFiltroVentas11.TipoDeSeleccion
        Dim TDP = UcFiltroVentas11.TipoDePeriodo
        Dim PER = UcFiltroVentas11.Periodo
        Dim A = UcFiltroVentas11.Año
        Dim FDI = UcFiltroVentas11.FechaDeInicio
        Dim FDT = UcFiltroVentas11.FechaDeTermino
        Dim Producto = UcFiltroVentas11.Producto
        Dim ProductoDescripcion = UcFiltroVentas11.ProductoDescripcion


        Dim DS As New DataSet
        Dim clsEncabezados As New clsGARLERA7N.clsConsEncabezados
        Dim clsConsR As New clsAVI7N.clsRptsVentas
        Dim dtrEncabezado As OleDb.OleDbDataReader = clsEncabezados.RSEncabezadoDeReportes(pBDD, pSVR, pAlmacen)
        ' CInt converts the selected store and client, so both selections must hold values
        ' convertible to Integer or the conversion throws before any query runs.
        Dim Readerventas As OleDb.OleDbDataReader = clsConsR.ReporteDeVentasPorCliente(pBDD, pSVR, CInt(Almacen), CInt(Cliente), MDP, FDP, Producto, ProductoDescripcion, TDA, TDP, PER, A, FDI, FDT)

        ' "Encabezado" is always added, without rows when its reader returned none. "Ventas" is
        ' added only when its reader returned rows, so DS may lack "Ventas".
        DS.Tables.Add("Encabezado")
        DS.Tables("Encabezado").Load(dtrEncabezado)
        dtrEncabezado.Close()

        ' The viewer is added to Controls before the notice label and overlaps it, so it covers
        ' the label. Hiding the viewer in either no-data branch uncovers the "No se encontró
        ' información" label.
        If Readerventas.HasRows Then
            DS.Tables.Add("Ventas")
            DS.Tables("Ventas").Load(Readerventas)
            If DS.Tables("Ventas").Rows.Count > 0 Then
                CrystalReportViewer1.Visible = True
                GenerarReporte(DS, TDA, TDP, PER, FDI, FDT)
            Else
                CrystalReportViewer1.Visible = False
            End If
        Else
            CrystalReportViewer1.Visible = False
        End If
        Readerventas.Close()

    End Sub

    ''' <summary>
    ''' Checks that the report file exists, builds the period caption, passes the caption to the
    ''' viewer as the DescripcionPeriodo parameter, then loads the report and binds the header
    ''' subreport and the sales table. Nothing is bound unless DS holds a "Ventas" table.
    ''' </summary>
    Public Sub GenerarReporte(ByVal DS As DataSet, ByVal TDS As Integer, ByVal TDP As Integer, ByVal PER As Integer, ByVal FDI As Object, ByVal FDT As Object)
        Dim rptDocument As String = ""
        Dim prtDefaultSettings As New Printing.PrinterSettings
        Dim DefaultPrinterName As String = prtDefaultSettings.PrinterName
        Dim DescripcionPeriodo As String = ""
        ' GetNames returns member names in value order, and each period enum starts at 1. Index
        ' PER - 1 therefore gives the name for period PER: for TDP = 3 and PER = 2,
        ' NombresTrimestres(1) is "Abril_Mayo_Junio", underscores included.
        Dim NombresMeses() As String = System.Enum.GetNames(GetType(mdlDefinicionesGlobales.Meses))
        Dim NombresBimestres() As String = System.Enum.GetNames(GetType(mdlDefinicionesGlobales.Bimestres))
        Dim NombresTrimestres() As String = System.Enum.GetNames(GetType(mdlDefinicionesGlobales.Trimestres))
        Dim NombresCuatrimestres() As String = System.Enum.GetNames(GetType(mdlDefinicionesGlobales.Cuatrimestres))
        Dim NombresSemestres() As String = System.Enum.GetNames(GetType(mdlDefinicionesGlobales.Semestres))

        rptDocument = System.IO.Path.Combine(Application.StartupPath, pPFIJO.Trim & "rptVentasXCLI.rpt")

        If Not IO.File.Exists(rptDocument) Then
            MsgBox("No se encuentra el archivo " & rptDocument & " necesario para generar el reporte.", MsgBoxStyle.Critical, "ARCHIVO NO ENCONTRADO")
            Exit Sub
        End If

        ' TDS follows TiposDeSeleccion and TDP follows TiposDePeriodo. Any other value leaves the
        ' caption empty. PER must be between 1 and the enum's member count (12 for months, 2 for
        ' semesters), or the array index throws.
        Select Case TDS
            Case 1 'PeriodoDefinido
                Select Case TDP
                    Case 1 'Mensual
                        DescripcionPeriodo = NombresMeses(PER - 1)
                    Case 2 'Bimestral
                        DescripcionPeriodo = NombresBimestres(PER - 1)
                    Case 3 'Trimestral
                        DescripcionPeriodo = NombresTrimestres(PER - 1)
                    Case 4 'Cuatrimestral
                        DescripcionPeriodo = NombresCuatrimestres(PER - 1)
                    Case 5 'Semestral
                        DescripcionPeriodo = NombresSemestres(PER - 1)
                    Case 6 'Anual
                        DescripcionPeriodo = "ANUAL"
                End Select
            Case 2 'RangoDeFechas
                ' FDI and FDT are Objects, so & joins their default string conversions around " al
                ' ".
                DescripcionPeriodo = FDI & " al " & FDT
        End Select

        Dim ParametrosDelReporte As CrystalDecisions.Shared.ParameterFields
        Dim ParametroDelReporte As CrystalDecisions.Shared.ParameterField
        Dim parametro As CrystalDecisions.Shared.ParameterDiscreteValue

        ParametrosDelReporte = New CrystalDecisions.Shared.ParameterFields
        ParametroDelReporte = New CrystalDecisions.Shared.ParameterField
        parametro = New CrystalDecisions.Shared.ParameterDiscreteValue

        ' The name must match a parameter defined in the .rpt file for the caption to reach the
        ' report.
        ParametroDelReporte.ParameterFieldName = "DescripcionPeriodo"
        parametro.Value = DescripcionPeriodo
        ParametroDelReporte.CurrentValues.Add(parametro)
        ParametrosDelReporte.Add(ParametroDelReporte)
        CrystalReportViewer1.ParameterFieldInfo = ParametrosDelReporte

        If DS.Tables.Contains("Ventas") Then
            Dim rptV11 As New CrystalDecisions.CrystalReports.Engine.ReportDocument

            rptV11.Load(rptDocument)
            ' The main report must contain a subreport with exactly this name. Its data comes from
            ' the Encabezado table, separate from the main sales data.
            rptV11.Subreports.Item("rptEncabezadoGV.rpt").SetDataSource(DS.Tables("Encabezado"))
            rptV11.SetDataSource(DS.Tables("Ventas"))

            ' Assigning ReportSource comes after ParameterFieldInfo, so the caption is already in
            ' place when the viewer shows the report.
            Dim rptAnterior As CrystalDecisions.CrystalReports.Engine.ReportDocument = TryCast(CrystalReportViewer1.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument)
            CrystalReportViewer1.ReportSource = rptV11
            If rptAnterior IsNot Nothing Then
                rptAnterior.Close()
                rptAnterior.Dispose()
            End If
            CrystalReportViewer1.Show()
            CrystalReportViewer1.Visible = True
        End If
    End Sub
End Class
