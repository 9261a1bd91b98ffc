''' <summary>
''' Wraps a VB Collection of clsP46Pension records that New creates before any other member can use
''' it. Add builds a new record and stores it, while Append stores a record the caller already
''' holds; both take an optional key, which must be unique. The item, Count, Remove and Clear
''' members pass straight through to the collection, whose positions start at 1. Errors raised while
''' storing a record are raised again with a source label for this class.
''' </summary>
Friend Class clsP46Pensions

    Private Const mstr_MODULE_NAME As String = "clsP46Pensions"

    Private mcolP46Pension As Collection

    Public ReadOnly Property CollectionObj() As Collection
        Get

            ' Returns the live collection, not a copy, so anything done through it changes this
            ' wrapper's contents directly.
            CollectionObj = mcolP46Pension

        End Get
    End Property

    Public Function Add(Optional ByVal vstrKey As String = "") As clsP46Pension

        On Error GoTo ErrLabel

        Dim pobjP46Pension As New clsP46Pension

        If Len(vstrKey) = 0 Then

            mcolP46Pension.Add(pobjP46Pension)

        Else

            mcolP46Pension.Add(pobjP46Pension, vstrKey)

        End If


        Add = pobjP46Pension
        ' Clearing the local variable drops only this reference; the collection and the caller
        ' still hold the new record.
        pobjP46Pension = Nothing

        Exit Function

ErrLabel:

        With Err
            ' If the error came from this assembly, its source is relabelled before the same
            ' number and description are raised again, so a failure such as a duplicate key still
            ' reaches the caller.
            If .Source = My.Application.Info.AssemblyName Then .Source = "clsP46Pensions.Add"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Default Public ReadOnly Property item(ByVal vvntIndexOrKey As Object) As clsP46Pension
        Get

            ' A string argument is looked up as a key and a number as a 1-based position; an
            ' unknown key or a position out of range raises an error.
            item = mcolP46Pension.Item(vvntIndexOrKey)

        End Get
    End Property


    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolP46Pension.Count
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)

        mcolP46Pension.Remove(vvntIndexOrKey)

    End Sub

    Public Sub Clear()

        Dim lngCount As Integer

        ' Items are removed from the last position down to 1 so that each remaining item keeps its
        ' position; with three items this removes 3, 2 and then 1. With no items the loop does not
        ' run.
        For lngCount = mcolP46Pension.Count To 1 Step -1

            mcolP46Pension.Remove(lngCount)

        Next

    End Sub

    Private Sub Class_Initialize_Renamed()

        mcolP46Pension = New Collection

    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()

        Clear()
        mcolP46Pension = Nothing

    End Sub

    Protected Overrides Sub Finalize()
        Class_Terminate_Renamed()
        MyBase.Finalize()
    End Sub

    Public Function Append(ByRef robjP46Pension As clsP46Pension, Optional ByVal vstrKey As String = "") As Boolean

        On Error GoTo ErrLabel

        If Len(vstrKey) = 0 Then

            mcolP46Pension.Add(robjP46Pension)

        Else

            mcolP46Pension.Add(robjP46Pension, vstrKey)

        End If

        ' Returns True only when the record was stored; a failure is raised as an error instead of
        ' returning False.
        Append = True
        Exit Function

ErrLabel:

        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "clsP46Pensions.Add"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

End Class
