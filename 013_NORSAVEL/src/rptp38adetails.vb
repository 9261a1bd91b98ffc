' Gives typed access to the embedded rptp38adetails.rpt through ReportClass, with resource names
' fixed by overrides whose setters drop their input. Its eleven section accessors map names to
' positions 0 through 10, and there are no group header or footer accessors.
' Cachedrptp38adetails.CreateReport creates an instance and assigns its own Site to it.
Option Explicit On

''' <summary>
''' No fields: each property either returns a constant or reads the base class's ReportDefinition.
''' </summary>
Public Class rptp38adetails
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' The getter returns a fixed file name that matches the tail of FullResourceName, and
    ''' assignments have no effect.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "rptp38adetails.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Stays True for every instance, because the setter ignores its value.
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
    ''' Embedded resource name with the "NORSAVEL." prefix. It must be kept in step with the file's
    ''' actual embedded name, or the base class cannot locate the layout.
    ''' </summary>
    Public Overrides Property FullResourceName() As System.String
        Get
            Return "NORSAVEL.rptp38adetails.rpt"
        End Get
        Set(ByVal value As System.String)
            'Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Hidden from the property grid and from designer serialization. The accessors are bound by
    ''' position in the .rpt, so Section3 reads position 0.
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
            ' Section6 is at position 2 here, which is a different slot from Section6 in the P45
            ' report classes. Names are not shared positions across these reports.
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
      Public ReadOnly Property Section10() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return ReportDefinition.Sections(4)
        End Get
    End Property
    <System.ComponentModel.Browsable(False), _
          System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
      Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return ReportDefinition.Sections(5)
        End Get
    End Property
    <System.ComponentModel.Browsable(False), _
          System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
      Public ReadOnly Property Section11() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Section11 is at position 6, in the middle of the collection, again showing that
            ' names follow no index order.
            Return ReportDefinition.Sections(6)
        End Get
    End Property
    <System.ComponentModel.Browsable(False), _
          System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
      Public ReadOnly Property Section9() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return ReportDefinition.Sections(7)
        End Get
    End Property
    <System.ComponentModel.Browsable(False), _
          System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
      Public ReadOnly Property Section7() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return ReportDefinition.Sections(8)
        End Get
    End Property
    <System.ComponentModel.Browsable(False), _
          System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
      Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return ReportDefinition.Sections(9)
        End Get
    End Property
    <System.ComponentModel.Browsable(False), _
          System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
      Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Position 10 is the highest read, so rptp38adetails.rpt must contain at least eleven
            ' sections for this getter to work.
            Return ReportDefinition.Sections(10)
        End Get
    End Property
End Class
