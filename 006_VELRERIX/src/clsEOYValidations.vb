Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsEOYValidation, 1-based by position. CollectionObj hands out the live
''' collection, so items added or removed through it bypass Add and still show in Count and Item.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsEOYValidations_NET.clsEOYValidations")> Public Class clsEOYValidations

    'local variable(s) to hold property value(s)
    Private mcolEOYValidation As Collection

    'local constant(s)
    Private Const mstr_MODULE_NAME As String = "clsEOYValidations"

    Public ReadOnly Property CollectionObj() As Collection
        Get
            'used when referencing the entire collection from
            'other parts of this or outside this app
            CollectionObj = mcolEOYValidation
        End Get
    End Property

    ''' <summary>
    ''' Without a key the member is added unkeyed and found only by position. A duplicate key raises
    ''' an error and the new member is dropped.
    ''' </summary>
    Public Function Add(Optional ByVal vstrKey As String = "") As clsEOYValidation

        On Error GoTo ErrorHandler

        'declare object variable to add
        Dim objNewMember As New clsEOYValidation

        'add the object to the collection
        If Len(vstrKey) = 0 Then
            mcolEOYValidation.Add(objNewMember)
        Else
            mcolEOYValidation.Add(objNewMember, vstrKey)
        End If

        'return the new object using the function name
        Add = objNewMember

        'clean up
        objNewMember = Nothing

        Exit Function

' Re-raises with the original number and description. Source is renamed only when it still equals
' this assembly's name, keeping any source set by a lower layer.
ErrorHandler:
        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = mstr_MODULE_NAME & ".Add"
            End If

            .Raise(.Number, .Source, .Description)
        End With

    End Function

    Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsEOYValidation
        Get
            'used when referencing an element in the collection
            'vntIndexOrKey contains either the index or key to the collection,
            'this is why it is declared as a Variant
            'Syntax: Set foo = clsAddresss.Item(xyz) or Set foo = clsAddresss.Item(5)
            Item = DirectCast(mcolEOYValidation.Item(vvntIndexOrKey), clsEOYValidation)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            'used when retrieving the number of elements in the
            'collection. Syntax: Debug.Print clsAddresss.Count
            Count = mcolEOYValidation.Count
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        'used when removing an element from the collection
        'vntIndexOrKey contains either the index or the key, which is why
        'it is declared as a Variant
        'Syntax: clsAddresss.Remove(xyz)
        mcolEOYValidation.Remove(vvntIndexOrKey)
    End Sub

    Public Sub Clear()
        'remove all items from the collection

        Dim lngCount As Integer

        ' Counting down means each index still exists when it is removed. Counting up would run
        ' past the end once earlier items shift.
        For lngCount = mcolEOYValidation.Count To 1 Step -1
            mcolEOYValidation.Remove(lngCount)
        Next lngCount

    End Sub

    Private Sub Class_Initialize_Renamed()
        'creates the collection when this class is created
        mcolEOYValidation = New Collection
    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        'destroys collection when this class is terminated
        Clear()
        mcolEOYValidation = Nothing

    End Sub

End Class
