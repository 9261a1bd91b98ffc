' Runs a bulk pay or close run for one pay period across the current company's employees. It loads
' the company's employee list, filtered and sorted by the company and global settings, and keeps
' only rows whose pay frequency text matches the request and whose key is not in the global
' exclusion list. Each remaining employee passes through a chain of rejection rules; an employee
' that passes is paid through the open frmMain's open, calculate and save methods, or has a paid
' period closed. Every rejection and warning is written to the pay anomaly report and added to the
' caller's ByRef counters. Shared state moves through gobjGlobalData (current company, employee,
' pay frequency and warning flags raised by the calculation) and through the frmMain instance,
' which must already be open.
Imports System.Data.OleDb

Imports NORSAVEL.modGeneric
Imports NORSAVEL.modEnums
Imports NORSAVEL.modDeclarations

Imports VELRERIX
Imports GalneRen1718
Imports TelreNia1718
Imports BRASAVEL
Imports NORMEVEX
Imports DORVAVO
Imports NorteTor
Imports QuataFen

Partial Module modMain

#Region " Processing Functions "
    ''' <summary>
    ''' Returns True whenever the loop finishes, even if every employee was rejected; runtime errors
    ''' are re-raised to the caller rather than returned as False. The optional counters are added
    ''' to and never reset here, so a caller looping over several companies can pass the same
    ''' variables each time. vstrPayFrequency must equal an employee's PayFrequencyDescription text
    ''' exactly, such as "Weekly" or "2-weekly". vlngPayPeriod is the week or month number of the
    ''' period being paid or closed.
    ''' </summary>
    Public Function ProcessCompany(ByVal vlngPayPeriod As Integer, _
                                    ByVal vblnPayAll As Boolean, _
                                    ByVal vblnCloseAll As Boolean, _
                                    ByVal vstrPayFrequency As String, _
                                    ByRef rprgEmployeesProcessed As System.Windows.Forms.ProgressBar, _
                                    Optional ByRef rlngAnomaliesCount As Integer = 0, _
                                    Optional ByRef rlngPaidCount As Integer = 0, _
                                    Optional ByRef rlngClosedCount As Integer = 0, _
                                    Optional ByRef rlngWarningsCount As Integer = 0, _
                                    Optional ByVal venmEmployeeSelectionType As VELRERIX.clsQTACBL.enmEmployeeTypeSelection = VELRERIX.clsQTACBL.enmEmployeeTypeSelection.qgAllEmployees) As Boolean

        'Payall - Pay, Process, Calculate, Save all pay periods to end date -- without closing
        'CloseAll - Pay, Process, Calculate, Close all pay periods to end date
        Dim mblnAbortProcess As Boolean

        ' Holds the full record of the employee being processed; it is reloaded for every employee
        ' that matches the frequency.
        Dim mcolEmployees As clsEmployees
        ' Summary rows that drive the main loop; their LastTaxWM and LastPayStatus are changed in
        ' memory during multi-company runs.
        Dim mcolEmployeesForCompanys As clsEmployeesForCompanys

        Dim mlngLastTaxPeriod As Long
        ' First period of the per-employee period loop; in a single-company run it equals
        ' vlngPayPeriod.
        Dim mlngWorkingPayPeriod As Integer
        ' Last period of the per-employee period loop, and the period used for the NEST payslip
        ' date.
        Dim mlngAutomaticSave As Integer
        Dim mlngCurrentPeriod As Integer
        Dim mlngPayPeriods As Integer
        Dim mlngEmployeesProcessed As Integer
        ' Number of pay records saved in this call; it drives the "paid" part of the summary and
        ' rlngPaidCount.
        Dim mlngSuccessfullyPaidCount As Integer
        ' Counts rejections for the current employee only; it is reset for each employee and
        ' folded into rlngAnomaliesCount once that employee is finished.
        Dim mlngEmployeesClosed As Integer
        ' Number of pay periods closed; it is reported in the close summary and added to
        ' rlngClosedCount.
        Dim mlngPeriodsClosed As Integer
        Dim mdatPayDate As Date
        ' Number of passes made per period: 1 in a single-company run, and 2 in a multi-company
        ' run, so that a pay pass can be followed by a close pass.
        Dim mlngStepBy As Integer
        Dim mblnClosePaidPeriodsOnly As Boolean
        Dim menmSortEmployeesByField As clsQTACBL.TorteTecSortEmployeeField
        Dim menmPayFrequency As qgPayFrequencyEnum
        Dim mstrMessage As String = ""
        Dim mstrTmp As String = ""
        Dim mstrEmployeeName As String = ""
        Dim mstrStaffNumber As String = ""
        Dim mlngLastStaffNiCategory As Integer
        Dim mstrLastNiCode As String = ""
        ' Number of period units that one pay covers for the frequency. For example, 2-weekly pays
        ' fall on weeks 2, 4, 6 and quarterly pays on months 3, 6, 9, 12.
        Dim mlngPaymonthstep As Integer
        Dim mblnDuplicate As Boolean
        Dim mlngWarningCount As Integer
        Dim mblnOK As Boolean
        Dim mblnNewRecord As Boolean
        Dim PayNICollection As clsPayNIs
        Dim mblnLocked As Boolean
        ' Holds only the seconds part of the clock; it is used for the Debug.Print timing lines
        ' and nothing else.
        Dim mlngSeconds As Single
        Dim mstrNISeverity As String = ""
        Dim mfrmMain As frmMain

        Dim mstrApprenticeWarning As String = ""
        ' Becomes True after the first successful NEST check, so the check runs at most once in
        ' the whole call, not once per employee or period.
        Dim mblnNESTCalculationChecksOK As Boolean = False

        ' Any runtime error jumps to MyErrorHandler, which re-raises it; the reference cleanup at
        ' the end is then skipped.
        On Error GoTo MyErrorHandler

        ' The main form is looked up by name in the open forms collection, because its Pay,
        ' Calculate, SavePay and AbortBulkProcess members are used throughout the run.
        mfrmMain = CType(System.Windows.Forms.Application.OpenForms.Item("frmMain"), frmMain)

        mblnAbortProcess = False

        mlngSeconds = Second(Now)
        ' During a multi-company run the anomaly rows are not purged here, so rows already
        ' recorded by earlier calls stay in place.
        If Not gobjGlobalData.PayAllCompanies Then
            mblnOK = gobjVELRERIX.TorteTecPurgeAnomalies(CInt(gobjGlobalData.CurrentUser.PKUser), mlngWarningCount)
        End If
        Debug.Print("After purging anomalies report: " & DateAndTime.Timer)
        Debug.Print("Elapsed time: " & Second(Now) - mlngSeconds)
        Debug.Print("")

        ' Select Case True takes the first condition that holds. Staff number or name alone sorts
        ' by that field; either one combined with SortByCurrentTaxPeriod picks the combined field.
        ' If neither number nor name is set, no case matches and the enum keeps its default value.
        Select Case True
            Case gobjGlobalData.CurrentCompany.SortByStaffNumber And Not gobjGlobalData.CurrentCompany.SortByCurrentTaxPeriod
                menmSortEmployeesByField = clsQTACBL.TorteTecSortEmployeeField.qgEmployeeStaffNumber
            Case gobjGlobalData.CurrentCompany.SortByStaffName And Not gobjGlobalData.CurrentCompany.SortByCurrentTaxPeriod
                menmSortEmployeesByField = clsQTACBL.TorteTecSortEmployeeField.qgEmployeeStaffName
            Case gobjGlobalData.CurrentCompany.SortByCurrentTaxPeriod And gobjGlobalData.CurrentCompany.SortByStaffNumber
                menmSortEmployeesByField = clsQTACBL.TorteTecSortEmployeeField.qgEmployeeCurrentTaxPeriodStaffNumber
            Case gobjGlobalData.CurrentCompany.SortByCurrentTaxPeriod And gobjGlobalData.CurrentCompany.SortByStaffName
                menmSortEmployeesByField = clsQTACBL.TorteTecSortEmployeeField.qgEmployeeCurrentTaxPeriodStaffName
        End Select

        ' For a close run, the employee select below is asked for paid periods only.
        If vblnCloseAll Then
            mblnClosePaidPeriodsOnly = True
        Else
            mblnClosePaidPeriodsOnly = False
        End If
        Debug.Print("Before selecting all companies for company or specified div/dep/loc combination: " & Second(Now))
        mlngSeconds = Second(Now)
        ' The three Where level pairs from global data narrow the list to the chosen division,
        ' department and location combination, and venmEmployeeSelectionType narrows it by
        ' employee type. Success is judged by the collection count below, not by mblnOK.
        mcolEmployeesForCompanys = New clsEmployeesForCompanys
        'This select populates the clsEmployees class, not clsEmployee object
        mblnOK = gobjVELRERIX.TorteTecSelectEmployeesForCompany(CInt(gobjGlobalData.CurrentCompany.PKCompany), gobjGlobalData.CurrentUser.QPayMode, _
                                                                mcolEmployeesForCompanys, CInt(gobjGlobalData.CurrentUser.PKUser), _
                                                                menmSortEmployeesByField, mblnClosePaidPeriodsOnly, _
                                                                clsQTACBL.TorteTecSearchField.qgeNone, clsQTACBL.TorteTecSearchComparison.qgcNone, _
                                                                "", gobjGlobalData.WhereLevel1Field, gobjGlobalData.WhereLevel1Value, _
                                                                gobjGlobalData.WhereLevel2Field, gobjGlobalData.WhereLevel2Value, _
                                                                gobjGlobalData.WhereLevel3Field, gobjGlobalData.WhereLevel3Value, _
                                                                clsQTACBL.qgDisplayLevelsEnum.qgDisplayLevelsNone, 0, venmEmployeeSelectionType)

        Debug.Print("After selecting all companies for company or specified div/dep/loc combination: " & Second(Now))
        Debug.Print("Elapsed time: " & Second(Now) - mlngSeconds)
        Debug.Print("")

        ' An empty list skips all processing and goes to the Else branch near the end, which
        ' records one "no employees" row.
        If mcolEmployeesForCompanys.Count > 0 Then
            mlngLastTaxPeriod = 0
            mlngEmployeesClosed = 0
            mlngPeriodsClosed = 0
            mlngSuccessfullyPaidCount = 0

            ' The bar's maximum is the total number of rows, while its value advances only for
            ' employees that pass the exclusion and frequency filters.
            If Not gobjGlobalData.PayAllCompanies Then
                With rprgEmployeesProcessed
                    .Minimum = 0
                    .Maximum = mcolEmployeesForCompanys.Count
                    .Visible = True
                    .Value = .Minimum
                End With
            End If

            ' Processes each summary row in the order the select returned it, which follows the
            ' sort field chosen above.
            For Each mobjEmployeeforCompany As clsEmployeesForCompany In mcolEmployeesForCompanys.CollectionObj

                With mobjEmployeeforCompany

                    ' Resets the rejection count so that one employee's rejections are not added
                    ' again for the next employee.
                    mlngEmployeesClosed = 0
                    mlngLastTaxPeriod = 0

                    ' EmployeeList is searched with commas around the key. For example, ",12," is
                    ' found in ",5,12,9," and excludes employee 12, but it does not match employee
                    ' 1 or 123. The first and last keys are matched only if the list itself starts
                    ' and ends with a comma.
                    If InStr(gobjGlobalData.EmployeeList, "," & mobjEmployeeforCompany.PKEmployee & ",") = 0 Then

                        ' Employees on another frequency are skipped silently; they are not
                        ' counted, reported, or shown on the progress bar.
                        If vstrPayFrequency = mobjEmployeeforCompany.PayFrequencyDescription Then

                            mstrEmployeeName = .Surname & ", " & .Forenames
                            mstrStaffNumber = .StaffNo

                            ' Update progress bar
                            mlngEmployeesProcessed += 1

                            If Not gobjGlobalData.PayAllCompanies Then
                                rprgEmployeesProcessed.Value = mlngEmployeesProcessed
                            End If

                            ' Lets the form repaint and handle queued UI events between employees,
                            ' so other event handlers can run in the middle of the run.
                            System.Windows.Forms.Application.DoEvents()
                            Debug.Print("Before processing employee " & mstrEmployeeName & ": " & Second(Now))
                            mlngSeconds = Second(Now)
                            ' For each EmployeeforCompany, process employee
                            menmPayFrequency = ReturnPayFrequency(.PKEmployee, "")

                            If vstrPayFrequency = .PayFrequencyDescription Then

                                ' Each branch loads the company's period calendar and takes the
                                ' end date of the row numbered vlngPayPeriod. The weekly
                                ' frequencies read week tables, while quarterly, half-yearly and
                                ' annual share the month table with monthly, because their periods
                                ' are numbered in months. If the select fails or no row matches,
                                ' mdatPayDate keeps its previous value.
                                Select Case .PayFrequencyDescription
                                    Case "Weekly"
                                        mlngPaymonthstep = 1
                                        ' Get the end date of the pay period being paid

                                        Dim colCompanyWeeks As New clsCompanyWeeks
                                        If gobjVELRERIX.TorteTecSelectCompanyWeeksForCompany(CInt(gobjGlobalData.CurrentCompany.PKCompany), colCompanyWeeks) Then
                                            For Each objCompanyWeek As VELRERIX.clsCompanyWeek In colCompanyWeeks.CollectionObj
                                                If objCompanyWeek.WeekNumber = vlngPayPeriod Then
                                                    mdatPayDate = objCompanyWeek.WeekEndDate
                                                    Exit For
                                                End If
                                            Next
                                        End If

                                    Case "2-weekly"
                                        mlngPaymonthstep = 2

                                        Dim colCompanyTwoWeeks As New clsCompanyTwoWeeks
                                        If gobjVELRERIX.TorteTecSelectCompanyTwoWeeksForCompany(CInt(gobjGlobalData.CurrentCompany.PKCompany), colCompanyTwoWeeks) Then
                                            For Each objCompanyTwoWeek As VELRERIX.clsCompanyTwoWeek In colCompanyTwoWeeks.CollectionObj
                                                If objCompanyTwoWeek.WeekNumber = vlngPayPeriod Then
                                                    mdatPayDate = objCompanyTwoWeek.WeekEndDate
                                                    Exit For
                                                End If
                                            Next
                                        End If

                                    Case "4-weekly"
                                        mlngPaymonthstep = 4

                                        Dim colCompanyFourWeeks As New clsCompanyFourWeeks
                                        If gobjVELRERIX.TorteTecSelectCompanyFourWeeksForCompany(CInt(gobjGlobalData.CurrentCompany.PKCompany), colCompanyFourWeeks) Then
                                            For Each objCompanyFourWeek As VELRERIX.clsCompanyFourWeek In colCompanyFourWeeks.CollectionObj
                                                If objCompanyFourWeek.WeekNumber = vlngPayPeriod Then
                                                    mdatPayDate = objCompanyFourWeek.WeekEndDate
                                                    Exit For
                                                End If
                                            Next
                                        End If

                                    Case "Monthly"
                                        mlngPaymonthstep = 1

                                        Dim colCompanyMonths As New clsCompanyMonths
                                        If gobjVELRERIX.TorteTecSelectCompanyMonthsForCompany(CInt(gobjGlobalData.CurrentCompany.PKCompany), colCompanyMonths) Then
                                            For Each objCompanyMonth As VELRERIX.clsCompanyMonth In colCompanyMonths.CollectionObj
                                                If objCompanyMonth.MonthNumber = vlngPayPeriod Then
                                                    mdatPayDate = objCompanyMonth.MonthEndDate
                                                    Exit For
                                                End If
                                            Next
                                        End If

                                    Case "Quarterly"
                                        mlngPaymonthstep = 3

                                        Dim colCompanyMonths As New clsCompanyMonths
                                        If gobjVELRERIX.TorteTecSelectCompanyMonthsForCompany(CInt(gobjGlobalData.CurrentCompany.PKCompany), colCompanyMonths) Then
                                            For Each objCompanyMonth As VELRERIX.clsCompanyMonth In colCompanyMonths.CollectionObj
                                                If objCompanyMonth.MonthNumber = vlngPayPeriod Then
                                                    mdatPayDate = objCompanyMonth.MonthEndDate
                                                    Exit For
                                                End If
                                            Next
                                        End If

                                    Case "Half-Yearly"
                                        mlngPaymonthstep = 6

                                        Dim colCompanyMonths As New clsCompanyMonths
                                        If gobjVELRERIX.TorteTecSelectCompanyMonthsForCompany(CInt(gobjGlobalData.CurrentCompany.PKCompany), colCompanyMonths) Then
                                            For Each objCompanyMonth As VELRERIX.clsCompanyMonth In colCompanyMonths.CollectionObj
                                                If objCompanyMonth.MonthNumber = vlngPayPeriod Then
                                                    mdatPayDate = objCompanyMonth.MonthEndDate
                                                    Exit For
                                                End If
                                            Next
                                        End If

                                    Case "Annual"
                                        mlngPaymonthstep = 12

                                        Dim colCompanyMonths As New clsCompanyMonths
                                        If gobjVELRERIX.TorteTecSelectCompanyMonthsForCompany(CInt(gobjGlobalData.CurrentCompany.PKCompany), colCompanyMonths) Then
                                            For Each objCompanyMonth As VELRERIX.clsCompanyMonth In colCompanyMonths.CollectionObj
                                                If objCompanyMonth.MonthNumber = vlngPayPeriod Then
                                                    mdatPayDate = objCompanyMonth.MonthEndDate
                                                    Exit For
                                                End If
                                            Next
                                        End If

                                End Select

                                ' Set in global data before the employee is loaded and paid
                                ' through frmMain.
                                gobjGlobalData.PayFrequency = menmPayFrequency

                                'Pick up employee before processing
                                mcolEmployees = New clsEmployees
                                ' Loads the full employee record by key. The first item of the
                                ' one-based collection becomes the current employee, which the
                                ' checks below and frmMain use.
                                mblnOK = gobjVELRERIX.TorteTecSelectEntity("Employee", mobjEmployeeforCompany.PKEmployee, mcolEmployees)
                                'Set current employee
                                gobjGlobalData.CurrentEmployee = mcolEmployees(1)

                                ' An NI code key above zero means a code is set. Only its first
                                ' character is kept, for the retiree test and for the age-related
                                ' NI code check in the period loop.
                                If gobjGlobalData.CurrentEmployee.FKLUNICode > 0 Then
                                    Dim PayLUNICodeCollection As New clsLUNICodes

                                    mblnOK = gobjVELRERIX.TorteTecSelectEntity("LUNICode", CInt(gobjGlobalData.CurrentEmployee.FKLUNICode), PayLUNICodeCollection)
                                    mstrLastNiCode = Left(PayLUNICodeCollection(1).NICode, 1)
                                    ' Resets the category and severity so that the age-related
                                    ' check starts fresh for this employee rather than reusing the
                                    ' previous one's result.
                                    mlngLastStaffNiCategory = 0  'Always reset for selected employee
                                    mstrNISeverity = ""
                                Else
                                    ' A missing NI code is added straight to the caller's anomaly
                                    ' total, not through the per-employee rejection count.
                                    rlngAnomaliesCount += 1
                                    mblnOK = InsertReportPayAnomalyRecord(mstrEmployeeName, mstrStaffNumber, "Employee has no NI Code.", gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
                                End If

                                ' Rejection chain: Select Case True runs only the first case that
                                ' holds, so the order decides which single reason is reported. For
                                ' example, an employee who is both on hold and already paid gets
                                ' only the on-hold row. Only Case Else goes on to pay or close.
                                ' Most cases count through mlngEmployeesClosed, while the
                                ' no-NI-code, on-hold and start-date cases add to
                                ' rlngAnomaliesCount directly.
                                Select Case True
                                    ' This empty case ends the chain so that no second row is
                                    ' written for an employee already reported above.
                                    Case gobjGlobalData.CurrentEmployee.FKLUNICode < 1
                                        'Already reported as having no NI Code
                                    Case .PayRollStatus = "On-hold"

                                        ' When ExcludeOnHold is set, on-hold employees are skipped
                                        ' with no report row and no count.
                                        If Not gobjGlobalData.ExcludeOnHold Then
                                            rlngAnomaliesCount += 1
                                            mblnOK = InsertReportPayAnomalyRecord(mstrEmployeeName, mstrStaffNumber, mstr_ANOMALY_ONHOLD, gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
                                        End If

                                    ' The join date and the period end date are compared as Julian
                                    ' numbers; a join date even one day after the period end
                                    ' rejects the employee.
                                    Case CDate2Julian(gobjGlobalData.CurrentEmployee.JoinDate) > CDate2Julian(mdatPayDate)
                                        rlngAnomaliesCount += 1
                                        mblnOK = InsertReportPayAnomalyRecord(mstrEmployeeName, mstrStaffNumber, "Employee start date after pay period", gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
                                        mblnOK = False

                                    ' Trade-dispute employees are recorded and counted but never
                                    ' reach the pay or close branch.
                                    Case .PayRollStatus = "Trade Dispute"
                                        'This is not an anomaly and should be treated as a WARNING, not an ignoreable anomaly
                                        'That means that we still count them in rlngAnomaliesCount, but skip paying employee
                                        mlngEmployeesClosed += 1
                                        mblnOK = InsertReportPayAnomalyRecord(mstrEmployeeName, mstrStaffNumber, mstr_ANOMALY_TRADE_DISPUTE, gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
                                    ' In a close run, leavers and deceased employees leave the
                                    ' chain with no report row and no count; Exit Select stops any
                                    ' later case from being tried.
                                    Case (.PayRollStatus = "Left" Or .PayRollStatus = "Deceased") And Not vblnPayAll
                                        Exit Select
                                    Case .PayRollStatus = "Left" And vblnPayAll
                                        'Skip this employee
                                        mlngEmployeesClosed += 1
                                        mblnOK = InsertReportPayAnomalyRecord(mstrEmployeeName, mstrStaffNumber, mstr_ANOMALY_LEAVER, gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
                                    ' Matches when the last tax period equals the requested period
                                    ' and LastPayStatus is 3.
                                    Case .LastTaxWM = vlngPayPeriod And .LastPayStatus = 3

                                        'Paid & Closed
                                        'This is not an anomaly and should be treated as a WARNING, not an ignoreable anomaly
                                        'That means that we still count them in rlngAnomaliesCount, but skip paying employee
                                        mlngEmployeesClosed += 1
                                        mblnOK = InsertReportPayAnomalyRecord(mstrEmployeeName, mstrStaffNumber, "Employee closed and already paid for pay period.", gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")

                                    ' LastTaxWM must be at least one step below the requested
                                    ' period. For example, a 2-weekly pay for week 8 needs
                                    ' LastTaxWM of 6 or more (8 - 2 = 6), so LastTaxWM 4 means
                                    ' week 6 was missed and the employee is rejected.
                                    Case .LastTaxWM < vlngPayPeriod - mlngPaymonthstep '23/10/02 - Edited to make .LastTaxWM zero based
                                        'if employee has missed a pay period then do not pay
                                        mlngEmployeesClosed += 1
                                        mblnOK = InsertReportPayAnomalyRecord(mstrEmployeeName, mstrStaffNumber, mstr_ANOMALY_NOT_PAID_FOR_PREVIOUS_PERIOD, gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")

                                    ' The last tax period is already beyond the requested one.
                                    Case .LastTaxWM > vlngPayPeriod
                                        ' Employee already paid - register as an anomaly
                                        mlngEmployeesClosed += 1
                                        mblnOK = InsertReportPayAnomalyRecord(mstrEmployeeName, mstrStaffNumber, mstr_ANOMALY_ALREADY_PAID, gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")

                                    ' LastTaxWM 0 means no earlier pay, so the first pay must be
                                    ' for period one step in: weekly period 1, quarterly period 3,
                                    ' annual period 12. Any other requested period is rejected.
                                    Case .LastTaxWM = 0 And vlngPayPeriod <> mlngPaymonthstep

                                        ' Employee first pay is not for the first pay period - register as an anomaly
                                        mlngEmployeesClosed += 1
                                        mblnOK = InsertReportPayAnomalyRecord(mstrEmployeeName, mstrStaffNumber, mstr_ANOMALY_NOT_PAID_FOR_PREVIOUS_PERIOD, gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")

                                    ' In a pay run only, retirees are rejected unless their NI
                                    ' code letter is one of c, C, S or X (InStr returns 0 when it
                                    ' is not found). The age test uses the pay date on frmMain's
                                    ' current Pay, not mdatPayDate.
                                    Case IsEmployeeARetiree(gobjGlobalData.CurrentEmployee, mfrmMain.Pay.PayDate) And InStr(1, "cCSX", mstrLastNiCode) = 0 And vblnPayAll

                                        mlngEmployeesClosed += 1
                                        mblnOK = InsertReportPayAnomalyRecord(mstrEmployeeName, mstrStaffNumber, mstr_ANOMALY_RETIREE, gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")

                                    ' In a pay run only, factored additions cannot be priced when
                                    ' the employee's pay rate is zero, so the employee is
                                    ' rejected.
                                    Case EmployeeHasFactoredAdditions(CInt(gobjGlobalData.CurrentEmployee.PKEmployee)) And gobjGlobalData.CurrentEmployee.PayRate = 0 And vblnPayAll

                                        mlngEmployeesClosed += 1
                                        mblnOK = InsertReportPayAnomalyRecord(mstrEmployeeName, mstrStaffNumber, mstr_ANOMALY_NO_RATE_FOR_FACTORED_ADDITION, gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")

                                    ' Skipped in close runs, so a rate change inside the period
                                    ' blocks paying but not closing.
                                    Case PayHistoryChange(CInt(gobjGlobalData.CurrentEmployee.PKEmployee), vlngPayPeriod) And Not vblnCloseAll
                                        mlngEmployeesClosed += 1
                                        mblnOK = InsertReportPayAnomalyRecord(mstrEmployeeName, mstrStaffNumber, "Employee Pay Rate changes within pay period. This will not be a Pro-Rata Rate change.", gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")

                                    ' In a pay run only, hourly staff with no standard hours are
                                    ' rejected, unless the company is set to pay when there are no
                                    ' hours.
                                    Case gobjGlobalData.CurrentEmployee.StdHours = 0 And Not gobjGlobalData.CurrentEmployee.Salaried And Not gobjGlobalData.CurrentCompany.PayifNoHours And vblnPayAll
                                        mlngEmployeesClosed += 1
                                        mblnOK = InsertReportPayAnomalyRecord(mstrEmployeeName, mstrStaffNumber, "Employee has no standard hours.", gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")

                                    ' The employee passed every rule. A multi-company run covers
                                    ' the global tax period range with two passes per period;
                                    ' otherwise only the requested period is handled, in one pass.
                                    Case Else

                                        If gobjGlobalData.PayAllCompanies Then

                                            mlngWorkingPayPeriod = gobjGlobalData.TaxPeriodStart
                                            mlngAutomaticSave = gobjGlobalData.TaxPeriodEnd
                                            mlngStepBy = 2

                                        Else

                                            mlngWorkingPayPeriod = vlngPayPeriod
                                            mlngAutomaticSave = vlngPayPeriod
                                            mlngStepBy = 1

                                        End If

                                        'Only carry out the NEST Calculations for the very first time that the user pays the actual employee
                                        'For a company, Payall ahead processing can put the user into a tax year ahead of the current tax year and for certain companies this could cause an error when bringing back the 
                                        'minimum levels of contributions etc. with the Payall being in the tax year ahead.

                                        If gobjGlobalData.CurrentConfiguration.EnumFeatureSet = GalneRen.Generic.Enums.FeatureSet.Development Then

                                            If Not mblnNESTCalculationChecksOK And vblnPayAll Then
                                                'Only carry out the checks for the selected employee.
                                                Dim mdtmPayDate As Date
                                                ' The payslip date is taken for the last period of
                                                ' the range, so the check sees the latest tax year
                                                ' the run will reach.
                                                mdtmPayDate = GetPayslipdateForPayPeriod(mlngAutomaticSave, menmPayFrequency)

                                                If NESTCalculationChecks(mdtmPayDate, gobjGlobalData.CurrentEmployee.FKLUPayFrequency, mlngAutomaticSave) Then
                                                    'Abort this Bulk Process and display a message
                                                    mfrmMain.AbortBulkProcess = True
                                                    mblnAbortProcess = True
                                                    Exit For
                                                End If
                                                'The process tax year has arrived. No need to re-check for each pay period and employee.
                                                mblnNESTCalculationChecksOK = True
                                            End If

                                        End If

                                        ' Steps through the periods by the frequency step. For
                                        ' example, a 2-weekly multi-company range from 2 to 8
                                        ' visits 2, 4, 6 and 8, while a single-company run makes
                                        ' exactly one pass on vlngPayPeriod.
                                        For mlngCurrentPeriod = mlngWorkingPayPeriod To mlngAutomaticSave Step mlngPaymonthstep

                                            Dim mdtmPayDate As Date

                                            ' Each period has its own payslip date, so an age or
                                            ' apprenticeship boundary crossed part way through a
                                            ' range is caught in the right period.
                                            mdtmPayDate = GetPayslipdateForPayPeriod(mlngCurrentPeriod, menmPayFrequency)
                                            ' The warning text is cleared for every period so that
                                            ' an earlier period's message is not recorded again.
                                            ' ChangeAgeRelatedNICodes receives the last NI code
                                            ' letter and category; when it returns True, the
                                            ' category in mlngLastStaffNiCategory becomes the
                                            ' employee's NI code key and the employee is saved.
                                            mstrApprenticeWarning = ""
                                            'Next 2 lines duplicate code from modCalculations PayTypeFrequencyInitialisation.
                                            'Fix up any issues with NOT being put on to an age related NW/NO when a very 
                                            'young employee is set up when they are aged 24 for instance.
                                            'Also fix up any age related NW/NO issues when they should be changing because of 
                                            'a change in the apprenticeship related Payslip Date when calculated for the last time.
                                            If ChangeAgeRelatedNICodes(mstrLastNiCode, mlngLastStaffNiCategory, gobjGlobalData.CurrentEmployee.DOB, qgNICodeAgeCheckOperation.qgPayAll, mstrNISeverity, mstrApprenticeWarning, mdtmPayDate, gobjGlobalData.CurrentEmployee.Apprentice, gobjGlobalData.CurrentEmployee.ApprenticeshipEndDate) Then
                                                'Employee record has been updated.
                                                gobjGlobalData.CurrentEmployee.FKLUNICode = CLng(mlngLastStaffNiCategory)

                                                ' Only a row already marked Sent is moved to
                                                ' SendAndUpdate; any other portal status is left
                                                ' unchanged.
                                                If gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                                                    gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                                                End If

                                                ' The warning below is counted and written whether
                                                ' or not this update succeeds.
                                                If gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee) Then
                                                End If
                                                'Force a warning that this age related apprenticeship NI Code change has taken place, to the user.
                                                rlngWarningsCount += 1
                                                mstrTmp = mstrApprenticeWarning
                                                mblnOK = InsertReportPayAnomalyRecord(mstrEmployeeName, mstrStaffNumber, mstrTmp, gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
                                            End If

                                            ' One pass in a single-company run; in a multi-company
                                            ' run, two passes whose meaning is swapped by the flag
                                            ' flip further down.
                                            For mlngPayPeriods = 1 To mlngStepBy

                                                ' mblnNewRecord is always True here, so the Select
                                                ' compares True with each case. The pay branch runs
                                                ' when vblnPayAll is True. Otherwise the close
                                                ' branch runs when vblnCloseAll is True, and with
                                                ' neither flag set the pass does nothing.
                                                mblnNewRecord = True

                                                Select Case mblnNewRecord
                                                    ' Only the statuses listed on the next condition can
                                                    ' be paid. Any other value, such as 2 or 4, goes to
                                                    ' the Else branch and is reported as already paid.
                                                    Case vblnPayAll
                                                        ' Employee not been processed
                                                        ' Is employee calculateable yet ?
                                                        ' Only if employee has been paid less than the period being processed

                                                        If .LastPayStatus = 1 Or .LastPayStatus = 3 Or .LastPayStatus = 0 Or .LastPayStatus = -1 Or .LastPayStatus = 5 Or .LastPayStatus = 6 _
                                                                Or .LastPayStatus = 7 Or .LastPayStatus = 8 Then

                                                            ' For status 0, the in-memory LastTaxWM is moved
                                                            ' back one unit. For example, 5 becomes 4, so period
                                                            ' 5 counts as the next period due again.
                                                            If .LastPayStatus = 0 And .LastTaxWM > 0 Then
                                                                .LastTaxWM = .LastTaxWM - 1 ' back up a pay period
                                                            End If

                                                            ' A period is paid only when it lies exactly one
                                                            ' step after the last tax period. For example,
                                                            ' weekly with LastTaxWM 5 pays period 6, but period
                                                            ' 7 falls to the Else branch.
                                                            If .LastTaxWM + mlngPaymonthstep = mlngCurrentPeriod Then

                                                                ' Inside this With block, leading-dot members such
                                                                ' as .Pay, .Calculate and .SavePay refer to frmMain,
                                                                ' not to the employee summary row.
                                                                With mfrmMain
                                                                    ' OpenandPayEmployee is always called, because VB's
                                                                    ' And does not short-circuit. Its failure blocks the
                                                                    ' pay only when BulkProcess is set; otherwise
                                                                    ' Calculate still runs.
                                                                    mblnOK = True

                                                                    'Populate a clsEmployee object (i.e. singular not plural employees) without getting the anomalies report out
                                                                    'The Pay record, plus child records, is added to the clsEmployee object. A TorteTecUpdateEntity then actually commits the changes.
                                                                    If Not .OpenandPayEmployee And gobjGlobalData.BulkProcess Then mblnOK = False

                                                                    If mblnOK Then

                                                                        ' After a successful calculation, each global
                                                                        ' warning flag set by it is counted and cleared, so
                                                                        ' it is not counted again for the next employee. NMW
                                                                        ' and no-pensionable-pay also write report rows,
                                                                        ' while PersAllow, ERPensionContributionWarning and
                                                                        ' InsufficientContrib are counted only.
                                                                        If .Calculate Then
                                                                            If gobjGlobalData.NMWFlag = True Then
                                                                                gobjGlobalData.NMWFlag = False
                                                                                rlngWarningsCount += 1
                                                                                mblnOK = InsertReportPayAnomalyRecord(mstrEmployeeName, mstrStaffNumber, mstr_ANOMALY_LESS_THAN_NMW, gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
                                                                            End If
                                                                            If gobjGlobalData.NoPensionablePay Then
                                                                                mblnOK = InsertReportPayAnomalyRecord(mstrEmployeeName, mstrStaffNumber, "Enrolled but they have no pensionable pay", gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
                                                                                rlngWarningsCount += 1
                                                                                gobjGlobalData.NoPensionablePay = False
                                                                            End If
                                                                            If gobjGlobalData.PersAllow Then
                                                                                rlngWarningsCount += 1
                                                                                gobjGlobalData.PersAllow = False
                                                                            End If
                                                                            If gobjGlobalData.ERPensionContributionWarning Then
                                                                                rlngWarningsCount += 1
                                                                                gobjGlobalData.ERPensionContributionWarning = False
                                                                            End If
                                                                            'Retrospective stakeholder pension
                                                                            If gobjGlobalData.InsufficientContrib Then
                                                                                rlngWarningsCount += 1
                                                                                gobjGlobalData.InsufficientContrib = False
                                                                            End If


                                                                            ' Zero net pay is rejected unless the company pays
                                                                            ' with no hours; negative net pay is always
                                                                            ' rejected. The save condition below excludes
                                                                            ' exactly these cases.
                                                                            If .Pay.NetPay = 0 And gobjGlobalData.CurrentCompany.PayifNoHours = False Then

                                                                                mlngEmployeesClosed += 1
                                                                                mblnOK = InsertReportPayAnomalyRecord(mstrEmployeeName, mstrStaffNumber, mstr_ANOMALY_ZERO_NET_PAY, gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")

                                                                            End If

                                                                            If .Pay.NetPay < 0 Then

                                                                                mlngEmployeesClosed += 1
                                                                                mblnOK = InsertReportPayAnomalyRecord(mstrEmployeeName, mstrStaffNumber, mstr_ANOMALY_NEGATIVE_NET_PAY, gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")

                                                                            End If


                                                                            ' For example, net pay 0 with PayifNoHours True is
                                                                            ' saved, while net pay 0 with PayifNoHours False was
                                                                            ' rejected above and is not saved.
                                                                            If .Pay.NetPay > 0 Or (.Pay.NetPay = 0 And gobjGlobalData.CurrentCompany.PayifNoHours) Then

                                                                                ' The pay is saved as open and paid. When the save
                                                                                ' fails, the mblnDuplicate value left by SavePay
                                                                                ' decides which message is recorded below.
                                                                                If .SavePay(qgPayStatus.qgPayStatusOpenandPaid, mblnDuplicate) Then

                                                                                    mlngSuccessfullyPaidCount += 1
                                                                                    ' After a save, the PayNI rows for the new pay are
                                                                                    ' read. At least one row sets mblnLocked True, while
                                                                                    ' no rows or a failed select sets it False, which
                                                                                    ' leads to the error message and a rejection.
                                                                                    PayNICollection = New clsPayNIs
                                                                                    'Populate the PayNIs collection object with the highest NI Category used during the year.
                                                                                    If gobjVELRERIX.TorteTecSelectPayNIsInDescOrder(CInt(.Pay.PKPay), PayNICollection) Then
                                                                                        mblnOK = True
                                                                                        If PayNICollection.Count > 0 Then
                                                                                            mblnLocked = True
                                                                                        Else
                                                                                            mblnLocked = False
                                                                                        End If
                                                                                    Else
                                                                                        mblnLocked = False
                                                                                        mblnOK = False
                                                                                    End If
                                                                                    ' The same error message is shown for every
                                                                                    ' VariantType; only the help-desk contact in it
                                                                                    ' differs.
                                                                                    If Not mblnLocked Then       'Couldn't lock Employee record
                                                                                        If gobjGlobalData.CurrentVariant.VariantType = 2 Then
                                                                                            MsgBox("An error has occurred in saving the pay record." & vbNewLine & "Please contact the help desk on 01632 960001.", vbCritical, gobjGlobalData.ApplicationTitle)
                                                                                        Else
                                                                                            If gobjGlobalData.CurrentVariant.VariantType = 1 Then
                                                                                                MsgBox("An error has occurred in saving the pay record." & vbNewLine & "Please contact the help desk on 01632 960002.", vbCritical, gobjGlobalData.ApplicationTitle)
                                                                                            Else
                                                                                                If gobjGlobalData.CurrentVariant.VariantType = 3 Then
                                                                                                    MsgBox("An error has occurred in saving the pay record." & vbNewLine & "Please contact the help desk on 01632 960003.", vbCritical, gobjGlobalData.ApplicationTitle)
                                                                                                Else
                                                                                                    MsgBox("An error has occurred in saving the pay record." & vbNewLine & "Please contact the help desk on 01632 960004.", vbCritical, gobjGlobalData.ApplicationTitle)
                                                                                                End If
                                                                                            End If
                                                                                        End If
                                                                                        mlngEmployeesClosed += 1
                                                                                        mblnOK = InsertReportPayAnomalyRecord(mstrEmployeeName, mstrStaffNumber, "An error has occurred in saving the pay record.", gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
                                                                                        ' Leaves the pass loop. The rejection count is now
                                                                                        ' above zero, so the period loop also stops and no
                                                                                        ' later period is paid for this employee.
                                                                                        Exit For
                                                                                    End If
                                                                                Else

                                                                                    ' When mblnDuplicate is False the row reads as a
                                                                                    ' duplicate pay record; when it is True the row
                                                                                    ' reads as locked by another user. Either way the
                                                                                    ' pass loop ends.
                                                                                    If Not mblnDuplicate Then
                                                                                        mlngEmployeesClosed += 1
                                                                                        mblnOK = InsertReportPayAnomalyRecord(mstrEmployeeName, mstrStaffNumber, "A duplicate pay record has been detected.", gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
                                                                                        Exit For
                                                                                    Else
                                                                                        mlngEmployeesClosed += 1
                                                                                        mblnOK = InsertReportPayAnomalyRecord(mstrEmployeeName, mstrStaffNumber, "Record Locked by another user", gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
                                                                                        Exit For
                                                                                    End If

                                                                                End If

                                                                            End If

                                                                        Else
                                                                            'Close the calc form
                                                                            mlngEmployeesClosed += 1
                                                                            ' A failed calculation counts as a rejection. When
                                                                            ' PassedDIRCheck is set outside a bulk process, Exit
                                                                            ' For leaves only the pass loop. The employee loop
                                                                            ' carries on unless frmMain.AbortBulkProcess is set,
                                                                            ' and mblnAbortProcess then suppresses the summary
                                                                            ' message and the report.
                                                                            If .PassedDIRCheck And Not gobjGlobalData.BulkProcess Then
                                                                                'An error has triggered so close calc form and allow
                                                                                'user to display the processing errors that have occurred.
                                                                                mblnAbortProcess = True
                                                                                Exit For
                                                                            End If

                                                                        End If

                                                                    Else
                                                                        ' OpenandPayEmployee failed during a bulk process.
                                                                        ' The reason text in AnomalyReport is recorded when
                                                                        ' it has content; otherwise a default next-tax-year
                                                                        ' message is recorded.
                                                                        If gobjGlobalData.AnomalyReport = vbNullString Then

                                                                            mblnOK = InsertReportPayAnomalyRecord(mstrEmployeeName, mstrStaffNumber, "Pay date in next tax year", gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")

                                                                        Else
                                                                            If gobjGlobalData.AnomalyReport.Length > 0 Then
                                                                                mblnOK = InsertReportPayAnomalyRecord(mstrEmployeeName, mstrStaffNumber, gobjGlobalData.AnomalyReport, gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
                                                                            Else
                                                                                mblnOK = InsertReportPayAnomalyRecord(mstrEmployeeName, mstrStaffNumber, "Pay date in next tax year", gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
                                                                            End If
                                                                        End If
                                                                        mlngEmployeesClosed += 1

                                                                    End If

                                                                End With

                                                            Else

                                                                ' The period does not follow the last tax period. A
                                                                ' rejection is recorded only when frmMain reports a
                                                                ' pay date in the next year; otherwise the pass ends
                                                                ' with nothing recorded.
                                                                If mfrmMain.PayDateinNextYear Then
                                                                    mlngEmployeesClosed += 1
                                                                    mblnOK = InsertReportPayAnomalyRecord(mstrEmployeeName, mstrStaffNumber, mstr_ANOMALY_NOT_PAID_FOR_PREVIOUS_PERIOD, gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
                                                                End If

                                                            End If

                                                        Else
                                                            ' Statuses outside the payable list are rejected as
                                                            ' already paid.
                                                            mlngEmployeesClosed += 1
                                                            If .LastPayStatus = 2 Then
                                                                mblnOK = InsertReportPayAnomalyRecord(mstrEmployeeName, mstrStaffNumber, mstr_ANOMALY_ALREADY_PAID, gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
                                                            Else
                                                                mblnOK = InsertReportPayAnomalyRecord(mstrEmployeeName, mstrStaffNumber, mstr_ANOMALY_ALREADY_PAID, gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
                                                            End If
                                                        End If
                                                        'Release the lock on the Employee record.
                                                        If gobjGlobalData.CurrentEmployee.QPayMode And Not gobjGlobalData.PaySelection Then
                                                            'Reset the lock. Processing has finished.
                                                            Dim mblnDummy As Boolean = False
                                                            ' In QPay mode, outside pay-selection runs, the
                                                            ' employee lock is reset after each pay pass; a
                                                            ' failure only sets mblnOK to False.
                                                            If Not frmMain.SetEmployeeLock(mblnDummy, "Anomaly Pay Record") Then
                                                                mblnOK = False
                                                            End If
                                                        End If

                                                    ' Close branch: only a status 2 employee whose last
                                                    ' tax period equals the current period is closed,
                                                    ' through CloseEmployeePayPeriod. A successful close
                                                    ' counts a closed period; a failed one is recorded
                                                    ' as a locked record and ends the passes.
                                                    Case vblnCloseAll

                                                        ' Employee not been processed
                                                        ' Is employee calculateable yet ?
                                                        ' Only if employee has been paid less than the period being processed

                                                        If .LastPayStatus = 2 Then

                                                            If .LastTaxWM = mlngCurrentPeriod Then
                                                                If mfrmMain.CloseEmployeePayPeriod(False) Then
                                                                    mlngPeriodsClosed += 1 'Bug #560 changed 14/02/07
                                                                Else
                                                                    'Deal with a locked employee record
                                                                    mlngEmployeesClosed += 1
                                                                    mblnOK = InsertReportPayAnomalyRecord(mstrEmployeeName, mstrStaffNumber, "Record Locked by another user", gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
                                                                    Exit For
                                                                End If
                                                            Else
                                                                mlngEmployeesClosed += 1
                                                                mblnOK = InsertReportPayAnomalyRecord(mstrEmployeeName, mstrStaffNumber, mstr_ANOMALY_ALREADY_PAID, gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
                                                            End If

                                                        Else
                                                            ' For other statuses, a period at or below the last
                                                            ' tax period is reported as already paid, and a
                                                            ' later period as closed.
                                                            If mlngCurrentPeriod <= .LastTaxWM Then
                                                                mlngEmployeesClosed += 1
                                                                'Employee already paid - register as an anomaly
                                                                mblnOK = InsertReportPayAnomalyRecord(mstrEmployeeName, mstrStaffNumber, mstr_ANOMALY_ALREADY_PAID, gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")


                                                            Else
                                                                mlngEmployeesClosed += 1
                                                                mblnOK = InsertReportPayAnomalyRecord(mstrEmployeeName, mstrStaffNumber, mstr_ANOMALY_CLOSED, gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
                                                            End If
                                                        End If

                                                End Select

                                                ' Select Case 0 with Case mlngEmployeesClosed runs
                                                ' only while this employee has no rejection. After a
                                                ' clean pay pass, the row moves on by one step,
                                                ' takes status 2, and the flags switch to close.
                                                ' After a clean close pass, the flags switch back to
                                                ' pay and the status becomes 3. For example, weekly
                                                ' LastTaxWM 4 pays period 5, closes it, and then
                                                ' matches period 6.
                                                If gobjGlobalData.PayAllCompanies Then
                                                    Select Case 0
                                                        Case mlngEmployeesClosed
                                                            If vblnPayAll = True Then
                                                                .LastTaxWM += mlngPaymonthstep
                                                                .LastPayWM = .LastTaxWM
                                                                .LastPayStatus = 2
                                                                vblnPayAll = False
                                                                vblnCloseAll = True
                                                            Else
                                                                vblnPayAll = True
                                                                vblnCloseAll = False
                                                                .LastPayStatus = 3
                                                            End If
                                                    End Select
                                                End If

                                                ' Any rejection stops the remaining passes for this
                                                ' period in a multi-company run.
                                                If mlngEmployeesClosed > 0 And gobjGlobalData.PayAllCompanies Then
                                                    Exit For
                                                End If

                                            Next mlngPayPeriods

                                            ' Rejections are added to the caller's total and the
                                            ' count is reset, so the check after the loop does not
                                            ' add them a second time; the period loop stops at the
                                            ' first rejected period.
                                            If mlngEmployeesClosed > 0 Then
                                                rlngAnomaliesCount += mlngEmployeesClosed 'Bug #560 added 14/02/07
                                                mlngEmployeesClosed = 0
                                                Exit For
                                            End If

                                        Next mlngCurrentPeriod

                                End Select

                                ' Adds rejections from the rule chain, which never enter the
                                ' period loop, and any count left over from the last period.
                                If mlngEmployeesClosed > 0 Then
                                    rlngAnomaliesCount += mlngEmployeesClosed
                                End If

                                ' In QPay mode the employee lock is reset once more after the
                                ' employee is finished, whatever the PaySelection setting.
                                If gobjGlobalData.CurrentEmployee.QPayMode Then
                                    Dim mblnDummy As Boolean = False
                                    If Not frmMain.SetEmployeeLock(mblnDummy, "Anomaly Pay Record") Then
                                        mblnOK = False
                                    End If
                                End If

                            End If

                        End If

                    End If

                End With

                ' Debug timing only.
                Debug.Print("After processing employee " & mstrEmployeeName & ": " & Second(Now))
                Debug.Print("Elapsed time: " & Second(Now) - mlngSeconds)
                Debug.Print("")

                ' The main form's abort flag, set for example by the NEST check, ends the employee
                ' loop and suppresses the summary.
                If mfrmMain.AbortBulkProcess Then
                    mblnAbortProcess = True
                    Exit For
                End If

            Next

            ' The bar is hidden and reset only in the single-company run that showed it.
            If Not gobjGlobalData.PayAllCompanies Then
                rprgEmployeesProcessed.Visible = False
                rprgEmployeesProcessed.Value = rprgEmployeesProcessed.Minimum
            End If

            ' The summary is built only when the run was not aborted and covers a single company.
            ' "employee" is used for a count of exactly 1, as in "1 employee paid", and "Warning"
            ' gets an "s" only for counts above 1. The rejected figure is the caller's running
            ' rlngAnomaliesCount.
            If Not mblnAbortProcess Then

                If Not gobjGlobalData.PayAllCompanies Then

                    Select Case True
                        Case vblnPayAll
                            If mlngSuccessfullyPaidCount = 1 Then
                                mstrTmp = "employee"
                            Else
                                mstrTmp = "employees"
                            End If
                            If mlngEmployeesClosed > 0 Then
                                mstrMessage = CStr(mlngSuccessfullyPaidCount) & " " & mstrTmp & " paid - " & rlngAnomaliesCount & " rejected - " & rlngWarningsCount & " Warning"
                            Else
                                mstrMessage = CStr(mlngSuccessfullyPaidCount) & " " & mstrTmp & " paid - " & rlngAnomaliesCount & " rejected - " & rlngWarningsCount & " Warning"
                            End If

                            If rlngWarningsCount > 1 Then
                                mstrMessage = mstrMessage & "s"
                            End If
                        ' The close summary reports the number of periods closed, which is used as
                        ' the employee figure.
                        Case vblnCloseAll
                            If mlngPeriodsClosed = 1 Then
                                mstrTmp = "employee"
                            Else
                                mstrTmp = "employees"
                            End If

                            mstrMessage = CStr(mlngPeriodsClosed) & "  " & mstrTmp & " closed - " & rlngAnomaliesCount & " rejected- " & rlngWarningsCount & " Warning"
                            If rlngWarningsCount > 1 Then
                                mstrMessage = mstrMessage & "s"
                            End If

                    End Select

                    DisplayInformationMessage(mstrMessage)
                Else
                    'For progress bar at end of Payall Process.
                    rlngPaidCount = rlngPaidCount + mlngSuccessfullyPaidCount
                    rlngClosedCount = rlngClosedCount + mlngPeriodsClosed
                End If

                ' When anything was rejected or warned in a single-company run, report 50 is built
                ' through InitReport.
                If (rlngAnomaliesCount > 0 Or rlngWarningsCount > 0) And Not gobjGlobalData.PayAllCompanies Then

                    Dim objReportValuesAnomaliesList As clsReportValues
                    objReportValuesAnomaliesList = New clsReportValues()
                    objReportValuesAnomaliesList.ReportId = 50
                    InitReport(objReportValuesAnomaliesList, Nothing)
                    objReportValuesAnomaliesList = Nothing

                End If

            End If

        Else

            ' One row with a blank name and staff number marks a company with no employees to
            ' process.
            mlngEmployeesClosed += 1
            mblnOK = InsertReportPayAnomalyRecord("", "", "There are no employees to process for this company", gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")

            ' The no-employees row is added to rlngAnomaliesCount only in the Else branch, that
            ' is, in a multi-company run or when the caller's counters are both still zero.
            If (rlngAnomaliesCount > 0 Or rlngWarningsCount > 0) And Not gobjGlobalData.PayAllCompanies Then

                Dim objReportValuesAnomaliesList As clsReportValues
                objReportValuesAnomaliesList = New clsReportValues()
                objReportValuesAnomaliesList.ReportId = 50
                objReportValuesAnomaliesList = Nothing

            Else

                rlngAnomaliesCount += mlngEmployeesClosed

            End If


        End If

        ' Releases the collection references; this is skipped when an error sends control to the
        ' handler.
        mcolEmployeesForCompanys = Nothing
        mcolEmployees = Nothing

        ' Success is returned whenever the loop completes, whatever the number of rejections.
        ProcessCompany = True
        mfrmMain = Nothing

        Exit Function

' Errors whose Source is this project's name, compared case-insensitively, are relabelled with
' this method's name; every error is then re-raised to the caller with its number and description
' unchanged.
MyErrorHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.ProcessCompany"
            End If
            .Raise(Number:=.Number, _
                   Source:=.Source, _
                   Description:=.Description)
        End With

        Exit Function

    End Function

#End Region

End Module
