' Maps between tax months 1 to 12 and weekly pay period numbers in both directions, using fixed
' groups of four or five weeks per month, where months 3, 6 and 8 take five. Month 12 takes weeks
' 48 to 53, plus 54 and 56 when year-end weeks are asked for. GetWeeklyPeriodFromTaxMonth appends
' one month's weeks to a caller's array, and GetMonthFromWeek reverses the lookup for a single
' week. The two tables must be kept in step so that each week appended for a month maps back to
' that same month. Both return False for input outside their table, and both re-raise runtime
' errors, naming the routine as the source when the error came from this assembly.
Partial Module modReports

    ''' <summary>
    ''' The weeks are written after the array's existing upper bound, so repeated calls for several
    ''' months build one combined list. For example, an array with upper bound 0 given month 2 ends
    ''' with upper bound 4, and elements 1 to 4 hold 5, 6, 7 and 8. Element 0 keeps its prior value.
    ''' The array must already be dimensioned before the call, because UBound is read first.
    ''' </summary>
    Public Function GetWeeklyPeriodFromTaxMonth(ByVal lvngTaxMonth As Integer, ByRef rlngWeeks() As Integer, ByVal vblnYearEndWeeks As Boolean) As Boolean

        On Error GoTo PROC_ERR

        Dim vlngUpperBound As Integer
        vlngUpperBound = UBound(rlngWeeks)
        ' Stays False for any month outside 1 to 12, and in that case the array is left exactly as
        ' it was passed in.
        GetWeeklyPeriodFromTaxMonth = False

        'probably improved by merging the monthly and weekly relationship tables!
        Select Case lvngTaxMonth
            Case Is = 1
                ' ReDim Preserve keeps the existing elements, and each case grows the array by
                ' exactly the number of weeks it then writes.
                ReDim Preserve rlngWeeks(vlngUpperBound + 4)
                rlngWeeks(vlngUpperBound + 1) = 1
                rlngWeeks(vlngUpperBound + 2) = 2
                rlngWeeks(vlngUpperBound + 3) = 3
                rlngWeeks(vlngUpperBound + 4) = 4
                GetWeeklyPeriodFromTaxMonth = True

            Case Is = 2
                ReDim Preserve rlngWeeks(vlngUpperBound + 4)
                rlngWeeks(vlngUpperBound + 1) = 5
                rlngWeeks(vlngUpperBound + 2) = 6
                rlngWeeks(vlngUpperBound + 3) = 7
                rlngWeeks(vlngUpperBound + 4) = 8
                GetWeeklyPeriodFromTaxMonth = True

            Case Is = 3
                ' This is a five-week month, so the array grows by five, matching the range 9 To
                ' 13 in GetMonthFromWeek.
                ReDim Preserve rlngWeeks(vlngUpperBound + 5)
                rlngWeeks(vlngUpperBound + 1) = 9
                rlngWeeks(vlngUpperBound + 2) = 10
                rlngWeeks(vlngUpperBound + 3) = 11
                rlngWeeks(vlngUpperBound + 4) = 12
                rlngWeeks(vlngUpperBound + 5) = 13
                GetWeeklyPeriodFromTaxMonth = True

            Case Is = 4
                ReDim Preserve rlngWeeks(vlngUpperBound + 4)
                rlngWeeks(vlngUpperBound + 1) = 14
                rlngWeeks(vlngUpperBound + 2) = 15
                rlngWeeks(vlngUpperBound + 3) = 16
                rlngWeeks(vlngUpperBound + 4) = 17
                GetWeeklyPeriodFromTaxMonth = True

            Case Is = 5
                ReDim Preserve rlngWeeks(vlngUpperBound + 4)

                rlngWeeks(vlngUpperBound + 1) = 18
                rlngWeeks(vlngUpperBound + 2) = 19
                rlngWeeks(vlngUpperBound + 3) = 20
                rlngWeeks(vlngUpperBound + 4) = 21
                GetWeeklyPeriodFromTaxMonth = True

            Case Is = 6
                ReDim Preserve rlngWeeks(vlngUpperBound + 5)
                rlngWeeks(vlngUpperBound + 1) = 22
                rlngWeeks(vlngUpperBound + 2) = 23
                rlngWeeks(vlngUpperBound + 3) = 24
                rlngWeeks(vlngUpperBound + 4) = 25
                rlngWeeks(vlngUpperBound + 5) = 26
                GetWeeklyPeriodFromTaxMonth = True

            Case Is = 7
                ReDim Preserve rlngWeeks(vlngUpperBound + 4)
                rlngWeeks(vlngUpperBound + 1) = 27
                rlngWeeks(vlngUpperBound + 2) = 28
                rlngWeeks(vlngUpperBound + 3) = 29
                rlngWeeks(vlngUpperBound + 4) = 30
                GetWeeklyPeriodFromTaxMonth = True

            Case Is = 8
                ReDim Preserve rlngWeeks(vlngUpperBound + 5)
                rlngWeeks(vlngUpperBound + 1) = 31
                rlngWeeks(vlngUpperBound + 2) = 32
                rlngWeeks(vlngUpperBound + 3) = 33
                rlngWeeks(vlngUpperBound + 4) = 34
                rlngWeeks(vlngUpperBound + 5) = 35
                GetWeeklyPeriodFromTaxMonth = True

            Case Is = 9
                ReDim Preserve rlngWeeks(vlngUpperBound + 4)
                rlngWeeks(vlngUpperBound + 1) = 36
                rlngWeeks(vlngUpperBound + 2) = 37
                rlngWeeks(vlngUpperBound + 3) = 38
                rlngWeeks(vlngUpperBound + 4) = 39
                GetWeeklyPeriodFromTaxMonth = True

            Case Is = 10
                ReDim Preserve rlngWeeks(vlngUpperBound + 4)
                rlngWeeks(vlngUpperBound + 1) = 40
                rlngWeeks(vlngUpperBound + 2) = 41
                rlngWeeks(vlngUpperBound + 3) = 42
                rlngWeeks(vlngUpperBound + 4) = 43
                GetWeeklyPeriodFromTaxMonth = True

            Case Is = 11
                ReDim Preserve rlngWeeks(vlngUpperBound + 4)
                rlngWeeks(vlngUpperBound + 1) = 44
                rlngWeeks(vlngUpperBound + 2) = 45
                rlngWeeks(vlngUpperBound + 3) = 46
                rlngWeeks(vlngUpperBound + 4) = 47
                GetWeeklyPeriodFromTaxMonth = True

            Case Is = 12
                ' When year-end weeks are requested, 54 and 56 follow 53, giving eight entries
                ' instead of six, and GetMonthFromWeek maps both back to month 12.
                If vblnYearEndWeeks Then
                    ReDim Preserve rlngWeeks(vlngUpperBound + 8)
                    rlngWeeks(vlngUpperBound + 1) = 48
                    rlngWeeks(vlngUpperBound + 2) = 49
                    rlngWeeks(vlngUpperBound + 3) = 50
                    rlngWeeks(vlngUpperBound + 4) = 51
                    rlngWeeks(vlngUpperBound + 5) = 52
                    rlngWeeks(vlngUpperBound + 6) = 53
                    rlngWeeks(vlngUpperBound + 7) = 54
                    rlngWeeks(vlngUpperBound + 8) = 56
                Else
                    ReDim Preserve rlngWeeks(vlngUpperBound + 6)
                    rlngWeeks(vlngUpperBound + 1) = 48
                    rlngWeeks(vlngUpperBound + 2) = 49
                    rlngWeeks(vlngUpperBound + 3) = 50
                    rlngWeeks(vlngUpperBound + 4) = 51
                    rlngWeeks(vlngUpperBound + 5) = 52
                    rlngWeeks(vlngUpperBound + 6) = 53
                End If
                GetWeeklyPeriodFromTaxMonth = True

        End Select

        Exit Function

PROC_ERR:

        With Err

            ' Only errors whose source is this assembly are relabelled with the procedure name;
            ' errors from other components keep their own source.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modReports.GetWeeklyPeriodFromTaxMonth"
            End If
            ' Raising again passes the error to the caller, so a failure never comes back as a
            ' plain False.
            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function

    '---------------------------------------------------------------------------------------
    ' Procedure : GetMonthFromWeek
    ' DateTime  : 16/04/2007
    ' Purpose   : uses weeks to identify the correct tax month
    '---------------------------------------------------------------------------------------
    Public Function GetMonthFromWeek(ByVal vlngPayPeriod As Integer, ByRef rlngMonthlyPayPeriod As Integer) As Boolean

        ' The result comes from a range lookup. The month is written through the ByRef argument,
        ' and the return value says whether the week was recognised.
        On Error GoTo PROC_ERR
        ' Weeks outside the table, such as 0, 55 or 57, return False and leave the caller's month
        ' variable unchanged.
        GetMonthFromWeek = False

        'Set month
        Select Case vlngPayPeriod

            Case 1 To 4
                rlngMonthlyPayPeriod = 1
                GetMonthFromWeek = True
            Case 5 To 8
                rlngMonthlyPayPeriod = 2
                GetMonthFromWeek = True
            ' The five-week ranges for months 3, 6 and 8 must match the five-element cases in
            ' GetWeeklyPeriodFromTaxMonth.
            Case 9 To 13
                rlngMonthlyPayPeriod = 3
                GetMonthFromWeek = True
            Case 14 To 17
                rlngMonthlyPayPeriod = 4
                GetMonthFromWeek = True
            Case 18 To 21
                rlngMonthlyPayPeriod = 5
                GetMonthFromWeek = True
            Case 22 To 26
                rlngMonthlyPayPeriod = 6
                GetMonthFromWeek = True
            Case 27 To 30
                rlngMonthlyPayPeriod = 7
                GetMonthFromWeek = True
            Case 31 To 35
                rlngMonthlyPayPeriod = 8
                GetMonthFromWeek = True
            Case 36 To 39
                rlngMonthlyPayPeriod = 9
                GetMonthFromWeek = True
            Case 40 To 43
                rlngMonthlyPayPeriod = 10
                GetMonthFromWeek = True
            Case 44 To 47
                rlngMonthlyPayPeriod = 11
                GetMonthFromWeek = True
            ' Week 56 is listed on its own, without 55, mirroring the year-end branch of
            ' GetWeeklyPeriodFromTaxMonth.
            Case 48 To 54, 56
                rlngMonthlyPayPeriod = 12
                GetMonthFromWeek = True
        End Select

        Exit Function

PROC_ERR:

        With Err

            ' Follows the same relabelling rule as GetWeeklyPeriodFromTaxMonth, so a caller can
            ' tell which lookup failed.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modReports.GetMonthFromWeek"
            End If
            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function

End Module
