' Wraps the embedded rptp38astatus.rpt in a typed ReportClass whose name and flag overrides return
' constants and ignore assignments. Nine section accessors cover positions 0 to 8 by fixed index.
' Cachedrptp38astatus.CreateReport creates instances and passes its Site to them.
Option Explicit On

''' <summary>
''' All report state belongs to the base class; this class only supplies constants and positional
''' lookups.
''' </summary>
Public Class rptp38astatus
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Returns the same file name on every call, and any value written to it is discarded.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "rptp38astatus.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Fixed at True, whatever a caller assigns.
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
    ''' Must equal the name the .rpt is embedded under, with the "NORSAVEL." namespace prefix, for
    ''' the base class to find the layout.
    ''' </summary>
    Public Overrides Property FullResourceName() As System.String
        Get
            Return "NORSAVEL.rptp38astatus.rpt"
        End Get
        Set(ByVal value As System.String)
            'Do nothing
        End Set
    End Property

    ''' <summary>
    ''' The accessors below read by position, so changing the section order in the .rpt changes what
    ''' each name returns. The attributes keep them out of the designer.
    ''' </summary>
    <System.ComponentModel.Browsable(False), _
          System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
      Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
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
      Public ReadOnly Property Section6() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return ReportDefinition.Sections(2)
        End Get
    End Property
    <System.ComponentModel.Browsable(False), _
          System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
      Public ReadOnly Property Section8() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return ReportDefinition.Sections(3)
        End Get
    End Property
    <System.ComponentModel.Browsable(False), _
          System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
      Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Section5 is at position 4 in this report but at position 5 in rptp38adetails, so
            ' code shared between the two cannot rely on the same name.
            Return ReportDefinition.Sections(4)
        End Get
    End Property
    <System.ComponentModel.Browsable(False), _
          System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
      Public ReadOnly Property Section9() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return ReportDefinition.Sections(5)
        End Get
    End Property
    <System.ComponentModel.Browsable(False), _
          System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
      Public ReadOnly Property Section7() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return ReportDefinition.Sections(6)
        End Get
    End Property
    <System.ComponentModel.Browsable(False), _
          System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
      Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return ReportDefinition.Sections(7)
        End Get
    End Property
    <System.ComponentModel.Browsable(False), _
          System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
      Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Position 8 is the last used, so the report must hold at least nine sections.
            Return ReportDefinition.Sections(8)
        End Get
    End Property
End Class
