'--------------------------------------------------------------------------------
'   *** Enhancement to Collection Object to enable simple errorhandling  ***
'   Following code to be copied onto each hosting Business Layer Object
'--------------------------------------------------------------------------------

''' <summary>
''' COM clients create this class by this ProgId, so changing it breaks callers that use the current
''' name.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsPaymentSources")> Public Class clsPaymentSources

    Private Const mstr_MODULE_NAME As String = "clsPaymentSources"

    'local variable to hold collection
    Private mcolPaymentSource As Collection

    ''' <summary>
    ''' This hands out the inner collection itself. Changes made through it bypass Add's key
    ''' handling but still appear in Item and Count.
    ''' </summary>
    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolPaymentSource
        End Get
    End Property

    Public Function Add(Optional ByVal vstrKey As String = "") As clsPaymentSource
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
        Dim objNewMember As clsPaymentSource

        objNewMember = New clsPaymentSource

        With objNewMember
            ' Both an empty key and a Nothing key add the item without a key, so it can only be
            ' reached by its 1-based position.
            If Len(vstrKey) = 0 Then
                mcolPaymentSource.Add(objNewMember)
            Else
                ' A duplicate key raises an error and leaves the collection unchanged.
                mcolPaymentSource.Add(objNewMember, vstrKey)
            End If

            'return the object created
            Add = objNewMember
            objNewMember = Nothing

        End With
        Exit Function

ErrHandler:
        With Err
            ' Only errors that came from this assembly get this module's name as their source.
            ' Every error is then raised again to the caller.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = mstr_MODULE_NAME & ".Add"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With   'ERR object

    End Function

    ''' <summary>
    ''' An Integer selects a 1-based position and a String selects a key. Anything not found raises
    ''' an error.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPaymentSource
        Get
            Item = mcolPaymentSource.Item(vvntIndexOrKey)
        End Get
    End Property
    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolPaymentSource.Count
        End Get
    End Property
    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        ' Removing by position moves every later item down by one, so any positions held elsewhere
        ' become stale.
        mcolPaymentSource.Remove(vvntIndexOrKey)
    End Sub

    Public Sub Clear()
        Dim i As Integer

        ' Walking backwards means each removal leaves the positions still to be removed where they
        ' were.
        For i = mcolPaymentSource.Count To 1 Step -1
            mcolPaymentSource.Remove(i)
        Next i
    End Sub

 
    Private Sub Class_Initialize_Renamed()
        mcolPaymentSource = New Collection
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        Clear()
        mcolPaymentSource = Nothing
    End Sub
    Protected Overrides Sub Finalize()
        Class_Terminate_Renamed()
        MyBase.Finalize()
    End Sub

End Class
