' Wraps a VB Collection that is created in the constructor, so every member can rely on it
' existing. Add is the only way to put errors in: it builds a new clsTALMEVIKError, stores it, and
' returns it so the caller can fill it in. Item, Count, Remove and Clear pass straight through to
' the collection.
Imports VB = Microsoft.VisualBasic

''' <summary>
''' Collection of clsTALMEVIKError objects, which may be keyed. Positions start at 1, as in the Visual
''' Basic Collection.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsQTACErrors_NET.clsQTACErrors")> Public Class clsTALMEVIKErrors

  Const mstr_MODULE_NAME As String = "clsTALMEVIKErrors"

  '***********************************************************************************
  'Declare Variables for QTAC Errors Object
  '***********************************************************************************

  Private mcolQTACErrors As Collection

  '***********************************************************************************
  'Read-Only Collection Properties for QTAC Errors Object
  '***********************************************************************************

  Public ReadOnly Property CollectionObj() As Collection
    Get
      ' Returns the inner collection itself, so changes made through it also change this object.
      CollectionObj = mcolQTACErrors
    End Get
  End Property

  '***********************************************************************************
  'Collection Methods for Qtac Errors Object
  '***********************************************************************************

  Public Function Add(Optional ByVal vstrKey As String = "") As clsTALMEVIKError

    On Error GoTo Add_Error

    Dim lobjQTACError As clsTALMEVIKError

    lobjQTACError = New clsTALMEVIKError

    If Len(vstrKey) = 0 Then

      Call mcolQTACErrors.Add(lobjQTACError)

    Else

      Call mcolQTACErrors.Add(lobjQTACError, vstrKey)

    End If

    Add = lobjQTACError

    ' This clears only the local variable. The collection and the returned value still refer to
    ' the same object.
    lobjQTACError = Nothing

    Exit Function

Add_Error:

    With Err
      If UCase(.Source) = UCase(My.Application.Info.Title) Then
        .Source = "clsTALMEVIKErrors.Add"
      End If
      .Raise(Number:=.Number, Source:=.Source, Description:=.Description)
    End With

  End Function


  Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsTALMEVIKError

    Get

      ' Takes either a position starting at 1 or a key. A missing key or an out-of-range position
      ' raises an error from the collection.
      Item = mcolQTACErrors.Item(vvntIndexOrKey)

    End Get

  End Property

  Public ReadOnly Property Count() As Integer

    Get

      Count = mcolQTACErrors.Count

    End Get

  End Property


  Public Sub Remove(ByVal vvntIndexOrKey As Object)

    mcolQTACErrors.Remove(vvntIndexOrKey)

  End Sub


  Public Sub Clear()

    Dim lngPointer As Integer

    ' Removing from the last position down keeps the positions still to be visited valid. For
    ' example, with 3 items it removes 3, then 2, then 1.
    For lngPointer = mcolQTACErrors.Count To 1 Step -1

      Call mcolQTACErrors.Remove(lngPointer)

    Next lngPointer

  End Sub


  Private Sub Class_Initialize_Renamed()

    mcolQTACErrors = New Collection

  End Sub


  ''' <summary>
  ''' The collection is created here, before any other member can run.
  ''' </summary>
  Public Sub New()

    MyBase.New()
    Class_Initialize_Renamed()

  End Sub


  Private Sub Class_Terminate_Renamed()

    Call Clear()

    mcolQTACErrors = Nothing

  End Sub

End Class
