' Keeps an ordered list of clsRTINILettersAndValues records, each optionally keyed, in a VB
' Collection that the constructor creates. Add builds a new empty record, stores it and returns it
' so the caller can fill it in, while Append stores a record the caller has already built. Records
' are read back by 1-based index or by key through item, and can be removed one at a time or all
' at once. CollectionObj exposes the underlying Collection itself, so changes made through it
' bypass these methods.
Option Strict Off
Option Explicit On
Public Class clsRTINILettersAndValuess
    Private Const mstr_MODULE_NAME As String = "clsRTINILettersAndValuess"

    Private mcolRTINILettersAndValues As Collection

    Public ReadOnly Property CollectionObj() As Collection
        Get

            CollectionObj = mcolRTINILettersAndValues

        End Get
    End Property

    Public Function Add(Optional ByVal vstrKey As String = "") As clsRTINILettersAndValues

        On Error GoTo ErrHandler

        Dim objRTINILettersAndValues As clsRTINILettersAndValues

        objRTINILettersAndValues = New clsRTINILettersAndValues

        ' An empty key adds the record unkeyed. A non-empty key that already exists in the
        ' Collection raises an error, which the handler below re-raises.
        If Len(vstrKey) = 0 Then
            mcolRTINILettersAndValues.Add(objRTINILettersAndValues)
        Else
            mcolRTINILettersAndValues.Add(objRTINILettersAndValues, vstrKey)
        End If

        'return the object created
        Add = objRTINILettersAndValues
        objRTINILettersAndValues = Nothing

        Exit Function


ErrHandler:

        With Err

            ' Errors whose Source is this assembly get their Source relabelled with this method's
            ' name. Errors from any other component keep their Source, and either kind is then
            ' re-raised to the caller.
            If (.Source = My.Application.Info.AssemblyName) Then

                .Source = mstr_MODULE_NAME & ".Add"

            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Public ReadOnly Property item(ByVal vvntIndexOrKey As Object) As clsRTINILettersAndValues
        Get

            Dim objRTINILettersAndValues As clsRTINILettersAndValues

            ' Accepts either a 1-based position or a String key. An out-of-range index or an
            ' unknown key raises an error from the Collection, and there is no handler here to
            ' catch it.
            objRTINILettersAndValues = mcolRTINILettersAndValues.Item(vvntIndexOrKey)

            item = objRTINILettersAndValues

        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get

            Count = mcolRTINILettersAndValues.Count

        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        mcolRTINILettersAndValues.Remove(vvntIndexOrKey)
    End Sub

    Public Sub Clear()

        Dim lngCount As Integer

        ' Removes from the last position downwards so the indexes still to be removed stay valid;
        ' with 3 items it removes 3, then 2, then 1. An empty collection runs the loop zero times.
        For lngCount = mcolRTINILettersAndValues.Count To 1 Step -1
            mcolRTINILettersAndValues.Remove((lngCount))
        Next lngCount

    End Sub

    Private Sub Class_Initialize_Renamed()
        mcolRTINILettersAndValues = New Collection
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()

        Call Clear()

        mcolRTINILettersAndValues = Nothing

    End Sub

    ''' <summary>
    ''' The record is stored as an object reference, so later changes made through the caller's
    ''' variable show up in the collection.
    ''' </summary>
    Public Function Append(ByRef robjRTINILettersAndValues As clsRTINILettersAndValues, Optional ByVal vstrKey As String = "") As Boolean

        On Error GoTo ErrHandler

        If Len(vstrKey) = 0 Then
            mcolRTINILettersAndValues.Add(robjRTINILettersAndValues)
        Else
            mcolRTINILettersAndValues.Add(robjRTINILettersAndValues, vstrKey)
        End If

        Append = True

        Exit Function


ErrHandler:

        With Err

            If (.Source = My.Application.Info.AssemblyName) Then

                .Source = mstr_MODULE_NAME & ".Add"

            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
End Class
