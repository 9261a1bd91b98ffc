' Binds a Crystal Reports report class to the embedded layout rptcompanytotalsdivision.rpt. The
' engine reads the resource name properties to load that layout, and each setter discards its
' value, so the names stay fixed.
Imports System.Xml.Serialization
Imports Microsoft.VisualBasic
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports


Public Class rptcompanytotalsdivision
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "rptcompanytotalsdivision.rpt"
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
            ' Embedded resource names carry the root namespace, so renaming the project namespace
            ' or the .rpt file breaks this lookup.
            Return "NORSAVEL.rptcompanytotalsdivision.rpt"
        End Get
        Set(ByVal Value As String)
            '  Do nothing
        End Set
    End Property

#Region "Section Properties"

#End Region

End Class
