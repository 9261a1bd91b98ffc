' Exposes the embedded rptP45b.rpt layout as a typed ReportClass, loaded by the base class through
' the fixed names returned below. Every writable override ignores assignments, so an instance
' always points at the same resource. The Section properties use exactly the same names and
' positions as rptP45, so code written against one layout's sections lines up with the other's as
' long as both .rpt files keep that order. CachedrptP45b.CreateReport creates instances and gives
' them its Site.
Option Explicit On

''' <summary>
''' Adds nothing to ReportClass beyond constant overrides and positional section accessors, so all
''' report state lives in the base class.
''' </summary>
Public Class rptP45b
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    ''' <summary>
    ''' Nothing to set up: the resource lookup depends only on the overridden name properties, not
    ''' on constructor arguments.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' File name that matches the "rptP45b.rpt" ending of FullResourceName. Values written to the
    ''' property are thrown away.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "rptP45b.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Fixed at True whatever a caller assigns.
    ''' </summary>
    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Fully qualified manifest name made of the root namespace "NORSAVEL." and the file name. If
    ''' the embedded file or namespace is renamed, this string has to change with it, or the layout
    ''' will not be found.
    ''' </summary>
    Public Overrides Property FullResourceName() As System.String
        Get
            Return "NORSAVEL.rptP45b.rpt"
        End Get
        Set(ByVal value As System.String)
            'Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Attributes keep the section accessors out of the property grid and out of serialized
    ''' designer code. The lookup is by position, so Section3 means whatever section the .rpt stores
    ''' first.
    ''' </summary>
    <System.ComponentModel.Browsable(False), _
          System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
      Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' First position in ReportDefinition.Sections. Every accessor in this class depends on
            ' the section order stored in rptP45b.rpt.
            Return ReportDefinition.Sections(0)
        End Get
    End Property
    <System.ComponentModel.Browsable(False), _
          System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
      Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return ReportDefinition.Sections(1)
        End Get
    End Property
    <System.ComponentModel.Browsable(False), _
          System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
      Public ReadOnly Property Section10() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' The name Section10 maps to position 2, which shows that the number in a name says
            ' nothing about where the section sits.
            Return ReportDefinition.Sections(2)
        End Get
    End Property
    <System.ComponentModel.Browsable(False), _
          System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
      Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return ReportDefinition.Sections(3)
        End Get
    End Property
    <System.ComponentModel.Browsable(False), _
          System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
      Public ReadOnly Property GroupHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' The only group header accessor, at position 4. Its matching footer by name,
            ' GroupFooterSection1, is at position 11.
            Return ReportDefinition.Sections(4)
        End Get
    End Property
    <System.ComponentModel.Browsable(False), _
          System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
      Public ReadOnly Property Section6() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return ReportDefinition.Sections(5)
        End Get
    End Property
    <System.ComponentModel.Browsable(False), _
          System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
      Public ReadOnly Property Section8() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return ReportDefinition.Sections(6)
        End Get
    End Property
    <System.ComponentModel.Browsable(False), _
          System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
      Public ReadOnly Property Section7() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return ReportDefinition.Sections(7)
        End Get
    End Property
    <System.ComponentModel.Browsable(False), _
          System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
      Public ReadOnly Property GroupFooterSection4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Footer accessors run from position 8 to 11 in the name order 4, 5, 6, 1. Adding or
            ' removing a group in the .rpt would move all of them and the sections after them.
            Return ReportDefinition.Sections(8)
        End Get
    End Property
    <System.ComponentModel.Browsable(False), _
          System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
      Public ReadOnly Property GroupFooterSection5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return ReportDefinition.Sections(9)
        End Get
    End Property
    <System.ComponentModel.Browsable(False), _
          System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
      Public ReadOnly Property GroupFooterSection6() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return ReportDefinition.Sections(10)
        End Get
    End Property
    <System.ComponentModel.Browsable(False), _
          System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
      Public ReadOnly Property GroupFooterSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return ReportDefinition.Sections(11)
        End Get
    End Property
    <System.ComponentModel.Browsable(False), _
          System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
      Public ReadOnly Property Section9() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return ReportDefinition.Sections(12)
        End Get
    End Property
    <System.ComponentModel.Browsable(False), _
          System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
      Public ReadOnly Property Section11() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return ReportDefinition.Sections(13)
        End Get
    End Property
    <System.ComponentModel.Browsable(False), _
          System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
      Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return ReportDefinition.Sections(14)
        End Get
    End Property
    <System.ComponentModel.Browsable(False), _
          System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
      Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Position 15 is the last one used, so the report must hold sixteen or more sections
            ' for this getter to succeed.
            Return ReportDefinition.Sections(15)
        End Get
    End Property
End Class
