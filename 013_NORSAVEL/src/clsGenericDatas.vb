Friend Class clsGenericDatas
	Private Const mstr_MODULE_NAME As String = "clsGenericDatas"

    'local variable(s) to hold property value(s)
    Private mcolGenericData As Collection 'local copy
    'local variable to hold collection

    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolGenericData
        End Get
    End Property

    Public Function Add(Optional ByVal vstrKey As String = "") As clsGenericData
        'create a new object

        On Error GoTo Err_Handler

        Dim objNewMember As clsGenericData

        objNewMember = New clsGenericData

        'set the properties passed into the method
        If Len(vstrKey) = 0 Then
            mcolGenericData.Add(objNewMember)
        Else
            mcolGenericData.Add(objNewMember, vstrKey)
        End If

        'return the object created
        Add = objNewMember
        objNewMember = Nothing

        Exit Function

Err_Handler:

        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "clsGenericDatas.Add"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    Default Public ReadOnly Property item(ByVal vvntIndexOrKey As Object) As clsGenericData
        Get
            'used when referencing an element in the collection
            'vvntIndexOrKey contains either the index or the Key to the collection,
            'this is why it is declared as an Object
            item = mcolGenericData(vvntIndexOrKey)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            'used when retrieving the number of elements in the collection
            Count = mcolGenericData.Count()
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        'used when removing an element from the collection
        'vvntIndexOrKey contains either the index or the Key, which is why
        'it is declared as an Object

        mcolGenericData.Remove(vvntIndexOrKey)
    End Sub

    Public Sub Clear()

        'clean items from the collection

        Dim intIndex As Integer

        For intIndex = mcolGenericData.Count To 1 Step -1

            mcolGenericData.Remove(intIndex)

        Next intIndex

    End Sub

    Private Sub Class_Initialize_Renamed()
        'creates the collection when this class is created

        mcolGenericData = New Collection

    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        'destroys collection

        Call Me.Clear()

        mcolGenericData = Nothing

    End Sub

    Public Function Append(ByRef robjGenericData As clsGenericData, Optional ByVal vstrKey As String = "") As Boolean
        'add an existing object

        On Error GoTo Err_Handler

        If Len(vstrKey) = 0 Then
            mcolGenericData.Add(robjGenericData)
        Else
            mcolGenericData.Add(robjGenericData, vstrKey)
        End If

        Append = True

        Exit Function

Err_Handler:

        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "clsGenericDatas.Add"
            End If
            .Raise(.Number, .Source, .Description)
        End With


    End Function

End Class
