' Maintains a Visual Basic Collection of clsEmployeeSharedPL objects, created when the instance is
' constructed. Add makes a new object, stores it with or without a key, and returns it. Item,
' Count and Remove forward to the collection, whose positions start at 1 and whose string keys are
' matched without regard to case. The ProgId attribute gives COM clients the registered name
' shown, whose prefix differs from the class name.
Imports NORSAVELDA
Imports System.Runtime.InteropServices

<ProgId("clsTempHolMaint_NET.clsEmployeeSharedPLs")> Public Class clsEmployeeSharedPLs
    Private Const mstr_MODULE_NAME As String = "clsEmployeeSharedPLs"

    Private mcolEmployeeSharedPL As Collection

    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolEmployeeSharedPL
        End Get
    End Property

    Public Function Add(Optional ByVal vstrKey As String = "") As clsEmployeeSharedPL
        On Error GoTo PROC_ERR

        Dim objEmployeeSharedPL As clsEmployeeSharedPL
        objEmployeeSharedPL = New clsEmployeeSharedPL

        ' With no key the object can be found only by position; passing a key that is already in
        ' use makes Collection.Add fail, and the handler below sends that error on to the caller.
        If Len(vstrKey) = 0 Then
            mcolEmployeeSharedPL.Add(objEmployeeSharedPL)
        Else
            mcolEmployeeSharedPL.Add(objEmployeeSharedPL, vstrKey)
        End If

        'return the object created
        Add = objEmployeeSharedPL
        objEmployeeSharedPL = Nothing
    Exit Function

PROC_ERR:
        With Err
            ' Only a source equal to this assembly's name is replaced with the method name.
            ' Any other source passes through unchanged, so the caller still sees where the error
            ' began.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "clsEmployeeSharedPLs.Add"
            End If
            'raise the error back to the calling procedure
            .Raise(Err.Number, .Source, .Description)
        End With

    End Function

    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsEmployeeSharedPL
        Get
            ' A position outside 1 to Count, or a key not in the collection, raises an error from
            ' the collection that this property does not catch.
            Item = mcolEmployeeSharedPL.Item(vvntIndexOrKey)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolEmployeeSharedPL.Count
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        mcolEmployeeSharedPL.Remove(vvntIndexOrKey)
    End Sub

    Public Sub Clear()
        Dim lngIndex As Integer

        ' Clearing from Count down to 1 removes the last item each time, so the positions of the
        ' remaining items never move during the loop.
        For lngIndex = mcolEmployeeSharedPL.Count To 1 Step -1
            mcolEmployeeSharedPL.Remove(lngIndex)
        Next
    End Sub

    Private Sub Class_Initialize_Renamed()
        mcolEmployeeSharedPL = New Collection
    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        Clear()
        mcolEmployeeSharedPL = Nothing
    End Sub

End Class
