Imports CrystalDecisions.ReportSource

''' <summary>
''' Lets a viewer keep a loaded rptcompanytotalslocation and reuse it. Every setter below discards
''' its value, so these settings cannot be changed from outside.
''' </summary>
<ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class Cachedrptcompanytotalslocation
    Inherits System.ComponentModel.Component
    Implements CrystalDecisions.ReportSource.ICachedReport

    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property

    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            ' Always False, so this wrapper never opts into sharing its database logon with other
            ' reports.
            Return False
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As System.TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal Value As System.TimeSpan)
        End Set
    End Property

    ''' <summary>
    ''' Builds a new report on every call. Passing Site on keeps the report in the same container as
    ''' this component.
    ''' </summary>
    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim rptDoc As rptcompanytotalslocation

        rptDoc = New rptcompanytotalslocation()

        rptDoc.Site = Site
        Return rptDoc

    End Function

    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        Dim key As String
        ' The request is never read. Cached viewers are therefore told apart only by parameter
        ' values and locale.
        key = Nothing

        '   Optional: provide your own caching key for more control over how viewers are cached.  
        '   The following code from the Configurationless Report Caching technique should be 
        '   modified as necessary to build your own key to indicate uniqueness of the report.  
        '   If the following code is kept intact, all viewers will be cached based on identical 
        '   report parameters (not recommended).
        '   Note that the custom key MUST be prefixed with the report name followed by a 
        '   semicolon.  For example: "MyReport.rpt;CustomerReportFor:ALFKI;en-US;100;False;True"
        '   If a non-null/empty key is not returned, caching will default to using report 
        '   parameter values and locale to identify unique viewers.
        Return key
    End Function
End Class
