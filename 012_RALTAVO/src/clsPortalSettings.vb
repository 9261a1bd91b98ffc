' Keeps clsPortalSetting objects in a private VB Collection and exposes typed ways to add, fetch,
' count, remove and clear them. Add creates each new object itself: it builds a blank
' clsPortalSetting, stores it with or without a key and returns that same instance, so settings
' filled in afterwards are what Item later returns. The collection is created in the constructor
' and every member reads that one field. Errors in Add are passed back to the caller through its
' handler, while Item and Remove have no handler, so their errors reach the caller directly.
Imports System.Runtime.InteropServices

<ProgId("clsTempHolMaint_NET.clsPortalSetting")> _
Public Class clsPortalSettings

' Class to emulate a collection of portal setting objects

    ' The name of this module
    Private Const mstr_MODULE_NAME As String = "clsPortalSetting"
     
    '------------------------------------------------------------------------------------------------------
    ' Collection to hold the portal settings
    '------------------------------------------------------------------------------------------------------
    Private mcolPortalSetting As Collection
    '------------------------------------------------------------------------------------------------------

    '------------------------------------------------------------------------------------------------------
    ' Properties
    '------------------------------------------------------------------------------------------------------
    ' Return the collection
    Public ReadOnly Property CollectionObj() As Collection
        Get
            ' Returns the live collection, so items added or removed through it are counted and
            ' cleared like any other.
            CollectionObj = mcolPortalSetting
        End Get
    End Property
    '------------------------------------------------------------------------------------------------------

    '------------------------------------------------------------------------------------------------------
    ' Add a Portal Setting to the collection
    '------------------------------------------------------------------------------------------------------
    Public Function Add(Optional ByVal vstrKey As String = "") As clsPortalSetting

        Const THIS_PROC As String = "Add"

        On Error GoTo ProcError

        Dim objNewMember As clsPortalSetting
        ' Create a new object
        objNewMember = New clsPortalSetting
        ' An empty key, the default, stores the object by position only; Len gives 0 for Nothing
        ' as well.
        If Len(vstrKey) = 0 Then
            mcolPortalSetting.Add(objNewMember)
        Else
            ' A duplicate key, matched without regard to case, fails here and control jumps to
            ' ProcError.
            mcolPortalSetting.Add(objNewMember, vstrKey)
        End If

        ' The result is set before the local is cleared, so clearing it does not affect what the
        ' caller receives.
        Add = objNewMember
        objNewMember = Nothing

ProceedureExit:
        Exit Function

ProcError:
        With Err
        ' The match against the assembly name is exact and case-sensitive; a source raised from
        ' elsewhere keeps its own name.
        If .Source = My.Application.Info.AssemblyName Then
            ' Errors from this point report the text given here as their source.
            .Source = "clsPortalSetting.Add"
            End If
            ' Raises the same error number and description again so the caller sees the failure.
            .Raise(Err.Number, .Source, Err.Description)
        End With
        GoTo ProceedureExit

    End Function
    '------------------------------------------------------------------------------------------------------

    '------------------------------------------------------------------------------------------------------
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPortalSetting
        Get
            ' Set parameter to the object passed
            Item = mcolPortalSetting.Item(vvntIndexOrKey)
        End Get
    End Property
    '------------------------------------------------------------------------------------------------------

    '------------------------------------------------------------------------------------------------------
    ' Count the members in the collection
    '------------------------------------------------------------------------------------------------------
    Public ReadOnly Property Count() As Integer
        Get
            ' Reports every stored item however it got there, including any added straight through
            ' CollectionObj.
            Count = mcolPortalSetting.Count
        End Get
    End Property
    '------------------------------------------------------------------------------------------------------

    '------------------------------------------------------------------------------------------------------
    ' Remove from collection
    '------------------------------------------------------------------------------------------------------
    Public Sub Remove(ByVal vvntIndexOrKey As Object)

        ' A key or a 1-based position is accepted; one that does not exist raises an error to the
        ' caller.
        mcolPortalSetting.Remove(vvntIndexOrKey)

    End Sub
    '------------------------------------------------------------------------------------------------------

    '------------------------------------------------------------------------------------------------------
    ' Clear the collection
    '------------------------------------------------------------------------------------------------------
    Public Sub Clear()

        Dim lngCounter As Integer

        ' With 2 items this removes position 2 then 1, so each target still exists; removing 1
        ' first would leave one item and make position 2 fail. An empty collection skips the loop.
        For lngCounter = mcolPortalSetting.Count To 1 Step -1
            mcolPortalSetting.Remove(lngCounter)
        Next lngCounter

    End Sub
    '------------------------------------------------------------------------------------------------------

    '------------------------------------------------------------------------------------------------------
    ' Class events
    '------------------------------------------------------------------------------------------------------
    Private Sub Class_Initialize_Renamed()
        mcolPortalSetting = New Collection
    End Sub
    Public Sub New()
        MyBase.New()
        ' Creates the collection up front so Add, Item and the rest never meet a Nothing field.
        Class_Initialize_Renamed()
    End Sub
    '------------------------------------------------------------------------------------------------------
    Private Sub Class_Terminate_Renamed()

        ' The items are removed before the collection field is dropped.
        Clear()
        mcolPortalSetting = Nothing

    End Sub
    '------------------------------------------------------------------------------------------------------

End Class
