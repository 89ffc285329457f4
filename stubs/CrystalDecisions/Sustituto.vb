' STAND-IN (stubs/CrystalDecisions): replaces the Crystal Reports libraries (CrystalDecisions.Shared,
' CrystalDecisions.CrystalReports.Engine, CrystalDecisions.ReportSource, CrystalDecisions.Windows.Forms),
' the report renderer the program's report screens use. It renders nothing: a report renderer is not
' rebuilt. It declares only the members the program calls, and keeps what it is given (the report file,
' the data of the report and of each subreport, the parameters, the viewer's report) so the report code
' runs as written, and its viewer shows them in plain grids. Printing produces nothing but the name of
' the printer it was sent to, kept in order (ReportDocument.Impresoras); an export writes
' the file it is asked for with what the report was handed (its tables and its subreports' tables), as
' plain tab-separated text: no layout, whatever the format asked for.

Namespace CrystalDecisions.Shared

    ''' <summary>A report parameter, as the report classes name it.</summary>
    Public Interface IParameterField
        Property ParameterFieldName As String
        ReadOnly Property CurrentValues As ParameterValues
    End Interface

    ''' <summary>A value given to a parameter.</summary>
    Public MustInherit Class ParameterValue
    End Class

    ''' <summary>A single value given to a parameter.</summary>
    Public Class ParameterDiscreteValue
        Inherits ParameterValue
        Public Property Value As Object
    End Class

    ''' <summary>The values given to a parameter.</summary>
    Public Class ParameterValues
        Inherits List(Of ParameterValue)
    End Class

    ''' <summary>A named parameter with the values given to it.</summary>
    Public Class ParameterField
        Implements IParameterField
        Public Property ParameterFieldName As String Implements IParameterField.ParameterFieldName
        Public ReadOnly Property CurrentValues As New ParameterValues Implements IParameterField.CurrentValues
    End Class

    ''' <summary>The parameters handed to a viewer.</summary>
    Public Class ParameterFields
        Inherits List(Of ParameterField)
    End Class

    Public Enum ExportFormatType
        NoFormat = 0
        PortableDocFormat = 5
    End Enum

    ''' <summary>Named by the report classes' toolbox attribute only.</summary>
    Public Class ExportOptions
    End Class

    ''' <summary>The request a cached report's key may be made from.</summary>
    Public Class RequestContext
    End Class

End Namespace

Namespace CrystalDecisions.CrystalReports.Engine

    ''' <summary>A section of a report's layout.</summary>
    Public Class Section
    End Class

    Public Class Sections
        Inherits List(Of Section)
    End Class

    ''' <summary>The layout of a report: its sections.</summary>
    Public Class ReportDefinition
        Public ReadOnly Property Sections As New Sections
    End Class

    Public Class ParameterFieldDefinitions
        Inherits List(Of CrystalDecisions.Shared.IParameterField)
    End Class

    ''' <summary>The data side of a report: its parameters.</summary>
    Public Class DataDefinition
        Public ReadOnly Property ParameterFields As New ParameterFieldDefinitions
    End Class

    Public Class PrintOptions
        Public Property PrinterName As String = ""
    End Class

    ''' <summary>The subreports of a report, by name; each keeps the data it is given.</summary>
    Public Class Subreports
        Implements IEnumerable(Of KeyValuePair(Of String, ReportDocument))
        Private ReadOnly pSubreportes As New Dictionary(Of String, ReportDocument)(StringComparer.OrdinalIgnoreCase)

        Public Function GetEnumerator() As IEnumerator(Of KeyValuePair(Of String, ReportDocument)) Implements IEnumerable(Of KeyValuePair(Of String, ReportDocument)).GetEnumerator
            Return pSubreportes.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function

        Default Public ReadOnly Property Item(ByVal nombre As String) As ReportDocument
            Get
                If Not pSubreportes.ContainsKey(nombre) Then pSubreportes(nombre) = New ReportDocument
                Return pSubreportes(nombre)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' A report: the file it was loaded from and the data it was given. It renders nothing.
    ''' </summary>
    Public Class ReportDocument
        Inherits System.ComponentModel.Component

        Private pOrigenDeDatos As Object

        ''' <summary>The tables the report was given (a DataSet's tables, or the one table).</summary>
        Public ReadOnly Property Tablas As IEnumerable(Of DataTable)
            Get
                If TypeOf pOrigenDeDatos Is DataSet Then Return CType(pOrigenDeDatos, DataSet).Tables.Cast(Of DataTable)()
                If TypeOf pOrigenDeDatos Is DataTable Then Return {CType(pOrigenDeDatos, DataTable)}
                Return {}
            End Get
        End Property

        Public ReadOnly Property FileName As String = ""
        Public ReadOnly Property Subreports As New Subreports
        Public ReadOnly Property PrintOptions As New PrintOptions
        Public ReadOnly Property DataDefinition As New DataDefinition
        Public ReadOnly Property ReportDefinition As New ReportDefinition

        ''' <summary>Takes the report file; like the renderer, a file that is not there is an error.</summary>
        Public Sub Load(ByVal archivo As String)
            If Not System.IO.File.Exists(archivo) Then
                Throw New System.IO.FileNotFoundException("No se encuentra el reporte " & archivo, archivo)
            End If
            _FileName = archivo
        End Sub

        Public Sub SetDataSource(ByVal datos As DataTable)
            pOrigenDeDatos = datos
        End Sub

        Public Sub SetDataSource(ByVal datos As DataSet)
            pOrigenDeDatos = datos
        End Sub

        ''' <summary>The printer each report was sent to, in order, as its print options named it.</summary>
        Public Shared ReadOnly Property Impresoras As New List(Of String)

        ''' <summary>Prints nothing: there is no renderer. The printer named is kept in Impresoras.</summary>
        Public Sub PrintToPrinter(ByVal copias As Integer, ByVal intercalar As Boolean, ByVal paginaInicial As Integer, ByVal paginaFinal As Integer)
            Impresoras.Add(PrintOptions.PrinterName)
        End Sub

        ''' <summary>
        ''' Writes the file asked for: no layout (there is no renderer), the report's tables and its
        ''' subreports' tables as its viewer shows them, one block each, as tab-separated text.
        ''' </summary>
        Public Sub ExportToDisk(ByVal formato As CrystalDecisions.Shared.ExportFormatType, ByVal archivo As String)
            Dim texto As New System.Text.StringBuilder
            Dim bloques = Tablas.Select(Function(t) New KeyValuePair(Of String, DataTable)(t.TableName, t)).Concat(
                Subreports.SelectMany(Function(s) s.Value.Tablas.Select(Function(t) New KeyValuePair(Of String, DataTable)(s.Key & ": " & t.TableName, t))))
            For Each t In bloques
                texto.AppendLine("[" & t.Key & "]")
                texto.AppendLine(String.Join(vbTab, t.Value.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName)))
                For Each r As DataRow In t.Value.Rows
                    texto.AppendLine(String.Join(vbTab, r.ItemArray))
                Next
            Next
            System.IO.File.WriteAllText(archivo, texto.ToString())
        End Sub

        Public Sub Close()
            pOrigenDeDatos = Nothing
            _FileName = ""
        End Sub
    End Class

    ''' <summary>The base of the report classes compiled from a report file.</summary>
    Public MustInherit Class ReportClass
        Inherits ReportDocument
        Public Overridable Property ResourceName As String
        Public Overridable Property NewGenerator As Boolean
        Public Overridable Property FullResourceName As String
    End Class

End Namespace

Namespace CrystalDecisions.ReportSource

    Public Interface ICachedReport
        Property IsCacheable As Boolean
        Property ShareDBLogonInfo As Boolean
        Property CacheTimeOut As TimeSpan
        Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument
        Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String
    End Interface

    Public Class CachedReportConstants
        Public Shared ReadOnly DEFAULT_TIMEOUT As TimeSpan = TimeSpan.FromMinutes(10)
    End Class

End Namespace

Namespace CrystalDecisions.Windows.Forms

    Public Enum ToolPanelViewType
        None = 0
        GroupTree = 1
        ParameterPanel = 2
    End Enum

    ''' <summary>
    ''' The report viewer: it lays out nothing. It shows what it was handed in plain grids, one tab
    ''' each: the parameters (name and value), and every table of the report and of its subreports.
    ''' </summary>
    Public Class CrystalReportViewer
        Inherits Control

        Private ReadOnly pPestanas As New TabControl With {.Dock = DockStyle.Fill, .Name = "tcDatos"}
        Private pReporte As Object
        Private pParametros As CrystalDecisions.Shared.ParameterFields

        Public Sub New()
            Controls.Add(pPestanas)
        End Sub

        Public Property ReportSource As Object
            Get
                Return pReporte
            End Get
            Set(value As Object)
                pReporte = value
                MostrarDatos()
            End Set
        End Property

        Public Property ParameterFieldInfo As CrystalDecisions.Shared.ParameterFields
            Get
                Return pParametros
            End Get
            Set(value As CrystalDecisions.Shared.ParameterFields)
                pParametros = value
                MostrarDatos()
            End Set
        End Property

        Public Property ActiveViewIndex As Integer = -1
        Public Property BorderStyle As BorderStyle = BorderStyle.None
        Public Property ShowCloseButton As Boolean = True
        Public Property ShowCopyButton As Boolean = True
        Public Property ShowExportButton As Boolean = True
        Public Property ShowGroupTreeButton As Boolean = True
        Public Property ShowLogo As Boolean = True
        Public Property ShowParameterPanelButton As Boolean = True
        Public Property ShowPrintButton As Boolean = True
        Public Property ShowRefreshButton As Boolean = True
        Public Property ToolPanelView As ToolPanelViewType = ToolPanelViewType.GroupTree
        Public Property ToolPanelWidth As Integer = 200

        ''' <summary>A tab named nombre holding a read-only grid of tabla.</summary>
        Private Sub AgregarPestana(nombre As String, tabla As DataTable)
            Dim rejilla As New DataGridView With {.Dock = DockStyle.Fill, .Name = "dgv" & nombre, .ReadOnly = True,
                                                  .AllowUserToAddRows = False}
            For Each c As DataColumn In tabla.Columns
                rejilla.Columns.Add(c.ColumnName, c.ColumnName)
            Next
            For Each r As DataRow In tabla.Rows
                rejilla.Rows.Add(r.ItemArray)
            Next
            Dim pestana As New TabPage(nombre) With {.Name = nombre}
            pestana.Controls.Add(rejilla)
            pPestanas.TabPages.Add(pestana)
        End Sub

        Private Sub MostrarDatos()
            pPestanas.TabPages.Clear()
            If pParametros IsNot Nothing Then
                Dim valores As New DataTable("Parametros")
                valores.Columns.Add("Parametro")
                valores.Columns.Add("Valor")
                For Each p As CrystalDecisions.Shared.ParameterField In pParametros
                    For Each v In p.CurrentValues.OfType(Of CrystalDecisions.Shared.ParameterDiscreteValue)()
                        valores.Rows.Add(p.ParameterFieldName, v.Value)
                    Next
                Next
                AgregarPestana("Parametros", valores)
            End If
            Dim reporte = TryCast(pReporte, CrystalDecisions.CrystalReports.Engine.ReportDocument)
            If reporte Is Nothing Then Exit Sub
            For Each t In reporte.Tablas
                AgregarPestana(t.TableName, t)
            Next
            For Each s In reporte.Subreports
                For Each t In s.Value.Tablas
                    AgregarPestana(s.Key & ": " & t.TableName, t)
                Next
            Next
        End Sub
    End Class

End Namespace
