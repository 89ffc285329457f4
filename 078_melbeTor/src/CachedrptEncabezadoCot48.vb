''' <summary>
''' A cached report source for a Report Class deriving from ReportDocument.
''' <para>The CacheTimeOut property defines the caching duration of a report in Cache and defaults to 10 minutes.
''' Use  this to decrease or increase caching duration as required. </para>
''' <para>In some cases, you may get the cached report with same parameters but different database login credentials
''' you should change the values of the  <see cref="F:CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_CACHE_PRIORITY_VALUE"></see>
''' and the  <see cref="F:CrystalDecisions.ReportSource.CachedReportConstants.DB_USERNAME_PARAM"></see> constants
''' used in creating the key with your own database logon user name parameter used within the report that changes
''' , depending on your application logic.
''' </para>
''' <para>
''' E.g.,<code>public const string DEFAULT_CACHE_PRIORITY_VALUE = "A";  </code>
'''  and
''' <code> public const string DB_USERNAME_PARAM = "@Operator";  </code>
''' </para>
''' <para>
''' Your application may also want to affect the generated cache key based on the request context like database credentials,
''' formula fields, etc. To do this you can override the GetCustomizedCacheKey() method to add extra information 
''' to the default key and return your own key for cache access need. Typically the default key should suffice unless you
''' have changes that can occur and you need different cached report for those changes.
''' </para>
''' <para>
''' Note that multiple threads accessing the same report will not cause additional
''' Cache entries. However, different threads accessing the <see cref="T:CrystalDecisions.ReportSource.CachedReportSource"></see> that create the cached report 
''' within a small time span may result in  creating additional copies in Cache before the first cached report gets cached. 
''' </para>
''' </summary>
<System.Drawing.ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> Public Class CachedrptEncabezadoCot48
    Inherits System.ComponentModel.Component
    Implements CrystalDecisions.ReportSource.ICachedReport

    ''' <summary>
    ''' Creates an instance of the ReportDocument object derived from Report Class rptEncabezadoCot48.
    ''' </summary>
    ''' <returns>An instance of ReportDocument object </returns>
    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        ' Each call builds a new rptEncabezadoCot48. Reuse across requests comes from the cache
        ' that calls this method, not from this class.
        Dim rpt As New rptEncabezadoCot48
        ' This hands the report the same container and services as this component. If this
        ' component has no Site, the report's Site is Nothing.
        rpt.Site = Me.Site
        Return rpt
    End Function

    ''' <param name="request">Current RequestContext</param>
    ''' <returns>A customized cache key string</returns>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        ' The request context is never read, so every request for this header report shares one
        ' key. Returning Nothing leaves the default cache key in use. Build a key from the request
        ' here only if separate cached copies are needed per user or per value.
        Dim key As String = Nothing
        Return key
    End Function

    ''' <summary>
    ''' Gets or sets a value indicating whether a cached report will be used.
    ''' <para>Set this value to true to enable report caching to enable reports to be cached that have this type  of ICachedReport. The default setting is True.
    ''' </para>
    ''' </summary>
    ''' <returns>True if report caching is on; otherwise False.</returns>
    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            ' The setter ignores its value, so assigning False leaves caching on. Turning caching
            ' off for this report requires an override.
            Return True
        End Get
        Set(ByVal Value As Boolean)
            '  no-op
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the  duration the report to be cached. The default value is 10 minutes.
    ''' </summary>
    ''' <value>TimeSpan</value>
    ''' <returns>Time period to be cached</returns>
    ''' <remarks>This property is ignored when IsCacheable property is false; Else
    ''' this should be greater than Zero  to enable report caching
    ''' </remarks>
    Public Overridable Property CacheTimeOut() As System.TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            ' Values given to the setter are discarded, so changing the duration requires
            ' overriding this getter.
            Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal Value As System.TimeSpan)
            '  no-op
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets a value indicating whether to share the Database Logon information of the main report
    ''' with its SubReports.
    ''' </summary>
    ''' <value>Boolean</value>
    ''' <returns>True if DB Logon is to be shared between the main report and the subreports
    ''' ; otherwise False </returns>
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            ' The setter ignores its value, so this stays False. Each subreport therefore keeps
            ' its own database logon and must be given its logon information separately.
            Return False
        End Get
        Set(ByVal Value As Boolean)
            ' no-op
        End Set
    End Property

End Class
