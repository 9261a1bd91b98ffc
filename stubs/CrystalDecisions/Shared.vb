' Stand-in for CrystalDecisions.Shared, CrystalDecisions.ReportSource and the report viewer of
' CrystalDecisions.Windows.Forms: the enumerations and structures the code sets, the interface of
' the generated Cached* report components, and a viewer that shows the plainly rendered report.

Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine

Namespace CrystalDecisions.Shared

  Public Enum ExportFormatType
    PortableDocFormat = 5
  End Enum

  Public Enum PaperOrientation
    DefaultPaperOrientation = 0
    Portrait = 1
    Landscape = 2
  End Enum

  ''' <summary>Paper sizes by their printer codes (the same numbers as PaperKind).</summary>
  Public Enum PaperSize
    DefaultPaperSize = 0
  End Enum

  ''' <summary>Paper bins by their printer codes (the same numbers as PaperSourceKind).</summary>
  Public Enum PaperSource
    Auto = 7
  End Enum

  Public Enum PrinterDuplex
    [Default] = 0
  End Enum

  Public Enum AreaSectionKind
    Detail = 4
    GroupFooter = 5
  End Enum

  Public Enum ReportObjectKind
    FieldObject = 1
    TextObject = 2
    BoxObject = 4
    SubreportObject = 5
  End Enum

  ''' <summary>Page margins in twips.</summary>
  Public Structure PageMargins
    Public leftMargin As Integer
    Public topMargin As Integer
    Public rightMargin As Integer
    Public bottomMargin As Integer
  End Structure

  ''' <summary>Named by the generated Cached* components only as the owner of their toolbox icon.</summary>
  Public Class ExportOptions
  End Class

  Public Class RequestContext
  End Class

End Namespace

Namespace CrystalDecisions.ReportSource

  Public Interface ICachedReport
    Property IsCacheable As Boolean
    Property ShareDBLogonInfo As Boolean
    Property CacheTimeOut As TimeSpan
    Function CreateReport() As ReportDocument
    Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String
  End Interface

  Public NotInheritable Class CachedReportConstants
    Public Shared ReadOnly DEFAULT_TIMEOUT As TimeSpan = TimeSpan.FromHours(6)
  End Class

End Namespace

Namespace CrystalDecisions.Windows.Forms

  ''' <summary>Shows the report set as ReportSource, rendered plainly as text.</summary>
  Public Class CrystalReportViewer
    Inherits UserControl

    Private ReadOnly mobjView As New PlainReportView
    Private mobjSource As Object

    Public Sub New()
      Controls.Add(mobjView)
    End Sub

    Public Property ActiveViewIndex As Integer

    Public Property ReportSource As Object
      Get
        Return mobjSource
      End Get
      Set(ByVal value As Object)
        mobjSource = value
        If TypeOf value Is CrystalDecisions.ReportSource.ICachedReport Then value = CType(value, CrystalDecisions.ReportSource.ICachedReport).CreateReport()
        mobjView.ShowReport(If(TypeOf value Is ReportDocument, CType(value, ReportDocument).ToPlainReport(), Nothing))
      End Set
    End Property

    ''' <summary>Zoom in percent.</summary>
    Public Sub Zoom(ByVal ZoomLevel As Integer)
      mobjView.SetZoom(ZoomLevel)
    End Sub

  End Class

End Namespace
