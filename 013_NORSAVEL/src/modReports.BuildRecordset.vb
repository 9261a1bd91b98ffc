' Builds the ADO recordset behind a payroll report. It shows the selection dialogs, prepares any
' statutory payment data the report needs, assembles the report's SQL and stores the result in the
' module-level report recordsets. gObjReportValues brings the user's choices in, and the
' quarterly, export and employer-liability steps temporarily rewrite its periods, company list or
' report id, then restore what they changed. Each per-company step walks a comma-separated company
' list and calls SetUpConnection and then BuildStatPaymentsRS for each company, before
' BuildIRPayArray, SaveIRPaymentsArray or SetUpBacsArray are called. The query text comes from
' GetSQL and is shaped by BuildReportSQL or BuildWhereSQL before TorteTecSelectRecordset runs it,
' and a server-cursor error is retried by the local error handler.
Partial Module modReports

    ''' <summary>
    ''' Returns True only when a recordset with at least one row was stored, or, for
    ''' qryReportBACSListDeductions, when blnContinue stayed True. Passing True for
    ''' vblnSuppressfrmSelection skips frmSelection and the audit dialog for report 59, but not the
    ''' audit dialog for report 173.
    ''' </summary>
    Function BuildRecordset(ByVal strQryName As String, ByVal vblnSuppressfrmSelection As Boolean) As Boolean

        Dim blnQuarterlyTaxReportFirst As Boolean
        Dim blnQuarterlyTaxReportSecond As Boolean
        ' Running total of employee pensionable pay for report 86, despite its prefix it is
        ' declared Double.
        Dim sngPenPay As Double
        ' Counts BuildStatPaymentsRS company passes across every quarterly pass or export loop,
        ' and is handed to SetUpBacsArray.
        Dim lngStatPayCount As Long
        ' Holds the export's original end period so it can be copied to HMRCPaymentsExportEnd once
        ' the company loop is done.
        Dim lngGalraliaStatutoryExportTaxPeriodEnd As Long
        Dim lngGalraliaStatutoryExportTaxPeriodStart As Long
        ' Number of quarterly passes to run, one per period or quarter walked back from the
        ' selected one.
        Dim lngCountfrmSelection As Long
        Dim intIRReportRemittance As Integer
        Dim intTaxPeriodEnd As Integer
        Dim intTaxPeriodStart As Integer
        Dim intSelectedTaxPeriodStart As Integer
        Dim intSelectedTaxPeriodEnd As Integer
        Dim blnContinue As Boolean
        ' True only during the first quarterly pass, and later passes step the periods back.
        Dim fblnWhereCompany As Boolean
        ' General success flag, reused for the results of several calls, and returned as the
        ' function result.
        Dim sblnAbsence As Boolean
        Dim blnStatPayments As Boolean
        Dim objPay As VELRERIX.clsPays
        Dim intPos As Integer
        ' Counts server-cursor retries in the error handler, and lives only for this call.
        Dim intRows As Integer
        Dim i As Integer
        Dim intCurrentCompanyId As Integer
        Dim frmAbsence As frmAbsenceTypeReport
        Dim frmAddDed As frmAdditionDeductionReport
        Dim frmAudit As frmAuditTrail
        Dim strOErLiabilitySQL As String
        Dim strPensionSQL As String
        Dim strSub As String
        Dim strCompany As String
        Dim strWhereSQL As String
        Dim strOrderBy As String
        Dim strHold As String = ""
        Dim rst As New ADODB.Recordset
        Dim rstPensionTotal As New ADODB.Recordset
        Dim frmSelection1 As New frmSelection
        Dim strHoldWhere As String = ""
        Dim strUnionSQL2 As String = ""
        Dim strAdd As String = ""
        Dim objStat As New VELRERIX.clsEoytotals
        Dim frmProgress1 As New frmProgress
        Dim strClientCode As String = ""
        Dim objHold As New clsReportValues
        Dim strMultipleCompanies As String = ""
        Dim strTempMultipleComapanies As String = ""
        Dim blnQuarterly As Boolean = False
        Dim strHoldOrderBy As String = ""

#If Not Debugging Then
        ' Any runtime error jumps to BuildRecordset_Error, where Resume can re-run the failing
        ' statement.
        On Error GoTo BuildRecordset_Error
#End If

        blnContinue = True
        mblnReportCancelled = False

        ' Report 59 shows the audit trail dialog instead of frmSelection. Cancelling it stops the
        ' build but, unlike frmSelection, does not set mblnReportCancelled.
        If gObjReportValues.ReportId = 59 And vblnSuppressfrmSelection = False Then
            frmAudit = New frmAuditTrail
            With frmAudit
                .ShowDialog()
                If .Cancelled Then
                    blnContinue = False
                End If
            End With
            frmAudit = Nothing
        ElseIf gObjReportValues.ReportId = 173 Then 'Daily Variation Summary
            frmAudit = New frmAuditTrail
            With frmAudit
                .PDVRecords = True
                .ShowDialog()
                If .Cancelled Then
                    blnContinue = False
                End If
            End With
            frmAudit = Nothing
        ElseIf vblnSuppressfrmSelection = False And gObjReportValues.DummyReport = False Then
            ' frmSelection1 is shown only when neither suppression nor a dummy report applies, and
            ' its Cancelled flag is read again below for the addition/deduction and absence
            ' dialogs.
            frmSelection1.ShowDialog()
            If frmSelection1.Cancelled Then
                mblnReportCancelled = True
                blnContinue = False
            End If
        End If

        'Galralia Statutory Export - Now automatically exported to the latest pay period in the tax year
        If gObjReportValues.HMRCPaymentsExport Then
            ' The original periods are kept here and the start is forced to 1. For example, a
            ' selection of 4 to 6 is run as 1 to 6, while HMRCPaymentsExportStart/End later
            ' receive 4 and 6.
            lngGalraliaStatutoryExportTaxPeriodStart = gObjReportValues.TaxPeriodStart
            lngGalraliaStatutoryExportTaxPeriodEnd = gObjReportValues.TaxPeriodEnd
            gObjReportValues.TaxPeriodStart = 1
        End If

        If gObjReportValues.ReportId = 114 And blnContinue = True Then
            ' The company id is saved and put back after these three calls, so the user's company
            ' selection survives whatever they set.
            intCurrentCompanyId = gObjReportValues.CompanyId
            BuildStatPaymentsRS(gObjReportValues, False, gobjGlobalData.CurrentCompany.PKCompany)
            BuildColEOYTotals(objStat, CInt(gobjGlobalData.CurrentCompany.PKCompany))
            UpdateInsertStatutoryValues(objStat, CInt(gobjGlobalData.CurrentCompany.PKCompany))
            gObjReportValues.CompanyId = intCurrentCompanyId
        End If

        If gobjGlobalData.HideReports Then
        Else
            ' Any font size other than 6 is stored as 10 on the current company, and the company
            ' entity is written back, unless reports are hidden.
            If gObjReportValues.FontSize = 6 Then
                gobjGlobalData.CurrentCompany.FontSize = 6
            Else
                gobjGlobalData.CurrentCompany.FontSize = 10
            End If
            gobjVELRERIX.TorteTecUpdateEntity("Company", gobjGlobalData.CurrentCompany)
        End If

        If gObjReportValues.ReportId = 82 Then

            'Use the current company if no companies have been selected
            If gObjReportValues.MultipleCompanies = Nothing Then
                strMultipleCompanies = gobjGlobalData.CurrentCompany.PKCompany
            Else
                If gObjReportValues.MultipleCompanies.Length = 0 Then
                    strMultipleCompanies = gobjGlobalData.CurrentCompany.PKCompany
                Else
                    strMultipleCompanies = gObjReportValues.MultipleCompanies
                End If
            End If

            strTempMultipleComapanies = strMultipleCompanies
            ' The trailing comma is removed so the list is valid inside the SQL IN clause, for
            ' example "3,7," becomes "3,7".
            If strTempMultipleComapanies.EndsWith(",") Then
                strTempMultipleComapanies = strTempMultipleComapanies.Substring(0, strTempMultipleComapanies.Length - 1)
            End If

            strOErLiabilitySQL = "SELECT  tblEOYTotal.lngFKCompany, " & _
                " tblEOYTotal.dblEmploymentAllowance, tblCompany.lngEmploymentAllowance FROM " & _
                " tblEOYTotal RIGHT OUTER JOIN  " & _
                " tblCompany ON tblEOYTotal.lngFKCompany = tblCompany.lngPKCompany where lngEmploymentAllowance = 4 and " & _
                "dblEmploymentAllowance > 0 and lngFKCompany IN (" & strTempMultipleComapanies & ")" & _
                " order by tblEOYTotal.lngFKCompany "
            Dim rst1 As New ADODB.Recordset
            sblnAbsence = gobjVELRERIX.TorteTecSelectRecordset(strOErLiabilitySQL, rst1, ADODB.LockTypeEnum.adLockReadOnly)
            If rst1.RecordCount > 0 Then
                gobjVELRERIX.TorteTecClearCalculatedIRReturns(strTempMultipleComapanies, intIRReportRemittance)
                gobjVELRERIX.TorteTecClearEmploymentAllowance(strTempMultipleComapanies, intIRReportRemittance)
                ' The list starts and ends with a comma so that Contains can test ",id,". This
                ' keeps company 3 from matching inside 13, and each company is counted once in
                ' EmpAllowanceCount.
                gObjReportValues.EmpAllowanceCompanies = ","
                While rst1.EOF = False
                    If gObjReportValues.EmpAllowanceCompanies.Contains("," & rst1.Fields("lngFKCompany").Value & ",") = False Then
                        gObjReportValues.EmpAllowanceCompanies = gObjReportValues.EmpAllowanceCompanies & rst1.Fields("lngFKCompany").Value & ","
                        gObjReportValues.EmpAllowanceCount += 1
                    End If
                    rst1.MoveNext()
                End While
                If gObjReportValues.EmpAllowanceCompanies = "," Then
                    gObjReportValues.EmpAllowanceCompanies = ""
                End If
            End If
        End If

        If gObjReportValues.QuarterlyTaxReportFirst = True And mblnReportCancelled = False Then

            'Delete all previous IRRemittance values
            sblnAbsence = gobjVELRERIX.TorteTecDeleteEntityByFK("ReportIRRemittance", "User", gobjGlobalData.CurrentUser.PKUser)

            ' The pass count follows the selection. A single period p gives p passes, stepping
            ' back one period each time. A range starting at 1, 4, 7 or 10 gives 1 to 4 quarterly
            ' passes. Any other range leaves the count at 0, so the loop does not run.
            If gObjReportValues.TaxPeriodStart = gObjReportValues.TaxPeriodEnd Then
                lngCountfrmSelection = gObjReportValues.TaxPeriodEnd
            Else
                If gObjReportValues.TaxPeriodStart = 1 Then
                    lngCountfrmSelection = 1
                    blnQuarterly = True
                Else
                    If gObjReportValues.TaxPeriodStart = 4 Then
                        lngCountfrmSelection = 2
                        blnQuarterly = True
                    Else
                        If gObjReportValues.TaxPeriodStart = 7 Then
                            lngCountfrmSelection = 3
                            blnQuarterly = True
                        Else
                            If gObjReportValues.TaxPeriodStart = 10 Then
                                lngCountfrmSelection = 4
                                blnQuarterly = True
                            End If
                        End If
                    End If
                End If
            End If

            fblnWhereCompany = True
            ' The user's own periods are kept so they can be restored after all the passes.
            intSelectedTaxPeriodStart = gObjReportValues.TaxPeriodStart
            intSelectedTaxPeriodEnd = gObjReportValues.TaxPeriodEnd
            ' For example, a selection of 7 to 9 runs three passes covering periods 7–9, 4–6 and
            ' 1–3. A single period 5 runs five passes covering periods 5, 4, 3, 2 and 1.
            For i = 1 To lngCountfrmSelection

                mblnErLiability = True

                'Use the current company if no companies have been selected
                If gObjReportValues.MultipleCompanies = Nothing Then
                    strMultipleCompanies = gobjGlobalData.CurrentCompany.PKCompany
                Else
                    If gObjReportValues.MultipleCompanies.Length = 0 Then
                        strMultipleCompanies = gobjGlobalData.CurrentCompany.PKCompany
                    Else
                        strMultipleCompanies = gObjReportValues.MultipleCompanies
                    End If
                End If

                strTempMultipleComapanies = strMultipleCompanies

                'Keep this pass's pay periods so that the next pass can step back from them
                intTaxPeriodStart = gObjReportValues.TaxPeriodStart
                intTaxPeriodEnd = gObjReportValues.TaxPeriodEnd
                blnQuarterlyTaxReportFirst = gObjReportValues.QuarterlyTaxReportFirst
                blnQuarterlyTaxReportSecond = gObjReportValues.QuarterlyTaxReportSecond

                'After the first pass step back to the previous quarter or period
                If fblnWhereCompany = False Then
                    ' A quarter steps back only when the current pair matches an exact quarter.
                    ' Otherwise the same periods are reused. In single-period mode both bounds
                    ' drop by one from the values captured at the top of this pass.
                    If blnQuarterly Then
                        If gObjReportValues.TaxPeriodStart = 10 And gObjReportValues.TaxPeriodEnd = 12 Then
                            gObjReportValues.TaxPeriodStart = 7
                            gObjReportValues.TaxPeriodEnd = 9
                        ElseIf gObjReportValues.TaxPeriodStart = 7 And gObjReportValues.TaxPeriodEnd = 9 Then
                            gObjReportValues.TaxPeriodStart = 4
                            gObjReportValues.TaxPeriodEnd = 6
                        ElseIf gObjReportValues.TaxPeriodStart = 4 And gObjReportValues.TaxPeriodEnd = 6 Then
                            gObjReportValues.TaxPeriodStart = 1
                            gObjReportValues.TaxPeriodEnd = 3
                        End If
                    Else
                        gObjReportValues.TaxPeriodStart = intTaxPeriodStart - 1
                        gObjReportValues.TaxPeriodEnd = intTaxPeriodEnd - 1
                    End If
                End If

                ' The loop ends only once GetNextStr has consumed strMultipleCompanies to empty,
                ' which is why the full list was copied to strTempMultipleComapanies first.
                While strMultipleCompanies.Length <> 0
                    strCompany = GetNextStr(strMultipleCompanies, ",")
                    objHold = New clsReportValues
                    objHold.GlobalReport = True
                    objHold.QuarterlyTaxReportFirst = gObjReportValues.QuarterlyTaxReportFirst
                    With objHold
                        .CompanyId = CInt(strCompany)
                        .ReportId = 18
                        .TaxPeriodStart = gObjReportValues.TaxPeriodStart
                        .TaxPeriodEnd = gObjReportValues.TaxPeriodEnd
                        ' LeftString takes "2018" and the subtraction converts it implicitly,
                        ' giving a tax year of 2017.
                        .TaxYear = LeftString("2018-04-05", 4) - 1
                        .PayFrequency = "Monthly"
                    End With

                    ' SetUpConnection is called before every company's BuildStatPaymentsRS.
                    Call SetUpConnection()

                    BuildStatPaymentsRS(objHold, True, CLng(strCompany))

                    lngStatPayCount = lngStatPayCount + 1
                End While

                ' The full company list is put back on gObjReportValues before the IR array, save
                ' and BACS steps run for this pass.
                gObjReportValues.MultipleCompanies = strTempMultipleComapanies

                BuildIRPayArray()

                SaveIRPaymentsArray()
                objHold.QuarterlyTaxReportFirst = False
                SetUpBacsArray(CInt(lngStatPayCount), strTempMultipleComapanies)

                fblnWhereCompany = False
                sblnAbsence = gobjVELRERIX.TorteTecDeleteEntityByFK("ReportIRRemittance", "User", gobjGlobalData.CurrentUser.PKUser)

            Next i

            sblnAbsence = gobjVELRERIX.TorteTecDeleteEntityByFK("ReportIRRemittance", "User", gobjGlobalData.CurrentUser.PKUser)

            strMultipleCompanies = strTempMultipleComapanies

            ' After the quarterly passes, every company is rebuilt for the whole year, periods 1
            ' to 12, and its year-end totals are collected and saved.
            While strMultipleCompanies.Length <> 0

                strCompany = GetNextStr(strMultipleCompanies, ",")
                objHold = New clsReportValues
                With objHold
                    .CompanyId = CInt(strCompany)
                    .ReportId = 18
                    .GlobalReport = True
                    .TaxPeriodStart = 1
                    .TaxPeriodEnd = 12
                    .TaxYear = LeftString("2018-04-05", 4) - 1
                    .PayFrequency = "Monthly"
                End With

                Call SetUpConnection()

                BuildStatPaymentsRS(objHold, True, CLng(strCompany))
                BuildColEOYTotals(objStat, CInt(CLng(strCompany)))
                UpdateInsertStatutoryValues(objStat, CInt(CLng(strCompany)))

            End While

            ' NOUpdateOfEOYTotals is held True only while the final IR array is built and saved,
            ' then cleared.
            gobjGlobalData.NOUpdateOfEOYTotals = True
            gObjReportValues.MultipleCompanies = strTempMultipleComapanies

            'This sets up the array for the IR screen
            gObjReportValues.QuarterlyTaxReportSecond = True
            BuildIRPayArray()

            SaveIRPaymentsArray()
            gobjGlobalData.NOUpdateOfEOYTotals = False

            ' The user's selected periods are restored, because the passes above overwrote them.
            gObjReportValues.TaxPeriodStart = intSelectedTaxPeriodStart
            gObjReportValues.TaxPeriodEnd = intSelectedTaxPeriodEnd
            gObjReportValues.MultipleCompanies = strTempMultipleComapanies

            ' Stopping here means no report SQL is run, so the function returns False after the
            ' quarterly preparation.
            blnContinue = False
            mblnErLiability = False

        ElseIf gObjReportValues.HMRCPaymentsExport And mblnReportCancelled = False Then

            'Deletes IRRemittance values
            sblnAbsence = gobjVELRERIX.TorteTecDeleteEntityByFK("ReportIRRemittance", "User", gobjGlobalData.CurrentUser.PKUser)
            sblnAbsence = gobjVELRERIX.TorteTecDeleteEntityByFK("IRRemittanceExcludeCT", "User", gobjGlobalData.CurrentUser.PKUser)

            mblnErLiability = True

            If gObjReportValues.MultipleCompanies = Nothing Then
                strMultipleCompanies = gobjGlobalData.CurrentCompany.PKCompany
            Else
                If gObjReportValues.MultipleCompanies.Length = 0 Then
                    strMultipleCompanies = gobjGlobalData.CurrentCompany.PKCompany
                Else
                    strMultipleCompanies = gObjReportValues.MultipleCompanies
                End If
            End If

            strTempMultipleComapanies = strMultipleCompanies

            frmProgress1 = New frmProgress
            With frmProgress1
                .Show()
                .Text = "Building Tempory Tables"
                .lblInfo.Text = "Building ..."
                .prgProgress.Minimum = 0
                ' The progress range is measured in characters of the company list, not companies.
                ' For "12,345," the maximum is 7, and after taking "12" with "345," left the bar
                ' shows 3.
                .prgProgress.Maximum = strMultipleCompanies.Length
                .prgProgress.Value = 1
            End With

            gObjReportValues.MultipleCompanies = strMultipleCompanies

            While strMultipleCompanies.Length <> 0

                strCompany = GetNextStr(strMultipleCompanies, ",")
                frmProgress1.prgProgress.Value = frmProgress1.prgProgress.Maximum - strMultipleCompanies.Length
                frmProgress1.lblInfo.Text = "Building Company " & lngStatPayCount

                objHold = New clsReportValues

                objHold.GlobalReport = True
                objHold.QuarterlyTaxReportFirst = gObjReportValues.QuarterlyTaxReportFirst
                objHold.HMRCPaymentsExport = True
                objHold.HMRCPaymentsExportPopulatePaidToHMRCAutomatically = gObjReportValues.HMRCPaymentsExportPopulatePaidToHMRCAutomatically
                With objHold
                    .CompanyId = CInt(strCompany)
                    .ReportId = 18
                    .TaxPeriodStart = gObjReportValues.TaxPeriodStart
                    .TaxPeriodEnd = gObjReportValues.TaxPeriodEnd
                    .TaxYear = LeftString("2018-04-05", 4) - 1
                    .PayFrequency = "Monthly"
                End With

                Call SetUpConnection()

                ' Each company is built twice, first with ExcludeCTCode set and then without it.
                ' The flag is cleared before the second call so later code sees it False.
                gobjGlobalData.ExcludeCTCode = True
                BuildStatPaymentsRS(objHold, True, CLng(strCompany))
                frmProgress1.lblInfo.Text = "Building Company " & lngStatPayCount
                gobjGlobalData.ExcludeCTCode = False
                BuildStatPaymentsRS(objHold, True, CLng(strCompany))
                lngStatPayCount = lngStatPayCount + 1
                frmProgress1.lblInfo.Text = "Building Company " & lngStatPayCount
                ' DoEvents keeps the progress form repainting during the loop.
                System.Windows.Forms.Application.DoEvents()
            End While

            If gObjReportValues.HMRCPaymentsExport Then
                ' The original periods saved before the start was forced to 1 are published here
                ' for the export.
                gObjReportValues.HMRCPaymentsExportStart = lngGalraliaStatutoryExportTaxPeriodStart
                gObjReportValues.HMRCPaymentsExportEnd = lngGalraliaStatutoryExportTaxPeriodEnd
            End If

            frmProgress1.Hide()
            frmProgress1.Close()
            frmProgress1 = Nothing
            gObjReportValues.MultipleCompanies = strTempMultipleComapanies

            BuildIRPayArray()
            SaveIRPaymentsArray()

            objHold.QuarterlyTaxReportFirst = False

            SetUpBacsArray(CInt(lngStatPayCount), strTempMultipleComapanies)

            fblnWhereCompany = False

            gObjReportValues.MultipleCompanies = strTempMultipleComapanies

            mblnErLiability = False

        End If

        If strQryName = "qryReportPaymentDeductionAnalysis" Then

            ' Automated runs cannot show a dialog, so every addition/deduction and pay element is
            ' selected and the key filters are emptied instead.
            If gobjGlobalData.AutomatedReports Then

                With gObjReportValues
                    'Select all addition/deductions and pay elements
                    .SelectAllAdditionDeductions = True
                    .ShowBasicPay = True
                    .ShowSSP = True
                    .ShowSMP = True
                    .ShowSPP = True
                    .ShowASPP = True
                    .ShowSAP = True
                    .ShowShPP = True
                    .ShowStudentLoans = True
                    .ShowTaxCredits = True
                    .PKAddDed = ""
                    .PKLUAEO = ""
                End With

            Else

                ' The addition/deduction dialog is skipped when frmSelection was cancelled.
                If Not frmSelection1.Cancelled Then
                    frmAddDed = New frmAdditionDeductionReport
                    frmAddDed.ShowDialog()
                    frmAddDed.Close()
                    frmAddDed = Nothing
                End If

            End If

        ElseIf strQryName = "qryAbsenceByPayPeriod" Then

            ' Automated runs select every absence type in place of showing the absence type
            ' dialog.
            If gobjGlobalData.AutomatedReports Then

                With gObjReportValues
                    'Select all absence types
                    .AbsenceAdoption = True
                    .AbsenceAuthorised = True
                    .AbsenceHoliday = True
                    .AbsenceMaternity = True
                    .AbsencePaternity = True
                    .AbsenceSharedParentalLeave = True
                    .AbsenceSick = True
                    .AbsenceUnauthorised = True
                End With

            Else

                If Not frmSelection1.Cancelled Then
                    frmAbsence = New frmAbsenceTypeReport
                    frmAbsence.ShowDialog()
                    frmAbsence.Close()
                    frmAbsence = Nothing
                End If

            End If

        ElseIf strQryName = "qryReportIRRemittance" And blnContinue And Not blnQuarterlyTaxReportFirst And Not blnQuarterlyTaxReportSecond And Not gObjReportValues.HMRCPaymentsExport Then

            blnStatPayments = True

            BuildStatPaymentsRS(gObjReportValues, blnStatPayments, gobjGlobalData.CurrentCompany.PKCompany)

            gobjGlobalData.ExcludeCTCode = True

            BuildStatPaymentsRS(gObjReportValues, blnStatPayments, gobjGlobalData.CurrentCompany.PKCompany)

            gobjGlobalData.ExcludeCTCode = False

        End If

        ' All the SQL assembly and recordset work below is skipped after a cancel or after the
        ' quarterly preparation, and the result is then False.
        If blnContinue Then
            If strQryName = "qryReportMacProPayslip" Then
                PopulatePayslipPensionTable()
            End If

            If IsAUnionQuery(strQryName) Then
                'Absence reports build their own union
                If strQryName = "qryReportEmployeeAbsenceByDate" Or strQryName = "qryEmployeeAbsenceByType" Or _
                        strQryName = "qryAbsenceByPayPeriod" Then
                    ' BuildAbsenceSQL fills strHold with the absence SQL directly.
                    BuildAbsenceSQL(strQryName, strHold)
                ElseIf strQryName = "qryReportHolidayCredits" Then
                    ' The stored procedure text carries a "Where 1=1" placeholder, which is
                    ' replaced by the where clause BuildReportSQL builds, and then the sort order
                    ' is appended.
                    strHold = GetSQL(strQryName, mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)
                    BuildReportSQL(strHoldWhere, strQryName)
                    strHold = strHold.Replace("Where 1=1", strHoldWhere)
                    AddSortOrder(strHoldOrderBy, 999)
                    strHold = strHold & " " & strHoldOrderBy
                Else
                    'Temporary variable to hold procedure name
                    strSub = strQryName
                    'Get Union List 1
                    strQryName = strSub & "Union1"
                    ' From here strQryName holds the "Union1" name and then the "Union2" name, so
                    ' later checks against a base query name do not match for these union reports.
                    strHoldWhere = GetSQL(strQryName, mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)
                    BuildReportSQL(strHoldWhere, strQryName)

                    'Get Union List 2
                    strQryName = strSub & "Union2"
                    strUnionSQL2 = GetSQL(strQryName, mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)
                    BuildReportSQL(strUnionSQL2, strQryName)

                    strHold = strHoldWhere & " UNION " & strUnionSQL2
                End If

            Else
                'This gets the relevant SQL for the required report
                strHold = GetSQL(strQryName, mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)

                If strQryName = "qryReportIRRemittance" Then
                    strAdd = " "
                    ' The three BuildWhereSQL calls add conditions to strAdd, which is appended to
                    ' the remittance SQL.
                    BuildWhereSQL(strAdd, "77", strHold)
                    BuildWhereSQL(strAdd, "95", strHold)
                    BuildWhereSQL(strAdd, "97", strHold)

                    strHold = strHold & strAdd
                ElseIf strQryName = "qryReportCompanyTotalsGLCode" Then
                    'nothing
                Else
                    'Add the where clause for the report
                    BuildReportSQL(strHold, strQryName)

                End If

            End If

            If strQryName = "qryReportMacProPayslip" Then
                PopulatePayslipPensionTable()
            End If

            'Total the employee pensionable pay for the report
            If gObjReportValues.ReportId = 86 Then
                strPensionSQL = strHold
                ' The main query is cut down to its FROM part and stripped of its ORDER BY, so
                ' each pay's pensionable pay is summed once. A pay repeated in three joined rows
                ' counts once. If either marker is missing, IndexOf returns -1 and Substring
                ' throws.
                intPos = strPensionSQL.IndexOf("FROM (TBLLUTAXYEAR")
                strPensionSQL = "Select distinct tblPay.lngPKPay, dblEePensionablePay  " & strPensionSQL.Substring(intPos)
                intPos = strPensionSQL.IndexOf("ORDER BY")
                strPensionSQL = strPensionSQL.Substring(0, intPos) & " order by lngPKPay "

                rstPensionTotal.Open(strPensionSQL, mcnnTorteTec, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockReadOnly)
                If rstPensionTotal.RecordCount > 0 Then
                    rstPensionTotal.MoveFirst()
                    While rstPensionTotal.EOF = False
                        sngPenPay = sngPenPay + rstPensionTotal.Fields("dblEePensionablePay").Value
                        rstPensionTotal.MoveNext()
                    End While

                End If


                rstPensionTotal = Nothing
                ' The total is handed to the report through gObjReportValues.PenPay.
                gObjReportValues.PenPay = sngPenPay
            End If

            rst.LockType = ADODB.LockTypeEnum.adLockReadOnly

            If gObjReportValues.ExportGalraliaStatutory Then
                ' "WHERE 1=1" is removed together with the character before it, and 9 is its
                ' length. The match is case-sensitive, and a match at position 0 is left in place.
                Dim lngPosition As Long = strHold.IndexOf("WHERE 1=1")
                If lngPosition > 0 Then
                    strHold = strHold.Substring(0, lngPosition - 1) & strHold.Substring(lngPosition + 9)
                End If
            End If

            If strQryName = "qryReportEmployerLiability" Then

                Dim blnPrintPreview As Boolean
                Dim strTaxYear As String

                ' Preview mode and tax year are saved because the per-company rebuild below may
                ' change them, and they are restored afterwards.
                blnPrintPreview = gObjReportValues.PrintPreview
                strTaxYear = gObjReportValues.TaxYear


                sblnAbsence = gobjVELRERIX.TorteTecDeleteEntityByFK("ReportIRRemittance", "User", gobjGlobalData.CurrentUser.PKUser)

                If Not String.IsNullOrEmpty(gObjReportValues.MultipleCompanies) Then
                    strMultipleCompanies = gObjReportValues.MultipleCompanies
                Else
                    strMultipleCompanies = gobjGlobalData.CurrentCompany.PKCompany
                End If

                intTaxPeriodStart = gObjReportValues.TaxPeriodStart
                intTaxPeriodEnd = gObjReportValues.TaxPeriodEnd
                'Set up EOY data for each tax company
                While strMultipleCompanies.Length <> 0

                    strCompany = GetNextStr(strMultipleCompanies, ",")
                    objHold = New clsReportValues
                    With objHold
                        .CompanyId = CInt(strCompany)
                        .ReportId = 18
                        .TaxYear = LeftString(strTaxYear, 4)
                        .TaxPeriodStart = 1
                        .TaxPeriodEnd = 12
                        .PayFrequency = "Monthly"
                    End With

                    Call SetUpConnection()
                    BuildStatPaymentsRS(objHold, True, CLng(strCompany))

                    objHold = Nothing

                End While


                gObjReportValues.TaxPeriodStart = intTaxPeriodStart
                gObjReportValues.TaxPeriodEnd = intTaxPeriodEnd

                ' The report id is switched to 170 after the employer-liability preparation.
                gObjReportValues.ReportId = 170
                gObjReportValues.PrintPreview = blnPrintPreview
                gObjReportValues.TaxYear = strTaxYear
            End If

            If gObjReportValues.HMRCPaymentsExport Then
                'Sort by company for the Galralia statutory export (lets everything happen in the right order, and saves a lot of messing with company totals)
                strHold += " ORDER BY lngPKCompany "
            End If

            ' The return value is overwritten below by the row-count test, so only RecordCount
            ' decides success.
            sblnAbsence = gobjVELRERIX.TorteTecSelectRecordset(strHold, rst, ADODB.LockTypeEnum.adLockReadOnly)

            ' For the remittance report, strHold is reused as a where clause after the select has
            ' run, so this does not affect rst.
            If strQryName = "qryReportIRRemittance" Then
                RemoveSQLClause(strAdd, strHold, "Where")
                BuildWhereSQL(strAdd, "50", strAdd)
                BuildWhereSQL(strAdd, "95", strHold)
                strHold = "WHERE 1 = 1 " & strAdd
            End If

            'Some reports allow for a selection of companies to be made
            SetWhereSQLForGlobalReports(strHold)

            If strQryName = "qryReportPayslip" Or strQryName = "qryReportMacProPayslip" Then
                ' Each grouping level adds its sort column, and the company name is not added
                ' twice. For example, levels Company, Company and none, with sorting by name, give
                ' "ORDER BY tblCompany.strCompanyName,strEmpName, ".
                strOrderBy = "ORDER BY "

                Select Case gObjReportValues.GroupByLvl1
                    Case "Company"
                        strOrderBy &= "tblCompany.strCompanyName,"
                    Case "Department"
                        strOrderBy &= "tblDepartment.strDepartmentName,"
                    Case "Division"
                        strOrderBy &= "tblDivision.strDivisionName,"
                    Case "Location"
                        strOrderBy &= "tblLocation.strLocationName,"
                End Select

                Select Case gObjReportValues.GroupByLvl2
                    Case "Company"
                        If InStr(strOrderBy, "tblCompany.strCompanyName") = 0 Then
                            strOrderBy &= "tblCompany.strCompanyName,"
                        End If
                    Case "Department"
                        strOrderBy &= "tblDepartment.strDepartmentName,"
                    Case "Division"
                        strOrderBy &= "tblDivision.strDivisionName,"
                    Case "Location"
                        strOrderBy &= "tblLocation.strLocationName,"
                End Select

                Select Case gObjReportValues.GroupByLvl3
                    Case "Company"
                        If InStr(strOrderBy, "tblCompany.strCompanyName") = 0 Then
                            strOrderBy &= "tblCompany.strCompanyName,"
                        End If
                    Case "Department"
                        strOrderBy &= "tblDepartment.strDepartmentName,"
                    Case "Division"
                        strOrderBy &= "tblDivision.strDivisionName,"
                    Case "Location"
                        strOrderBy &= "tblLocation.strLocationName,"
                End Select

                If gobjGlobalData.CurrentCompany.SortByStaffNumber Then
                    strOrderBy &= "strEmpStaffNo, "
                Else
                    strOrderBy &= "strEmpName, "
                End If

                'Set the e-mail password of the selected companies to their client number
                If gobjGlobalData.CurrentConfiguration.ClientCodeSet Then
                    BuildWhereSQL(strClientCode, "50", strAdd)
                    ' With no client-code condition the UPDATE starts its own WHERE. Otherwise the
                    ' existing condition is joined with AND.
                    If strClientCode = "" Then
                        strClientCode = " where "
                    Else
                        strClientCode = strClientCode & " and "
                    End If

                    ' Only companies with both a client number and an e-mail address have their
                    ' e-mail password set to the client number.
                    strWhereSQL = "UPDATE tblCompany SET tblCompany.strEmailPassword = [tblCompany].[strClientNumber]" & strClientCode & " [tblCompany].[strClientNumber] <> ''" & " and tblcompany.strEmailAddress <> ''"
                    gobjVELRERIX.TorteTecUpdateCompanyPassword(strWhereSQL, intIRReportRemittance)

                End If

            End If

            ' The BACS deductions report keeps its rows in the sub-report recordset, and every
            ' other report uses the main one.
            If rst.RecordCount > 0 Then
                If strQryName = "qryReportBACSListDeductions" Then
                    mrstSubReportData = rst
                Else
                    mrstReportData = rst
                End If
                sblnAbsence = True
            Else
                sblnAbsence = False
            End If

            If sblnAbsence Then
                'Option to set the next 'x' cheque numbers
                If strQryName = "qryReportPayslipCheque2" And gObjReportValues.FirstChequeNumber > 0 Then
                    mrstSubReportData = New ADODB.Recordset
                    If gobjGlobalData.CurrentCompany.SortByStaffName Then
                        strHold += " ORDER BY tblEmployee.strSurname, tblEmployee.strForenames, tblEmployee.lngPKEmployee"
                    Else
                        strHold += " ORDER BY tblEmployee.strStaffNo, tblEmployee.lngPKEmployee"
                    End If
                    mrstSubReportData.LockType = ADODB.LockTypeEnum.adLockReadOnly
                    sblnAbsence = gobjVELRERIX.TorteTecSelectRecordset(strHold, mrstSubReportData, ADODB.LockTypeEnum.adLockReadOnly)
                    mrstSubReportData.MoveFirst()
                    While mrstSubReportData.EOF = False
                        objPay = New VELRERIX.clsPays

                        'Get the pay record for the employees current pay frequency
                        If gobjVELRERIX.TorteTecSelectEntity("Pay", mrstSubReportData.Fields("lngPKPay").Value, objPay) Then
                            objPay(1).ChequeNumber = gObjReportValues.FirstChequeNumber
                            gObjReportValues.FirstChequeNumber = gObjReportValues.FirstChequeNumber + 1

                            gobjVELRERIX.TorteTecUpdateEntity("Pay", objPay(1))
                        End If
                        mrstSubReportData.MoveNext()

                    End While

                End If

            End If


            If strQryName = "qryReportBACSListDeductions" Then
                ' This report returns blnContinue whether or not any rows were found.
                sblnAbsence = blnContinue
            End If
            rst = Nothing
        Else
            sblnAbsence = False
        End If

        If vblnSuppressfrmSelection = False And gObjReportValues.DummyReport = False Then
            ' frmSelection1 is closed only when it could have been shown and the audit-trail
            ' reports did not replace it.
            If gObjReportValues.ReportId <> 59 And gObjReportValues.ReportId <> 173 Then
                frmSelection1.Close()
                frmSelection1 = Nothing
            End If
        End If
        BuildRecordset = sblnAbsence
        Exit Function

BuildRecordset_Error:
        ' Only the server-cursor error is retried. Every other error is re-raised below.
        If InStr(Err.Description, "A server cursor cannot be opened on the given statement or statements") > 0 Then
            'If a server cursor cannot be opened the report is unable to run,
            'this error occurs when a matrix is interogated too quickly.
            'Wait a moment and try again, permitting up to ten retries.
            For i = 1 To 300000
                System.Windows.Forms.Application.DoEvents()
            Next i
            ' Failures 1 to 9 resume silently. The 10th shows a warning, then resumes. The 11th
            ' shows a failure message and returns False.
            intRows = intRows + 1
            If intRows < 10 Then Resume
            If intRows = 10 Then
                DisplayWarningMessage(Err.Description & vbNewLine & "Click OK to try to open connection again.")
                Resume
            End If
            If intRows > 10 Then
                DisplayWarningMessage(Err.Description & vbNewLine & "Failed to open report.")
                BuildRecordset = False
                Exit Function
            End If
        End If
        ' An error raised in this assembly is relabelled with this method's name before being
        ' raised again to the caller.
        If (Err.Source = My.Application.Info.AssemblyName) Then Err.Source = "modReports.BuildRecordset"

        With Err
            .Raise(.Number, .Source, .Description)
        End With
    End Function
End Module
