Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
''' <summary>
''' COM clients that create this class by ProgId use this string. Changing it breaks those clients
''' even if the .NET class name stays the same.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsEmployeePensionFunds")> _
Public Class clsEmployeePensionFunds
    '********************************************************************************
    '*  Classname   : clsEmployeePensionFunds
    '*  Created     : 4/2/03
    '*  Description : Collection class for the EmployeePensionFund object
    '********************************************************************************

    Private Const mstr_MODULE_NAME As String = "clsEmployeePensionFunds"

    Private mcolEmployeePensionFund As Collection


    ''' <summary>
    ''' This returns the inner Collection itself, not a copy. Items added through it skip Add, and
    ''' anything that is not a clsEmployeePensionFund makes the cast in Item fail later.
    ''' </summary>
    Public ReadOnly Property CollectionObj() As Collection
        Get
            '********************************************************************************
            '*  Procedure   : CollectionObj
            '*  Purpose     : Returns the collection of objects
            '*  Parameters  : N/A
            '*  Returns     : Obect collection
            '********************************************************************************

            CollectionObj = mcolEmployeePensionFund

        End Get

    End Property


    Public Function Add(Optional ByVal vstrKey As String = "") As clsEmployeePensionFund
        '********************************************************************************
        '*  Procedure   : Add
        '*  Purpose     : Create a new item in the collection
        '*  Parameters  : vstrKey - key to the collection row
        '*  Returns     : The new item
        '********************************************************************************
        Dim objNewMember As clsEmployeePensionFund

        On Error GoTo PROC_ERR

        objNewMember = New clsEmployeePensionFund

        ' An empty key adds the item without a key, so it can only be reached by its 1-based
        ' position. An empty string can never serve as a key.
        If Len(vstrKey) = 0 Then

            mcolEmployeePensionFund.Add(objNewMember)

        Else

            ' A key already present raises an error here, before the reference is returned, and
            ' the collection is left unchanged. Keys compare case-insensitively, so "A1" and "a1"
            ' clash.
            mcolEmployeePensionFund.Add(objNewMember, vstrKey)

        End If

        'Return a reference to the new item
        Add = objNewMember
        ' Only the local variable is cleared. The new item stays reachable through the collection
        ' and the return value.
        objNewMember = Nothing

PROC_EXIT:
        ' This keeps the normal path from falling through into the error handler below.
        Exit Function

PROC_ERR:
        With Err
            ' Source is replaced only while it is still the bare assembly name, so a more specific
            ' Source set deeper down is kept. The same error number and text are then raised to
            ' the caller.
            If .Source = My.Application.Info.AssemblyName Then .Source = "clsEmployeePensionFunds.Add"
            .Raise(.Number, .Source, .Description)
        End With

    End Function
    ''' <summary>
    ''' A numeric index is 1-based. A missing key or an out-of-range position raises an error
    ''' instead of returning Nothing.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsEmployeePensionFund
        Get
            '********************************************************************************
            '*  Procedure   : Item
            '*  Purpose     : Returns an item from the collection
            '*  Parameters  : vvntIndexOrKey - the item to return
            '*  Returns     : An item object
            '********************************************************************************
            Item = CType(mcolEmployeePensionFund.Item(vvntIndexOrKey), clsEmployeePensionFund)

        End Get

    End Property


    Public ReadOnly Property Count() As Integer
        Get
            '********************************************************************************
            '*  Procedure   : Count
            '*  Purpose     : Returns a count of objects in the collection
            '*  Parameters  : N/A
            '*  Returns     : Object count
            '********************************************************************************
            Count = mcolEmployeePensionFund.Count()

        End Get

    End Property


    ''' <summary>
    ''' Removing by position shifts every later item down by one, so positions held by callers go
    ''' stale.
    ''' </summary>
    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        '********************************************************************************
        '*  Procedure   : Remove
        '*  Purpose     : Removes an item from the collection
        '*  Parameters  : vvntIndexOrKey - the reference to remove
        '*  Returns     : N/A
        '********************************************************************************

        mcolEmployeePensionFund.Remove(vvntIndexOrKey)

    End Sub


    Public Sub Clear()
        '********************************************************************************
        '*  Procedure   : Clear
        '*  Purpose     : Clears all entries in the collection
        '*  Parameters  : N/A
        '*  Returns     : N/A
        '********************************************************************************
        Dim intLoopIndex As Integer

        With mcolEmployeePensionFund

            ' Items are removed from the end so no position shifts under the loop. Counting up
            ' over 4 items would remove 1, then the original 3, then fail at index 3. An empty
            ' collection skips the loop.
            For intLoopIndex = .Count To 1 Step -1
                .Remove(intLoopIndex)
            Next

        End With

    End Sub 'Clear


    Private Sub Class_Initialize_Renamed()
        '********************************************************************************
        '*  Procedure   : Class_Initialize_Renamed
        '*  Purpose     : Creates a new instance of this collection
        '*  Parameters  : N/A
        '*  Returns     : N/A
        '********************************************************************************

        mcolEmployeePensionFund = New Collection

    End Sub


    ''' <summary>
    ''' The inner Collection is created here, before any member can run. Every member assumes it is
    ''' not Nothing.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub


    Private Sub Class_Terminate_Renamed()
        '********************************************************************************
        '*  Procedure   : Class_Terminate_Renamed
        '*  Purpose     : Collection class terminator
        '*  Parameters  : N/A
        '*  Returns     : N/A
        '********************************************************************************

        Clear()
        mcolEmployeePensionFund = Nothing

    End Sub
    ''' <summary>
    ''' This runs only when the garbage collector finalizes the object, at no set time, so it cannot
    ''' be relied on to release the items promptly.
    ''' </summary>
    Protected Overrides Sub Finalize()
        Class_Terminate_Renamed()
        MyBase.Finalize()
    End Sub
End Class
