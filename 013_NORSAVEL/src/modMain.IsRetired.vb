' Decides from a birth date, a pension date and a sex flag whether a client counts as retired.
' Women born before 06/04/1950 are retired outright, women born up to 05/10/1954 must reach the
' pension date set for their monthly birth band, and later women are never retired. Men born
' before 06/12/1953 need 65 years by the pension date, men born up to 05/10/1954 use the same band
' table, and later men need 66. The date strings become Dates under the current culture, so the
' table reads as day/month/year only where that culture puts the day first.
Option Strict Off
Option Explicit On

Imports VELRERIX.modGeneric

Partial Module modMain

    ''' <summary>
    ''' Both dates are ByVal, so the leap-day shifts below change only local copies. Exactly one of
    ''' the two sex branches runs, since they test the same unchanged flag in opposite senses.
    ''' </summary>
    Public Function IsRetired(ByVal vdtmDOB As Date, ByVal vdtmPensionDate As Date, ByVal vblnFemale As Boolean) As Boolean

        ' Any runtime error, such as a literal that cannot be read as a date under the current
        ' culture, jumps to ErrHnd and is raised again, so a failure never comes back as False.
        On Error GoTo ErrHnd

        Const constMod As String = "modMain.IsRetired"

        Dim blnOutput As Boolean

        ' start of process

        ' Set default return value

        blnOutput = False

        If vblnFemale Then

            ' Client is female therefore retiree only under the following circumstances

            If vdtmDOB < "06/04/1950" Then
                ' A birth date before the first band means retired, whatever the pension date.
                blnOutput = True
            Else
                ' Starts True so that a matching band, whose Case body is empty, keeps it; only
                ' Case Else clears it.
                blnOutput = True
                ' Select Case True takes the first Case whose whole expression is True. A birth
                ' date inside a band with a pension date before that band's threshold makes that
                ' row False, and no other row can match the birth date, so control falls to Case
                ' Else. Example: born 20/04/1950 with pension 01/05/2010 fails the first row
                ' (threshold 06/05/2010) and ends False; a pension on or after 06/05/2010 gives
                ' True.
                Select Case True

                    ' Each band runs from the 6th of one month to the 5th of the next; thresholds
                    ' step two months per band, except four-month steps across the nine bands from
                    ' 06/04/1953 to 06/12/1953.
                    Case vdtmDOB >= "06/04/1950" And vdtmDOB <= "05/05/1950" And vdtmPensionDate >= "06/05/2010"
                    Case vdtmDOB >= "06/05/1950" And vdtmDOB <= "05/06/1950" And vdtmPensionDate >= "06/07/2010"
                    Case vdtmDOB >= "06/06/1950" And vdtmDOB <= "05/07/1950" And vdtmPensionDate >= "06/09/2010"
                    Case vdtmDOB >= "06/07/1950" And vdtmDOB <= "05/08/1950" And vdtmPensionDate >= "06/11/2010"
                    Case vdtmDOB >= "06/08/1950" And vdtmDOB <= "05/09/1950" And vdtmPensionDate >= "06/01/2011"
                    Case vdtmDOB >= "06/09/1950" And vdtmDOB <= "05/10/1950" And vdtmPensionDate >= "06/03/2011"
                    Case vdtmDOB >= "06/10/1950" And vdtmDOB <= "05/11/1950" And vdtmPensionDate >= "06/05/2011"
                    Case vdtmDOB >= "06/11/1950" And vdtmDOB <= "05/12/1950" And vdtmPensionDate >= "06/07/2011"
                    Case vdtmDOB >= "06/12/1950" And vdtmDOB <= "05/01/1951" And vdtmPensionDate >= "06/09/2011"
                    Case vdtmDOB >= "06/01/1951" And vdtmDOB <= "05/02/1951" And vdtmPensionDate >= "06/11/2011"
                    Case vdtmDOB >= "06/02/1951" And vdtmDOB <= "05/03/1951" And vdtmPensionDate >= "06/01/2012"
                    Case vdtmDOB >= "06/03/1951" And vdtmDOB <= "05/04/1951" And vdtmPensionDate >= "06/03/2012"
                    Case vdtmDOB >= "06/04/1951" And vdtmDOB <= "05/05/1951" And vdtmPensionDate >= "06/05/2012"
                    Case vdtmDOB >= "06/05/1951" And vdtmDOB <= "05/06/1951" And vdtmPensionDate >= "06/07/2012"
                    Case vdtmDOB >= "06/06/1951" And vdtmDOB <= "05/07/1951" And vdtmPensionDate >= "06/09/2012"
                    Case vdtmDOB >= "06/07/1951" And vdtmDOB <= "05/08/1951" And vdtmPensionDate >= "06/11/2012"
                    Case vdtmDOB >= "06/08/1951" And vdtmDOB <= "05/09/1951" And vdtmPensionDate >= "06/01/2013"
                    Case vdtmDOB >= "06/09/1951" And vdtmDOB <= "05/10/1951" And vdtmPensionDate >= "06/03/2013"
                    Case vdtmDOB >= "06/10/1951" And vdtmDOB <= "05/11/1951" And vdtmPensionDate >= "06/05/2013"
                    Case vdtmDOB >= "06/11/1951" And vdtmDOB <= "05/12/1951" And vdtmPensionDate >= "06/07/2013"
                    Case vdtmDOB >= "06/12/1951" And vdtmDOB <= "05/01/1952" And vdtmPensionDate >= "06/09/2013"
                    Case vdtmDOB >= "06/01/1952" And vdtmDOB <= "05/02/1952" And vdtmPensionDate >= "06/11/2013"
                    Case vdtmDOB >= "06/02/1952" And vdtmDOB <= "05/03/1952" And vdtmPensionDate >= "06/01/2014"
                    Case vdtmDOB >= "06/03/1952" And vdtmDOB <= "05/04/1952" And vdtmPensionDate >= "06/03/2014"
                    Case vdtmDOB >= "06/04/1952" And vdtmDOB <= "05/05/1952" And vdtmPensionDate >= "06/05/2014"
                    Case vdtmDOB >= "06/05/1952" And vdtmDOB <= "05/06/1952" And vdtmPensionDate >= "06/07/2014"
                    Case vdtmDOB >= "06/06/1952" And vdtmDOB <= "05/07/1952" And vdtmPensionDate >= "06/09/2014"
                    Case vdtmDOB >= "06/07/1952" And vdtmDOB <= "05/08/1952" And vdtmPensionDate >= "06/11/2014"
                    Case vdtmDOB >= "06/08/1952" And vdtmDOB <= "05/09/1952" And vdtmPensionDate >= "06/01/2015"
                    Case vdtmDOB >= "06/09/1952" And vdtmDOB <= "05/10/1952" And vdtmPensionDate >= "06/03/2015"
                    Case vdtmDOB >= "06/10/1952" And vdtmDOB <= "05/11/1952" And vdtmPensionDate >= "06/05/2015"
                    Case vdtmDOB >= "06/11/1952" And vdtmDOB <= "05/12/1952" And vdtmPensionDate >= "06/07/2015"
                    Case vdtmDOB >= "06/12/1952" And vdtmDOB <= "05/01/1953" And vdtmPensionDate >= "06/09/2015"
                    Case vdtmDOB >= "06/01/1953" And vdtmDOB <= "05/02/1953" And vdtmPensionDate >= "06/11/2015"
                    Case vdtmDOB >= "06/02/1953" And vdtmDOB <= "05/03/1953" And vdtmPensionDate >= "06/01/2016"
                    Case vdtmDOB >= "06/03/1953" And vdtmDOB <= "05/04/1953" And vdtmPensionDate >= "06/03/2016"
                    Case vdtmDOB >= "06/04/1953" And vdtmDOB <= "05/05/1953" And vdtmPensionDate >= "06/07/2016"
                    Case vdtmDOB >= "06/05/1953" And vdtmDOB <= "05/06/1953" And vdtmPensionDate >= "06/11/2016"
                    Case vdtmDOB >= "06/06/1953" And vdtmDOB <= "05/07/1953" And vdtmPensionDate >= "06/03/2017"
                    Case vdtmDOB >= "06/07/1953" And vdtmDOB <= "05/08/1953" And vdtmPensionDate >= "06/07/2017"
                    Case vdtmDOB >= "06/08/1953" And vdtmDOB <= "05/09/1953" And vdtmPensionDate >= "06/11/2017"
                    Case vdtmDOB >= "06/09/1953" And vdtmDOB <= "05/10/1953" And vdtmPensionDate >= "06/03/2018"
                    Case vdtmDOB >= "06/10/1953" And vdtmDOB <= "05/11/1953" And vdtmPensionDate >= "06/07/2018"
                    Case vdtmDOB >= "06/11/1953" And vdtmDOB <= "05/12/1953" And vdtmPensionDate >= "06/11/2018"
                    ' From here to the last row the thresholds equal the male table below row for
                    ' row, so the two tables agree only while both are edited together.
                    Case vdtmDOB >= "06/12/1953" And vdtmDOB <= "05/01/1954" And vdtmPensionDate >= "06/03/2019"
                    Case vdtmDOB >= "06/01/1954" And vdtmDOB <= "05/02/1954" And vdtmPensionDate >= "06/05/2019"
                    Case vdtmDOB >= "06/02/1954" And vdtmDOB <= "05/03/1954" And vdtmPensionDate >= "06/07/2019"
                    Case vdtmDOB >= "06/03/1954" And vdtmDOB <= "05/04/1954" And vdtmPensionDate >= "06/09/2019"
                    Case vdtmDOB >= "06/04/1954" And vdtmDOB <= "05/05/1954" And vdtmPensionDate >= "06/11/2019"
                    Case vdtmDOB >= "06/05/1954" And vdtmDOB <= "05/06/1954" And vdtmPensionDate >= "06/01/2020"
                    Case vdtmDOB >= "06/06/1954" And vdtmDOB <= "05/07/1954" And vdtmPensionDate >= "06/03/2020"
                    Case vdtmDOB >= "06/07/1954" And vdtmDOB <= "05/08/1954" And vdtmPensionDate >= "06/05/2020"
                    Case vdtmDOB >= "06/08/1954" And vdtmDOB <= "05/09/1954" And vdtmPensionDate >= "06/07/2020"
                    Case vdtmDOB >= "06/09/1954" And vdtmDOB <= "05/10/1954" And vdtmPensionDate >= "06/09/2020"

                    ' Reached both by a pension date before its band's threshold and by any birth
                    ' date after 05/10/1954.
                    Case Else : blnOutput = False
                End Select
            End If
        End If

        ' Starts True; each rule below can only clear it.
        If Not vblnFemale Then

            ' Client is male therefore assume retired

            blnOutput = True

            ' Test if Retirement age is prior to normal retirement change taking place on 6/12/1953

            If CDate2Julian(vdtmDOB) < CDate2Julian("06/12/1953") Then

                ' Before 6/12/1953

                ' Adjust for Leap Year Dates

                If Left$(CStr(vdtmDOB), 5) = "29/02" Then
                    ' DateAdd moves 29/02 plus whole years to 28/02 in a non-leap year; shifting
                    ' the birth date to 01/03 first makes someone born 29/02/1952 reach 65 on
                    ' 01/03/2017 rather than 28/02/2017. The "29/02" test matches only when CStr
                    ' writes the day first.
                    vdtmDOB = DateAdd(DateInterval.Day, 1, vdtmDOB)
                End If

                ' Check if age is 65 years or more

                If CDate2Julian(vdtmPensionDate) < CDate2Julian(DateAdd(DateInterval.Year, 65, vdtmDOB)) Then

                    ' Pension Date is prior to 65th Birthday so not retired

                    blnOutput = False

                End If

            Else

                ' 6/12/1953 onwards different rules apply

                If CDate2Julian(vdtmDOB) >= CDate2Julian("06/12/1953") And CDate2Julian(vdtmDOB) <= CDate2Julian("05/10/1954") Then

                    ' Check for dates testing between 2000 and 2020 only

                    Select Case True

                        ' Male birth dates from 06/12/1953 use the same month bands as women.
                        ' Birth dates after 05/10/1954 take the 66-year check below.
                        Case vdtmDOB >= "06/12/1953" And vdtmDOB <= "05/01/1954" And vdtmPensionDate >= "06/03/2019"
                        Case vdtmDOB >= "06/01/1954" And vdtmDOB <= "05/02/1954" And vdtmPensionDate >= "06/05/2019"
                        Case vdtmDOB >= "06/02/1954" And vdtmDOB <= "05/03/1954" And vdtmPensionDate >= "06/07/2019"
                        Case vdtmDOB >= "06/03/1954" And vdtmDOB <= "05/04/1954" And vdtmPensionDate >= "06/09/2019"
                        Case vdtmDOB >= "06/04/1954" And vdtmDOB <= "05/05/1954" And vdtmPensionDate >= "06/11/2019"
                        Case vdtmDOB >= "06/05/1954" And vdtmDOB <= "05/06/1954" And vdtmPensionDate >= "06/01/2020"
                        Case vdtmDOB >= "06/06/1954" And vdtmDOB <= "05/07/1954" And vdtmPensionDate >= "06/03/2020"
                        Case vdtmDOB >= "06/07/1954" And vdtmDOB <= "05/08/1954" And vdtmPensionDate >= "06/05/2020"
                        Case vdtmDOB >= "06/08/1954" And vdtmDOB <= "05/09/1954" And vdtmPensionDate >= "06/07/2020"
                        Case vdtmDOB >= "06/09/1954" And vdtmDOB <= "05/10/1954" And vdtmPensionDate >= "06/09/2020"

                        ' Reached when the pension date is before the band's threshold, since the
                        ' enclosing If already keeps the birth date inside these bands.
                        Case Else : blnOutput = False
                    End Select

                Else

                    ' Adjust for Leap Year Dates

                    If Left$(CStr(vdtmDOB), 5) = "29/02" Then
                        ' Same 29/02 shift, here for the 66th birthday: born 29/02/1956 reaches 66
                        ' on 01/03/2022. Without a leap day, born 10/03/1960 with pension
                        ' 09/03/2026 is one day short of 10/03/2026 and returns False.
                        vdtmDOB = DateAdd(DateInterval.Day, 1, vdtmDOB)
                    End If

                    ' Check if age is 66 years or more

                    If CDate2Julian(vdtmPensionDate) < CDate2Julian(DateAdd(DateInterval.Year, 66, vdtmDOB)) Then

                        ' Pension Date is prior to 66th Birthday so not retired

                        blnOutput = False

                    End If

                End If

            End If

        End If

        ' Exit Procedure

ExitPoint:

        ' Only the normal path returns here; ErrHnd always raises, so it never reaches this line.
        Return blnOutput

        ' Error processing

ErrHnd:
        With Err()
            ' A source equal to "NORSAVEL" in any case is replaced with this procedure's name;
            ' any other source is kept.
            If UCase$(.Source) = "NORSAVEL" Then .Source = constMod
            ' Raises again with the original number and description, so the error goes on to the
            ' caller and this path returns no value.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

End Module
