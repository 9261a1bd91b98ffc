Option Strict Off
Option Explicit On

''' <summary>
''' Wraps a 1-based Collection of clsGeneralLedger objects, where keys are strings and a duplicate
''' key raises an error.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsGeneralLedgers_NET.clsGeneralLedgers")> Public Class clsGeneralLedgers

    'local variable to hold collection
	Private Const mstr_MODULE_NAME As String = "clsGeneralLedgers"
	Private mcolGeneralLedger As Collection

    ''' <summary>
    ''' Returns the live collection, so callers can add or remove items without going through Add.
    ''' </summary>
    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolGeneralLedger
        End Get
    End Property


    Public Function Add(Optional ByVal vstrKey As String = "") As clsGeneralLedger
        'create a new object
        On Error GoTo AddError

        Dim objNewMember As clsGeneralLedger
        objNewMember = New clsGeneralLedger

        ' With an empty key the item is added unkeyed and can only be reached by index.
        If Len(vstrKey) = 0 Then
            mcolGeneralLedger.Add(objNewMember)
        Else
            mcolGeneralLedger.Add(objNewMember, vstrKey)
        End If


        'return the object Created
        Add = objNewMember
        objNewMember = Nothing

        Exit Function

AddError:
        With Err()
            ' Only errors whose Source matches this application's title are relabelled with this
            ' member; errors from other components keep their own source.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsGeneralLedgers.Add"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function


    End Function

    ''' <summary>
    ''' A key that is not present or an index outside 1 to Count raises an error.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsGeneralLedger
        Get
            'used when referencing an element in the collection
            'vntIndexOrKey contains either the Index or Key of the collection,
            'and is declared as a Variant
            'Syntax: Set foo = x.Item(xyz) or Set foo = x.Item(5)
            Item = mcolGeneralLedger.Item(vvntIndexOrKey)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            'used when retrieving the number of elements in the
            'collection. Syntax: Debug.Print x.Count
            Count = mcolGeneralLedger.Count()
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        'used when removing an element from the collection
        'vntIndexOrKey contains either the Index or Key, which is determined
        'when removing it from the Collection
        'Syntax: x.Remove(xyz)


        mcolGeneralLedger.Remove(vvntIndexOrKey)
    End Sub

    Public Sub Clear()

        Dim i As Integer
        ' Removing an item shifts later ones down, so counting up would skip items and run past
        ' Count.
        For i = mcolGeneralLedger.Count() To 1 Step -1
            mcolGeneralLedger.Remove(i)
        Next i


    End Sub

    'UPGRADE_NOTE: Class_Initialize was upgraded to Class_Initialize_Renamed. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
    Private Sub Class_Initialize_Renamed()
        'creates the collection when this class is created
        mcolGeneralLedger = New Collection

    End Sub
    Public Sub New()
        MyBase.New()
        ' The collection must exist before Add, Item or Count are used.
        Class_Initialize_Renamed()
    End Sub

    'UPGRADE_NOTE: Class_Terminate was upgraded to Class_Terminate_Renamed. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
    Private Sub Class_Terminate_Renamed()
        'destroys collection when this class is terminated
        Call Clear()
        mcolGeneralLedger = Nothing

    End Sub
End Class
