Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

''' <summary>
''' COM clients create this class by this ProgId, and changing the string changes the name they must
''' request.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsEmployeesForCompanys_NET.clsEmployeesForCompanys")> _
Public Class clsEmployeesForCompanys
    '********************************************************************************
    '*  Classname   :   clsEmployeesForCompanys
    '*  Created     :   15/09/2008
    '*  Description :   Collection class for the clsEmployeesForCompany object
    '********************************************************************************

    Private Const mstr_MODULE_NAME As String = "clsEmployeesForCompanys"

    Private mcolEmployee As Collection


    ''' <summary>
    ''' The caller gets the live inner Collection, not a copy. An item added through it that is not
    ''' a clsEmployeesForCompany makes Item's cast fail.
    ''' </summary>
    Public ReadOnly Property CollectionObj() As Collection
        Get
            '********************************************************************************
            '*  Procedure   :   CollectionObj
            '*  Purpose     :   Returns the collection of objects
            '*  Parameters  :   N/A
            '*  Returns     :   Obect collection
            '********************************************************************************

            CollectionObj = mcolEmployee

        End Get

    End Property


    Public Function Add(Optional ByVal vstrKey As String = "") As clsEmployeesForCompany
        '********************************************************************************
        '*  Procedure   :   Add
        '*  Purpose     :   Create a new item in the collection
        '*  Parameters  :   vstrKey - key to the collection row
        '*  Returns     :   The new item
        '********************************************************************************
        Dim objNewMember As clsEmployeesForCompany

        On Error GoTo PROC_ERR

        objNewMember = New clsEmployeesForCompany

        ' With an empty key, the item is stored unkeyed and can be reached only by its 1-based
        ' position.
        If Len(vstrKey) = 0 Then

            mcolEmployee.Add(objNewMember)

        Else

            ' A key already in the collection raises an error and nothing is added. Keys compare
            ' case-insensitively.
            mcolEmployee.Add(objNewMember, vstrKey)

        End If

        'Return a reference to the new item
        Add = objNewMember
        ' Clearing the local reference does not free the item, because the collection and the
        ' caller still hold it.
        objNewMember = Nothing

PROC_EXIT:
        ' This keeps the success path from continuing into PROC_ERR.
        Exit Function

PROC_ERR:
        With Err
            ' This handler compares Source with the application title, ignoring case, where the
            ' other collection classes compare with the assembly name. Only a Source equal to the
            ' title is replaced before the error is raised again.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsEmployeesForCompanys.Add"
            .Raise(.Number, .Source, .Description)
        End With

    End Function


    ''' <summary>
    ''' Positions are 1-based. An unknown key or a position past Count raises an error rather than
    ''' returning Nothing.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsEmployeesForCompany
        Get
            '********************************************************************************
            '*  Procedure   :   Item
            '*  Purpose     :   Returns an item from the collection
            '*  Parameters  :   vvntIndexOrKey - the item to return
            '*  Returns     :   An item object
            '********************************************************************************
            Item = CType(mcolEmployee.Item(vvntIndexOrKey), clsEmployeesForCompany)

        End Get

    End Property


    Public ReadOnly Property Count() As Integer
        Get
            '********************************************************************************
            '*  Procedure   :   Count
            '*  Purpose     :   Returns a count of objects in the collection
            '*  Parameters  :   N/A
            '*  Returns     :   Object count
            '********************************************************************************
            Count = mcolEmployee.Count()

        End Get

    End Property


    ''' <summary>
    ''' Once an item is removed by position, every later item moves down by one.
    ''' </summary>
    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        '********************************************************************************
        '*  Procedure   :   Remove
        '*  Purpose     :   Removes an item from the collection
        '*  Parameters  :   vvntIndexOrKey - the reference to remove
        '*  Returns     :   N/A
        '********************************************************************************

        mcolEmployee.Remove(vvntIndexOrKey)

    End Sub


    Public Sub Clear()
        '********************************************************************************
        '*  Procedure   :   Clear
        '*  Purpose     :   Clears all entries in the collection
        '*  Parameters  :   N/A
        '*  Returns     :   N/A
        '********************************************************************************
        Dim intLoopIndex As Integer

        With mcolEmployee

            ' The loop counts down so each removal leaves the remaining lower positions stable. An
            ' empty collection skips the loop entirely.
            For intLoopIndex = .Count To 1 Step -1
                .Remove(intLoopIndex)
            Next

        End With

    End Sub 'Clear


    Private Sub Class_Initialize_Renamed()
        '********************************************************************************
        '*  Procedure   :   Class_Initialize_Renamed
        '*  Purpose     :   Creates a new instance of this collection
        '*  Parameters  :   N/A
        '*  Returns     :   N/A
        '********************************************************************************

        mcolEmployee = New Collection

    End Sub


    ''' <summary>
    ''' The inner Collection is built here first, and every member relies on it not being Nothing.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub


    Private Sub Class_Terminate_Renamed()
        '********************************************************************************
        '*  Procedure   :   Class_Terminate_Renamed
        '*  Purpose     :   Collection class terminator
        '*  Parameters  :   N/A
        '*  Returns     :   N/A
        '********************************************************************************

        Clear()
        mcolEmployee = Nothing

    End Sub
    ''' <summary>
    ''' The garbage collector calls this at an unpredictable time, so it gives no prompt release of
    ''' the items.
    ''' </summary>
    Protected Overrides Sub Finalize()
        Class_Terminate_Renamed()
        MyBase.Finalize()
    End Sub
End Class
