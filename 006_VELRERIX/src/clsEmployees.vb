Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

''' <summary>
''' COM clients create this class through this ProgId string. Renaming it changes the name they must
''' use, whatever the .NET class is called.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsEmployees")> _
Public Class clsEmployees

    '********************************************************************************
    '*  Classname   : clsEmployees
    '*  Created     : 4/2/03
    '*  Description : Collection class for the Employees object
    '********************************************************************************

    Private Const mstr_MODULE_NAME As String = "clsEmployees"

    Private mcolEmployee As Collection


    ''' <summary>
    ''' The live inner Collection is handed out, not a copy. Anything added directly that is not a
    ''' clsEmployee makes Item's cast fail.
    ''' </summary>
    Public ReadOnly Property CollectionObj() As Collection
        Get
            '********************************************************************************
            '*  Procedure   : CollectionObj
            '*  Purpose     : Returns the collection of objects
            '*  Parameters  : N/A
            '*  Returns     : Obect collection
            '********************************************************************************

            CollectionObj = mcolEmployee

        End Get

    End Property


    Public Function Add(Optional ByVal vstrKey As String = "") As clsEmployee
        '********************************************************************************
        '*  Procedure   : Add
        '*  Purpose     : Create a new item in the collection
        '*  Parameters  : vstrKey - key to the collection row
        '*  Returns     : The new item
        '********************************************************************************
        Dim objNewMember As clsEmployee

        On Error GoTo PROC_ERR

        objNewMember = New clsEmployee

        ' With no key, the item can only be reached by its 1-based position. An empty string
        ' cannot be used as a key.
        If Len(vstrKey) = 0 Then

            mcolEmployee.Add(objNewMember)

        Else

            ' A duplicate key raises an error and nothing is added. Key comparison ignores case.
            mcolEmployee.Add(objNewMember, vstrKey)

        End If

        'Return a reference to the new item
        Add = objNewMember
        ' This clears the local reference only. The collection and the caller still hold the item.
        objNewMember = Nothing

PROC_EXIT:
        ' This stops the success path before it reaches PROC_ERR.
        Exit Function

PROC_ERR:
        With Err
            ' Source is overwritten only if it is still the assembly name, so a more precise
            ' origin is preserved. The error is then raised again unchanged.
            If .Source = My.Application.Info.AssemblyName Then .Source = "clsEmployees.Add"
            .Raise(.Number, .Source, .Description)
        End With

    End Function
    ''' <summary>
    ''' Positions start at 1. An unknown key or a position past Count raises an error rather than
    ''' returning Nothing.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsEmployee
        Get
            '********************************************************************************
            '*  Procedure   : Item
            '*  Purpose     : Returns an item from the collection
            '*  Parameters  : vvntIndexOrKey - the item to return
            '*  Returns     : An item object
            '********************************************************************************
            Item = CType(mcolEmployee.Item(vvntIndexOrKey), clsEmployee)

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
            Count = mcolEmployee.Count()

        End Get

    End Property


    ''' <summary>
    ''' After removal by position, all later items move down one place.
    ''' </summary>
    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        '********************************************************************************
        '*  Procedure   : Remove
        '*  Purpose     : Removes an item from the collection
        '*  Parameters  : vvntIndexOrKey - the reference to remove
        '*  Returns     : N/A
        '********************************************************************************

        mcolEmployee.Remove(vvntIndexOrKey)

    End Sub


    Public Sub Clear()
        '********************************************************************************
        '*  Procedure   : Clear
        '*  Purpose     : Clears all entries in the collection
        '*  Parameters  : N/A
        '*  Returns     : N/A
        '********************************************************************************
        Dim intLoopIndex As Integer

        With mcolEmployee

            ' The loop walks from Count down to 1 so each removal leaves the lower positions
            ' untouched. When the collection is empty, the loop body never runs.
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

        mcolEmployee = New Collection

    End Sub


    ''' <summary>
    ''' The inner Collection is created before use, and all members depend on it being set.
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
        mcolEmployee = Nothing

    End Sub
    ''' <summary>
    ''' This is called by the garbage collector at an unpredictable time, not when the caller
    ''' finishes with the object.
    ''' </summary>
    Protected Overrides Sub Finalize()
        Class_Terminate_Renamed()
        MyBase.Finalize()
    End Sub
End Class
