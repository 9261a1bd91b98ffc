''' <summary>
''' Wraps a VB Collection of clsP46 objects that New creates before any other member runs. Add makes
''' a new clsP46 and stores it, and Append stores one the caller already has; each takes an optional
''' unique key. Lookup, count, removal and clearing go directly to the collection, which numbers its
''' items from 1. Errors raised while adding are raised again under a source label for this class.
''' </summary>
Friend Class clsP46s

    Private Const mstr_MODULE_NAME As String = "clsP46s"

    Private mcolP46 As Collection

    Public ReadOnly Property CollectionObj() As Collection
        Get

            CollectionObj = mcolP46

        End Get
    End Property

    Public Function Add(Optional ByVal vstrKey As String = "") As clsP46

        On Error GoTo ErrLabel

        Dim pobjP46 As New clsP46

        If Len(vstrKey) = 0 Then

            mcolP46.Add(pobjP46)

        Else

            mcolP46.Add(pobjP46, vstrKey)

        End If

        Add = pobjP46
        ' Only the local reference is released here; the record stays in the collection and is
        ' returned to the caller.
        pobjP46 = Nothing

        Exit Function

ErrLabel:

        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "clsP46s.Add"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    Default Public ReadOnly Property item(ByVal vvntIndexOrKey As Object) As clsP46
        Get

            ' The Object that Collection.Item returns is handed back as a clsP46; a missing key or
            ' a position outside 1 to Count raises an error.
            item = mcolP46.Item(vvntIndexOrKey)

        End Get
    End Property


    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolP46.Count
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)

        mcolP46.Remove(vvntIndexOrKey)

    End Sub

    Public Sub Clear()

        Dim lngCount As Integer

        ' Counting down keeps the next index valid after each removal; counting up would shift the
        ' items and run past the end partway through.
        For lngCount = mcolP46.Count To 1 Step -1

            mcolP46.Remove(lngCount)

        Next

    End Sub

    Private Sub Class_Initialize_Renamed()

        mcolP46 = New Collection

    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()

        Clear()
        mcolP46 = Nothing

    End Sub

    Protected Overrides Sub Finalize()
        Class_Terminate_Renamed()
        MyBase.Finalize()
    End Sub

    ''' <summary>
    ''' The caller's object is stored by reference, so later changes made through the caller's
    ''' variable show up in the collection; a duplicate key makes the add fail, and the error is
    ''' raised again with the same Add source label.
    ''' </summary>
    Public Function Append(ByRef robjP46 As clsP46, Optional ByVal vstrKey As String = "") As Boolean

        On Error GoTo ErrLabel

        If Len(vstrKey) = 0 Then

            mcolP46.Add(robjP46)

        Else

            mcolP46.Add(robjP46, vstrKey)

        End If

        Append = True
        Exit Function

ErrLabel:

        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "clsP46s.Add"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

End Class
