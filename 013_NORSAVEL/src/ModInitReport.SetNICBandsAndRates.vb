' Fills the formula fields of a rptrates Crystal Reports document with one tax year's payroll rate
' tables, read from a PAYEX object. Each function follows the same sequence. It sets TaxYear on
' the PAYEX object, calls one loader (NIC, SMPRATES, SSPRATES or SLoan) and checks PAYErr. It then
' copies the loaded properties into named formula fields as quoted string literals. TaxYear must
' be set before the loader runs, because the properties read next are whatever that call leaves on
' the shared object.
Imports BELDAVO
Imports CrystalDecisions.CrystalReports.Engine

Partial Module ModInitReport

#Region "Paye"

    ''' <summary>
    ''' Writes 24 band fields, eight each from NICBandW, NICBandM and NICBandA at indices 0 to 7,
    ''' then 20 groups of eight rate fields from the two-dimensional NICRates. The tax year also
    ''' decides whether three of those groups show a rate or a fixed "0.00".
    ''' </summary>
    Private Function SetNICBands(ByRef vobjpaye As PAYEX, ByVal robjReport As rptrates, ByVal vstrTaxYear As String) As Boolean
        On Error GoTo PROC_ERR

        Const BandCount As Integer = 8
        Dim lngTemp(BandCount) As Integer
        Dim BandNumber As Integer

        ' CShort raises on a non-numeric year or one outside the Short range, which sends control
        ' to PROC_ERR before anything is loaded.
        vobjpaye.TaxYear = CShort(vstrTaxYear)
        ' Seeding PAYErr with a nonzero value means the check after all fields are written raises
        ' unless NIC() sets PAYErr back to 0.
        vobjpaye.PAYErr = 32767
        vobjpaye.NIC()

        ' Wrapping the text in single quotes makes each formula a Crystal string literal, so the
        ' report prints the formatted text as it stands. Field TxtNICBandW1 takes array index 0,
        ' so field number n maps to index n-1.
        robjReport.DataDefinition.FormulaFields("TxtNICBandW1").Text = "'" & FormatString(vobjpaye.NICBandW(0), "######") & "'"
        robjReport.DataDefinition.FormulaFields("TxtNICBandW2").Text = "'" & FormatString(vobjpaye.NICBandW(1), "######") & "'"
        robjReport.DataDefinition.FormulaFields("TxtNICBandW3").Text = "'" & FormatString(vobjpaye.NICBandW(2), "######") & "'"
        robjReport.DataDefinition.FormulaFields("TxtNICBandW4").Text = "'" & FormatString(vobjpaye.NICBandW(3), "######") & "'"
        robjReport.DataDefinition.FormulaFields("TxtNICBandW5").Text = "'" & FormatString(vobjpaye.NICBandW(4), "######") & "'"
        robjReport.DataDefinition.FormulaFields("TxtNICBandW6").Text = "'" & FormatString(vobjpaye.NICBandW(5), "######") & "'"
        robjReport.DataDefinition.FormulaFields("TxtNICBandW7").Text = "'" & FormatString(vobjpaye.NICBandW(6), "######") & "'"
        robjReport.DataDefinition.FormulaFields("TxtNICBandW8").Text = "'" & FormatString(vobjpaye.NICBandW(7), "######") & "'"
        For BandNumber = 1 To BandCount
            lngTemp(BandNumber) = CInt(IIf((FormatString(vobjpaye.NICBandW(BandNumber), "######") = ""), 0, FormatString(vobjpaye.NICBandW(BandNumber), "######")))
        Next
        robjReport.DataDefinition.FormulaFields("TxtNICBandM1").Text = "'" & FormatString(vobjpaye.NICBandM(0), "######") & "'"
        robjReport.DataDefinition.FormulaFields("TxtNICBandM2").Text = "'" & FormatString(vobjpaye.NICBandM(1), "######") & "'"
        robjReport.DataDefinition.FormulaFields("TxtNICBandM3").Text = "'" & FormatString(vobjpaye.NICBandM(2), "######") & "'"
        robjReport.DataDefinition.FormulaFields("TxtNICBandM4").Text = "'" & FormatString(vobjpaye.NICBandM(3), "######") & "'"
        robjReport.DataDefinition.FormulaFields("TxtNICBandM5").Text = "'" & FormatString(vobjpaye.NICBandM(4), "######") & "'"
        robjReport.DataDefinition.FormulaFields("TxtNICBandM6").Text = "'" & FormatString(vobjpaye.NICBandM(5), "######") & "'"
        robjReport.DataDefinition.FormulaFields("TxtNICBandM7").Text = "'" & FormatString(vobjpaye.NICBandM(6), "######") & "'"
        robjReport.DataDefinition.FormulaFields("TxtNICBandM8").Text = "'" & FormatString(vobjpaye.NICBandM(7), "######") & "'"
        robjReport.DataDefinition.FormulaFields("TxtNICBandA1").Text = "'" & FormatString(vobjpaye.NICBandA(0), "######") & "'"
        robjReport.DataDefinition.FormulaFields("TxtNICBandA2").Text = "'" & FormatString(vobjpaye.NICBandA(1), "######") & "'"
        robjReport.DataDefinition.FormulaFields("TxtNICBandA3").Text = "'" & FormatString(vobjpaye.NICBandA(2), "######") & "'"
        robjReport.DataDefinition.FormulaFields("TxtNICBandA4").Text = "'" & FormatString(vobjpaye.NICBandA(3), "######") & "'"
        robjReport.DataDefinition.FormulaFields("TxtNICBandA5").Text = "'" & FormatString(vobjpaye.NICBandA(4), "######") & "'"
        robjReport.DataDefinition.FormulaFields("TxtNICBandA6").Text = "'" & FormatString(vobjpaye.NICBandA(5), "######") & "'"
        robjReport.DataDefinition.FormulaFields("TxtNICBandA7").Text = "'" & FormatString(vobjpaye.NICBandA(6), "######") & "'"
        robjReport.DataDefinition.FormulaFields("TxtNICBandA8").Text = "'" & FormatString(vobjpaye.NICBandA(7), "######") & "'"
        ' The rate loops build field names by concatenation, e.g. "txtNICRatesSTA" & 3 gives
        ' "txtNICRatesSTA3". Every name from 1 to 8 for each prefix must exist in the report, or
        ' Item fails and the handler re-raises.
        Dim i As Integer
        Dim txtnumber As String

        '- Standard Employees Lower
        txtnumber = "txtNICRatesSTA"
        For i = 1 To 8
            ' The column (1 + i) - 1 is just i, so this group reads columns 1 to 8 of row 0.
            ' Column 0 is not read by any rate loop here.
            robjReport.DataDefinition.FormulaFields.Item(txtnumber & i).Text = "'" & FormatString(vobjpaye.NICRates(0, (1 + i) - 1), "0.00") & "'"
        Next

        '- Standard Employees Upper
        txtnumber = "txtNICRatesSTB"
        For i = 1 To 8
            ' The column (9 + i) - 1 is 8 + i, so the group reads columns 9 to 16. For example, i
            ' = 3 writes txtNICRatesSTB3 from NICRates(0, 11).
            robjReport.DataDefinition.FormulaFields.Item(txtnumber & i).Text = "'" & FormatString(vobjpaye.NICRates(0, (9 + i) - 1), "0.00") & "'"
        Next

        '- Standard Company
        txtnumber = "txtNICRatesSTC"
        For i = 1 To 8
            ' Same column block as the previous group, but from row 1.
            robjReport.DataDefinition.FormulaFields.Item(txtnumber & i).Text = "'" & FormatString(vobjpaye.NICRates(1, (9 + i) - 1), "0.00") & "'"
        Next

        '- Standard Deferred
        txtnumber = "txtNICRatesSTD"
        For i = 1 To 8
            robjReport.DataDefinition.FormulaFields.Item(txtnumber & i).Text = "'" & FormatString(vobjpaye.NICRates(2, (9 + i) - 1), "0.00") & "'"
        Next

        '- Standard Veteran
        txtnumber = "txtNICRatesSTE"
        For i = 1 To 8
            ' From 2003 on, the rate at row 10 is shown only where weekly band i-1 formats to a
            ' non-empty string. Otherwise, and for any year before 2003, the field gets the
            ' literal "0.00" run through the same formatting.
            If CShort(vstrTaxYear) >= 2003 Then
                If FormatString(vobjpaye.NICBandW(i - 1), "######") <> "" Then
                    robjReport.DataDefinition.FormulaFields.Item(txtnumber & i).Text = "'" & FormatString(vobjpaye.NICRates(10, (9 + i) - 1), "0.00") & "'"
                Else
                    robjReport.DataDefinition.FormulaFields.Item(txtnumber & i).Text = "'" & FormatString("0.00", "0.00") & "'"
                End If
            Else
                robjReport.DataDefinition.FormulaFields.Item(txtnumber & i).Text = "'" & FormatString("0.00", "0.00") & "'"
            End If
        Next

        '- Standard Directors
        txtnumber = "txtNICRatesSTF"
        For i = 1 To 8
            ' Columns 17 to 24 of row 0. For example, i = 1 reads NICRates(0, 17).
            robjReport.DataDefinition.FormulaFields.Item(txtnumber & i).Text = "'" & FormatString(vobjpaye.NICRates(0, (17 + i) - 1), "0.00") & "'"
        Next

        '- Standard Deeply Paid
        txtnumber = "txtNICRatesSTG"
        For i = 1 To 8
            ' Columns 25 to 32 of row 0, the last column block used.
            robjReport.DataDefinition.FormulaFields.Item(txtnumber & i).Text = "'" & FormatString(vobjpaye.NICRates(0, (25 + i) - 1), "0.00") & "'"
        Next

        '- Standard Apprentice
        txtnumber = "txtNICRatesSRA"
        For i = 1 To 8
            ' The SR groups repeat the ST layout with rows 3, 4, 5 and 11 in place of rows 0, 1, 2
            ' and 10.
            robjReport.DataDefinition.FormulaFields.Item(txtnumber & i).Text = "'" & FormatString(vobjpaye.NICRates(3, (1 + i) - 1), "0.00") & "'"
        Next

        '- Standard Below Upper Limit
        txtnumber = "txtNICRatesSRB"
        For i = 1 To 8
            robjReport.DataDefinition.FormulaFields.Item(txtnumber & i).Text = "'" & FormatString(vobjpaye.NICRates(3, (9 + i) - 1), "0.00") & "'"
        Next

        '- Standard Above Upper Limit
        txtnumber = "txtNICRatesSRC"
        For i = 1 To 8
            robjReport.DataDefinition.FormulaFields.Item(txtnumber & i).Text = "'" & FormatString(vobjpaye.NICRates(4, (9 + i) - 1), "0.00") & "'"
        Next

        '- Standard Deferred
        txtnumber = "txtNICRatesSRD"
        For i = 1 To 8
            robjReport.DataDefinition.FormulaFields.Item(txtnumber & i).Text = "'" & FormatString(vobjpaye.NICRates(5, (9 + i) - 1), "0.00") & "'"
        Next

        '- Standard Veteran
        txtnumber = "txtNICRatesSRE"
        For i = 1 To 8
            If CShort(vstrTaxYear) >= 2003 Then
                If FormatString(vobjpaye.NICBandW(i - 1), "######") <> "" Then
                    ' Row 11, under the same year and weekly-band rule as the STE group.
                    robjReport.DataDefinition.FormulaFields.Item(txtnumber & i).Text = "'" & FormatString(vobjpaye.NICRates(11, (9 + i) - 1), "0.00") & "'"
                Else
                    robjReport.DataDefinition.FormulaFields.Item(txtnumber & i).Text = "'" & FormatString("0.00", "0.00") & "'"
                End If
            Else
                robjReport.DataDefinition.FormulaFields.Item(txtnumber & i).Text = "'" & FormatString("0.00", "0.00") & "'"
            End If
        Next

        '- Standard Directors
        txtnumber = "txtNICRatesSRF"
        For i = 1 To 8
            robjReport.DataDefinition.FormulaFields.Item(txtnumber & i).Text = "'" & FormatString(vobjpaye.NICRates(3, (17 + i) - 1), "0.00") & "'"
        Next

        '- Standard Deeply Paid
        txtnumber = "txtNICRatesSRG"
        For i = 1 To 8
            robjReport.DataDefinition.FormulaFields.Item(txtnumber & i).Text = "'" & FormatString(vobjpaye.NICRates(3, (25 + i) - 1), "0.00") & "'"
        Next

        '- Mutiple Pension Arrangement Lower
        txtnumber = "txtNICRatesMPA"
        For i = 1 To 8
            ' The MP groups read rows 6, 7 and 8 with the same column blocks. Row 7 appears only
            ' in the 9 to 16 block.
            robjReport.DataDefinition.FormulaFields.Item(txtnumber & i).Text = "'" & FormatString(vobjpaye.NICRates(6, (1 + i) - 1), "0.00") & "'"
        Next

        '- Mutiple Pension Arrangement Upper
        txtnumber = "txtNICRatesMPB"
        For i = 1 To 8
            robjReport.DataDefinition.FormulaFields.Item(txtnumber & i).Text = "'" & FormatString(vobjpaye.NICRates(6, (9 + i) - 1), "0.00") & "'"
        Next

        '-Mutiple Pension Arrangement Company 
        txtnumber = "txtNICRatesMPC"
        For i = 1 To 8
            robjReport.DataDefinition.FormulaFields.Item(txtnumber & i).Text = "'" & FormatString(vobjpaye.NICRates(7, (9 + i) - 1), "0.00") & "'"
        Next

        '- Mutiple Pension Arrangement Deferred
        txtnumber = "txtNICRatesMPD"
        For i = 1 To 8

            ' Row 8 is gated by the same year and weekly-band test used for the veteran rows.
            If CShort(vstrTaxYear) >= 2003 Then
                If FormatString(vobjpaye.NICBandW(i - 1), "######") <> "" Then
                    robjReport.DataDefinition.FormulaFields.Item(txtnumber & i).Text = "'" & FormatString(vobjpaye.NICRates(8, (9 + i) - 1), "0.00") & "'"
                Else
                    robjReport.DataDefinition.FormulaFields.Item(txtnumber & i).Text = "'" & FormatString("0.00", "0.00") & "'"
                End If
            Else
                robjReport.DataDefinition.FormulaFields.Item(txtnumber & i).Text = "'" & FormatString("0.00", "0.00") & "'"
            End If
        Next

        '- Mutiple Pension Arrangement Apprentice
        txtnumber = "txtNICRatesMPE"
        For i = 1 To 8
            robjReport.DataDefinition.FormulaFields.Item(txtnumber & i).Text = "'" & FormatString(vobjpaye.NICRates(6, (17 + i) - 1), "0.00") & "'"
        Next

        '- Mutiple Pension Arrangement Apprentice
        txtnumber = "txtNICRatesMPF"
        For i = 1 To 8
            robjReport.DataDefinition.FormulaFields.Item(txtnumber & i).Text = "'" & FormatString(vobjpaye.NICRates(6, (25 + i) - 1), "0.00") & "'"
        Next

        ' The PAYErr test comes after every field has been assigned, so on failure the report
        ' object is already filled when the error is raised.
        If vobjpaye.PAYErr <> 0 Then
            'Unable to access Database
            GoTo PROC_ERR
        End If

PROC_EXIT:
        Exit Function

PROC_ERR:
        With Err
            ' The source is renamed only when it equals the assembly name, which tags errors
            ' raised in this assembly with the module and function. Errors from other components
            ' keep their own source. Raise then passes number, source and description up, so no
            ' error is swallowed here.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "ModInitReport.SetNICBands"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Loads SMP figures for the year and writes six fields. The higher rate and the four reclaim
    ''' and NI-compensation figures get a "%" suffix, and SMPLower is written as a bare number.
    ''' </summary>
    Private Function SetSMPRates(ByRef vobjpaye As PAYEX, ByVal robjReport As rptrates, ByVal vstrTaxYear As String) As Boolean
        On Error GoTo PROC_ERR

        Dim lblnSMPRates As Boolean = False

        ' PAYErr is not seeded before SMPRATES(), unlike in SetNICBands and SetStudentRates. The
        ' check below therefore depends on the value left in PAYErr after the call, including any
        ' left there before it.
        vobjpaye.TaxYear = CShort(vstrTaxYear)
        vobjpaye.SMPRATES()
        ' A nonzero PAYErr skips every field assignment and goes straight to the handler.
        If vobjpaye.PAYErr <> 0 Then
            'Unable to access Database
            SetSMPRates = lblnSMPRates
            GoTo PROC_ERR
        End If

        ' The "%" sits inside the quoted literal, so the report shows it as part of the text, e.g.
        ' 90 formatted "0.00" becomes '90.00%'.
        robjReport.DataDefinition.FormulaFields("txtSMPHigher").Text = "'" & FormatString(vobjpaye.SMPHigher, "0.00") & "%'"
        robjReport.DataDefinition.FormulaFields("txtSMPLower").Text = "'" & FormatString(vobjpaye.SMPLower, "0.00") & "'"
        robjReport.DataDefinition.FormulaFields("txtSMPSERReclaim").Text = "'" & FormatString(vobjpaye.SMPSERReclaim, "0.00") & "%'"
        robjReport.DataDefinition.FormulaFields("txtSMPSERNIComp").Text = "'" & FormatString(vobjpaye.SMPSERNIComp, "0.00") & "%'"
        robjReport.DataDefinition.FormulaFields("txtSMPNoSERReclaim").Text = "'" & FormatString(vobjpaye.SMPNoSERReclaim, "0.00") & "%'"
        robjReport.DataDefinition.FormulaFields("txtSMPNoSERNIComp").Text = "'" & FormatString(vobjpaye.SMPNoSERNIComp, "0.00") & "%'"

PROC_EXIT:
        Exit Function

PROC_ERR:
        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "ModInitReport.SetSMPRates"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Loads SSP figures and writes four fields. The two money amounts get a "£" prefix and the two
    ''' rates a "%" suffix.
    ''' </summary>
    Private Function SetSSPRates(ByRef vobjpaye As PAYEX, ByVal robjReport As rptrates, ByVal vstrTaxYear As String) As Boolean
        On Error GoTo PROC_ERR

        Dim lblnSSPRates As Boolean = False

        vobjpaye.TaxYear = CShort(vstrTaxYear)
        ' As in SetSMPRates, PAYErr is not seeded, so the check reads whatever value SSPRATES()
        ' leaves.
        vobjpaye.SSPRATES()
        If vobjpaye.PAYErr <> 0 Then
            'Unable to access Database
            SetSSPRates = lblnSSPRates
            GoTo PROC_ERR
        End If

        ' The currency sign is placed inside the quotes, ahead of the two-decimal amount.
        robjReport.DataDefinition.FormulaFields("txtSSPEarnThresh").Text = "'£" & FormatString(vobjpaye.SSPEarnThresh, "0.00") & "'"
        robjReport.DataDefinition.FormulaFields("txtSSPWklyRate").Text = "'£" & FormatString(vobjpaye.SSPWklyRate, "0.00") & "'"
        robjReport.DataDefinition.FormulaFields("txtSSPReimburseThresh").Text = "'" & FormatString(vobjpaye.SSPReimburseThresh, "0.00") & "%'"
        robjReport.DataDefinition.FormulaFields("txtSSPReclaimRate").Text = "'" & FormatString(vobjpaye.SSPReclaimRate, "0.00") & "%'"

PROC_EXIT:
        Exit Function

PROC_ERR:
        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "ModInitReport.SetSSPRates"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Loads the student loan figures for two plans and writes each plan's annual threshold
    ''' (prefixed "£") and recovery rate (suffixed "%").
    ''' </summary>
    Private Function SetStudentRates(ByRef vobjpaye As PAYEX, ByVal robjReport As rptrates, ByVal vstrTaxYear As String) As Boolean
        On Error GoTo PROC_ERR

        Dim lblnStudentRates As Boolean = False

        ' Seeding PAYErr with 32767 before SLoan() makes the check below fail unless the call sets
        ' it to 0. The seed comes before TaxYear is set, which changes nothing because SLoan()
        ' runs only after both.
        vobjpaye.PAYErr = 32767
        vobjpaye.TaxYear = CShort(vstrTaxYear)
        vobjpaye.SLoan()
        If vobjpaye.PAYErr <> 0 Then
            'Unable to access Database
            SetStudentRates = lblnStudentRates
            GoTo PROC_ERR
        End If

        ' The Plan1 and Plan2 fields are written in pairs, threshold then rate, with the same
        ' formatting for each plan.
        robjReport.DataDefinition.FormulaFields("txtSLoanAnnualThreshPlan1").Text = "'£" & FormatString(vobjpaye.SLoanAnnualThreshPlan1, "0.00") & "'"
        robjReport.DataDefinition.FormulaFields("txtSLoanRecoveryRatePlan1").Text = "'" & FormatString(vobjpaye.SLoanRecoveryRatePlan1, "0.00") & "%'"
        robjReport.DataDefinition.FormulaFields("txtSLoanAnnualThreshPlan2").Text = "'£" & FormatString(vobjpaye.SLoanAnnualThreshPlan2, "0.00") & "'"
        robjReport.DataDefinition.FormulaFields("txtSLoanRecoveryRatePlan2").Text = "'" & FormatString(vobjpaye.SLoanRecoveryRatePlan2, "0.00") & "%'"

PROC_EXIT:
        Exit Function

PROC_ERR:
        With Err
            ' Same source-tagging rule as the other handlers, so the caller can tell which loader
            ' failed from the source "ModInitReport.SetStudentRates".
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "ModInitReport.SetStudentRates"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

#End Region

End Module
