Option Strict Off
Option Explicit On

Imports System
Imports System.Runtime.InteropServices
Imports ADODB
Imports NORSAVELDA

''' <summary>
''' Keyed collection of clsCompanyFourWeek objects. Positions are 1-based.
''' </summary>
<ProgId("clsCompanyFourWeeks_NET.clsCompanyFourWeeks")> Public Class clsCompanyFourWeeks
    '---------------------------------------------------------------------------------------
    ' Module : clsCompanyFourWeeks
    ' DateTime : 03/10/2013 09:50
    ' Purpose : Collection class which holds the clsCompanyFourWeek objects
    '---------------------------------------------------------------------------------------
    Private Const mstr_MODULE_NAME As String = "clsCompanyFourWeeks"
    Private mcolCompanyFourWeek As Microsoft.VisualBasic.Collection
    ''' <summary>
    ''' The inner collection itself is handed out, so changes made through it bypass Add.
    ''' </summary>
    Public ReadOnly Property CollectionObj() As Microsoft.VisualBasic.Collection
        Get
            CollectionObj = mcolCompanyFourWeek
        End Get
    End Property

    ' Add a clsCompanyFourWeek object to our collection, of the reference we specify
    Public Function Add(Optional ByVal vstrKey As String = "") As clsCompanyFourWeek
        On Error GoTo LocalErr
        Dim NewCompanyFourWeek As clsCompanyFourWeek
        NewCompanyFourWeek = New clsCompanyFourWeek

        ' An empty key leaves the object findable only by position. A key already present,
        ' compared ignoring case, raises and the new object is dropped.
        If (Len(vstrKey) = 0) Then
            mcolCompanyFourWeek.Add(NewCompanyFourWeek)
        Else
            mcolCompanyFourWeek.Add(NewCompanyFourWeek, vstrKey)
        End If
        Add = NewCompanyFourWeek
        NewCompanyFourWeek = Nothing
        Exit Function
LocalErr:
        With Err
            ' Errors raised in this assembly are relabelled with this method's name; others keep
            ' their source.
            If (.Source = My.Application.Info.AssemblyName) Then
                .Source = "clsCompanyFourWeeks.Add"
            End If
            .Raise(Err.Number, .Source, .Description)
        End With
    End Function

    ' Return a clsCompanyFourWeek object reference from the collection
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsCompanyFourWeek
        Get
            ' A number selects by position and a string by key. A missing key or an out-of-range
            ' position raises.
            Item = mcolCompanyFourWeek.Item(vvntIndexOrKey)
        End Get
    End Property

    ' Return the number of objects in the collection
    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolCompanyFourWeek.Count
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        mcolCompanyFourWeek.Remove(vvntIndexOrKey)
        Exit Sub
    End Sub

    Public Sub Clear()
        Dim pintLoop As Integer
        ' Counting down keeps each remaining index valid as items are removed.
        For pintLoop = mcolCompanyFourWeek.Count To 1 Step -1
            Call mcolCompanyFourWeek.Remove(pintLoop)
        Next
    End Sub

    'UPGRADE_NOTE: Class_Initialize was upgraded to Class_Initialize_Renamed. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
    Private Sub Class_Initialize_Renamed()
        mcolCompanyFourWeek = New Microsoft.VisualBasic.Collection
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    'UPGRADE_NOTE: Class_Terminate was upgraded to Class_Terminate_Renamed. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
    Private Sub Class_Terminate_Renamed()
        ' Clear the collection before this object terminates
        Clear()
        mcolCompanyFourWeek = Nothing
    End Sub
    ''' <summary>
    ''' This runs when the garbage collector reclaims the object, so the clear happens at no fixed
    ''' time.
    ''' </summary>
    Protected Overrides Sub Finalize()
        Class_Terminate_Renamed()
        MyBase.Finalize()
    End Sub

End Class
