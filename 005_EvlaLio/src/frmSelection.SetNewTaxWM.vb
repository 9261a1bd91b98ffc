' Maps a tax period number counted under an old pay frequency onto the matching period number
' under a new pay frequency. A single function does all the work through nested Select Case
' blocks. The outer block picks the old frequency, the inner block picks the new one, and a band
' table or an arithmetic formula gives the result. Targets of WEEKLY, 2-WEEKLY or 4-WEEKLY reached
' from MONTHLY, QUARTERLY, HALF-YEARLY or ANNUAL are first mapped to a week and then rounded up to
' the 2- or 4-week grid. No state is shared; the only side effects are uppercasing the two
' frequency arguments and re-raising any runtime error.
Imports BRASAVEL
Imports System.Data.SqlClient
Imports DORVAVO
Imports GalneRen1718
Imports TALMEVIK.frmLoading
Imports System.Data.OleDb
Imports BRASAVEL.MDIParent1718
Partial Friend Class frmSelection
    Inherits System.Windows.Forms.Form

#Region " Functions "

#Region " Reactivation "

    ''' <summary>
    ''' Returns 0 when the input period is 0, and also whenever no branch matches, because a VB
    ''' Function result starts at 0. That covers an unrecognised frequency, a value outside a
    ''' table's bands, and a same-frequency pair with no case of its own, such as WEEKLY to WEEKLY
    ''' or QUARTERLY to QUARTERLY. MONTHLY to MONTHLY is the only same-frequency pair handled, and
    ''' it returns the input unchanged.
    ''' </summary>
    Public Function SetNewTaxWM(ByRef lngCurrentTaxWM As Integer, ByRef strOldPayFrequency As String, ByRef strNewPayFrequency As String) As Integer
        On Error GoTo ErrorHandler
        ' Both frequency arguments are ByRef, so the caller's own strings are left uppercased
        ' after the call. Every comparison below is against uppercase literals, so mixed-case
        ' input such as "Weekly" still matches.
        strOldPayFrequency = UCase(strOldPayFrequency)
        strNewPayFrequency = UCase(strNewPayFrequency)
        Select Case strOldPayFrequency
            Case "WEEKLY"
                Select Case strNewPayFrequency
                    Case "MONTHLY"
                        ' Groups weeks into months. For example, week 10 falls in the 9 To 13 band
                        ' and gives 4, and no nonzero week ever gives 1.
                        Select Case lngCurrentTaxWM
                            Case 0 : SetNewTaxWM = 0
                            Case 1 To 4 : SetNewTaxWM = 2
                            Case 5 To 8 : SetNewTaxWM = 3
                            Case 9 To 13 : SetNewTaxWM = 4
                            Case 14 To 17 : SetNewTaxWM = 5
                            Case 18 To 21 : SetNewTaxWM = 6
                            Case 22 To 26 : SetNewTaxWM = 7
                            Case 27 To 30 : SetNewTaxWM = 8
                            Case 31 To 35 : SetNewTaxWM = 9
                            Case 36 To 39 : SetNewTaxWM = 10
                            Case 40 To 43 : SetNewTaxWM = 11
                            Case 44 To 47 : SetNewTaxWM = 12
                            ' This band returns the same 12 as the one above. Its top of 53 is the
                            ' largest week this branch accepts, so week 54 or more returns 0.
                            Case 48 To 53 : SetNewTaxWM = 12
                        End Select
                    Case "2-WEEKLY"
                        If lngCurrentTaxWM = 0 Then
                            SetNewTaxWM = 0
                        Else
                            ' Moves to the next even period strictly after the current week. Week
                            ' 7 gives Int(3.5)*2+2 = 8, and week 8 gives 4*2+2 = 10, so an even
                            ' week still advances by two.
                            SetNewTaxWM = (Int(lngCurrentTaxWM / 2) * 2) + 2
                        End If
                    Case "4-WEEKLY"
                        If lngCurrentTaxWM = 0 Then
                            SetNewTaxWM = 0
                        Else
                            ' Applies the same rule on a four-week grid. Week 7 gives
                            ' Int(1.75)*4+4 = 8, and week 8 gives 2*4+4 = 12.
                            SetNewTaxWM = (Int(lngCurrentTaxWM / 4) * 4) + 4
                        End If
                    Case "QUARTERLY"
                        ' Uses thirteen-week bands ending on quarter months 3, 6, 9 and 12. For
                        ' example, week 14 gives 6.
                        Select Case lngCurrentTaxWM
                            Case 0 : SetNewTaxWM = 0
                            Case 1 To 13 : SetNewTaxWM = 3
                            Case 14 To 26 : SetNewTaxWM = 6
                            Case 27 To 39 : SetNewTaxWM = 9
                            Case 40 To 53 : SetNewTaxWM = 12
                        End Select
                    Case "HALF-YEARLY"
                        ' Splits at week 26, so week 26 gives 6 and week 27 gives 12.
                        Select Case lngCurrentTaxWM
                            Case 0 : SetNewTaxWM = 0
                            Case 1 To 26 : SetNewTaxWM = 6
                            Case 27 To 53 : SetNewTaxWM = 12
                        End Select
                    Case "ANNUAL"
                        ' Any nonzero value, including a negative or out-of-range one, gives 12.
                        Select Case lngCurrentTaxWM
                            Case 0 : SetNewTaxWM = 0
                            Case Else : SetNewTaxWM = 12
                        End Select
                End Select
            ' Source bands in this branch run to 54 rather than 53. That matches the largest
            ' 2-weekly value the function produces elsewhere: month 12 becomes week 52, which
            ' rounds to 54.
            Case "2-WEEKLY"
                Select Case strNewPayFrequency
                    Case "MONTHLY"
                        Select Case lngCurrentTaxWM
                            Case 0 : SetNewTaxWM = 0
                            Case 1 To 4 : SetNewTaxWM = 2
                            Case 5 To 8 : SetNewTaxWM = 3
                            Case 9 To 13 : SetNewTaxWM = 4
                            Case 14 To 17 : SetNewTaxWM = 5
                            Case 18 To 21 : SetNewTaxWM = 6
                            Case 22 To 26 : SetNewTaxWM = 7
                            Case 27 To 30 : SetNewTaxWM = 8
                            Case 31 To 35 : SetNewTaxWM = 9
                            Case 36 To 39 : SetNewTaxWM = 10
                            Case 40 To 43 : SetNewTaxWM = 11
                            Case 44 To 47 : SetNewTaxWM = 12
                            Case 48 To 54 : SetNewTaxWM = 12
                        End Select
                    Case "WEEKLY"
                        If lngCurrentTaxWM = 0 Then
                            SetNewTaxWM = 0
                        Else
                            ' Adds one week but stays below 54. Period 52 gives 53, and 53 stays
                            ' 53 because 54 is not less than 54.
                            If lngCurrentTaxWM + 1 < 54 Then
                                SetNewTaxWM = lngCurrentTaxWM + 1
                            Else
                                SetNewTaxWM = lngCurrentTaxWM
                            End If
                        End If
                    Case "4-WEEKLY"
                        If lngCurrentTaxWM = 0 Then
                            SetNewTaxWM = 0
                        Else
                            ' The / operator divides in floating point, so this test is true only
                            ' for a multiple of 4. Period 8 gives 12, period 6 gives 8, and period
                            ' 10 gives 12.
                            If lngCurrentTaxWM / 4 = Int(lngCurrentTaxWM / 4) Then
                                SetNewTaxWM = lngCurrentTaxWM + 4
                            Else
                                SetNewTaxWM = lngCurrentTaxWM + 2
                            End If
                        End If
                    Case "QUARTERLY"
                        Select Case lngCurrentTaxWM
                            Case 0 : SetNewTaxWM = 0
                            Case 1 To 13 : SetNewTaxWM = 3
                            Case 14 To 26 : SetNewTaxWM = 6
                            Case 27 To 39 : SetNewTaxWM = 9
                            Case 40 To 54 : SetNewTaxWM = 12
                        End Select
                    Case "HALF-YEARLY"
                        Select Case lngCurrentTaxWM
                            Case 0 : SetNewTaxWM = 0
                            Case 1 To 26 : SetNewTaxWM = 6
                            Case 27 To 54 : SetNewTaxWM = 12
                        End Select
                    Case "ANNUAL"
                        Select Case lngCurrentTaxWM
                            Case 0 : SetNewTaxWM = 0
                            Case Else : SetNewTaxWM = 12
                        End Select
                End Select
            ' Source bands here run to 56, the largest 4-weekly value produced elsewhere: month 12
            ' becomes week 52, and Int(13)*4+4 gives 56.
            Case "4-WEEKLY"
                Select Case strNewPayFrequency
                    Case "MONTHLY"
                        Select Case lngCurrentTaxWM
                            Case 0 : SetNewTaxWM = 0
                            Case 1 To 4 : SetNewTaxWM = 2
                            Case 5 To 8 : SetNewTaxWM = 3
                            Case 9 To 13 : SetNewTaxWM = 4
                            Case 14 To 17 : SetNewTaxWM = 5
                            Case 18 To 21 : SetNewTaxWM = 6
                            Case 22 To 26 : SetNewTaxWM = 7
                            Case 27 To 30 : SetNewTaxWM = 8
                            Case 31 To 35 : SetNewTaxWM = 9
                            Case 36 To 39 : SetNewTaxWM = 10
                            Case 40 To 43 : SetNewTaxWM = 11
                            Case 44 To 47 : SetNewTaxWM = 12
                            Case 48 To 56 : SetNewTaxWM = 12
                        End Select
                    Case "WEEKLY"
                        If lngCurrentTaxWM = 0 Then
                            SetNewTaxWM = 0
                        Else
                            ' Stays below 56 in the same way as the 2-weekly branch, so period 55
                            ' returns 55.
                            If lngCurrentTaxWM + 1 < 56 Then
                                SetNewTaxWM = lngCurrentTaxWM + 1
                            Else
                                SetNewTaxWM = lngCurrentTaxWM
                            End If
                        End If
                    Case "2-WEEKLY"
                        If lngCurrentTaxWM = 0 Then
                            SetNewTaxWM = 0
                        Else
                            ' Adds two with no rounding or upper limit, so period 56 gives 58.
                            SetNewTaxWM = lngCurrentTaxWM + 2
                        End If
                    Case "QUARTERLY"
                        Select Case lngCurrentTaxWM
                            Case 0 : SetNewTaxWM = 0
                            Case 1 To 13 : SetNewTaxWM = 3
                            Case 14 To 26 : SetNewTaxWM = 6
                            Case 27 To 39 : SetNewTaxWM = 9
                            Case 40 To 56 : SetNewTaxWM = 12
                        End Select
                    Case "HALF-YEARLY"
                        Select Case lngCurrentTaxWM
                            Case 0 : SetNewTaxWM = 0
                            Case 1 To 26 : SetNewTaxWM = 6
                            Case 27 To 56 : SetNewTaxWM = 12
                        End Select
                    Case "ANNUAL"
                        Select Case lngCurrentTaxWM
                            Case 0 : SetNewTaxWM = 0
                            Case Else : SetNewTaxWM = 12
                        End Select
                End Select
            Case "MONTHLY"
                Select Case strNewPayFrequency
                    Case "WEEKLY", "2-WEEKLY", "4-WEEKLY"
                        ' Turns a month into a week number: month 3 gives 14 and month 12 gives
                        ' 52. A month outside 0 to 12 leaves the result at 0, and the block below
                        ' keeps that 0.
                        Select Case lngCurrentTaxWM
                            Case 0 : SetNewTaxWM = 0
                            Case 1 : SetNewTaxWM = 5
                            Case 2 : SetNewTaxWM = 9
                            Case 3 : SetNewTaxWM = 14
                            Case 4 : SetNewTaxWM = 18
                            Case 5 : SetNewTaxWM = 22
                            Case 6 : SetNewTaxWM = 27
                            Case 7 : SetNewTaxWM = 31
                            Case 8 : SetNewTaxWM = 36
                            Case 9 : SetNewTaxWM = 40
                            Case 10 : SetNewTaxWM = 44
                            Case 11 : SetNewTaxWM = 48
                            Case 12 : SetNewTaxWM = 52
                        End Select

                        ' Second pass that moves the weekly answer onto the target grid. Month 3's
                        ' week 14 becomes 16 for 2-weekly and Int(3.5)*4+4 = 16 for 4-weekly. The
                        ' zero test stops period 0 from turning into 2 or 4.
                        Select Case strNewPayFrequency
                            Case "2-WEEKLY"
                                If SetNewTaxWM <> 0 Then SetNewTaxWM = (Int(SetNewTaxWM / 2) * 2) + 2
                            Case "4-WEEKLY"
                                If SetNewTaxWM <> 0 Then SetNewTaxWM = (Int(SetNewTaxWM / 4) * 4) + 4
                        End Select
                    ' Returns the input as it is, without the range check the other branches
                    ' apply.
                    Case "MONTHLY" : SetNewTaxWM = lngCurrentTaxWM
                    Case "QUARTERLY"
                        Select Case lngCurrentTaxWM
                            Case 0 : SetNewTaxWM = 0
                            ' Rounds a month up to the end of its quarter. For example, month 4
                            ' gives 6.
                            Case 1 To 3 : SetNewTaxWM = 3
                            Case 4 To 6 : SetNewTaxWM = 6
                            Case 7 To 9 : SetNewTaxWM = 9
                            Case 10 To 12 : SetNewTaxWM = 12
                        End Select
                    Case "HALF-YEARLY"
                        Select Case lngCurrentTaxWM
                            Case 0 : SetNewTaxWM = 0
                            Case 1 To 6 : SetNewTaxWM = 6
                            Case 7 To 12 : SetNewTaxWM = 12
                        End Select
                    Case "ANNUAL"
                        Select Case lngCurrentTaxWM
                            Case 0 : SetNewTaxWM = 0
                            Case Else : SetNewTaxWM = 12
                        End Select
                End Select
            Case "QUARTERLY"
                Select Case strNewPayFrequency
                    Case "WEEKLY", "2-WEEKLY", "4-WEEKLY"
                        ' Each quarter end becomes its last week, 13, 26, 39 or 52. Week 13 then
                        ' becomes Int(6.5)*2+2 = 14 for 2-weekly, or Int(3.25)*4+4 = 16 for
                        ' 4-weekly.
                        Select Case lngCurrentTaxWM
                            Case 0 : SetNewTaxWM = 0
                            Case 1 To 3 : SetNewTaxWM = 13
                            Case 4 To 6 : SetNewTaxWM = 26
                            Case 7 To 9 : SetNewTaxWM = 39
                            Case 10 To 12 : SetNewTaxWM = 52
                        End Select

                        Select Case strNewPayFrequency
                            Case "2-WEEKLY"
                                If SetNewTaxWM <> 0 Then SetNewTaxWM = (Int(SetNewTaxWM / 2) * 2) + 2
                            Case "4-WEEKLY"
                                If SetNewTaxWM <> 0 Then SetNewTaxWM = (Int(SetNewTaxWM / 4) * 4) + 4
                        End Select
                    Case "MONTHLY"
                        ' Only the quarter ends 0, 3, 6, 9 and 12 are matched, so a value such as
                        ' 4 leaves the result at 0. Quarter end 3 gives month 4, and 12 stays 12.
                        Select Case lngCurrentTaxWM
                            Case 0 : SetNewTaxWM = 0
                            Case 3 : SetNewTaxWM = 4
                            Case 6 : SetNewTaxWM = 7
                            Case 9 : SetNewTaxWM = 10
                            Case 12 : SetNewTaxWM = 12
                        End Select
                    Case "HALF-YEARLY"
                        ' Accepts only quarter ends. Quarter end 3 gives 6, and every later
                        ' quarter end gives 12.
                        Select Case lngCurrentTaxWM
                            Case 0 : SetNewTaxWM = 0
                            Case 3 : SetNewTaxWM = 6
                            Case 6, 9, 12 : SetNewTaxWM = 12
                        End Select
                    Case "ANNUAL"
                        Select Case lngCurrentTaxWM
                            Case 0 : SetNewTaxWM = 0
                            Case Else : SetNewTaxWM = 12
                        End Select
                End Select
            Case "HALF-YEARLY"
                Select Case strNewPayFrequency
                    Case "WEEKLY", "2-WEEKLY", "4-WEEKLY"
                        ' Only 0, 6 and 12 are matched. Month 6 gives week 26, which becomes
                        ' 13*2+2 = 28 for 2-weekly or Int(6.5)*4+4 = 28 for 4-weekly.
                        Select Case lngCurrentTaxWM
                            Case 0 : SetNewTaxWM = 0
                            Case 6 : SetNewTaxWM = 26
                            Case 12 : SetNewTaxWM = 52
                        End Select

                        Select Case strNewPayFrequency
                            Case "2-WEEKLY"
                                If SetNewTaxWM <> 0 Then SetNewTaxWM = (Int(SetNewTaxWM / 2) * 2) + 2
                            Case "4-WEEKLY"
                                If SetNewTaxWM <> 0 Then SetNewTaxWM = (Int(SetNewTaxWM / 4) * 4) + 4
                        End Select
                    Case "MONTHLY"
                        ' The first half-year end of 6 gives month 7. Any value other than 0, 6 or
                        ' 12 returns 0.
                        Select Case lngCurrentTaxWM
                            Case 0 : SetNewTaxWM = 0
                            Case 6 : SetNewTaxWM = 7
                            Case 12 : SetNewTaxWM = 12
                        End Select
                    Case "QUARTERLY"
                        Select Case lngCurrentTaxWM
                            Case 0 : SetNewTaxWM = 0
                            ' The first half-year end of 6 gives quarter month 9, and 12 stays 12.
                            Case 6 : SetNewTaxWM = 9
                            Case 12 : SetNewTaxWM = 12
                        End Select
                    Case "ANNUAL"
                        Select Case lngCurrentTaxWM
                            Case 0 : SetNewTaxWM = 0
                            Case Else : SetNewTaxWM = 12
                        End Select
                End Select
            Case "ANNUAL"
                Select Case strNewPayFrequency
                    Case "WEEKLY", "2-WEEKLY", "4-WEEKLY"
                        ' Any nonzero annual period gives week 52. The block below then turns that
                        ' into 54 for 2-weekly or 56 for 4-weekly.
                        Select Case lngCurrentTaxWM
                            Case 0 : SetNewTaxWM = 0
                            Case Else : SetNewTaxWM = 52
                        End Select

                        Select Case strNewPayFrequency
                            Case "2-WEEKLY"
                                If SetNewTaxWM <> 0 Then SetNewTaxWM = (Int(SetNewTaxWM / 2) * 2) + 2
                            Case "4-WEEKLY"
                                If SetNewTaxWM <> 0 Then SetNewTaxWM = (Int(SetNewTaxWM / 4) * 4) + 4
                        End Select
                    Case "MONTHLY", "QUARTERLY", "HALF-YEARLY"
                        ' Any nonzero value gives 12 for all three targets.
                        Select Case lngCurrentTaxWM
                            Case 0 : SetNewTaxWM = 0
                            Case Else : SetNewTaxWM = 12
                        End Select
                End Select
        End Select
        ' Keeps the normal path out of ErrorHandler. Without this exit, control would fall into
        ' the handler and raise even though nothing had failed.
        Exit Function
ErrorHandler:
        With Err
            ' The source is renamed only when it matches "EVLALIO" ignoring case. A source already
            ' set by deeper code is passed on unchanged.
            If UCase(.Source) = "EVLALIO" Then .Source = "frmSelection.SetNewTaxWM"
            ' Re-raises with the original number and description, so the caller's handler sees the
            ' same error and the function returns no value.
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

#End Region

#End Region

End Class
