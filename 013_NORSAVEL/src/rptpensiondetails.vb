Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

' Report class for rptpensiondetails.rpt, whose design is not in the tree: the sections the code names are
' reached by name.
Public Class rptpensiondetails
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "rptpensiondetails.rpt"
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
            Return "NORSAVEL.rptpensiondetails.rpt"
        End Get
        Set(ByVal Value As String)
            '  Do nothing
        End Set
    End Property

End Class
