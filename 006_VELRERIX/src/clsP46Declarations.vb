' Manages the clsP46Declaration records held in one Collection. Add constructs, stores and returns
' a record, Item and Remove find records by 1-based position or by the string key given to Add,
' Count reports the size and Clear empties the set. The Collection is created in the constructor,
' and CollectionObj returns that live object rather than a copy, so a For Each over it sees later
' changes.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices
<ProgId("clsP46Declarations_NET.clsP46Declarations")> Public Class clsP46Declarations

    Private Const mstr_MODULE_NAME As String = "clsP46Declarations"

    Private mcolP46Declaration As Collection

    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolP46Declaration
        End Get
    End Property

    Public Function Add(Optional ByVal vstrKey As String = "") As clsP46Declaration
        On Error GoTo Add_Err

        Dim objP46Declaration As clsP46Declaration

        objP46Declaration = New clsP46Declaration

        If Len(vstrKey) = 0 Then
            mcolP46Declaration.Add(objP46Declaration)
        Else
            mcolP46Declaration.Add(objP46Declaration, vstrKey)
        End If

        Add = objP46Declaration
        objP46Declaration = Nothing

        Exit Function

Add_Err:
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = mstr_MODULE_NAME & ".Add"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' vvntIndexOrKey may be an Integer position from 1 to Count or a key string; a position
    ''' outside that range or an unknown key raises an error instead of returning Nothing.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsP46Declaration
        Get
            Item = mcolP46Declaration.Item(vvntIndexOrKey)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolP46Declaration.Count
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        mcolP46Declaration.Remove(vvntIndexOrKey)
    End Sub

    Public Sub Clear()
        Dim lngCounter As Integer

        For lngCounter = mcolP46Declaration.Count To 1 Step -1
            mcolP46Declaration.Remove(lngCounter)
        Next lngCounter

    End Sub

    Private Sub Class_Initialize_Renamed()
        mcolP46Declaration = New Collection
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        Clear()
        mcolP46Declaration = Nothing
    End Sub

End Class
