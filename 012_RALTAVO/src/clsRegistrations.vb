' Wraps a VB Collection of clsRegistration objects that is created in the constructor. Add builds
' a new registration, stores it with or without a key, and returns it for the caller to fill in.
' Item, Count, Remove and Clear pass straight through to the collection.
Imports VB = Microsoft.VisualBasic

<System.Runtime.InteropServices.ProgId("clsRegistrations_NET.clsRegistrations")> Public Class clsRegistrations

  Const mstr_MODULE_NAME As String = "clsRegistrations"

  '***********************************************************************************
  'Define Variables for Registrations Class
  '***********************************************************************************

  Private mcolRegistration As Collection

  '***********************************************************************************
  'Read-Only Collection Properties for Registration Object
  '***********************************************************************************

  Public ReadOnly Property CollectionObj() As Collection
    Get
      ' Returns the inner collection itself, so changes made through it also change this object.
      CollectionObj = mcolRegistration
    End Get
  End Property

  '***********************************************************************************
  'Collections Methods for Registrations Class
  '***********************************************************************************

  Public Function Add(Optional ByVal vstrKey As String = "") As clsRegistration

    On Error GoTo Add_Error

    Dim objRegistration As clsRegistration

    objRegistration = New clsRegistration

    ' An empty key stores the registration without a key. A duplicate key makes Collection.Add
    ' raise, and the handler below passes that error on to the caller.
    If Len(vstrKey) = 0 Then

      Call mcolRegistration.Add(objRegistration)

    Else

      Call mcolRegistration.Add(objRegistration, vstrKey)

    End If

    Add = objRegistration

    ' This clears only the local variable. The returned reference stays valid.
    objRegistration = Nothing

    Exit Function

Add_Error:

    With Err
      If UCase(.Source) = UCase(My.Application.Info.Title) Then
        .Source = "clsRegistrations.Add"
      End If
      .Raise(Number:=.Number, Source:=.Source, Description:=.Description)
    End With

  End Function


  Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsRegistration

    Get

      ' Takes either a position starting at 1 or a key. A missing key or an out-of-range position
      ' raises an error.
      Item = mcolRegistration.Item(vvntIndexOrKey)

    End Get

  End Property

  Public ReadOnly Property Count() As Integer

    Get

      Count = mcolRegistration.Count

    End Get

  End Property


  Public Sub Remove(ByVal vvntIndexOrKey As Object)

    mcolRegistration.Remove(vvntIndexOrKey)

  End Sub


  Public Sub Clear()

    Dim lngPointer As Integer

    ' Removing from the end keeps the positions that are still to be removed valid while the count
    ' shrinks.
    For lngPointer = mcolRegistration.Count To 1 Step -1

      Call mcolRegistration.Remove(lngPointer)

    Next lngPointer

  End Sub


  Private Sub Class_Initialize_Renamed()

    mcolRegistration = New Collection

  End Sub


  ''' <summary>
  ''' The collection is created here, before any other member can use it.
  ''' </summary>
  Public Sub New()

    MyBase.New()
    Class_Initialize_Renamed()

  End Sub


  Private Sub Class_Terminate_Renamed()

    Call Clear()

    mcolRegistration = Nothing

  End Sub

End Class
