''' <summary>
''' COM clients create this class by this ProgId, so renaming it breaks late-bound callers that
''' still use the current name.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsPayHolidays_NET.clsPayHolidays")> _
Public Class clsPayHolidays
    
    '--------------------------------------------------------------------------------
    '   *** Enhancement to Collection Object to enable simple errorhandling  ***
    '   Following code to be copied onto each hosting Business Layer Object
    '--------------------------------------------------------------------------------
    Private Const mstr_MODULE_NAME As String = "clsPayHolidays"

    'local variable to hold collection
    Private mcolPayHoliday As Collection

    ''' <summary>
    ''' This returns the live inner collection, not a copy. Items added or removed through it skip
    ''' Add but are still seen by Item, Count and Clear.
    ''' </summary>
    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolPayHoliday
        End Get
    End Property

    Public Function Add(Optional ByVal vstrKey As String = "") As clsPayHoliday
        '----------------------------------------------------------------------------------
        '   This function adds the referenced item to the collection
        '   where the item is of the substituting type
        '   Note:   It is also assumed that the substituting class
        '           implements a property PrimaryKey which returns a unique
        '           reference within this collection for each item.
        '           If PrimaryKey is an object then Collection.Add must
        '           be modified to set the key to itemReference.PrimaryKey.ToString
        '----------------------------------------------------------------------------------
        On Error GoTo ErrHandler
        Dim objNewMember As clsPayHoliday

        objNewMember = New clsPayHoliday

        With objNewMember
            ' Len returns 0 for Nothing as well as for an empty string. In both cases the item is
            ' added without a key and can only be reached by its 1-based position.
            If Len(vstrKey) = 0 Then
                mcolPayHoliday.Add(objNewMember)
            Else
                ' A key that is already in use raises an error here, and the new object is not
                ' stored.
                mcolPayHoliday.Add(objNewMember, vstrKey)
            End If

            'return the object created
            Add = objNewMember
            objNewMember = Nothing

        End With
        Exit Function

ErrHandler:
        With Err
            ' Only errors raised from this assembly are relabelled with the class and method name.
            ' Either way the error is raised again to the caller.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = mstr_MODULE_NAME & ".Add"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With   'ERR object

    End Function


    ''' <summary>
    ''' A number selects a 1-based position and a string selects a key. An unknown key or an
    ''' out-of-range position raises an error.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPayHoliday
        Get
            Item = mcolPayHoliday.Item(vvntIndexOrKey)
        End Get
    End Property
    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolPayHoliday.Count
        End Get
    End Property
    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        mcolPayHoliday.Remove(vvntIndexOrKey)
    End Sub

    Public Sub Clear()
        Dim i As Integer

        ' Removing from the last position down to 1 keeps the remaining positions stable. Counting
        ' upward would skip every other item and then fail past the end.
        For i = mcolPayHoliday.Count To 1 Step -1
            mcolPayHoliday.Remove(i)
        Next i
    End Sub


    Private Sub Class_Initialize_Renamed()
        mcolPayHoliday = New Collection
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        Clear()
        mcolPayHoliday = Nothing
    End Sub
    Protected Overrides Sub Finalize()
        Class_Terminate_Renamed()
        MyBase.Finalize()
    End Sub

End Class
