' Stand-in for Microsoft.VisualBasic.Compatibility.VB6.BaseControlArray: a VB6 control array as a
' component. SetIndex joins a control under a Short index; a handler added to an event of the array
' is added to that event of every member, present and future, so the member raises it as sender.

Imports System.ComponentModel

Namespace Microsoft.VisualBasic.Compatibility.VB6

  Public MustInherit Class BaseControlArray
    Inherits Component
    Implements ISupportInitialize

    Private ReadOnly mcolControls As New SortedDictionary(Of Short, Object)
    Private ReadOnly mcolHandlers As New List(Of KeyValuePair(Of String, [Delegate]))

    Protected Sub New(ByVal Container As IContainer)
      Container.Add(Me)
    End Sub

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub

    ''' <summary>Joins the control to the array under Index, moving it if it was under another.</summary>
    Public Sub SetIndex(ByVal o As Object, ByVal Index As Short)
      Dim intOld As Short = IndexOf(o)
      If intOld >= 0 Then mcolControls.Remove(intOld)
      If intOld < 0 Then
        For Each kvpHandler In mcolHandlers
          o.GetType().GetEvent(kvpHandler.Key).AddEventHandler(o, kvpHandler.Value)
        Next
      End If
      mcolControls(Index) = o
    End Sub

    Public Function GetIndex(ByVal o As Object) As Short
      Dim intIndex As Short = IndexOf(o)
      If intIndex < 0 Then Throw New ArgumentException("The control is not a member of this control array.")
      Return intIndex
    End Function

    Public ReadOnly Property Count As Integer
      Get
        Return mcolControls.Count
      End Get
    End Property

    Public Function UBound() As Short
      Return If(mcolControls.Count = 0, -1S, mcolControls.Keys.Max())
    End Function

    Protected Function BaseGetItem(ByVal Index As Short) As Object
      Dim o As Object = Nothing
      If Not mcolControls.TryGetValue(Index, o) Then Throw New IndexOutOfRangeException("Control array element " & Index & " doesn't exist.")
      Return o
    End Function

    Private Function IndexOf(ByVal o As Object) As Short
      For Each kvpControl In mcolControls
        If kvpControl.Value Is o Then Return kvpControl.Key
      Next
      Return -1
    End Function

    Protected Sub AddControlHandler(ByVal EventName As String, ByVal Handler As [Delegate])
      If Handler Is Nothing Then Return
      mcolHandlers.Add(New KeyValuePair(Of String, [Delegate])(EventName, Handler))
      For Each o In mcolControls.Values
        o.GetType().GetEvent(EventName).AddEventHandler(o, Handler)
      Next
    End Sub

    Protected Sub RemoveControlHandler(ByVal EventName As String, ByVal Handler As [Delegate])
      Dim intAt As Integer = mcolHandlers.FindLastIndex(Function(k) k.Key = EventName AndAlso Equals(k.Value, Handler))
      If intAt < 0 Then Return
      mcolHandlers.RemoveAt(intAt)
      For Each o In mcolControls.Values
        o.GetType().GetEvent(EventName).RemoveEventHandler(o, Handler)
      Next
    End Sub

  End Class

End Namespace
