Imports System.Drawing.Printing
Imports System.IO
Imports clsAVI7N
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

''' <summary>
''' Hosts the filter panel and the Crystal Reports viewer: the host sets the connection and store
''' properties, calls InicializarControl, and after that each search raised by the filter runs the
''' sales query and renders the template chosen by selection and period type.
''' </summary>
Public Class ucGeneralDeVentas
    Dim pCargando As Boolean = False

    ''' <summary>
    ''' Server and database names are used twice: InicializarControl passes them to the filter, and
    ''' BuscandoInformacion passes them to both report queries.
    ''' </summary>
    Dim pSVR As String = Nothing
    Dim pBDD As String = Nothing
    ''' <summary>
    ''' Starts as an empty DataSet and is only replaced through the DGyCP property;
    ''' InicializarControl hands the same instance to the filter.
    ''' </summary>
    Dim pDGyCP As New DataSet
    ' Filtro de almacen
    Dim pAlmacen As Integer = Nothing
    Dim pAlmacenNombre As String = Nothing
    Dim pNombreDeUsuario As String = Nothing
    ''' <summary>
    ''' Prefix put in front of every template file name; it is empty by default, so the plain names
    ''' are used. For example, with prefix ABC the monthly template becomes
    ''' ABCrptGeneralVentasT1.rpt in the startup folder.
    ''' </summary>
    Dim pPFIJO = ""

    ''' <summary>
    ''' These properties only store values. They reach the filter only when InicializarControl runs,
    ''' so set them before calling it; later changes affect only the queries in BuscandoInformacion,
    ''' which read the fields directly.
    ''' </summary>
    Public WriteOnly Property SVR() As String
        Set(ByVal Value As String)
            pSVR = Value
        End Set
    End Property

    Public WriteOnly Property BDD() As String
        Set(ByVal Value As String)
            pBDD = Value
        End Set
    End Property

    Public WriteOnly Property DGyCP() As DataSet
        Set(ByVal Value As DataSet)
            pDGyCP = Value
        End Set
    End Property

    Public WriteOnly Property Almacen() As Integer
        Set(ByVal Value As Integer)
            pAlmacen = Value
        End Set
    End Property

    Public WriteOnly Property AlmacenNombre() As String
        Set(ByVal Value As String)
            pAlmacenNombre = Value
        End Set
    End Property

    Public WriteOnly Property NombreDeUsuario() As String
        Set(ByVal Value As String)
            pNombreDeUsuario = Value
        End Set
    End Property
    Public WriteOnly Property Prefijo() As String
        Set(value As String)
            pPFIJO = value
        End Set
    End Property
    Private Sub frmGeneralDeVentas_Load(ByVal sender As System.Object,
            ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub

    ' Cosas de forma que se van a ser en todos los formularios
    ' al ejecutarse automaticamente y que por lo regular
    ' no se les agrega codigo.

    Private Sub ucGeneralDeVentas_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Each sizing step has its own Try so that a failure sizing the filter does not stop the
        ' viewer from being resized; the filter spans the control (its search button is anchored to
        ' its right edge), the viewer keeps 5 pixels of width and 208 of height clear.
        Try
            UcFiltroGeneral1.Width = Me.Width - 8
        Catch ex As Exception

        End Try

        Try
            CrystalReportViewer1.Width = Me.Width - 5
            CrystalReportViewer1.Height = Me.Height - 208
        Catch ex As Exception

        End Try
    End Sub

#Region "Inicializacion uc filtroGeneral"
    ''' <summary>
    ''' Copies the stored connection, store and user values into the filter and then initialises it;
    ''' the filter needs these before it can raise BuscandoInformacion.
    ''' </summary>
    Public Sub InicializarControl()
        UcFiltroGeneral1.SRV = pSVR
        UcFiltroGeneral1.BDD = pBDD
        UcFiltroGeneral1.DGyCP = pDGyCP
        UcFiltroGeneral1.Formulario = "RGV"
        UcFiltroGeneral1.VideoTutorial = ""
        UcFiltroGeneral1.Almacen = pAlmacen
        UcFiltroGeneral1.AlmacenNombre = pAlmacenNombre
        UcFiltroGeneral1.NombreDeUsuario = pNombreDeUsuario
        ' The period or date range and the top-N option are offered to the user; comparison is
        ' turned off, although the comparison values are still read and forwarded to the sales query.
        UcFiltroGeneral1.HabilitarTipoDeSeleccion = True
        UcFiltroGeneral1.HabilitarPrimeros = True
        UcFiltroGeneral1.HabilitarComparar = False

        UcFiltroGeneral1.InicializarControl()
    End Sub

    ''' <summary>
    ''' Runs each time the filter reports a search. It snapshots every filter value, runs the header
    ''' and sales queries, and builds the report only when the sales query returns at least one row;
    ''' otherwise the viewer keeps whatever it showed before.
    ''' </summary>
    Private Sub UcFiltroGeneral1_BuscandoInformacion() Handles UcFiltroGeneral1.BuscandoInformacion
        Dim Departamento = UcFiltroGeneral1.Departamento
        Dim Familia = UcFiltroGeneral1.Familia
        Dim Marca = UcFiltroGeneral1.Marca
        Dim Medida = UcFiltroGeneral1.Medida
        Dim Color = UcFiltroGeneral1.Color
        Dim Modelo = UcFiltroGeneral1.Modelo
        ' Held as Integer because GenerarReporte compares it against the TiposDeSeleccion values.
        Dim TDS As Integer = UcFiltroGeneral1.TipoDeSeleccion
        Dim TDP = UcFiltroGeneral1.TipoDePeriodo
        Dim PER = UcFiltroGeneral1.Periodo
        Dim ANN = UcFiltroGeneral1.Año
        Dim FDI = UcFiltroGeneral1.FechaDeInicio
        Dim FDT = UcFiltroGeneral1.FechaDeTermino
        Dim CMP = UcFiltroGeneral1.CompararPeriodo
        Dim PAC = UcFiltroGeneral1.PeriodoAComparar
        Dim ANC = UcFiltroGeneral1.AñoAComparar
        Dim LLP = UcFiltroGeneral1.SoloLosPrimeros
        Dim Primeros = UcFiltroGeneral1.Primeros
        Dim OBP = UcFiltroGeneral1.Orden
        Dim DRP = UcFiltroGeneral1.Direccion
        Dim Producto = UcFiltroGeneral1.Producto

        Dim DS As New DataSet

        Dim OBJEncabezado As New clsGARLERA7N.clsConsEncabezados
        Dim OBJReporte As New clsRptsVentas
        Dim DREncabezado As OleDb.OleDbDataReader = OBJEncabezado.RSEncabezadoDeReportes(pBDD, pSVR, pAlmacen)
        Dim DRVentas As OleDb.OleDbDataReader = OBJReporte.ReporteGeneralDeVentas(pBDD, pSVR, pAlmacen, Departamento, Familia, Marca, Medida, Color, Modelo, TDS, TDP, PER, ANN, FDI, FDT, CMP, PAC, ANC, LLP, Primeros, OBP, DRP)

        ' The Encabezado table is created only when the header query has rows. GenerarReporte
        ' binds the header subreport to whatever this table lookup returns.
        If DREncabezado.HasRows Then
            DS.Tables.Add("Encabezado")
            DS.Tables("Encabezado").Load(DREncabezado)
        End If

        ' DataTable.Load consumes the reader; the row count is checked again on the loaded table
        ' before rendering.
        If DRVentas.HasRows Then
            DS.Tables.Add("Ventas")
            DS.Tables("Ventas").Load(DRVentas)

            If DS.Tables("Ventas").Rows.Count > 0 Then
                GenerarReporte(DS, TDS, TDP, PER, FDI, FDT)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picks a template and a caption from the selection type and, for defined periods, the period
    ''' type. If the template file is missing it warns and leaves without touching the viewer.
    ''' Otherwise it passes the caption as a parameter and shows the sales table with the header
    ''' subreport.
    ''' </summary>
    Sub GenerarReporte(ByVal DS As DataSet, ByVal TDS As Integer, ByVal TDP As Integer, ByVal PER As Integer, ByVal FDI As Object, ByVal FDT As Object)
        Dim RPTTemplate As String = ""
        Dim prtSettings As New PrinterSettings
        Dim imprSelPrinter As String = prtSettings.PrinterName
        Dim RangoDePeriodo As String = ""

        ' Enum.GetNames returns names ordered by value, so for an enum numbered from 1 the entry
        ' at index PER - 1 is the member whose value is PER.
        Dim Meses() As String = [Enum].GetNames(GetType(Meses))
        Dim Bimestres() As String = [Enum].GetNames(GetType(Bimestres))
        Dim Trimestres() As String = [Enum].GetNames(GetType(Trimestres))
        Dim Cuatrimestres() As String = [Enum].GetNames(GetType(Cuatrimestres))
        Dim Semestres() As String = [Enum].GetNames(GetType(Semestres))

        Select Case TDS
            Case TiposDeSeleccion.PeriodoDefinido
                Select Case TDP
                    Case TiposDePeriodo.Mensual
                        ' Template files are numbered T1 to T6 to match the TiposDePeriodo values,
                        ' with T7 for date ranges, and are looked up in the application's startup
                        ' folder.
                        RPTTemplate = Path.Combine(Application.StartupPath, pPFIJO.Trim & "rptGeneralVentasT1.rpt")
                        If Not File.Exists(RPTTemplate) Then
                            MsgBox("No se encuentra el archivo " & RPTTemplate & " necesario para generar el reporte.", MsgBoxStyle.Critical, "ARCHIVO NO ENCONTRADO")
                            Exit Sub
                        End If
                        ' PER must lie within the enum's range or indexing throws. For example,
                        ' Trimestral with PER 3 gives Trimestres(2), the caption
                        ' Julio_Agosto_Septiembre.
                        RangoDePeriodo = Meses(PER - 1)
                    Case TiposDePeriodo.Bimestral
                        RPTTemplate = Path.Combine(Application.StartupPath, pPFIJO.Trim & "rptGeneralVentasT2.rpt")
                        If Not File.Exists(RPTTemplate) Then
                            MsgBox("No se encuentra el archivo " & RPTTemplate & " necesario para generar el reporte.", MsgBoxStyle.Critical, "ARCHIVO NO ENCONTRADO")
                            Exit Sub
                        End If
                        RangoDePeriodo = Bimestres(PER - 1)
                    Case TiposDePeriodo.Trimestral
                        RPTTemplate = Path.Combine(Application.StartupPath, pPFIJO.Trim & "rptGeneralVentasT3.rpt")
                        If Not File.Exists(RPTTemplate) Then
                            MsgBox("No se encuentra el archivo " & RPTTemplate & " necesario para generar el reporte.", MsgBoxStyle.Critical, "ARCHIVO NO ENCONTRADO")
                            Exit Sub
                        End If
                        RangoDePeriodo = Trimestres(PER - 1)
                    Case TiposDePeriodo.Cuatrimestral
                        RPTTemplate = Path.Combine(Application.StartupPath, pPFIJO.Trim & "rptGeneralVentasT4.rpt")
                        If Not File.Exists(RPTTemplate) Then
                            MsgBox("No se encuentra el archivo " & RPTTemplate & " necesario para generar el reporte.", MsgBoxStyle.Critical, "ARCHIVO NO ENCONTRADO")
                            Exit Sub
                        End If
                        RangoDePeriodo = Cuatrimestres(PER - 1)
                    Case TiposDePeriodo.Semestral
                        RPTTemplate = Path.Combine(Application.StartupPath, pPFIJO.Trim & "rptGeneralVentasT5.rpt")
                        If Not File.Exists(RPTTemplate) Then
                            MsgBox("No se encuentra el archivo " & RPTTemplate & " necesario para generar el reporte.", MsgBoxStyle.Critical, "ARCHIVO NO ENCONTRADO")
                            Exit Sub
                        End If
                        RangoDePeriodo = Semestres(PER - 1)
                    Case TiposDePeriodo.Anual
                        RPTTemplate = Path.Combine(Application.StartupPath, pPFIJO.Trim & "rptGeneralVentasT6.rpt")
                        If Not File.Exists(RPTTemplate) Then
                            MsgBox("No se encuentra el archivo " & RPTTemplate & " necesario para generar el reporte.", MsgBoxStyle.Critical, "ARCHIVO NO ENCONTRADO")
                            Exit Sub
                        End If
                        ' An annual report ignores PER and uses a fixed caption.
                        RangoDePeriodo = "ANUAL"
                End Select
            Case TiposDeSeleccion.RangoDeFechas
                RPTTemplate = Path.Combine(Application.StartupPath, pPFIJO.Trim & "rptGeneralVentasT7.rpt")
                If Not File.Exists(RPTTemplate) Then
                    MsgBox("No se encuentra el archivo " & RPTTemplate & " necesario para generar el reporte.", MsgBoxStyle.Critical, "ARCHIVO NO ENCONTRADO")
                    Exit Sub
                End If
                ' Both dates are converted to text in their default format and joined with " al ".
                RangoDePeriodo = FDI & " al " & FDT
        End Select

        Dim PFS As New ParameterFields
        Dim PF As New ParameterField
        Dim PDV As New ParameterDiscreteValue

        ' Supplies the caption through the viewer's parameter collection under the name
        ' DescripcionPeriodo, which every template must declare.
        PF.ParameterFieldName = "DescripcionPeriodo"
        PDV.Value = RangoDePeriodo
        PF.CurrentValues.Add(PDV)
        PFS.Add(PF)

        CrystalReportViewer1.ParameterFieldInfo = PFS

        If DS.Tables.Contains("Ventas") Then
            Dim Reporte As ReportDocument = New ReportDocument
            Reporte.Load(RPTTemplate)
            ' Every template must contain a subreport named rptEncabezadoGV.rpt, or this indexer
            ' throws; it takes the header rows while the main report takes the sales rows.
            Reporte.Subreports("rptEncabezadoGV.rpt").SetDataSource(DS.Tables("Encabezado"))
            Reporte.SetDataSource(DS.Tables("Ventas"))
            CrystalReportViewer1.ReportSource = Reporte
            CrystalReportViewer1.Show()
            CrystalReportViewer1.Visible = True
        End If
    End Sub

#End Region

End Class
