' Converts a Tax WM value from its position under the old pay frequency to the matching position
' under the new one. The function nests Select Case on the old frequency, then the new one, then
' the current value. The weekly, 2-weekly and 4-weekly frequencies use a scale that runs past 52,
' while monthly, quarterly, half-yearly and annual use a scale that ends at 12. Mapping between
' them uses range tables, and for 2-weekly and 4-weekly targets it then rounds up to the next
' multiple of 2 or 4. A value of 0 gives 0 on every path, and errors are re-raised to the caller
' with this function named as the source.
Option Strict Off
Option Explicit On
Imports VELRERIX.clsKey
Imports Microsoft.VisualBasic.Compatibility
Imports DORVAVO
Imports TALMEVIK.clsUserBE
Imports VELRERIX.clsRegionBE
Imports BRASAVEL
Imports System.Web
Imports Microsoft.Office.Interop
Imports System.Net.Security
Imports TelreNia1718
Imports SysaVio
Imports System.Data.SqlClient
Imports System.Data.Sql


Partial Module modMain
    ''' <summary>
    ''' All three parameters are ByRef, so the caller's frequency variables come back upper-cased.
    ''' The return value starts as the Integer default 0, and no Case Else catches unmatched input.
    ''' Any combination of frequencies or value that no branch matches therefore returns 0. Examples
    ''' are an unrecognized frequency string, WEEKLY to WEEKLY, QUARTERLY to QUARTERLY, or a weekly
    ''' value of 60 going to MONTHLY.
    ''' </summary>
    Public Function SetNewTaxWM(ByRef lngCurrentTaxWM As Integer, ByRef strOldPayFrequency As String, _
                            ByRef strNewPayFrequency As String) As Integer
        'Resets the Tax WM for a employee on changing the PayFrequency

        On Error GoTo ErrHandler

        ' Upper-casing makes the string match case-insensitive, so "Weekly" and "weekly" both
        ' match "WEEKLY". Spaces are not trimmed, so " WEEKLY" falls through every Case and yields
        ' 0.
        strOldPayFrequency = UCase(strOldPayFrequency)
        strNewPayFrequency = UCase(strNewPayFrequency)

        Select Case strOldPayFrequency
            Case "WEEKLY"
                Select Case strNewPayFrequency
                    Case "MONTHLY"
                        ' Each result is one step past the 12-step block that holds the current
                        ' value. Values 1 to 4 give 2, and 44 upward are capped at 12. For
                        ' example, a value of 10 falls in 9 To 13 and gives 4.
                        Select Case lngCurrentTaxWM
                            Case 0
                                SetNewTaxWM = 0
                            Case 1 To 4
                                SetNewTaxWM = 2
                            Case 5 To 8
                                SetNewTaxWM = 3
                            Case 9 To 13
                                SetNewTaxWM = 4
                            Case 14 To 17
                                SetNewTaxWM = 5
                            Case 18 To 21
                                SetNewTaxWM = 6
                            Case 22 To 26
                                SetNewTaxWM = 7
                            Case 27 To 30
                                SetNewTaxWM = 8
                            Case 31 To 35
                                SetNewTaxWM = 9
                            Case 36 To 39
                                SetNewTaxWM = 10
                            Case 40 To 43
                                SetNewTaxWM = 11
                            Case 44 To 47
                                SetNewTaxWM = 12
                            ' This range repeats the cap of 12, and its top bound of 53 is the
                            ' largest weekly-source value handled here. Anything above 53, or any
                            ' negative value, returns 0.
                            Case 48 To 53
                                SetNewTaxWM = 12
                        End Select

                    Case "2-WEEKLY"
                        If lngCurrentTaxWM = 0 Then
                            SetNewTaxWM = 0
                        Else
                            ' This rounds up to the next even number strictly above the current
                            ' value. For 5, Int(2.5) = 2 gives 2*2+2 = 6. For 4, Int(2) = 2 also
                            ' gives 6. For 52 the result is 54.
                            SetNewTaxWM = Int(lngCurrentTaxWM / 2) * 2 + 2
                        End If

                    Case "4-WEEKLY"
                        If lngCurrentTaxWM = 0 Then
                            SetNewTaxWM = 0
                        Else
                            ' This rounds up to the next multiple of 4 strictly above the current
                            ' value. For 5, Int(1.25) = 1 gives 1*4+4 = 8. For 8 the result is 12,
                            ' and for 52 it is 56.
                            SetNewTaxWM = Int(lngCurrentTaxWM / 4) * 4 + 4
                        End If

                    ' The weekly scale is split into blocks of 13, and each block maps to the end
                    ' of its quarter step (3, 6, 9 or 12). For example, 20 falls in 14 To 26 and
                    ' gives 6.
                    Case "QUARTERLY"
                        Select Case lngCurrentTaxWM
                            Case 0
                                SetNewTaxWM = 0
                            Case 1 To 13
                                SetNewTaxWM = 3
                            Case 14 To 26
                                SetNewTaxWM = 6
                            Case 27 To 39
                                SetNewTaxWM = 9
                            Case 40 To 53
                                SetNewTaxWM = 12
                        End Select


                    ' Values up to 26 map to 6 and values from 27 to 53 map to 12.
                    Case "HALF-YEARLY"
                        Select Case lngCurrentTaxWM
                            Case 0
                                SetNewTaxWM = 0
                            Case 1 To 26
                                SetNewTaxWM = 6
                            Case 27 To 53
                                SetNewTaxWM = 12
                        End Select

                    ' Case Else sends every nonzero value to 12, including negative values and
                    ' values above 53.
                    Case "ANNUAL"
                        Select Case lngCurrentTaxWM
                            Case 0
                                SetNewTaxWM = 0
                            Case Else
                                SetNewTaxWM = 12
                        End Select
                End Select

            Case "2-WEEKLY"
                Select Case strNewPayFrequency
                    Case "MONTHLY"
                        ' This uses the same table as the weekly source, except that the top range
                        ' reaches 54, so 54 also gives 12.
                        Select Case lngCurrentTaxWM
                            Case 0
                                SetNewTaxWM = 0
                            Case 1 To 4
                                SetNewTaxWM = 2
                            Case 5 To 8
                                SetNewTaxWM = 3
                            Case 9 To 13
                                SetNewTaxWM = 4
                            Case 14 To 17
                                SetNewTaxWM = 5
                            Case 18 To 21
                                SetNewTaxWM = 6
                            Case 22 To 26
                                SetNewTaxWM = 7
                            Case 27 To 30
                                SetNewTaxWM = 8
                            Case 31 To 35
                                SetNewTaxWM = 9
                            Case 36 To 39
                                SetNewTaxWM = 10
                            Case 40 To 43
                                SetNewTaxWM = 11
                            Case 44 To 47
                                SetNewTaxWM = 12
                            Case 48 To 54
                                SetNewTaxWM = 12
                        End Select

                    Case "WEEKLY"
                        If lngCurrentTaxWM = 0 Then
                            SetNewTaxWM = 0
                        Else
                            ' Adds one until the cap is reached. For 10 the result is 11. For 53
                            ' the sum 54 is not below 54, so 53 is returned unchanged.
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
                            ' The division by 4 returns a Double, so it equals its Int only when
                            ' the value is an exact multiple of 4. For 8 the test holds and the
                            ' result is 12.
                            If lngCurrentTaxWM / 4 = Int(lngCurrentTaxWM / 4) Then
                                SetNewTaxWM = lngCurrentTaxWM + 4
                            Else
                                ' For an even value that is not a multiple of 4, adding 2 lands on
                                ' the next multiple of 4, so 6 gives 8. An odd value such as 5
                                ' gives 7.
                                SetNewTaxWM = lngCurrentTaxWM + 2
                            End If
                        End If

                    Case "QUARTERLY"
                        Select Case lngCurrentTaxWM
                            Case 0
                                SetNewTaxWM = 0
                            Case 1 To 13
                                SetNewTaxWM = 3
                            Case 14 To 26
                                SetNewTaxWM = 6
                            Case 27 To 39
                                SetNewTaxWM = 9
                            ' The top quarterly range here runs to 54, matching the wider upper
                            ' bound used for the 2-weekly source.
                            Case 40 To 54
                                SetNewTaxWM = 12
                        End Select


                    Case "HALF-YEARLY"
                        Select Case lngCurrentTaxWM
                            Case 0
                                SetNewTaxWM = 0
                            Case 1 To 26
                                SetNewTaxWM = 6
                            Case 27 To 54
                                ' The same halving at 26 applies here, with the upper range
                                ' extended to 54.
                                SetNewTaxWM = 12
                        End Select

                    Case "ANNUAL"
                        Select Case lngCurrentTaxWM
                            Case 0
                                SetNewTaxWM = 0
                            Case Else
                                SetNewTaxWM = 12
                        End Select
                End Select

            Case "4-WEEKLY"
                Select Case strNewPayFrequency
                    Case "MONTHLY"
                        ' This uses the same month table as the other weekly sources, with the
                        ' last range extended to 56.
                        Select Case lngCurrentTaxWM
                            Case 0
                                SetNewTaxWM = 0
                            Case 1 To 4
                                SetNewTaxWM = 2
                            Case 5 To 8
                                SetNewTaxWM = 3
                            Case 9 To 13
                                SetNewTaxWM = 4
                            Case 14 To 17
                                SetNewTaxWM = 5
                            Case 18 To 21
                                SetNewTaxWM = 6
                            Case 22 To 26
                                SetNewTaxWM = 7
                            Case 27 To 30
                                SetNewTaxWM = 8
                            Case 31 To 35
                                SetNewTaxWM = 9
                            Case 36 To 39
                                SetNewTaxWM = 10
                            Case 40 To 43
                                SetNewTaxWM = 11
                            Case 44 To 47
                                SetNewTaxWM = 12
                            Case 48 To 56
                                SetNewTaxWM = 12
                        End Select


                    Case "WEEKLY"
                        If lngCurrentTaxWM = 0 Then
                            SetNewTaxWM = 0
                        Else
                            ' The cap here is 56. A value of 55 stays 55, and 54 becomes 55.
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
                            ' Adds 2 with no rounding, so 8 gives 10 and 9 gives 11.
                            SetNewTaxWM = lngCurrentTaxWM + 2
                        End If

                    Case "QUARTERLY"
                        Select Case lngCurrentTaxWM
                            Case 0
                                SetNewTaxWM = 0
                            Case 1 To 13
                                SetNewTaxWM = 3
                            Case 14 To 26
                                SetNewTaxWM = 6
                            Case 27 To 39
                                SetNewTaxWM = 9
                            ' The top quarterly range runs to 56, the largest 4-weekly value
                            ' handled.
                            Case 40 To 56
                                SetNewTaxWM = 12
                        End Select


                    Case "HALF-YEARLY"
                        Select Case lngCurrentTaxWM
                            Case 0
                                SetNewTaxWM = 0
                            Case 1 To 26
                                SetNewTaxWM = 6
                            Case 27 To 56
                                SetNewTaxWM = 12
                        End Select

                    Case "ANNUAL"
                        Select Case lngCurrentTaxWM
                            Case 0
                                SetNewTaxWM = 0
                            Case Else
                                SetNewTaxWM = 12
                        End Select
                End Select

            Case "MONTHLY"
                Select Case strNewPayFrequency
                    Case "WEEKLY", "2-WEEKLY", "4-WEEKLY"
                        ' All three weekly-scale targets share this table first, and the Select
                        ' below then adjusts the 2-weekly and 4-weekly results. Months 1 to 12 map
                        ' to rising weekly-scale values such as 3 to 14 and 12 to 52. Values
                        ' outside 0 to 12 give 0.
                        Select Case lngCurrentTaxWM
                            Case 0
                                SetNewTaxWM = 0
                            Case 1
                                SetNewTaxWM = 5
                            Case 2
                                SetNewTaxWM = 9
                            Case 3
                                SetNewTaxWM = 14
                            Case 4
                                SetNewTaxWM = 18
                            Case 5
                                SetNewTaxWM = 22
                            Case 6
                                SetNewTaxWM = 27
                            Case 7
                                SetNewTaxWM = 31
                            Case 8
                                SetNewTaxWM = 36
                            Case 9
                                SetNewTaxWM = 40
                            Case 10
                                SetNewTaxWM = 44
                            Case 11
                                SetNewTaxWM = 48
                            Case 12
                                SetNewTaxWM = 52
                        End Select


                        ' A WEEKLY target keeps the table value as it is. The other two targets
                        ' round up past it, and the <> 0 guards keep 0 at 0.
                        Select Case strNewPayFrequency
                            Case "2-WEEKLY"
                                ' For example, month 1 gives 5, which becomes Int(2.5)*2+2 = 6.
                                ' Month 3 gives 14, which becomes 16, and month 12 gives 52, which
                                ' becomes 54.
                                If SetNewTaxWM <> 0 Then SetNewTaxWM = Int(SetNewTaxWM / 2) * 2 + 2
                            Case "4-WEEKLY"
                                ' For example, month 1 gives 5, which becomes Int(1.25)*4+4 = 8.
                                ' Month 3 gives 14, which becomes 16, and month 12 gives 52, which
                                ' becomes 56.
                                If SetNewTaxWM <> 0 Then SetNewTaxWM = Int(SetNewTaxWM / 4) * 4 + 4
                        End Select

                    Case "MONTHLY"
                        ' The value is returned as it is, with no range check, so even values
                        ' outside 0 to 12 pass through.
                        SetNewTaxWM = lngCurrentTaxWM

                    Case "QUARTERLY"
                        ' Each month maps to a quarter step, but the step boundaries fall one
                        ' month early. Months 1 and 2 give 3, and month 3 already gives 6. Month 9
                        ' joins 10 to 12 and gives 12.
                        Select Case lngCurrentTaxWM
                            Case 0
                                SetNewTaxWM = 0
                            Case 1 To 2
                                SetNewTaxWM = 3
                            Case 3 To 5
                                SetNewTaxWM = 6
                            Case 6 To 8
                                SetNewTaxWM = 9
                            Case 9 To 12
                                SetNewTaxWM = 12
                        End Select


                    Case "HALF-YEARLY"
                        ' Months 1 to 6 give 6 and months 7 to 12 give 12.
                        Select Case lngCurrentTaxWM
                            Case 0
                                SetNewTaxWM = 0
                            Case 1 To 6
                                SetNewTaxWM = 6
                            Case 7 To 12
                                SetNewTaxWM = 12
                        End Select


                    Case "ANNUAL"
                        ' Any nonzero month value, including values outside 1 to 12, gives 12.
                        Select Case lngCurrentTaxWM
                            Case 0
                                SetNewTaxWM = 0
                            Case Else
                                SetNewTaxWM = 12
                        End Select
                End Select

            Case "QUARTERLY"
                Select Case strNewPayFrequency
                    Case "WEEKLY", "2-WEEKLY", "4-WEEKLY"
                        ' Each quarter step maps to a multiple of 13 on the weekly scale, so 4 to
                        ' 6 give 26 and 10 to 12 give 52.
                        Select Case lngCurrentTaxWM
                            Case 0
                                SetNewTaxWM = 0
                            Case 1 To 3
                                SetNewTaxWM = 13
                            Case 4 To 6
                                SetNewTaxWM = 26
                            Case 7 To 9
                                SetNewTaxWM = 39
                            Case 10 To 12
                                SetNewTaxWM = 52
                        End Select


                        ' For example, 13 becomes 14 for 2-weekly and 16 for 4-weekly. The value
                        ' 52 becomes 54 for 2-weekly and 56 for 4-weekly.
                        Select Case strNewPayFrequency
                            Case "2-WEEKLY"
                                If SetNewTaxWM <> 0 Then SetNewTaxWM = Int(SetNewTaxWM / 2) * 2 + 2
                            Case "4-WEEKLY"
                                If SetNewTaxWM <> 0 Then SetNewTaxWM = Int(SetNewTaxWM / 4) * 4 + 4
                        End Select

                    Case "MONTHLY"
                        ' Only the exact values 0, 3, 6, 9 and 12 are matched, and every other
                        ' value returns 0. Each matched value below 12 moves one step past itself,
                        ' so 3 gives 4 and 9 gives 10.
                        Select Case lngCurrentTaxWM
                            Case 0
                                SetNewTaxWM = 0
                            Case 3
                                SetNewTaxWM = 4
                            Case 6
                                SetNewTaxWM = 7
                            Case 9
                                SetNewTaxWM = 10
                            Case 12
                                SetNewTaxWM = 12
                        End Select


                    Case "HALF-YEARLY"
                        ' A value of 3 gives 6, and 6, 9 or 12 give 12. Other values such as 4
                        ' return 0.
                        Select Case lngCurrentTaxWM
                            Case 0
                                SetNewTaxWM = 0
                            Case 3
                                SetNewTaxWM = 6
                            Case 6, 9, 12
                                SetNewTaxWM = 12
                        End Select

                    Case "ANNUAL"
                        Select Case lngCurrentTaxWM
                            Case 0
                                SetNewTaxWM = 0
                            Case Else
                                SetNewTaxWM = 12
                        End Select
                End Select

            Case "HALF-YEARLY"
                Select Case strNewPayFrequency
                    Case "WEEKLY", "2-WEEKLY", "4-WEEKLY"
                        ' Only 0, 6 and 12 are matched, so any other half-yearly value returns 0.
                        ' The value 6 gives 26 and 12 gives 52.
                        Select Case lngCurrentTaxWM
                            Case 0
                                SetNewTaxWM = 0
                            Case 6
                                SetNewTaxWM = 26
                            Case 12
                                SetNewTaxWM = 52
                        End Select


                        ' For example, 26 becomes 28 for both 2-weekly and 4-weekly. The value 52
                        ' becomes 54 for 2-weekly and 56 for 4-weekly.
                        Select Case strNewPayFrequency
                            Case "2-WEEKLY"
                                If SetNewTaxWM <> 0 Then SetNewTaxWM = Int(SetNewTaxWM / 2) * 2 + 2
                            Case "4-WEEKLY"
                                If SetNewTaxWM <> 0 Then SetNewTaxWM = Int(SetNewTaxWM / 4) * 4 + 4
                        End Select


                    Case "MONTHLY"
                        ' A value of 6 moves one step to 7, while 12 stays 12. Any other value
                        ' returns 0.
                        Select Case lngCurrentTaxWM
                            Case 0
                                SetNewTaxWM = 0
                            Case 6
                                SetNewTaxWM = 7
                            Case 12
                                SetNewTaxWM = 12
                        End Select


                    Case "QUARTERLY"
                        ' A value of 6 moves to the next quarter step, 9, while 12 stays 12. Any
                        ' other value returns 0.
                        Select Case lngCurrentTaxWM
                            Case 0
                                SetNewTaxWM = 0
                            Case 6
                                SetNewTaxWM = 9
                            Case 12
                                SetNewTaxWM = 12
                        End Select


                    Case "ANNUAL"
                        ' Any nonzero value gives 12.
                        Select Case lngCurrentTaxWM
                            Case 0
                                SetNewTaxWM = 0
                            Case Else
                                SetNewTaxWM = 12
                        End Select
                End Select

            Case "ANNUAL"
                Select Case strNewPayFrequency

                    Case "WEEKLY", "2-WEEKLY", "4-WEEKLY"
                        ' Any nonzero annual value is first placed at 52, the top of the weekly
                        ' scale.
                        Select Case lngCurrentTaxWM
                            Case 0
                                SetNewTaxWM = 0
                            Case Else
                                SetNewTaxWM = 52
                        End Select


                        ' The value 52 becomes 54 for a 2-weekly target and 56 for a 4-weekly
                        ' target. A WEEKLY target keeps 52.
                        Select Case strNewPayFrequency
                            Case "2-WEEKLY"
                                If SetNewTaxWM <> 0 Then SetNewTaxWM = Int(SetNewTaxWM / 2) * 2 + 2
                            Case "4-WEEKLY"
                                If SetNewTaxWM <> 0 Then SetNewTaxWM = Int(SetNewTaxWM / 4) * 4 + 4
                        End Select


                    Case "MONTHLY", "QUARTERLY", "HALF-YEARLY"
                        ' These three targets share the 12-step scale, so any nonzero annual value
                        ' maps straight to its end, 12.
                        Select Case lngCurrentTaxWM
                            Case 0
                                SetNewTaxWM = 0
                            Case Else
                                SetNewTaxWM = 12
                        End Select

                End Select

        End Select
        ' Without this exit, the normal path would run on into the handler and reach the Raise
        ' call even though no error had occurred.
        Exit Function

ErrHandler:
        ' Re-raises the error with its original number and description, so the caller handles it.
        ' When the source is NORSAVEL in any letter case, it is replaced by this function's name
        ' to show where the error happened. Any other source is passed on unchanged.
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.SetNewTaxWM"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


End Module
