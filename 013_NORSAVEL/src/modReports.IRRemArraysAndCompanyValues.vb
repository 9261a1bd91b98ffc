' Builds the per-company IR remittance figures for a report from a recordset of pay rows and, when
' asked, saves them to the remittance table. PopArraysForIRRem walks the rows, adds each one into
' module-level weekly or monthly arrays, and detects each change of company. At each change it
' hands the finished arrays to SaveCompanyValues and then clears them for the next company.
' SaveCompanyValues turns the arrays into statutory recovery and compensation figures and period
' totals, then writes them out.
Imports ADODB
Imports VELRERIX

Partial Module modReports


    ''' <summary>
    ''' Rows must arrive grouped by lngPKCompany, because a company is flushed as soon as its run of
    ''' rows ends. If a company's rows are split into separate runs, it is saved once per run. The
    ''' return value is whatever the last delete or EOY select call returned.
    ''' </summary>
    Public Function PopArraysForIRRem(ByVal vrstReportData As Recordset, _
                                      ByVal vblnSaveIRRemitanceTable As Boolean) As Boolean
        'Adding new entries by populating the arrays, recalc dedns
        Dim lngOldWm As Integer
        Dim blnRecalc As Boolean
        Dim lblnFound As Boolean
        Dim llngPayMonth As Integer
        Dim lblnSER As Boolean
        Dim blnCancel As Boolean
        Dim rstIRRem As Recordset
        Dim lobjEoytotals As New clsEoytotals

        On Error GoTo PopArraysForIRRem_Error

        PopArraysForIRRem = False

        blnRecalc = True

        ' When this is not an employer-liability run, the current user's earlier rows are deleted.
        ' The table cleared is chosen by the same ExcludeCTCode flag that SaveCompanyValues uses
        ' to pick its target, so stale rows from a previous run are not mixed in.
        If Not mblnErLiability Then

            'clear IR Remittance table for the current user
            If gobjGlobalData.ExcludeCTCode = True Then
                PopArraysForIRRem = gobjVELRERIX.TorteTecDeleteEntityByFK("IRRemittanceExcludeCT", _
                                                           "User", gobjGlobalData.CurrentUser.PKUser)
            Else
                PopArraysForIRRem = gobjVELRERIX.TorteTecDeleteEntityByFK("ReportIRRemittance", _
                                                           "User", gobjGlobalData.CurrentUser.PKUser)
            End If

        End If

        If gObjReportValues.ReportId = 114 Then
            ' ReDim gives indices 0 to 12 with every element zeroed, so each run of report 114
            ' starts with empty subcontractor totals.
            ReDim mdblMonthlySubContractor(12)
        End If

        ' Both names refer to the same recordset, so vrstReportData!field reads whichever row
        ' .MoveNext has reached.
        rstIRRem = vrstReportData

        With rstIRRem
            Do Until .EOF
                lblnFound = True

                llngPayMonth = .Fields!lngPayWm.Value

                ' blnRecalc is cleared after the first row and never set again, so EOY totals are
                ' loaded only for the first row's company.
                If blnRecalc Then

                    'Load Eoy Totals class
                    lobjEoytotals = New clsEoytotals

                    PopArraysForIRRem = gobjVELRERIX.TorteTecSelectEntityByFK("EOYTotal", "Company", _
                                            .Fields!lngPKCompany.Value, lobjEoytotals, "")

                End If


                ' A company break fires when the current row's company differs from the previous
                ' row's. The blnRecalc test keeps it from firing on the first row, where lngOldWm
                ' is still 0. The previous company's arrays are saved before the current row is
                ' added to them.
                If lngOldWm <> rstIRRem!lngPKCompany.Value And blnRecalc = False Then

                    gObjReportValues.CompanyId = lngOldWm

                    If gObjReportValues.ReportId <> 114 Then
                        'get any sub contractors not covered
                        SetSubContractorArray(vblnSaveIRRemitanceTable)
                    End If

                    'save company specific amounts and save report data in db
                    SaveCompanyValues(vrstReportData, vblnSaveIRRemitanceTable, lngOldWm, _
                                      lblnSER, blnCancel)

                    ResetIRRemittanceArrays()

                End If

                ' This is read after the flush above, so that save uses the SER flag of the
                ' previous company's last row.
                lblnSER = vrstReportData!blnSERelief.Value

                'Current company
                lngOldWm = .Fields!lngPKCompany.Value

                'Decide monthly or weekly calc and treat appropriately.
                Select Case .Fields!strPayFrequency.Value
                    ' For report 82, subcontractor rows go to the contractor arrays and all other
                    ' rows go to the weekly array. For report 114, only statutory pay is
                    ' accumulated. Frequencies that match neither case are skipped.
                    Case "Weekly", "2-weekly", "4-weekly"

                        'Populate IR Remittance arrays, calculating the Income Tax
                        If gObjReportValues.ReportId = 82 _
                        And vrstReportData!blnSubcontractor.Value = True Then

                            PopulateContractorsWeekly(vrstReportData, llngPayMonth)

                        ElseIf gObjReportValues.ReportId <> 114 Then

                            PopulateWeeklyArray(vrstReportData, llngPayMonth)

                        End If

                        PopulateWeeklyStatPay(vrstReportData, llngPayMonth)

                    ' Monthly-type rows take their period from the payslip date rather than
                    ' lngPayWm, and they ignore the report 82 and 114 distinctions.
                    Case "Monthly", "Quarterly", "Half-Yearly", "Annual"

                        'get pay month from the payslip date
                        ReturnMonthFromPayslipDate(.Fields!dtmPayDate.Value, llngPayMonth)

                        'Populate IR Remittance arrays, calculating the Income Tax
                        PopulateMonthlyArray(vrstReportData, llngPayMonth)

                        PopulateMonthlyStatPay(vrstReportData, llngPayMonth)

                End Select

                'reset flag for recalculation of deductions
                blnRecalc = False

                .MoveNext()
            Loop
        End With

        ' The last company never meets a break inside the loop, so it is flushed here. With an
        ' empty recordset lngOldWm is still 0, and lblnFound stays False, so nothing is saved.
        gObjReportValues.CompanyId = lngOldWm

        If gObjReportValues.ReportId <> 114 Then

            'get any sub contractors not covered
            SetSubContractorArray(vblnSaveIRRemitanceTable)

        End If

        If lblnFound Then

            'Save company specific values to IR Remittance table
            SaveCompanyValues(vrstReportData, vblnSaveIRRemitanceTable, lngOldWm, _
                              lblnSER, blnCancel)
        End If

        rstIRRem = Nothing

        If Not vblnSaveIRRemitanceTable And gobjGlobalData.FBIMode Then
            lblnFound = False
        End If

PopArraysForIRRem_Exit:

        Exit Function

PopArraysForIRRem_Error:

        ' Errors raised inside this assembly are relabelled with this procedure's name before
        ' being re-raised. Errors from other components keep their own source.
        With Err()
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modReports.PopArraysForIRRem"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Turns the accumulated arrays for one company into SMP recovery and compensation figures and
    ''' period totals. When vblnSaveIRRemitanceTable is set, it also saves them.
    ''' </summary>
    Private Function SaveCompanyValues(ByVal vrstReportData As Recordset, _
                                       ByVal vblnSaveIRRemitanceTable As Boolean, _
                                       ByVal vlngPKCompany As Integer, _
                                       ByVal vblnSER As Boolean, _
                                       ByRef rblnCommitTransaction As Boolean) As Boolean
        Dim ldblSMPRecoveryRate As Double
        Dim ldblSMPCompensationRate As Double
        Dim llngStartPeriod As Integer
        Dim llngEndPeriod As Integer

        On Error GoTo SaveCompanyValues_Error

        SaveCompanyValues = False

        GetSMPRates(ldblSMPCompensationRate, ldblSMPRecoveryRate, vblnSER)

        CalcStatutoryRecComp(ldblSMPCompensationRate, ldblSMPRecoveryRate, vlngPKCompany)

        llngStartPeriod = gObjReportValues.TaxPeriodStart
        llngEndPeriod = gObjReportValues.TaxPeriodEnd

        ' Report 82 always totals from period 1, so a report range of 4 to 6 is totalled over
        ' periods 1 to 6.
        If gObjReportValues.ReportId = 82 Then llngStartPeriod = 1

        PopulatePeriodTotalsArray(llngStartPeriod, _
                                  llngEndPeriod, vlngPKCompany)

        'Save values in IR Remittance table
        If vblnSaveIRRemitanceTable Then
            ' rblnCommitTransaction is passed through by reference, so the save routine can change
            ' the caller's flag.
            If gobjGlobalData.ExcludeCTCode Then
                SaveIRRemittanceExcludeCT(gObjReportValues, vlngPKCompany, rblnCommitTransaction)
            Else
                SaveIRRemittanceValues(gObjReportValues, vlngPKCompany, rblnCommitTransaction)
            End If

        End If

SaveCompanyValues_Exit:

        Exit Function

SaveCompanyValues_Error:

        With Err()
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modReports.SaveCompanyValues"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


End Module
