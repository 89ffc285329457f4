Imports clsAVI7N
Imports System.IO

''' <summary>
''' Hosts a period filter above a report viewer. The host sets the write-only properties and calls
''' InicializarControl. Each search raised by the filter then queries the header and cash-flow data
''' and loads them into the viewer.
''' </summary>
Public Class ucFlujoDeEfectivo
    Dim pCargando As Boolean = False
    ''' <summary>
    ''' Server and database names, passed both to the filter and to every data query.
    ''' </summary>
    Dim pSVR As String = Nothing
    Dim pBDD As String = Nothing
    Dim pDGyCP As New DataSet
    Dim pAlmacen As Integer = 0
    Dim pAlmacenNombre As String = Nothing
    Dim pNombreDeUsuario As String = Nothing
    ''' <summary>
    ''' Held as Object, so the Trim call in GenerarReporte is resolved at run time; the trimmed text
    ''' is prefixed to the report file name.
    ''' </summary>
    Dim pPFIJO As Object = ""
    Dim pReporte As CrystalDecisions.CrystalReports.Engine.ReportDocument = Nothing

    ''' <summary>
    ''' The write-only properties only store values; they take effect when InicializarControl or a
    ''' later search reads them, so set them first.
    ''' </summary>
    Public WriteOnly Property SVR() As String
        Set(value As String)
            pSVR = value
        End Set
    End Property
    Public WriteOnly Property BDD() As String
        Set(value As String)
            pBDD = value
        End Set
    End Property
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
    Public WriteOnly Property AlmacenNombre() As String
        Set(value As String)
            pAlmacenNombre = value
        End Set
    End Property
    Public WriteOnly Property NombreDeUsuario() As String
        Set(value As String)
            pNombreDeUsuario = value
        End Set
    End Property
    Public WriteOnly Property Prefijo() As String
        Set(value As String)
            pPFIJO = value
        End Set
    End Property
    Private Sub frmGeneralDeVentas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

    Private Sub ucFlujoDeEfectivo_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        If pReporte IsNot Nothing Then
            pReporte.Close()
            pReporte.Dispose()
            pReporte = Nothing
        End If
    End Sub

    Private Sub ucGeneralDeVentas_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Try
            UcFiltroPeriodos1.Width = Me.Width + 525
        Catch ex As Exception
        End Try
        ' Each resize step has its own Try so that a failure sizing the filter does not stop the
        ' viewer from being resized; the viewer lies 5 pixels below the filter, as designed.
        Try
            CrystalReportViewer1.Top = UcFiltroPeriodos1.Bottom + 5
            CrystalReportViewer1.Width = Me.Width - 5
            CrystalReportViewer1.Height = Me.Height - (163 + 45)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Copies the stored connection and branch settings into the filter and then initializes it;
    ''' values changed on this control afterwards still reach the queries but not the filter.
    ''' </summary>
    Sub InicializarControl()
        UcFiltroPeriodos1.SRV = pSVR
        UcFiltroPeriodos1.BDD = pBDD
        UcFiltroPeriodos1.Formulario = "FDE"
        UcFiltroPeriodos1.VideoTutorial = ""
        UcFiltroPeriodos1.Almacen = pAlmacen
        UcFiltroPeriodos1.AlmacenNombre = pAlmacenNombre
        UcFiltroPeriodos1.NombreDeUsuario = pNombreDeUsuario
        UcFiltroPeriodos1.InicializarControl()
    End Sub
    ''' <summary>
    ''' Runs when the filter requests data: it reads the current selection, opens one reader for the
    ''' report header and one for the cash-flow rows, and loads each into the DataSet only if it has
    ''' rows.
    ''' </summary>
    Private Sub UcFiltroPeriodos1_BuscandoInformacion() Handles UcFiltroPeriodos1.BuscandoInformacion
        ' TipoDeSeleccion follows TiposDeSeleccion, where 1 is a named period and 2 a date range;
        ' GenerarReporte branches on it.
        Dim TDS As Integer = CInt(UcFiltroPeriodos1.TipoDeSeleccion)
        Dim TDP = UcFiltroPeriodos1.TipoDePeriodo
        Dim PER = UcFiltroPeriodos1.Periodo
        Dim ANO As Integer = UcFiltroPeriodos1.Año
        Dim FDI = UcFiltroPeriodos1.FechaDeInicio
        Dim FDT = UcFiltroPeriodos1.FechaDeTermino
        Dim SLP As Integer = UcFiltroPeriodos1.SoloLosPrimeros
        Dim PRI As Integer = UcFiltroPeriodos1.Primeros
        Dim ORD = UcFiltroPeriodos1.Orden
        Dim DIR = UcFiltroPeriodos1.Direccion
        Dim PRE As Integer = UcFiltroPeriodos1.Presentacion
        Dim PRO = UcFiltroPeriodos1.Producto

        Dim Datos As New DataSet
        Dim GenEnc As New clsGARLERA7N.clsConsEncabezados

        Dim GV As New clsRptsVentas
        Dim DR1 As OleDb.OleDbDataReader = Nothing, DR2 As OleDb.OleDbDataReader = Nothing

        ' DoEvents lets the wait cursor appear before the blocking queries run.
        Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Try
            DR1 = GenEnc.RSEncabezadoDeReportes(pBDD, pSVR, pAlmacen)
            DR2 = GV.ReporteFlujoDeEfectivo(pBDD, pSVR, pAlmacen, TDS, TDP, PER, ANO, FDI, FDT, SLP, PRI, ORD, DIR, PRE)

            Cursor = Cursors.Default
            Application.DoEvents()
            If DR1.HasRows Then
                Datos.Tables.Add("Encabezado")
                Datos.Tables("Encabezado").Load(DR1)
            End If

            ' With no cash-flow rows the IYE table is never created, so GenerarReporte leaves the
            ' viewer as it was.
            If DR2.HasRows Then
                Datos.Tables.Add("IYE")
                Datos.Tables("IYE").Load(DR2)
            End If
        Finally
            Cursor = Cursors.Default
            If DR1 IsNot Nothing Then DR1.Close()
            If DR2 IsNot Nothing Then DR2.Close()
        End Try
        GenerarReporte(Datos, TDS, TDP, PER, FDI, FDT, PRE)
    End Sub

    ''' <summary>
    ''' Builds the period caption, checks for the report file, and binds the header table to its
    ''' subreport and the IYE table to the main report.
    ''' </summary>
    Sub GenerarReporte(ByVal DS As DataSet, ByVal TDS As Integer, ByVal TDP As Integer,
                       ByVal PER As Integer, ByVal FDI As Object, ByVal FDT As Object, ByVal PRE As Integer)
        Dim RPTPth As String = ""
        Dim CPRT As New Printing.PrinterSettings

        Dim StrPRT As String = CPRT.PrinterName
        Dim DescPer As String = ""

        ' GetNames returns names ordered by value in zero-based arrays, while PER is one-based,
        ' hence PER - 1 below.
        Dim Meses As String() = System.Enum.GetNames(GetType(Meses))
        Dim Bimestres As String() = System.Enum.GetNames(GetType(Bimestres))
        Dim Trimestres As String() = System.Enum.GetNames(GetType(Trimestres))
        Dim Cuatrimestres As String() = System.Enum.GetNames(GetType(Cuatrimestres))
        Dim Semestres As String() = System.Enum.GetNames(GetType(Semestres))

        ' Example: a prefix of " X " gives StartupPath combined with XrptFlujoEfectivoRCT1.rpt.
        RPTPth = System.IO.Path.Combine(Application.StartupPath, pPFIJO.Trim & "rptFlujoEfectivoRCT1.rpt")
        If Not System.IO.File.Exists(RPTPth) Then
            MsgBox("No se encuentra el archivo " & RPTPth & _
               " necesario para generar el reporte.", MsgBoxStyle.Critical, "ARCHIVO NO ENCONTRADO")
            ' Returns before the wait cursor is set, so no cursor reset is needed.
            Exit Sub
        End If
        Cursor = Cursors.WaitCursor
        Application.DoEvents()


        ' Example: TDS 1, TDP 3, PER 2 gives Trimestres(1), "Abril_Mayo_Junio" with underscores
        ' kept. TDP 6 ignores PER, and any other TDS or TDP leaves the caption empty.
        Select Case TDS
            Case 1
                Select Case TDP
                    Case 1
                        DescPer = Meses(PER - 1)
                    Case 2
                        DescPer = Bimestres(PER - 1)
                    Case 3
                        DescPer = Trimestres(PER - 1)
                    Case 4
                        DescPer = Cuatrimestres(PER - 1)
                    Case 5
                        DescPer = Semestres(PER - 1)
                    Case 6
                        DescPer = "ANUAL"
                End Select
            Case 2
                ' FDI and FDT are Objects and are concatenated in their default string form.
                DescPer = "PERIODO: " & FDI & " al " & FDT
        End Select

        Dim CPrms As New CrystalDecisions.Shared.ParameterFields
        Dim PrmFld1 As New CrystalDecisions.Shared.ParameterField
        Dim PrmldV1 As New CrystalDecisions.Shared.ParameterDiscreteValue

        PrmFld1.ParameterFieldName = "DescripcionPeriodo"
        PrmldV1.Value = DescPer
        PrmFld1.CurrentValues.Add(PrmldV1)

        CPrms.Add(PrmFld1)
        ' The caption reaches the report through the viewer's ParameterFieldInfo rather than
        ' through the ReportDocument.
        CrystalReportViewer1.ParameterFieldInfo = CPrms


        If DS.Tables.Contains("IYE") Then
            Dim GenRpt As New CrystalDecisions.CrystalReports.Engine.ReportDocument

            GenRpt.Load(RPTPth)
            If Not DS.Tables.Contains("Encabezado") Then DS.Tables.Add("Encabezado")
            ' The header table goes to the subreport named rptEncabezadoGV.rpt inside the loaded
            ' report file.
            GenRpt.Subreports("rptEncabezadoGV.rpt").SetDataSource(DS.Tables("Encabezado"))

            GenRpt.SetDataSource(DS.Tables("IYE"))
            CrystalReportViewer1.ReportSource = GenRpt
            If pReporte IsNot Nothing Then
                pReporte.Close()
                pReporte.Dispose()
            End If
            pReporte = GenRpt
            CrystalReportViewer1.Show()
            CrystalReportViewer1.Visible = True
        End If

        Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

End Class
