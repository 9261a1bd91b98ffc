Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

' Report class for rptstatuswnu.rpt, whose design is not in the tree: the sections the code names are
' reached by name.
Public Class rptstatuswnu
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "rptstatuswnu.rpt"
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
            Return "NORSAVEL.rptstatuswnu.rpt"
        End Get
        Set(ByVal Value As String)
            '  Do nothing
        End Set
    End Property

End Class
