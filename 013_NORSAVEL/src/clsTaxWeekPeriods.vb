''' <summary>
''' Wraps a VB Collection of clsTaxWeekPeriod objects. Add creates and stores a new period,
''' optionally under a string key, and returns it for the caller to fill in. Item, Count, Remove and
''' Clear read or change that same collection, which the constructor creates.
''' </summary>
Public Class clsTaxWeekPeriods

   Private Const mstr_MODULE_NAME As String = "clsTaxWeekPeriods"

   Private mcolTaxWeekPeriod As Collection

   Public ReadOnly Property CollectionObj() As Collection
      Get
         CollectionObj = mcolTaxWeekPeriod
      End Get
   End Property

   Public Function Add(Optional ByVal vstrKey As String = "") As clsTaxWeekPeriod

      On Error GoTo PROC_ERR

      Dim lobjclsTaxWeekPeriod As clsTaxWeekPeriod

      lobjclsTaxWeekPeriod = New clsTaxWeekPeriod

      ' An empty key stores the item unkeyed. A key already in use makes the collection raise, and
      ' the handler re-raises to the caller, renaming the source only when it was the application
      ' title.
      If Len(vstrKey) = 0 Then
         mcolTaxWeekPeriod.Add(lobjclsTaxWeekPeriod)
      Else
         mcolTaxWeekPeriod.Add(lobjclsTaxWeekPeriod, vstrKey)
      End If

      Add = lobjclsTaxWeekPeriod
      lobjclsTaxWeekPeriod = Nothing

PROC_EXIT:
      Exit Function

PROC_ERR:
      With Err
         If UCase$(.Source) = UCase$(My.Application.Info.Title) Then
            .Source = "clsTaxWeekPeriods.Add"
         End If
         .Raise(Err.Number, .Source, Err.Description)
      End With
      Resume PROC_EXIT

   End Function

   Default Public ReadOnly Property Item(ByVal vstrIndexOrKey As String) As clsTaxWeekPeriod
      Get
         Try
            If mcolTaxWeekPeriod.Count = 0 Then
               Item = Nothing
            Else
               ' Only numeric strings reach the lookup, and the string is passed to the collection
               ' unchanged; an empty collection, a non-numeric string or any lookup failure yields
               ' Nothing instead of an error.
               If IsNumeric(vstrIndexOrKey) Then
                  Item = CType(mcolTaxWeekPeriod.Item(vstrIndexOrKey), clsTaxWeekPeriod)
               Else
                  Item = Nothing
               End If
            End If
         Catch
            Item = Nothing
         End Try
      End Get

   End Property

   Public ReadOnly Property Count() As Int32

      Get
         Count = mcolTaxWeekPeriod.Count

      End Get

   End Property

   Public Sub Remove(ByVal vvntIndexOrKey As Object)
      mcolTaxWeekPeriod.Remove(vvntIndexOrKey)
   End Sub

   Public Sub Clear()
      Dim lintLoop As Integer

      ' Removes from the last index down so each remaining index stays valid as items shift; an
      ' empty collection skips the loop.
      For lintLoop = mcolTaxWeekPeriod.Count To 1 Step -1
         mcolTaxWeekPeriod.Remove(lintLoop)
      Next
   End Sub

   Private Sub Class_Initialize_Renamed()
      mcolTaxWeekPeriod = New Collection
   End Sub
   Public Sub New()
      MyBase.New()
      Class_Initialize_Renamed()
   End Sub

   Private Sub Class_Terminate_Renamed()
      Me.Clear()
      mcolTaxWeekPeriod = Nothing
   End Sub

End Class
