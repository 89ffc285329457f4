' STAND-IN (stubs/CrystalDecisions): replaces the Crystal Reports libraries (CrystalDecisions.Shared,
' CrystalDecisions.CrystalReports.Engine, CrystalDecisions.ReportSource, CrystalDecisions.Windows.Forms),
' the report renderer the program's report screens use. It renders nothing: a report renderer is not
' rebuilt. It declares only the members the program calls, and keeps what it is given (the report file,
' the data of the report and of each subreport, the parameters, the viewer's report) so the report code
' runs as written. Printing and exporting produce nothing.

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
        Private ReadOnly pSubreportes As New Dictionary(Of String, ReportDocument)(StringComparer.OrdinalIgnoreCase)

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

        ''' <summary>Prints nothing: there is no renderer.</summary>
        Public Sub PrintToPrinter(ByVal copias As Integer, ByVal intercalar As Boolean, ByVal paginaInicial As Integer, ByVal paginaFinal As Integer)
        End Sub

        ''' <summary>Writes nothing: there is no renderer.</summary>
        Public Sub ExportToDisk(ByVal formato As CrystalDecisions.Shared.ExportFormatType, ByVal archivo As String)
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
    ''' The report viewer: a plain control that keeps the report and the parameters it is given and
    ''' shows nothing of them.
    ''' </summary>
    Public Class CrystalReportViewer
        Inherits Control

        Public Property ReportSource As Object
        Public Property ParameterFieldInfo As CrystalDecisions.Shared.ParameterFields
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
    End Class

End Namespace
