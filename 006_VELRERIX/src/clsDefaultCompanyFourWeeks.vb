Option Strict Off
Option Explicit On

Imports System
Imports System.Collections.Generic


''' <summary>
''' A keyed collection of four-weekly records. The underlying VB Collection is 1-based and its
''' string keys are case-insensitive.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsDefaultCompanyFourWeeks_NET.clsDefaultCompanyFourWeeks")> Public Class clsDefaultCompanyFourWeeks
	
	Private Const mstr_MODULE_NAME As String = "clsDefaultCompanyFourWeeks"
	
	
	'local variable to hold collection
    Private mcolDefaultCompanyFourWeek As Microsoft.VisualBasic.Collection

    ''' <summary>
    ''' This returns the inner collection itself. Items added through it bypass Add and make Item
    ''' throw InvalidCastException.
    ''' </summary>
    Public ReadOnly Property CollectionObj() As Microsoft.VisualBasic.Collection
        Get
            CollectionObj = mcolDefaultCompanyFourWeek
        End Get
    End Property

    ''' <summary>
    ''' A new record is always created and stored, then returned. Adding a key that is already
    ''' present raises an error.
    ''' </summary>
    Public Function Add(Optional ByVal vstrKey As String = "") As clsDefaultCompanyFourWeek
        'create a new object
        Dim objNewMember As clsDefaultCompanyFourWeek

        On Error GoTo ErrHandler

        objNewMember = New clsDefaultCompanyFourWeek


        ' Len is 0 for both "" and Nothing, so a missing key stores the item by position only.
        If Len(vstrKey) = 0 Then
            mcolDefaultCompanyFourWeek.Add(objNewMember)
        Else
            mcolDefaultCompanyFourWeek.Add(objNewMember, vstrKey)
        End If


        'return the object created
        Add = objNewMember
        ' The collection and the caller still hold the record, so clearing this local does not
        ' release it.
        objNewMember = Nothing

        Exit Function

ErrHandler:
        With Err
            ' Errors raised inside this assembly are relabelled with this method's name. Other
            ' errors keep their own Source, and the number and text are always kept.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "clsDefaultCompanyFourWeeks.Add"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' An Integer selects by 1-based position and a String selects by key. A digit string is
    ''' treated as a key, not a position.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsDefaultCompanyFourWeek
        Get
            Item = CType(mcolDefaultCompanyFourWeek.Item(vvntIndexOrKey), clsDefaultCompanyFourWeek)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            'used when retrieving the number of elements in the
            'collection. Syntax: Debug.Print x.Count
            Count = mcolDefaultCompanyFourWeek.Count
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        'used when removing an element from the collection
        'syntax: x.Remove(xyz)

        mcolDefaultCompanyFourWeek.Remove(vvntIndexOrKey)
    End Sub

    Public Sub Clear()
        Dim intCount As Integer
        ' Items are removed from the end so the remaining ones do not shift. Going forward over 4
        ' items would fail at index 3 once only 2 are left.
        For intCount = mcolDefaultCompanyFourWeek.Count To 1 Step -1
            mcolDefaultCompanyFourWeek.Remove(intCount)
        Next
    End Sub

    Private Sub Class_Initialize_Renamed()
        'creates the collection when this class is created
        mcolDefaultCompanyFourWeek = New Microsoft.VisualBasic.Collection
    End Sub
    ''' <summary>
    ''' The collection must exist before any other member runs, because they all assume it is not
    ''' Nothing.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        'destroys collection when this class is terminated
        Clear()
        mcolDefaultCompanyFourWeek = Nothing
    End Sub
End Class
