Option Explicit On
Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared

''' <summary>
''' The toolbox icon is the "report.bmp" resource found beside the ExportOptions type, not one in
''' this assembly.
''' </summary>
<ToolboxBitmapAttribute(GetType(ExportOptions), "report.bmp")> _
Public Class Cachedrptp38adeclaration
    Inherits Component
    Implements ICachedReport

    Public Sub New()
        MyBase.New()
    End Sub

#Region "ICachedReport Implemetation"
    ''' <summary>
    ''' Always cacheable, and any value assigned is dropped.
    ''' </summary>
    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)

        End Set

    End Property

    ''' <summary>
    ''' Always False, and any value assigned is dropped.
    ''' </summary>
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal value As Boolean)

        End Set
    End Property

    ''' <summary>
    ''' Every cached report here uses the one shared default timeout, and any value assigned is
    ''' dropped.
    ''' </summary>
    Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT

        End Get
        Set(ByVal value As TimeSpan)

        End Set
    End Property


    ''' <summary>
    ''' Builds a fresh report on every call and hands on this component's Site, which is Nothing
    ''' unless the wrapper is sited in a container.
    ''' </summary>
    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport

        Dim rpt As rptp38adeclaration = New rptp38adeclaration
        rpt.Site = Me.Site
        Return rpt


    End Function

    ''' <summary>
    ''' The request is never looked at, so this always returns Nothing.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        'The key will be used to identify this cached report object in Cache
        'If the overridden GetCustomizedCacheKey return the same key
        'Report Cache Server will return you the same cached report object if it exists in the cache
        'If you want the Report Cache Server to manage the different copies of cache report objects
        'return null or the empty string.
        Dim Key As String = Nothing

        Return Key
    End Function
#End Region

End Class
