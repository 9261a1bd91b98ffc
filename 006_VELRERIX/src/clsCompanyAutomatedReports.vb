Option Strict Off
Option Explicit On

Imports System
Imports System.Runtime.InteropServices
Imports ADODB
Imports NORSAVELDA

''' <summary>
''' Keyed collection of clsCompanyAutomatedReport objects. Positions are 1-based.
''' </summary>
<ProgId("clsTempHolMaint_NET.clsCompanyAutomatedReports")> Public Class clsCompanyAutomatedReports
    '---------------------------------------------------------------------------------------
    ' Module : clsCompanyAutomatedReports
    ' DateTime : 15/05/2013 12:37
    ' Purpose : Collection class which holds the clsCompanyAutomatedReport objects
    '---------------------------------------------------------------------------------------
    Private Const mstr_MODULE_NAME As String = "clsCompanyAutomatedReports"
    Private mcolCompanyAutomatedReport As Microsoft.VisualBasic.Collection
    Public ReadOnly Property CollectionObj() As Microsoft.VisualBasic.Collection
        Get
            ' Callers get the inner collection itself, so changes made through it bypass Add and
            ' show up in Item and Count.
            CollectionObj = mcolCompanyAutomatedReport
        End Get
    End Property

    ' Add a clsCompanyAutomatedReport object to our collection, of the reference we specify
    Public Function Add(Optional ByVal vstrKey As String = "") As clsCompanyAutomatedReport
        On Error GoTo LocalErr
        Dim NewCompanyAutomatedReport As clsCompanyAutomatedReport
        ' The object is created before the insert. If the insert raises, the object is not kept
        ' and nothing is returned.
        NewCompanyAutomatedReport = New clsCompanyAutomatedReport

        ' Without a key the object can only be found by position. A key already present, compared
        ' ignoring case, raises.
        If (Len(vstrKey) = 0) Then
            mcolCompanyAutomatedReport.Add(NewCompanyAutomatedReport)
        Else
            mcolCompanyAutomatedReport.Add(NewCompanyAutomatedReport, vstrKey)
        End If
        Add = NewCompanyAutomatedReport
        NewCompanyAutomatedReport = Nothing
        Exit Function
LocalErr:
        With Err
            ' Errors raised in this assembly are relabelled with this method's name; errors from
            ' elsewhere keep their source. The number and description are re-raised unchanged.
            If (.Source = My.Application.Info.AssemblyName) Then
                .Source = "clsCompanyAutomatedReports.Add"
            End If
            .Raise(Err.Number, .Source, .Description)
        End With
    End Function

    ' Return a clsCompanyAutomatedReport object reference from the collection
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsCompanyAutomatedReport
        Get
            ' Integers select by 1-based position and strings by key; a miss raises.
            Item = mcolCompanyAutomatedReport.Item(vvntIndexOrKey)
        End Get
    End Property

    ' Return the number of objects in the collection
    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolCompanyAutomatedReport.Count
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        mcolCompanyAutomatedReport.Remove(vvntIndexOrKey)
        Exit Sub
    End Sub

    Public Sub Clear()
        Dim pintLoop As Integer
        ' The loop counts down because removal shifts later items forward. Counting up would pass
        ' the shrinking count and raise.
        For pintLoop = mcolCompanyAutomatedReport.Count To 1 Step -1
            Call mcolCompanyAutomatedReport.Remove(pintLoop)
        Next
    End Sub

    'UPGRADE_NOTE: Class_Initialize was upgraded to Class_Initialize_Renamed. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
    Private Sub Class_Initialize_Renamed()
        mcolCompanyAutomatedReport = New Microsoft.VisualBasic.Collection
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    'UPGRADE_NOTE: Class_Terminate was upgraded to Class_Terminate_Renamed. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
    Private Sub Class_Terminate_Renamed()
        ' Clear the collection before this object terminates
        Clear()
        mcolCompanyAutomatedReport = Nothing
    End Sub
    Protected Overrides Sub Finalize()
        Class_Terminate_Renamed()
        MyBase.Finalize()
    End Sub

End Class
