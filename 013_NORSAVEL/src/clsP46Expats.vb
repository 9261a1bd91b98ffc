''' <summary>
''' Wraps a VB Collection of clsP46Expat records that New creates before any other member can use
''' it. Add builds a new record and stores it, and Append stores an existing one; each takes an
''' optional unique key. Item access, Count, Remove and Clear go straight to the collection, whose
''' positions start at 1.
''' </summary>
Friend Class clsP46Expats

    Private Const mstr_MODULE_NAME As String = "clsP46Expats"

    Private mcolP46Expat As Collection

    Public ReadOnly Property CollectionObj() As Collection
        Get

            CollectionObj = mcolP46Expat

        End Get
    End Property

    Public Function Add(Optional ByVal vstrKey As String = "") As clsP46Expat

        On Error GoTo ErrLabel

        Dim pobjP46Expat As New clsP46Expat

        If Len(vstrKey) = 0 Then

            mcolP46Expat.Add(pobjP46Expat)

        Else

            mcolP46Expat.Add(pobjP46Expat, vstrKey)

        End If


        Add = pobjP46Expat
        ' Setting the local to Nothing drops only this reference; the collection and the returned
        ' value still point at the new record.
        pobjP46Expat = Nothing

        Exit Function

ErrLabel:

        With Err
            ' Errors from this assembly have their source relabelled, and then the same number and
            ' description are raised again, so a duplicate key still surfaces to the caller.
            If .Source = My.Application.Info.AssemblyName Then .Source = "clsP46Expats.Add"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Default Public ReadOnly Property item(ByVal vvntIndexOrKey As Object) As clsP46Expat
        Get

            item = mcolP46Expat.Item(vvntIndexOrKey)

        End Get
    End Property


    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolP46Expat.Count
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)

        mcolP46Expat.Remove(vvntIndexOrKey)

    End Sub

    Public Sub Clear()

        Dim lngCount As Integer

        ' Removing from the highest position down keeps each remaining index valid; with two items
        ' this removes 2 and then 1, and with none the loop is skipped.
        For lngCount = mcolP46Expat.Count To 1 Step -1

            mcolP46Expat.Remove(lngCount)

        Next

    End Sub

    Private Sub Class_Initialize_Renamed()

        mcolP46Expat = New Collection

    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()

        Clear()
        mcolP46Expat = Nothing

    End Sub

    Protected Overrides Sub Finalize()
        Class_Terminate_Renamed()
        MyBase.Finalize()
    End Sub

    Public Function Append(ByRef robjP46ExPat As clsP46Expat, Optional ByVal vstrKey As String = "") As Boolean

        On Error GoTo ErrLabel

        If Len(vstrKey) = 0 Then

            mcolP46Expat.Add(robjP46ExPat)

        Else

            mcolP46Expat.Add(robjP46ExPat, vstrKey)

        End If

        ' True is returned only after a successful add; on failure the handler raises an error
        ' instead of returning False.
        Append = True
        Exit Function

ErrLabel:

        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "clsP46Expats.Add"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

End Class
