Imports System.Runtime.InteropServices

''' <summary>
''' Typed, 1-based collection of clsIRRemittanceExcludeCT rows. COM clients create it by the ProgId
''' string, so changing the string breaks them.
''' </summary>
<ProgId("clsTempHolMaint_NET.clsIRRemittanceExcludeCTs")> _
  Public Class clsIRRemittanceExcludeCTs

  Private Const mstr_MODULE_NAME As String = "clsIRRemittanceExcludeCTs"

  '___________________________________________________________________________
  '
  '   Declare member variables.
  '___________________________________________________________________________
  '
  Private mcolIRRemittanceExcludeCT As Collection

  '___________________________________________________________________________
  '
  '   Public property
  '   Get accessor.
  '___________________________________________________________________________
  '
  Public ReadOnly Property CollectionObj() As Collection
    Get
      CollectionObj = mcolIRRemittanceExcludeCT
    End Get
  End Property

  '___________________________________________________________________________
  '
  '   Public function
  '___________________________________________________________________________
  '
  Public Function Add(Optional ByVal vstrKey As String = "") As clsIRRemittanceExcludeCT

    On Error GoTo ErrHandler

    '--- PARAMETERS
    '
    '   vstrKey - string. Optional, defaulted to an empty string. If present: The collection
    '               element key for the element being added

    Dim pobjNew As clsIRRemittanceExcludeCT

    pobjNew = New clsIRRemittanceExcludeCT

    ' An empty or Nothing key adds the row unkeyed, reachable only by position; a duplicate key
    ' raises an error and nothing is added.
    If Len(vstrKey) = 0 Then
      mcolIRRemittanceExcludeCT.Add(pobjNew)
    Else
      mcolIRRemittanceExcludeCT.Add(pobjNew, vstrKey)
    End If

ExitProc:
    Add = pobjNew
    Exit Function

ErrHandler:
    With Err
      ' Here the source is compared with the assembly name, case-sensitively, unlike the title
      ' check in the invoice collections; only a matching source is relabelled.
      If .Source = My.Application.Info.AssemblyName Then
        .Source = "clsIRRemittanceExcludeCTs.Add"
      End If

      .Raise(Err.Number, .Source, Err.Description)
    End With
    GoTo ExitProc

  End Function


  '------------------------------------------------------------------------------------------
  '   Returns the collection item matching the passed ID
  Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsIRRemittanceExcludeCT
    Get

      Item = CType(mcolIRRemittanceExcludeCT.Item(vvntIndexOrKey), clsIRRemittanceExcludeCT)

    End Get
  End Property

  '---------------------------------------------------------------------------------------
  '   Returns the number of items in the collection
  '   ---------------------------------------------
  Public ReadOnly Property Count() As Integer
    Get
      Count = mcolIRRemittanceExcludeCT.Count
    End Get
  End Property
  '---------------------------------------------------------------------------------------
  '   Removes the collection item matching the passed ID
  '   --------------------------------------------------
  Sub Remove(ByVal vvntIndexOrKey As Object)
    mcolIRRemittanceExcludeCT.Remove(vvntIndexOrKey)
  End Sub

  '---------------------------------------------------------------------------------------
  '   Empty the collection
  '   --------------------
  Sub Clear()

    Dim lngCounter As Integer

    '--- loop through each item in the collection clearing them as we go
    For lngCounter = mcolIRRemittanceExcludeCT.Count To 1 Step -1
      mcolIRRemittanceExcludeCT.Remove(lngCounter)
    Next lngCounter

  End Sub
  '---------------------------------------------------------------------------------------
  '   Class_Initialize event
  '   ----------------------
  Private Sub Class_Initialize_Renamed()

    ' Built in New so the collection exists before the first Add, Item or Count.
    mcolIRRemittanceExcludeCT = New Collection

  End Sub
  Public Sub New()
    MyBase.New()
    Class_Initialize_Renamed()
  End Sub
  '---------------------------------------------------------------------------------------
  '   Class_Terminate event
  '   ---------------------
  Private Sub Class_Terminate_Renamed()

    ' Empties then drops the collection; afterwards Add, Item and Count raise errors.
    Clear()

    mcolIRRemittanceExcludeCT = Nothing

  End Sub

End Class
