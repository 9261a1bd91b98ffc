' Stand-in for CrystalDecisions.CrystalReports.Engine (the Crystal Reports engine). No report
' design (.rpt) can be loaded, so the design objects that the code sets (sections, report objects,
' groups, formula fields, database fields, subreports) are made when first asked for by index or
' name. The report keeps the data and formula values it is given and renders them plainly.

Imports System.ComponentModel
Imports System.Data
Imports System.IO
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.CrystalReports.Engine

  ''' <summary>A list of design objects made on first use: by index (growing the list) or by name.</summary>
  Public MustInherit Class DesignCollection(Of T As Class)
    Implements IEnumerable

    Protected ReadOnly mcolItems As New List(Of T)

    Protected MustOverride Function Create(ByVal vstrName As String) As T
    Protected MustOverride Function ItemName(ByVal vobjItem As T) As String

    Protected Function GetItem(ByVal Index As Object) As T
      If TypeOf Index Is String Then
        Dim objFound As T = mcolItems.FirstOrDefault(Function(o) String.Equals(ItemName(o), CStr(Index), StringComparison.OrdinalIgnoreCase))
        If objFound Is Nothing Then
          objFound = Create(CStr(Index))
          mcolItems.Add(objFound)
        End If
        Return objFound
      End If
      Dim intIndex As Integer = CInt(Index)
      Do While mcolItems.Count <= intIndex
        mcolItems.Add(Create(""))
      Loop
      Return mcolItems(intIndex)
    End Function

    Public ReadOnly Property Count As Integer
      Get
        Return mcolItems.Count
      End Get
    End Property

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
      Return mcolItems.GetEnumerator()
    End Function

  End Class

  Public Class ReportDocument
    Inherits Component

    Private ReadOnly mobjDatabase As New Database
    Private ReadOnly mobjDataDefinition As New DataDefinition
    Private ReadOnly mobjReportDefinition As New ReportDefinition
    Private ReadOnly mobjPrintOptions As New PrintOptions
    Private ReadOnly mobjSubreports As New Subreports

    Public Property Name As String = ""

    Public ReadOnly Property Database As Database
      Get
        Return mobjDatabase
      End Get
    End Property

    Public ReadOnly Property DataDefinition As DataDefinition
      Get
        Return mobjDataDefinition
      End Get
    End Property

    Public ReadOnly Property ReportDefinition As ReportDefinition
      Get
        Return mobjReportDefinition
      End Get
    End Property

    Public ReadOnly Property PrintOptions As PrintOptions
      Get
        Return mobjPrintOptions
      End Get
    End Property

    Public ReadOnly Property Subreports As Subreports
      Get
        Return mobjSubreports
      End Get
    End Property

    ''' <summary>Takes the report's rows: a DataSet, DataTable, data reader, list or ADO recordset.</summary>
    Public Sub SetDataSource(ByVal val As Object)
      mobjDatabase.SetData(PlainReport.ToTables(val))
    End Sub

    Public Sub Refresh()
    End Sub

    Public Sub Close()
      mobjDatabase.SetData(New List(Of DataTable))
    End Sub

    ''' <summary>The report as the plain renderer draws it: its name, formula values and data, then
    ''' each subreport that was given data.</summary>
    Friend Function ToPlainReport() As PlainReport
      Dim objReport As New PlainReport With {.Title = ReportTitle()}
      AddTo(objReport)
      Return objReport
    End Function

    Private Sub AddTo(ByVal robjReport As PlainReport)
      For Each objFormula As FormulaFieldDefinition In mobjDataDefinition.FormulaFields
        robjReport.Values.Add(New KeyValuePair(Of String, String)(objFormula.Name, objFormula.Text))
      Next
      robjReport.Tables.AddRange(mobjDatabase.Data)
      For Each objSubreport As ReportDocument In mobjSubreports
        If objSubreport.Database.Data.Count > 0 OrElse objSubreport.DataDefinition.FormulaFields.Count > 0 Then
          robjReport.Values.Add(New KeyValuePair(Of String, String)("Subreport", objSubreport.Name))
          objSubreport.AddTo(robjReport)
        End If
      Next
    End Sub

    Protected Overridable Function ReportTitle() As String
      Return If(Name <> "", Name, Me.GetType().Name)
    End Function

    Public Sub ExportToDisk(ByVal formatType As ExportFormatType, ByVal fileName As String)
      Using objFile As New FileStream(fileName, FileMode.Create)
        ToPlainReport().WritePdf(objFile)
      End Using
    End Sub

    ''' <summary>Prints the rendered pages on the printer named in PrintOptions, or the default.</summary>
    Public Sub PrintToPrinter(ByVal nCopies As Integer, ByVal collated As Boolean, ByVal startPageN As Integer, ByVal endPageN As Integer)
      ToPlainReport().Print(mobjPrintOptions.PrinterName, nCopies, collated, mobjPrintOptions.PaperOrientation = PaperOrientation.Landscape, startPageN, endPageN)
    End Sub

  End Class

  ''' <summary>The base of the report classes generated from .rpt files, which override the names of
  ''' their embedded design.</summary>
  Public Class ReportClass
    Inherits ReportDocument

    Public Overridable Property ResourceName As String
    Public Overridable Property NewGenerator As Boolean
    Public Overridable Property FullResourceName As String

    Protected Overrides Function ReportTitle() As String
      Return If(Name <> "", Name, If(ResourceName, Me.GetType().Name))
    End Function

  End Class

  Public Class Subreports
    Inherits DesignCollection(Of ReportDocument)

    Default Public ReadOnly Property Item(ByVal Index As Object) As ReportDocument
      Get
        Return GetItem(Index)
      End Get
    End Property

    Protected Overrides Function Create(ByVal vstrName As String) As ReportDocument
      Return New ReportDocument With {.Name = If(vstrName <> "", vstrName, "Subreport" & (mcolItems.Count + 1))}
    End Function

    Protected Overrides Function ItemName(ByVal vobjItem As ReportDocument) As String
      Return vobjItem.Name
    End Function

  End Class

  Public Class Database

    Friend Data As New List(Of DataTable)
    Private ReadOnly mobjTables As New Tables

    Public ReadOnly Property Tables As Tables
      Get
        Return mobjTables
      End Get
    End Property

    Friend Sub SetData(ByVal vcolData As List(Of DataTable))
      Data = vcolData
      For intTable As Integer = 0 To vcolData.Count - 1
        mobjTables(intTable).SetColumns(vcolData(intTable))
      Next
    End Sub

  End Class

  Public Class Tables
    Inherits DesignCollection(Of Table)

    Default Public ReadOnly Property Item(ByVal Index As Integer) As Table
      Get
        Return GetItem(Index)
      End Get
    End Property

    Protected Overrides Function Create(ByVal vstrName As String) As Table
      Return New Table
    End Function

    Protected Overrides Function ItemName(ByVal vobjItem As Table) As String
      Return ""
    End Function

  End Class

  Public Class Table

    Private ReadOnly mobjFields As New DatabaseFieldDefinitions

    Public ReadOnly Property Fields As DatabaseFieldDefinitions
      Get
        Return mobjFields
      End Get
    End Property

    Friend Sub SetColumns(ByVal vtblData As DataTable)
      For Each colData As DataColumn In vtblData.Columns
        Dim objField As DatabaseFieldDefinition = mobjFields(colData.ColumnName)
      Next
    End Sub

  End Class

  Public Class DatabaseFieldDefinitions
    Inherits DesignCollection(Of DatabaseFieldDefinition)

    Default Public ReadOnly Property Item(ByVal Index As Object) As DatabaseFieldDefinition
      Get
        Return GetItem(Index)
      End Get
    End Property

    Protected Overrides Function Create(ByVal vstrName As String) As DatabaseFieldDefinition
      Return New DatabaseFieldDefinition With {.Name = If(vstrName <> "", vstrName, "Field" & (mcolItems.Count + 1))}
    End Function

    Protected Overrides Function ItemName(ByVal vobjItem As DatabaseFieldDefinition) As String
      Return vobjItem.Name
    End Function

  End Class

  Public MustInherit Class FieldDefinition
    Public Property Name As String = ""
  End Class

  Public Class DatabaseFieldDefinition
    Inherits FieldDefinition
  End Class

  Public Class FormulaFieldDefinition
    Inherits FieldDefinition
    Public Property Text As String = ""
  End Class

  Public Class DataDefinition

    Private ReadOnly mobjFormulaFields As New FormulaFieldDefinitions
    Private ReadOnly mobjGroups As New Groups

    Public ReadOnly Property FormulaFields As FormulaFieldDefinitions
      Get
        Return mobjFormulaFields
      End Get
    End Property

    Public ReadOnly Property Groups As Groups
      Get
        Return mobjGroups
      End Get
    End Property

  End Class

  Public Class FormulaFieldDefinitions
    Inherits DesignCollection(Of FormulaFieldDefinition)

    Default Public ReadOnly Property Item(ByVal Index As Object) As FormulaFieldDefinition
      Get
        Return GetItem(Index)
      End Get
    End Property

    Protected Overrides Function Create(ByVal vstrName As String) As FormulaFieldDefinition
      Return New FormulaFieldDefinition With {.Name = If(vstrName <> "", vstrName, "Formula" & (mcolItems.Count + 1))}
    End Function

    Protected Overrides Function ItemName(ByVal vobjItem As FormulaFieldDefinition) As String
      Return vobjItem.Name
    End Function

  End Class

  Public Class Groups
    Inherits DesignCollection(Of Group)

    Default Public ReadOnly Property Item(ByVal Index As Integer) As Group
      Get
        Return GetItem(Index)
      End Get
    End Property

    Protected Overrides Function Create(ByVal vstrName As String) As Group
      Return New Group
    End Function

    Protected Overrides Function ItemName(ByVal vobjItem As Group) As String
      Return ""
    End Function

  End Class

  Public Class Group
    Public Property ConditionField As FieldDefinition
    Public ReadOnly Property GroupOptions As New GroupOptions
  End Class

  Public Class GroupOptions
    Public Property Condition As Integer
  End Class

  Public Class ReportDefinition

    Private ReadOnly mobjSections As New Sections

    Public ReadOnly Property Sections As Sections
      Get
        Return mobjSections
      End Get
    End Property

    Public ReadOnly Property Areas As Areas
      Get
        Return New Areas(mobjSections)
      End Get
    End Property

  End Class

  ''' <summary>The report's areas; with no design to group them, each section stands in its own area.</summary>
  Public Class Areas

    Private ReadOnly mobjSections As Sections

    Friend Sub New(ByVal vobjSections As Sections)
      mobjSections = vobjSections
    End Sub

    Public ReadOnly Property Count As Integer
      Get
        Return mobjSections.Count
      End Get
    End Property

  End Class

  Public Class Sections
    Inherits DesignCollection(Of Section)

    Default Public ReadOnly Property Item(ByVal Index As Object) As Section
      Get
        Return GetItem(Index)
      End Get
    End Property

    Protected Overrides Function Create(ByVal vstrName As String) As Section
      Return New Section With {.Name = If(vstrName <> "", vstrName, "Section" & (mcolItems.Count + 1))}
    End Function

    Protected Overrides Function ItemName(ByVal vobjItem As Section) As String
      Return vobjItem.Name
    End Function

  End Class

  Public Class Section

    Private ReadOnly mobjFormat As New SectionFormat
    Private ReadOnly mobjReportObjects As New ReportObjects

    Public Property Name As String = ""

    Public ReadOnly Property Kind As AreaSectionKind = AreaSectionKind.Detail

    Public ReadOnly Property SectionFormat As SectionFormat
      Get
        Return mobjFormat
      End Get
    End Property

    Public ReadOnly Property ReportObjects As ReportObjects
      Get
        Return mobjReportObjects
      End Get
    End Property

  End Class

  Public Class SectionFormat
    Public Property EnableSuppress As Boolean
    Public Property EnableNewPageAfter As Boolean
    Public Property EnableNewPageBefore As Boolean
  End Class

  Public Class ObjectFormat
    Public Property EnableSuppress As Boolean
  End Class

  ''' <summary>A section's objects; one first asked for by name is made as a text object.</summary>
  Public Class ReportObjects
    Inherits DesignCollection(Of ReportObject)

    Default Public ReadOnly Property Item(ByVal Index As Object) As ReportObject
      Get
        Return GetItem(Index)
      End Get
    End Property

    Protected Overrides Function Create(ByVal vstrName As String) As ReportObject
      Return New TextObject With {.Name = If(vstrName <> "", vstrName, "Text" & (mcolItems.Count + 1))}
    End Function

    Protected Overrides Function ItemName(ByVal vobjItem As ReportObject) As String
      Return vobjItem.Name
    End Function

  End Class

  Public MustInherit Class ReportObject

    Private ReadOnly mobjFormat As New ObjectFormat

    Public Property Name As String = ""
    Public Property Top As Integer
    Public Property Height As Integer
    Public ReadOnly Property Font As System.Drawing.Font = New System.Drawing.Font("Arial", 10)

    Public Sub ApplyFont(ByVal font As System.Drawing.Font)
      _Font = font
    End Sub

    Public MustOverride ReadOnly Property Kind As ReportObjectKind

    Public ReadOnly Property ObjectFormat As ObjectFormat
      Get
        Return mobjFormat
      End Get
    End Property

  End Class

  Public Class TextObject
    Inherits ReportObject

    Public Property Text As String = ""

    Public Overrides ReadOnly Property Kind As ReportObjectKind
      Get
        Return ReportObjectKind.TextObject
      End Get
    End Property

  End Class

  Public Class FieldObject
    Inherits ReportObject

    Public Overrides ReadOnly Property Kind As ReportObjectKind
      Get
        Return ReportObjectKind.FieldObject
      End Get
    End Property

  End Class

  Public Class BoxObject
    Inherits ReportObject

    Public Property Bottom As Integer

    Public Overrides ReadOnly Property Kind As ReportObjectKind
      Get
        Return ReportObjectKind.BoxObject
      End Get
    End Property

  End Class

  Public Class SubreportObject
    Inherits ReportObject

    Public Property SubreportName As String = ""

    Public Overrides ReadOnly Property Kind As ReportObjectKind
      Get
        Return ReportObjectKind.SubreportObject
      End Get
    End Property

    Public Function OpenSubreport(ByVal SubreportName As String) As ReportDocument
      Return New ReportDocument With {.Name = SubreportName}
    End Function

  End Class

  Public Class PrintOptions

    Private mobjMargins As PageMargins

    Public Property PrinterName As String = ""
    Public Property PaperOrientation As PaperOrientation = PaperOrientation.DefaultPaperOrientation
    Public Property PaperSize As PaperSize = PaperSize.DefaultPaperSize
    Public Property PaperSource As PaperSource = PaperSource.Auto
    Public Property PrinterDuplex As PrinterDuplex = PrinterDuplex.Default

    Public ReadOnly Property PageMargins As PageMargins
      Get
        Return mobjMargins
      End Get
    End Property

    Public Sub ApplyPageMargins(ByVal margins As PageMargins)
      mobjMargins = margins
    End Sub

  End Class

End Namespace
