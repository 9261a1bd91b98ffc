''' <summary>
''' Keyed collection of clsFBIRegistration objects. Positions are 1-based, keys are unique, and
''' CollectionObj gives direct access to the live collection, bypassing Add.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsFBIRegistrations_NET.clsFBIRegistrations")> Public Class clsFBIRegistrations

    'local variable(s) to hold property value(s)
    Private mcolFBIRegistration As Collection

    'local constant(s)
    Private Const mstr_MODULE_NAME As String = "clsFBIRegistrations"

    Public ReadOnly Property CollectionObj() As Collection
        Get
            'used when referencing the entire collection from
            'other parts of this or outside this app
            CollectionObj = mcolFBIRegistration
        End Get
    End Property

    ''' <summary>
    ''' With no key the registration can only be found by position. A key already present raises an
    ''' error and the new object is lost.
    ''' </summary>
    Public Function Add(Optional ByVal vstrKey As String = "") As clsFBIRegistration

        On Error GoTo ErrorHandler

        'declare object variable to add
        Dim objNewMember As New clsFBIRegistration

        'add the object to the collection
        If Len(vstrKey) = 0 Then
            mcolFBIRegistration.Add(objNewMember)
        Else
            mcolFBIRegistration.Add(objNewMember, vstrKey)
        End If

        'return the new object using the function name
        Add = objNewMember

        'clean up
        objNewMember = Nothing

        Exit Function

' Keeps the original error number and description. Only a Source that still equals this assembly's
' name is swapped for the module and method name.
ErrorHandler:
        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = mstr_MODULE_NAME & ".Add"
            End If

            .Raise(.Number, .Source, .Description)
        End With

    End Function

    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsFBIRegistration
        Get
            'used when referencing an element in the collection
            'vntIndexOrKey contains either the index or key to the collection,
            'this is why it is declared as a Variant
            'Syntax: Set foo = clsAddresss.Item(xyz) or Set foo = clsAddresss.Item(5)
            Item = DirectCast(mcolFBIRegistration.Item(vvntIndexOrKey), clsFBIRegistration)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            'used when retrieving the number of elements in the
            'collection. Syntax: Debug.Print clsAddresss.Count
            Count = mcolFBIRegistration.Count
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        'used when removing an element from the collection
        'vntIndexOrKey contains either the index or the key, which is why
        'it is declared as a Variant
        'Syntax: clsAddresss.Remove(xyz)
        mcolFBIRegistration.Remove(vvntIndexOrKey)
    End Sub

    Public Sub Clear()
        'remove all items from the collection

        Dim lngCount As Integer

        ' Going from Count down to 1 keeps each index in range as items are removed. An empty
        ' collection leaves the loop unrun.
        For lngCount = mcolFBIRegistration.Count To 1 Step -1
            mcolFBIRegistration.Remove(lngCount)
        Next lngCount

    End Sub

    Private Sub Class_Initialize_Renamed()
        'creates the collection when this class is created
        mcolFBIRegistration = New Collection
    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        'destroys collection when this class is terminated
        Clear()
        mcolFBIRegistration = Nothing

    End Sub

End Class
