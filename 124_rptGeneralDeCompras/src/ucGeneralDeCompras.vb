' Shows the general purchases report inside a user control. The caller sets the write-only
' properties and then calls InicializarControl, which copies the connection, warehouse and user
' into the period filter. Each time the filter raises BuscandoInformacion, the handler checks that
' the prefixed report file exists and loads the branch header and the filter's purchases into one
' DataSet. It then builds the period caption as a report parameter and binds both tables to a
' newly loaded report document. Resize keeps the filter above the viewer.
Imports clsAVI7N
Imports System.IO

''' <summary>
''' The general purchases report, written from its caller (046 AlmRepComGeneralDeCompras_Click, which
''' opens it as it opens 054's cash flow) and from that sibling: a period filter above a report
''' viewer. Each search raised by the filter queries the branch header and the purchases of the
''' period (clsRptsCompras.ReporteGeneralDeCompras), and binds them to the report file
''' rptGeneralDeCompras.rpt with the period caption.
''' </summary>
Public Class ucGeneralDeCompras
    Const rptGeneralDeCompras As String = "rptGeneralDeCompras.rpt"

    Dim pSVR As String = Nothing
    Dim pBDD As String = Nothing
    Dim pDGyCP As New DataSet
    Dim pAlmacen As Integer = 0
    Dim pAlmacenNombre As String = Nothing
    Dim pNombreDeUsuario As String = Nothing
    Dim pPFIJO As String = ""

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

    Private Sub ucGeneralDeCompras_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' As 054: the filter's own Resize lays its panels out 533 pixels narrower than itself, and the
        ' viewer lies below it.
        UcFiltroPeriodos1.Width = Me.Width + 525
        CrystalReportViewer1.Top = UcFiltroPeriodos1.Bottom + 5
        CrystalReportViewer1.Width = Me.Width - 5
        ' The viewer's height leaves a fixed 208 pixels above it, so a 700-pixel-high control
        ' gives a 492-pixel viewer.
        CrystalReportViewer1.Height = Me.Height - (163 + 45)
    End Sub

    ''' <summary>
    ''' Call this only after SVR, BDD, Almacen, AlmacenNombre and NombreDeUsuario are set, because
    ''' it copies their current values into the filter; setting a property afterwards does not reach
    ''' the filter.
    ''' </summary>
    Sub InicializarControl()
        UcFiltroPeriodos1.SRV = pSVR
        UcFiltroPeriodos1.BDD = pBDD
        UcFiltroPeriodos1.Formulario = "RGC"
        UcFiltroPeriodos1.VideoTutorial = ""
        UcFiltroPeriodos1.Almacen = pAlmacen
        UcFiltroPeriodos1.AlmacenNombre = pAlmacenNombre
        UcFiltroPeriodos1.NombreDeUsuario = pNombreDeUsuario
        UcFiltroPeriodos1.InicializarControl()
    End Sub

    Private Sub UcFiltroPeriodos1_BuscandoInformacion() Handles UcFiltroPeriodos1.BuscandoInformacion
        ' The filter's selection kind, period kind and period are read as integers so the caption
        ' below can compare and index with them.
        Dim TDS As Integer = CInt(UcFiltroPeriodos1.TipoDeSeleccion)
        Dim TDP As Integer = CInt(UcFiltroPeriodos1.TipoDePeriodo)
        Dim PER As Integer = CInt(UcFiltroPeriodos1.Periodo)
        Dim FDI = UcFiltroPeriodos1.FechaDeInicio
        Dim FDT = UcFiltroPeriodos1.FechaDeTermino

        ' The prefix is trimmed and glued to the file name, and a Nothing prefix counts as none,
        ' so a prefix of " A" gives "ArptGeneralDeCompras.rpt" under the startup folder.
        Dim RPTPth As String = Path.Combine(Application.StartupPath, If(pPFIJO, "").Trim & rptGeneralDeCompras)
        If Not File.Exists(RPTPth) Then
            MsgBox("No se encuentra el archivo " & RPTPth & " necesario para generar el reporte.", MsgBoxStyle.Critical, "ARCHIVO NO ENCONTRADO")
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor
        Dim Datos As New DataSet
        ' Each search builds a new DataSet, so no rows from an earlier period carry over.
        Datos.Tables.Add("Encabezado").Load(New clsGARLERA7N.clsConsEncabezados().RSEncabezadoDeReportes(pBDD, pSVR, pAlmacen))
        Datos.Tables.Add("Compras").Load(New clsRptsCompras().ReporteGeneralDeCompras(pBDD, pSVR, pAlmacen, TDS, TDP, PER, UcFiltroPeriodos1.Año,
                                             FDI, FDT, UcFiltroPeriodos1.SoloLosPrimeros, UcFiltroPeriodos1.Primeros,
                                             UcFiltroPeriodos1.Orden, UcFiltroPeriodos1.Direccion, UcFiltroPeriodos1.Presentacion))

        ' The caption, as 054 makes it: the period's name, ANUAL, or the date range.
        Dim DescPer As String = ""
        If TDS = 1 Then
            Dim Nombres As Type() = {GetType(clsUIFiltros.Meses), GetType(clsUIFiltros.Bimestres), GetType(clsUIFiltros.Trimestres), GetType(clsUIFiltros.Cuatrimestres), GetType(clsUIFiltros.Semestres)}
            ' PER counts from 1. With TDP = 3 and PER = 2 the caption is the second name of the
            ' Trimestres enum. A TDP outside 1 to 6 gives an empty caption, and so does a TDS
            ' other than 1 or 2.
            DescPer = If(TDP = 6, "ANUAL", If(TDP >= 1 AndAlso TDP <= 5, [Enum].GetNames(Nombres(TDP - 1))(PER - 1), ""))
        ElseIf TDS = 2 Then
            DescPer = "PERIODO: " & FDI & " al " & FDT
        End If
        Dim CPrms As New CrystalDecisions.Shared.ParameterFields
        Dim PrmFld1 As New CrystalDecisions.Shared.ParameterField With {.ParameterFieldName = "DescripcionPeriodo"}
        PrmFld1.CurrentValues.Add(New CrystalDecisions.Shared.ParameterDiscreteValue With {.Value = DescPer})
        CPrms.Add(PrmFld1)
        ' The caption reaches the report through the viewer's parameter list, not through the
        ' report document.
        CrystalReportViewer1.ParameterFieldInfo = CPrms

        Dim GenRpt As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        GenRpt.Load(RPTPth)
        ' The header subreport and the main report each take their own table from the same
        ' DataSet.
        GenRpt.Subreports("rptEncabezadoGV.rpt").SetDataSource(Datos.Tables("Encabezado"))
        GenRpt.SetDataSource(Datos.Tables("Compras"))
        CrystalReportViewer1.ReportSource = GenRpt
        CrystalReportViewer1.Visible = True
        Cursor = Cursors.Default
    End Sub
End Class
