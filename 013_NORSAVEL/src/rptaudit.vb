Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

' Report class for rptaudit.rpt, whose design is not in the tree: the sections the code names are
' reached by name.
Public Class rptaudit
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "rptaudit.rpt"
        End Get
        Set(ByVal Value As String)
            '  Do nothing
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal Value As Boolean)
            '  Do nothing
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "NORSAVEL.rptaudit.rpt"
        End Get
        Set(ByVal Value As String)
            '  Do nothing
        End Set
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections("Section1")
        End Get
    End Property

End Class
