' This file and all the classes in it exist for caching purposes
Option Strict Off
Option Explicit On

Imports System
Imports System.Security.Permissions
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared

''' <summary>
''' Hands out a new rptConfiguracion48 through the cached-report interface, so a report source may
''' cache and reuse it.
''' </summary>
<ToolboxBitmapAttribute(GetType(ExportOptions), "report.bmp")>
Public Class CachedrptConfiguracion48
    Inherits System.ComponentModel.Component
    Implements ICachedReport

    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        Dim rpt As ReportDocument
        rpt = New rptConfiguracion48
        ' Passes on this component's Site so the report joins the same container.
        rpt.Site = Site
        Return rpt
    End Function
    Public Overridable Function GetCustomizedCacheKey(request As RequestContext) As String _
        Implements ICachedReport.GetCustomizedCacheKey
        ' The default is to return a Nothing reference (Visual Basic) or a null reference (C#) for 
        ' this method in which case the report source will compute a cache key.  To use a 
        ' customized report cache key, return the desired string from this method.
        Dim key As String = Nothing
        Return key
    End Function
    '
    ' Summary:
    '     Gets or sets a System.Boolean value indicating whether the report object is cacheable.
    '
    ' Returns:
    '     If the value is True, then the report object may be cached and reused.
    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            ' Always True. The setter ignores any assigned value.
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property
    '
    ' Summary:
    '     Gets or sets a System.Boolean value indicating whether the database logon info
    '     is to be shared between cached instances of the report.
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            ' Always False, so cached instances never share database logon info. Assignments are
            ' ignored.
            Return False
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property
    '
    ' Summary:
    '     Gets or sets a System.TimeSpan value indicating the length of time to keep a report
    '     in a cache.
    '
    ' Returns:
    '     The time to keep a report in a cache.
    Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            ' Always the library default timeout. The setter does nothing.
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal value As TimeSpan)
        End Set
    End Property
End Class
