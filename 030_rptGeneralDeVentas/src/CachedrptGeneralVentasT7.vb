Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.ComponentModel

''' <summary>
''' Wraps rptGeneralVentasT7 as a component that implements ICachedReport, so a Crystal Reports
''' viewer or cache can get new instances of the report through CreateReport. Caching is on,
''' database logon info is not shared, and the timeout is the library default. Every setter discards
''' its value, so these settings can change only by overriding the Overridable members.
''' </summary>
<ToolboxBitmap(GetType(ExportOptions), "report.bmp")> _
Public Class CachedrptGeneralVentasT7
  Inherits Component
  Implements ICachedReport

  Public Overridable Function CreateReport() As ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
    Dim rpt As New rptGeneralVentasT7
    ' Each call builds a new report. Handing over this component's Site gives it the same
    ' container services, and Site is Nothing when the component is not sited.
    rpt.Site = Me.Site
    Return rpt
  End Function

#Region "Implementation of ICachedReport"

  Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
    ' Default key generation is based on order of parameters 
    ' appearing in URL/Request.Form 
    ' Write your own implementation using the RequestContext, if the 
    ' report content depends on parameter values
    ' e.g. return a string based on a combination of the userid+reportname+parameter values
    Return Nothing
  End Function


  Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
    Get
      ' Setting this property to False has no effect, so only an override can turn caching off.
      Return True
    End Get
    Set(ByVal Value As Boolean)
      ' Do Nothing 
    End Set
  End Property

  Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
    Get
      Return False
    End Get
    Set(ByVal Value As Boolean)
      ' Do Nothing 
    End Set
  End Property

  Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
    Get
      ' The lifetime always comes from the library constant.
      Return CachedReportConstants.DEFAULT_TIMEOUT
    End Get
    Set(ByVal Value As TimeSpan)
      ' Do Nothing 
    End Set
  End Property

#End Region
End Class
