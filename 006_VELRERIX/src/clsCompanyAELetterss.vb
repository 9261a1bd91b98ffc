Option Strict Off
Option Explicit On

Imports System
Imports System.Runtime.InteropServices
Imports ADODB
Imports NORSAVELDA

''' <summary>
''' Keyed collection of clsCompanyAELetters objects. Positions are 1-based.
''' </summary>
<ProgId("clsTempHolMaint_NET.clsCompanyAELetterss")> Public Class clsCompanyAELetterss
    '---------------------------------------------------------------------------------------
    ' Module : clsCompanyAELetterss
    ' DateTime : 21/09/2016 15:07
    ' Purpose : Collection class which holds the clsCompanyAELetters objects
    '---------------------------------------------------------------------------------------
    Private Const mstr_MODULE_NAME As String = "clsCompanyAELetterss"
    Private mcolCompanyAELetters As Microsoft.VisualBasic.Collection
    ''' <summary>
    ''' This returns the inner collection itself, so anything added or removed through it skips Add
    ''' and shows up in Item and Count.
    ''' </summary>
    Public ReadOnly Property CollectionObj() As Microsoft.VisualBasic.Collection
        Get
            CollectionObj = mcolCompanyAELetters
        End Get
    End Property

    ' Add a clsCompanyAELetters object to our collection, of the reference we specify
    Public Function Add(Optional ByVal vstrKey As String = "") As clsCompanyAELetters
        ' An empty key adds the object without a key, so it can only be found by position. A
        ' duplicate key, matched ignoring case, raises and nothing is added.
        On Error GoTo LocalErr
        Dim NewCompanyAELetters As clsCompanyAELetters
        NewCompanyAELetters = New clsCompanyAELetters

        If (Len(vstrKey) = 0) Then
            mcolCompanyAELetters.Add(NewCompanyAELetters)
        Else
            mcolCompanyAELetters.Add(NewCompanyAELetters, vstrKey)
        End If
        Add = NewCompanyAELetters
        NewCompanyAELetters = Nothing
        Exit Function
LocalErr:
        With Err
            ' Only errors whose source is this assembly are relabelled with this method's name.
            ' Number and description pass through unchanged.
            If (.Source = My.Application.Info.AssemblyName) Then
                .Source = "clsCompanyAELetterss.Add"
            End If
            .Raise(Err.Number, .Source, .Description)
        End With
    End Function

    ' Return a clsCompanyAELetters object reference from the collection
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsCompanyAELetters
        Get
            ' A number is taken as a position and a string as a key. A missing key or an
            ' out-of-range position raises.
            Item = mcolCompanyAELetters.Item(vvntIndexOrKey)
        End Get
    End Property

    ' Return the number of objects in the collection
    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolCompanyAELetters.Count
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        mcolCompanyAELetters.Remove(vvntIndexOrKey)
        Exit Sub
    End Sub

    Public Sub Clear()
        Dim pintLoop As Integer
        ' Removing from the last position keeps each index valid when it is reached.
        For pintLoop = mcolCompanyAELetters.Count To 1 Step -1
            Call mcolCompanyAELetters.Remove(pintLoop)
        Next
    End Sub

    'UPGRADE_NOTE: Class_Initialize was upgraded to Class_Initialize_Renamed. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
    Private Sub Class_Initialize_Renamed()
        mcolCompanyAELetters = New Microsoft.VisualBasic.Collection
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    'UPGRADE_NOTE: Class_Terminate was upgraded to Class_Terminate_Renamed. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
    Private Sub Class_Terminate_Renamed()
        ' Clear the collection before this object terminates
        Clear()
        mcolCompanyAELetters = Nothing
    End Sub
    Protected Overrides Sub Finalize()
        Class_Terminate_Renamed()
        MyBase.Finalize()
    End Sub

End Class
