Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

''' <summary>
''' COM clients create this class by this ProgId, so changing the string breaks them even if the
''' .NET name stays.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsEmployeeSAPs_NET.clsEmployeeSAPs")> _
Public Class clsEmployeeSAPs

    '********************************************************************************
    '*  Classname   :   clsEmployeeSAPs
    '*  Created     :   8/5/2013
    '*  Description :   Collection class for the EmployeeSAP object
    '********************************************************************************

    Private Const mstr_MODULE_NAME As String = "clsEmployeeSAPs"

    Private mcolEmployeeSAP As Collection


    ''' <summary>
    ''' The inner Collection itself is returned. Items added through it bypass Add, and a
    ''' non-clsEmployeeSAP item makes Item's cast fail.
    ''' </summary>
    Public ReadOnly Property CollectionObj() As Collection
        Get
            '********************************************************************************
            '*  Procedure   :   CollectionObj
            '*  Purpose     :   Returns the collection of objects
            '*  Parameters  :   N/A
            '*  Returns     :   Obect collection
            '********************************************************************************

            CollectionObj = mcolEmployeeSAP

        End Get

    End Property


    Public Function Add(Optional ByVal vstrKey As String = "") As clsEmployeeSAP
        '********************************************************************************
        '*  Procedure   : Add
        '*  Purpose     : Create a new item in the collection
        '*  Parameters  : vstrKey - key to the collection row
        '*  Returns     : The new item
        '********************************************************************************
        Dim objNewMember As clsEmployeeSAP



        On Error GoTo PROC_ERR

        objNewMember = New clsEmployeeSAP

        ' An empty key means the item is added unkeyed and can be found only by its 1-based
        ' position.
        If Len(vstrKey) = 0 Then

            mcolEmployeeSAP.Add(objNewMember)

        Else

            ' Adding a key that is already present raises an error, and the collection stays
            ' unchanged. Keys are matched without regard to case.
            mcolEmployeeSAP.Add(objNewMember, vstrKey)

        End If

        'Return a reference to the new item
        Add = objNewMember
        ' Only the local variable is released. The item lives on in the collection and in the
        ' returned reference.
        objNewMember = Nothing

PROC_EXIT:
        ' Without this exit, the success path would run into the error handler.
        Exit Function

PROC_ERR:
        With Err
            ' The Source is replaced only when it is still the assembly name, so a more specific
            ' one from deeper code survives. The error is then raised to the caller.
            If .Source = My.Application.Info.AssemblyName Then .Source = "clsEmployeeSAPs.Add"
            .Raise(.Number, .Source, .Description)
        End With

    End Function


    ''' <summary>
    ''' The index is 1-based. A missing key or out-of-range position raises an error instead of
    ''' returning Nothing.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsEmployeeSAP
        Get
            '********************************************************************************
            '*  Procedure   : Item
            '*  Purpose     : Returns an item from the collection
            '*  Parameters  : vvntIndexOrKey - the item to return
            '*  Returns     : An item object
            '********************************************************************************
            Item = CType(mcolEmployeeSAP.Item(vvntIndexOrKey), clsEmployeeSAP)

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
            Count = mcolEmployeeSAP.Count()

        End Get

    End Property


    ''' <summary>
    ''' Removing by position renumbers every later item one lower.
    ''' </summary>
    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        '********************************************************************************
        '*  Procedure   :   Remove
        '*  Purpose     :   Removes an item from the collection
        '*  Parameters  :   vvntIndexOrKey - the reference to remove
        '*  Returns     :   N/A
        '********************************************************************************

        mcolEmployeeSAP.Remove(vvntIndexOrKey)

    End Sub


    Public Sub Clear()
        '********************************************************************************
        '*  Procedure   :   Clear
        '*  Purpose     :   Clears all entries in the collection
        '*  Parameters  :   N/A
        '*  Returns     :   N/A
        '********************************************************************************
        Dim intLoopIndex As Integer

        With mcolEmployeeSAP

            ' Removal runs from the last item to the first so positions below do not shift
            ' mid-loop. With zero items, nothing runs.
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

        mcolEmployeeSAP = New Collection

    End Sub


    ''' <summary>
    ''' The inner Collection has to exist before any other member is called, and every member
    ''' assumes it does.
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
        mcolEmployeeSAP = Nothing

    End Sub
    ''' <summary>
    ''' Finalization happens whenever the garbage collector decides, so this does not free the items
    ''' at a known point.
    ''' </summary>
    Protected Overrides Sub Finalize()
        Class_Terminate_Renamed()
        MyBase.Finalize()
    End Sub
End Class
