' Applies the recovery and compensation percentages to statutory pay totals held in module-level
' monthly arrays and weekly collections. It then makes sure the company has an end-of-year total
' row for each of the twelve tax months. CalcStatutoryRecComp scales every monthly figure in
' place, then the weekly entries between the start and end positions of the report's tax period,
' and finally calls CheckEOYTotals. The arrays and collections are overwritten rather than kept
' alongside the results, so the calculation must run once on each set of loaded totals; a second
' call would apply the percentages again. Both functions re-raise any error with their own name as
' its source.
Imports VELRERIX

Partial Module modReports

    'Class level variables to store totals for each tax month

    Private Function CalcStatutoryRecComp(ByVal vdblSMPRec As Double, ByVal vdblSMPComp As Double, ByVal vlngPKCompany As Integer) As Boolean

        ' Any runtime error jumps to PROC_ERR, which re-raises it, so a failure partway through
        ' leaves some months or weeks already scaled and others not.
        On Error GoTo PROC_ERR

        Dim lintMonthNumber As Integer
        Dim lintFKTaxMonthStart As Integer
        Dim lintFKTaxMonthEnd As Integer

        Dim lintIndexStart As Integer
        Dim lintIndexEnd As Integer
        Dim lintIndex As Integer

        'Set Monthly Amounts to be recovered/compensated
        For lintMonthNumber = 1 To 12
            ' The combined recovered amount is a plain percentage, for example 200 at 92 gives
            ' 184; it is not rounded here, unlike the individual recovered amounts below.
            mdblMonthlySMPSAPSPPRe(lintMonthNumber) = mdblMonthlySMPSAPSPPRe(lintMonthNumber) * (vdblSMPRec / 100)
            ' Compensation is rounded up to the next penny by comparing the exact product with its
            ' currency-formatted value and adding a penny if formatting dropped a fraction. If
            ' 10.33 at 3 percent gives 0.3099 and formats as 0.31, the formatted value is kept;
            ' 10.33 at 92 gives 9.5036, and if that formats as 9.50 it becomes 9.51.
            If (mdblMonthlySMPSAPSPPCo(lintMonthNumber) * vdblSMPComp / 100) > CDbl(FormatString(mdblMonthlySMPSAPSPPCo(lintMonthNumber) * vdblSMPComp / 100, mstr_CURRENCY_FORMAT)) Then
                mdblMonthlySMPSAPSPPCo(lintMonthNumber) = CDbl(FormatString(mdblMonthlySMPSAPSPPCo(lintMonthNumber) * vdblSMPComp / 100, mstr_CURRENCY_FORMAT)) + 0.01
            Else
                mdblMonthlySMPSAPSPPCo(lintMonthNumber) = CDbl(FormatString(mdblMonthlySMPSAPSPPCo(lintMonthNumber) * vdblSMPComp / 100, mstr_CURRENCY_FORMAT))
            End If

            ' This runs after both scalings, so the NI deduction total gains the scaled values
            ' rather than the raw ones.
            mdblMonthlyNIDedTotal(lintMonthNumber) = mdblMonthlyNIDedTotal(lintMonthNumber) + mdblMonthlySMPSAPSPPRe(lintMonthNumber) + mdblMonthlySMPSAPSPPCo(lintMonthNumber)

            ' Individual recovered amounts are scaled first and only then rounded up, so the
            ' rounding applies to the final figure.
            mdblMonthlySMPRe(lintMonthNumber) = mdblMonthlySMPRe(lintMonthNumber) * (vdblSMPRec / 100)
            mdblMonthlySAPRe(lintMonthNumber) = mdblMonthlySAPRe(lintMonthNumber) * (vdblSMPRec / 100)
            mdblMonthlyOSPPRe(lintMonthNumber) = mdblMonthlyOSPPRe(lintMonthNumber) * (vdblSMPRec / 100)
            mdblMonthlySHPLRe(lintMonthNumber) = mdblMonthlySHPLRe(lintMonthNumber) * (vdblSMPRec / 100)

            mdblMonthlySMPRe(lintMonthNumber) = RoundUpToNearestPenny(mdblMonthlySMPRe(lintMonthNumber))
            mdblMonthlySAPRe(lintMonthNumber) = RoundUpToNearestPenny(mdblMonthlySAPRe(lintMonthNumber))
            mdblMonthlyOSPPRe(lintMonthNumber) = RoundUpToNearestPenny(mdblMonthlyOSPPRe(lintMonthNumber))
            mdblMonthlySHPLRe(lintMonthNumber) = RoundUpToNearestPenny(mdblMonthlySHPLRe(lintMonthNumber))

            ' This applies the same penny round-up as the combined compensation, to each pay type
            ' in turn.
            If ((mdblMonthlySMPCo(lintMonthNumber) * vdblSMPComp / 100) > CDbl(FormatString(mdblMonthlySMPCo(lintMonthNumber) * vdblSMPComp / 100, mstr_CURRENCY_FORMAT))) Then
                mdblMonthlySMPCo(lintMonthNumber) = CDbl(FormatString(mdblMonthlySMPCo(lintMonthNumber) * vdblSMPComp / 100, mstr_CURRENCY_FORMAT)) + 0.01
            Else
                mdblMonthlySMPCo(lintMonthNumber) = CDbl(FormatString(mdblMonthlySMPCo(lintMonthNumber) * vdblSMPComp / 100, mstr_CURRENCY_FORMAT))
            End If

            If ((mdblMonthlySAPCo(lintMonthNumber) * vdblSMPComp / 100) > CDbl(FormatString(mdblMonthlySAPCo(lintMonthNumber) * vdblSMPComp / 100, mstr_CURRENCY_FORMAT))) Then
                mdblMonthlySAPCo(lintMonthNumber) = CDbl(FormatString(mdblMonthlySAPCo(lintMonthNumber) * vdblSMPComp / 100, mstr_CURRENCY_FORMAT)) + 0.01
            Else
                mdblMonthlySAPCo(lintMonthNumber) = CDbl(FormatString(mdblMonthlySAPCo(lintMonthNumber) * vdblSMPComp / 100, mstr_CURRENCY_FORMAT))
            End If

            If ((mdblMonthlyOSPPCo(lintMonthNumber) * vdblSMPComp / 100) > CDbl(FormatString(mdblMonthlyOSPPCo(lintMonthNumber) * vdblSMPComp / 100, mstr_CURRENCY_FORMAT))) Then
                mdblMonthlyOSPPCo(lintMonthNumber) = CDbl(FormatString(mdblMonthlyOSPPCo(lintMonthNumber) * vdblSMPComp / 100, mstr_CURRENCY_FORMAT)) + 0.01
            Else
                mdblMonthlyOSPPCo(lintMonthNumber) = CDbl(FormatString(mdblMonthlyOSPPCo(lintMonthNumber) * vdblSMPComp / 100, mstr_CURRENCY_FORMAT))
            End If

            If ((mdblMonthlySHPLCo(lintMonthNumber) * vdblSMPComp / 100) > CDbl(FormatString(mdblMonthlySHPLCo(lintMonthNumber) * vdblSMPComp / 100, mstr_CURRENCY_FORMAT))) Then
                mdblMonthlySHPLCo(lintMonthNumber) = CDbl(FormatString(mdblMonthlySHPLCo(lintMonthNumber) * vdblSMPComp / 100, mstr_CURRENCY_FORMAT)) + 0.01
            Else
                mdblMonthlySHPLCo(lintMonthNumber) = CDbl(FormatString(mdblMonthlySHPLCo(lintMonthNumber) * vdblSMPComp / 100, mstr_CURRENCY_FORMAT))
            End If
        Next

        'Set Weekly Amount to be recovered/compensated
        If gObjReportValues.ReportId = 82 Then
            lintFKTaxMonthStart = 1 ' Year to Date Report needs full year EOY
        Else
            lintFKTaxMonthStart = gObjReportValues.TaxPeriodStart
        End If


        ' These calls turn the start and end tax months into collection positions. The second
        ' value from the first call and the first value from the second call both land in
        ' lintIndex, which the loop below overwrites.
        ReturnCollectionIndexForTaxMonth(lintFKTaxMonthStart, lintIndexStart, lintIndex)
        ReturnCollectionIndexForTaxMonth(gObjReportValues.TaxPeriodEnd, lintIndex, lintIndexEnd)

        'Recalculate SMP SAP etc for Employee, SMP SAP etc for Company, NIec Total and SMP SAP etc round up for each pay week
        For lintIndex = lintIndexStart To lintIndexEnd
            ''Set Weekly Amount to be paid/recovered
            If Not mcolWeeklySMPSAPSPPRe(lintIndex) Is Nothing Then mcolWeeklySMPSAPSPPRe(lintIndex).Amount = mcolWeeklySMPSAPSPPRe(lintIndex).Amount * (vdblSMPRec / 100)
            ' The guard checks the recovered entry, but the compensation entry at the same index
            ' is read inside it, so both are expected to be present together for a week.
            If Not mcolWeeklySMPSAPSPPRe(lintIndex) Is Nothing Then
                If ((mcolWeeklySMPSAPSPPCo(lintIndex).Amount * vdblSMPComp / 100) > CDbl(FormatString(mcolWeeklySMPSAPSPPCo(lintIndex).Amount * vdblSMPComp / 100, mstr_CURRENCY_FORMAT))) Then
                    mcolWeeklySMPSAPSPPCo(lintIndex).Amount = CDbl(FormatString(mcolWeeklySMPSAPSPPCo(lintIndex).Amount * vdblSMPComp / 100, mstr_CURRENCY_FORMAT)) + 0.01
                Else
                    mcolWeeklySMPSAPSPPCo(lintIndex).Amount = CDbl(FormatString(mcolWeeklySMPSAPSPPCo(lintIndex).Amount * vdblSMPComp / 100, mstr_CURRENCY_FORMAT))
                End If
            End If
            ' The week's NI total changes only when both the recovered entry and the total entry
            ' exist; the compensation added is the value just rounded above.
            If Not mcolWeeklySMPSAPSPPRe(lintIndex) Is Nothing And Not mcolWeeklyNIDedTotal(lintIndex) Is Nothing Then mcolWeeklyNIDedTotal(lintIndex).Amount = mcolWeeklyNIDedTotal(lintIndex).Amount + mcolWeeklySMPSAPSPPRe(lintIndex).Amount + mcolWeeklySMPSAPSPPCo(lintIndex).Amount

            ' A weekly entry can be Nothing for a week without that pay type, so every step is
            ' guarded separately; scaling comes before rounding, as in the monthly loop.
            If Not mcolWeeklySMPRe(lintIndex) Is Nothing Then mcolWeeklySMPRe(lintIndex).Amount = mcolWeeklySMPRe(lintIndex).Amount * (vdblSMPRec / 100)
            If Not mcolWeeklySAPRe(lintIndex) Is Nothing Then mcolWeeklySAPRe(lintIndex).Amount = mcolWeeklySAPRe(lintIndex).Amount * (vdblSMPRec / 100)
            If Not mcolWeeklyOSPPRe(lintIndex) Is Nothing Then mcolWeeklyOSPPRe(lintIndex).Amount = mcolWeeklyOSPPRe(lintIndex).Amount * (vdblSMPRec / 100)
            If Not mcolWeeklyShPLRe(lintIndex) Is Nothing Then mcolWeeklyShPLRe(lintIndex).Amount = mcolWeeklyShPLRe(lintIndex).Amount * (vdblSMPRec / 100)
            If Not mcolWeeklySMPRe(lintIndex) Is Nothing Then mcolWeeklySMPRe(lintIndex).Amount = RoundUpToNearestPenny(mcolWeeklySMPRe(lintIndex).Amount)
            If Not mcolWeeklySAPRe(lintIndex) Is Nothing Then mcolWeeklySAPRe(lintIndex).Amount = RoundUpToNearestPenny(mcolWeeklySAPRe(lintIndex).Amount)
            If Not mcolWeeklyOSPPRe(lintIndex) Is Nothing Then mcolWeeklyOSPPRe(lintIndex).Amount = RoundUpToNearestPenny(mcolWeeklyOSPPRe(lintIndex).Amount)
            If Not mcolWeeklyShPLRe(lintIndex) Is Nothing Then mcolWeeklyShPLRe(lintIndex).Amount = RoundUpToNearestPenny(mcolWeeklyShPLRe(lintIndex).Amount)

            ''Set Weekly Amount to be paid/recovered
            If Not mcolWeeklySMPCo(lintIndex) Is Nothing Then
                If ((mcolWeeklySMPCo(lintIndex).Amount * vdblSMPComp / 100) > CDbl(FormatString(mcolWeeklySMPCo(lintIndex).Amount * vdblSMPComp / 100, mstr_CURRENCY_FORMAT))) Then
                    mcolWeeklySMPCo(lintIndex).Amount = CDbl(FormatString(mcolWeeklySMPCo(lintIndex).Amount * vdblSMPComp / 100, mstr_CURRENCY_FORMAT)) + 0.01
                Else
                    mcolWeeklySMPCo(lintIndex).Amount = CDbl(FormatString(mcolWeeklySMPCo(lintIndex).Amount * vdblSMPComp / 100, mstr_CURRENCY_FORMAT))
                End If
            End If

            If Not mcolWeeklySAPCo(lintIndex) Is Nothing Then
                If ((mcolWeeklySAPCo(lintIndex).Amount * vdblSMPComp / 100) > CDbl(FormatString(mcolWeeklySAPCo(lintIndex).Amount * vdblSMPComp / 100, mstr_CURRENCY_FORMAT))) Then
                    mcolWeeklySAPCo(lintIndex).Amount = CDbl(FormatString(mcolWeeklySAPCo(lintIndex).Amount * vdblSMPComp / 100, mstr_CURRENCY_FORMAT)) + 0.01
                Else
                    mcolWeeklySAPCo(lintIndex).Amount = CDbl(FormatString(mcolWeeklySAPCo(lintIndex).Amount * vdblSMPComp / 100, mstr_CURRENCY_FORMAT))
                End If
            End If
            If Not mcolWeeklyOSPPCo(lintIndex) Is Nothing Then
                If ((mcolWeeklyOSPPCo(lintIndex).Amount * vdblSMPComp / 100) > CDbl(FormatString(mcolWeeklyOSPPCo(lintIndex).Amount * vdblSMPComp / 100, mstr_CURRENCY_FORMAT))) Then
                    mcolWeeklyOSPPCo(lintIndex).Amount = CDbl(FormatString(mcolWeeklyOSPPCo(lintIndex).Amount * vdblSMPComp / 100, mstr_CURRENCY_FORMAT)) + 0.01
                Else
                    mcolWeeklyOSPPCo(lintIndex).Amount = CDbl(FormatString(mcolWeeklyOSPPCo(lintIndex).Amount * vdblSMPComp / 100, mstr_CURRENCY_FORMAT))
                End If
            End If
            ' Weekly compensation also covers ASPP, which has no monthly counterpart in this
            ' function.
            If Not mcolWeeklyASPPCo(lintIndex) Is Nothing Then
                If ((mcolWeeklyASPPCo(lintIndex).Amount * vdblSMPComp / 100) > CDbl(FormatString(mcolWeeklyASPPCo(lintIndex).Amount * vdblSMPComp / 100, mstr_CURRENCY_FORMAT))) Then
                    mcolWeeklyASPPCo(lintIndex).Amount = CDbl(FormatString(mcolWeeklyASPPCo(lintIndex).Amount * vdblSMPComp / 100, mstr_CURRENCY_FORMAT)) + 0.01
                Else
                    mcolWeeklyASPPCo(lintIndex).Amount = CDbl(FormatString(mcolWeeklyASPPCo(lintIndex).Amount * vdblSMPComp / 100, mstr_CURRENCY_FORMAT))
                End If
            End If
            If Not mcolWeeklyShPLCo(lintIndex) Is Nothing Then
                If ((mcolWeeklyShPLCo(lintIndex).Amount * vdblSMPComp / 100) > CDbl(FormatString(mcolWeeklyShPLCo(lintIndex).Amount * vdblSMPComp / 100, mstr_CURRENCY_FORMAT))) Then
                    mcolWeeklyShPLCo(lintIndex).Amount = CDbl(FormatString(mcolWeeklyShPLCo(lintIndex).Amount * vdblSMPComp / 100, mstr_CURRENCY_FORMAT)) + 0.01
                Else
                    mcolWeeklyShPLCo(lintIndex).Amount = CDbl(FormatString(mcolWeeklyShPLCo(lintIndex).Amount * vdblSMPComp / 100, mstr_CURRENCY_FORMAT))
                End If
            End If

        Next

        'CheckEOYTotals
        CheckEOYTotals(vlngPKCompany)

PROC_EXIT:
        Exit Function

' Errors whose source is this assembly's name are relabelled with this procedure's name before
' being raised again to the caller; errors from other sources keep their original source.
PROC_ERR:
        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modReports.CalcStatutoryRecComp"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Ensures an end-of-year total row exists for each tax month 1 to 12 for the company,
    ''' inserting only the missing ones. It returns the result of the last insert made, and False
    ''' when no insert was needed or the collection could not be built.
    ''' </summary>
    Private Function CheckEOYTotals(ByVal vlngPKCompany As Integer) As Boolean

        Dim lobjEoytotals As New clsEoytotals

        On Error GoTo PROC_ERR

        Dim lintTaxMonthNumber As Integer
        Dim lblnExists As Boolean

        Dim lobjEOYTotal As clsEOYTotal

        ' Nothing is inserted if BuildColEOYTotals returns False.
        If BuildColEOYTotals(lobjEoytotals, vlngPKCompany) Then
            For lintTaxMonthNumber = 1 To 12
                lblnExists = False
                ' A linear search is made for each month; if duplicate rows exist for a month they
                ' still count as one match, so nothing extra is inserted.
                For Each lobjEOYTotal In lobjEoytotals.CollectionObj
                    If lobjEOYTotal.MonthNumber = lintTaxMonthNumber Then
                        lblnExists = True
                        Exit For
                    End If
                Next
                If Not lblnExists Then
                    ' The new row carries only the company and the month; its other values stay at
                    ' whatever clsEOYTotal sets by default.
                    lobjEOYTotal = New clsEOYTotal
                    With lobjEOYTotal
                        .FKCompany = vlngPKCompany
                        .MonthNumber = lintTaxMonthNumber
                        ' Each insert overwrites the return value, so the function reports only
                        ' the outcome of the last insert.
                        CheckEOYTotals = gobjVELRERIX.TorteTecInsertEntity("EOYTotal", lobjEOYTotal, -1)
                    End With
                End If
            Next
        End If

PROC_EXIT:
        Exit Function

' The same relabel-and-reraise handling is used as in CalcStatutoryRecComp.
PROC_ERR:
        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modReports.CheckEOYTotals"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

End Module
