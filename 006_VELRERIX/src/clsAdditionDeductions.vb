''' <summary>
''' Keeps clsAdditionDeduction objects in a Visual Basic Collection created by the constructor,
''' where each can be reached by 1-based position or by an optional string key. Add creates an empty
''' record, stores it and returns it so the caller can fill in its properties. Item, Count, Remove
''' and Clear work on the same Collection that CollectionObj exposes.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsAdditionDeductions_NET.clsAdditionDeductions")> _
Public Class clsAdditionDeductions

    Private Const mstr_MODULE_NAME As String = "clsAdditionDeductions"
    Private mcolAdditionDeduction As Collection

    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolAdditionDeduction
        End Get
    End Property

    Public Function Add(Optional ByVal vstrKey As String = "") As clsAdditionDeduction
        ' Call the constructor in the class module so that any compulsory values
        ' can be set in this class module
        On Error GoTo Add_Error

        Dim cobjToAdd As New clsAdditionDeduction

        If Len(vstrKey) = 0 Then
            mcolAdditionDeduction.Add(cobjToAdd)
        Else
            mcolAdditionDeduction.Add(cobjToAdd, vstrKey)
        End If

        Add = cobjToAdd
        ' Clearing the local variable drops only this reference. The collection and the returned
        ' value still point at the same object, so changes made through the result are seen in the
        ' collection.
        cobjToAdd = Nothing

        Exit Function

Add_Error:

        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "clsAdditionDeductions.Add"
            End If
            .Raise(.Number, .Source, .Description)
        End With
        Exit Function

    End Function

    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsAdditionDeduction
        Get
            Item = mcolAdditionDeduction.Item(vvntIndexOrKey)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolAdditionDeduction.Count
        End Get
    End Property

    ''' <summary>
    ''' Removing by position shifts every later item down by one, so an index saved before a Remove
    ''' can point at a different record afterwards.
    ''' </summary>
    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        mcolAdditionDeduction.Remove(vvntIndexOrKey)

        Exit Sub

    End Sub

    Public Sub Clear()
        Dim lngCount As Integer
        lngCount = mcolAdditionDeduction.Count
        Do While (lngCount >= 1)
            mcolAdditionDeduction.Remove(lngCount)
            lngCount = lngCount - 1
        Loop
    End Sub

    Private Sub Class_Initialize_Renamed()
        mcolAdditionDeduction = New Collection
    End Sub
    Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        Call Clear()
        mcolAdditionDeduction = Nothing
    End Sub

End Class
