' Keeps the main form's pay data in step with the current employee and drives the company search
' buttons. EmployeeDataChanged copies employee fields into the in-progress pay object mObjPay.
' CheckLeaveDate works out the pay period dates to decide the leaver flag. PopulateBasicPay fills
' mObjPay's basic hours, rate and pay. PopulateFromPayHistory reloads rate, salary, hours and
' frequency from the pay history row in force at the period end, saves them and sets the MDI
' parent's combos; PopulateBasicPay reads these values, so running it afterwards uses the history
' rate. CompanySearch and ClientCodeSearch share a result collection and cursor, and use
' cmdSearch's caption to tell a new search from a step to the next open company.
Imports System.Object
Imports VELRERIX.clsQTACBL
Imports System.Windows.Forms
Imports System.Collections.ObjectModel
Imports VELRERIX.clsEnums

Imports VELRERIX

Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True whenever it finishes; any runtime error is re-raised by the handler, so callers
    ''' never get False from here. Nothing is copied unless the employee's LastPayStatus is exactly
    ''' 7.
    ''' </summary>
    Private Function EmployeeDataChanged() As Boolean
        'Purpose : Copy across Employee data that may be changed during the enrolment of the employee
        '              into the Pay data unless a pay record has already been committed
        'Inputs  :
        'Returns : Success/Failure
        'Amended : 

        Dim lblnOK As Boolean
        Dim lclsPayHolidays As clsPayHolidays
        Dim lclsPay As clsPay

        On Error GoTo EmployeeDataChanged_Error

        If gobjGlobalData.CurrentEmployee.LastPayStatus = 7 Then
            'Only copy employee data across if there is no committed data 
            lclsPay = mObjPay

            lclsPay.FKDepartment = gobjGlobalData.CurrentEmployee.FKDepartment
            lclsPay.FKDivision = gobjGlobalData.CurrentEmployee.FKDivision
            lclsPay.FKLocation = gobjGlobalData.CurrentEmployee.FKLocation
            lclsPay.Director = gobjGlobalData.CurrentEmployee.Director
            lclsPay.DirectorDate = gobjGlobalData.CurrentEmployee.DirectorDate

            lclsPayHolidays = New clsPayHolidays
            ' Only the last holiday row (index Count) is compared. It is written back with the
            ' employee's holiday GP percentage, and saved as a PayHoliday entity, only when the
            ' two values differ.
            If gobjVELRERIX.TorteTecSelectPayHolidays(lclsPay.PKPay, lclsPayHolidays) Then
                If lclsPayHolidays.Item(lclsPayHolidays.Count).HolidayGPPer <> gobjGlobalData.CurrentEmployee.HolidayGPPer Then
                    lclsPayHolidays.Item(lclsPayHolidays.Count).HolidayGPPer = gobjGlobalData.CurrentEmployee.HolidayGPPer
                    lclsPayHolidays.Item(lclsPayHolidays.Count).FKPay = mObjPay.PKPay
                    lblnOK = gobjVELRERIX.TorteTecUpdateEntity("PayHoliday", lclsPayHolidays.Item(lclsPayHolidays.Count))
                End If
            End If
            lclsPay.HolDays = gobjGlobalData.CurrentEmployee.HolsTaken
            lclsPay.FKLUNICode = gobjGlobalData.CurrentEmployee.FKLUNICode
            lclsPay.TaxCode = gobjGlobalData.CurrentEmployee.CurTaxCode
            lclsPay.CumulativeTaxBasis = gobjGlobalData.CurrentEmployee.CumulativeTaxBasis
            lclsPay.P45GP = gobjGlobalData.CurrentEmployee.P45GP
            lclsPay.P45Tax = gobjGlobalData.CurrentEmployee.P45Tax
            lclsPay.FKLUPaymentMethod = gobjGlobalData.CurrentEmployee.FKLUPaymentMethod
            lclsPay.CalculateStudentLoan = gobjGlobalData.CurrentEmployee.StudentLoan
            ' Clears any deduction already on the pay record once student loan calculation is off,
            ' so an old amount is not kept.
            If Not lclsPay.CalculateStudentLoan Then
                lclsPay.SLoanDedn = 0
            End If
            ' The pay record is now aligned with the employee, so the user is told that this
            ' period's inputs were kept.
            lclsPay.SSPStdDays = gobjGlobalData.CurrentEmployee.SSPQualifyingDays
            lclsPay = Nothing

            DisplayInformationMessage("The employee pay record has been updated with employee changes" & Chr(13) & Chr(10) & "and the pay details input for this period have been retained.")
        End If

        EmployeeDataChanged = True

        Exit Function

EmployeeDataChanged_Error:

        ' Re-raises with the same number and description. A source of "NORSAVEL" (compared in
        ' upper case) is replaced with this method's name so callers can see where the error
        ' arose; any other source passes through unchanged. The other handlers in this class
        ' follow the same pattern.
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.EmployeeDataChanged"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' rblnLeaver is an in/out flag. It is cleared when the leave date falls strictly inside the
    ''' computed pay period and no P45(1) status is held, and forced True when vlngPayCount is zero.
    ''' Returns True on success.
    ''' </summary>
    Private Function CheckLeaveDate(ByRef rblnLeaver As Boolean, ByVal vlngPayCount As Integer) As Boolean
        'Purpose : Check if employee has left before pay period
        'Inputs  : rblnLeaver, vlngPayCount
        'Returns : Success/Failure
        'Amended : 

        On Error GoTo CheckLeaveDate_Error

        Dim lblnOK As Boolean
        Dim lclsPayFrequencys As New clsLUPayFrequencys
        Dim lstrPayFrequency As String
        Dim llngPayInterval As Integer
        Dim ldtePayPeriodEnd As Date
        Dim ldtePayPeriodStart As Date

        'Get Pay Frequency required
        lblnOK = gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", gobjGlobalData.CurrentEmployee.FKLUPayFrequency, lclsPayFrequencys)
        ' The frequency name from the first lookup row drives the Select Case below. The match is
        ' exact and case-sensitive. An unmatched name leaves both period dates at the default
        ' Date, so the leave-date test can never be true.
        lstrPayFrequency = lclsPayFrequencys.Item(1).PayFrequency
        ' Starts from the employee's last tax week or month and works out the period being paid.
        llngPayInterval = gobjGlobalData.CurrentEmployee.LastTaxWM
        Select Case lstrPayFrequency
            Case "Weekly"
                ' With status 3 the interval moves on one period step; otherwise a zero interval
                ' becomes the first period step. For example, Weekly with LastTaxWM 10 and status
                ' 3 gives 11; 2-weekly with LastTaxWM 0 and another status gives 2.
                If gobjGlobalData.CurrentEmployee.LastPayStatus = 3 Then
                    llngPayInterval = llngPayInterval + 1
                Else
                    If llngPayInterval = 0 Then llngPayInterval = 1
                End If
                ReturnPayPeriodWeekStartAndEnd(lstrPayFrequency, ldtePayPeriodStart, ldtePayPeriodEnd, llngPayInterval)

            Case "2-weekly"
                If gobjGlobalData.CurrentEmployee.LastPayStatus = 3 Then
                    llngPayInterval = llngPayInterval + 2
                Else
                    If llngPayInterval = 0 Then llngPayInterval = 2
                End If
                ReturnPayPeriodWeekStartAndEnd(lstrPayFrequency, ldtePayPeriodStart, ldtePayPeriodEnd, llngPayInterval)

            Case "4-weekly"
                If gobjGlobalData.CurrentEmployee.LastPayStatus = 3 Then
                    llngPayInterval = llngPayInterval + 4
                Else
                    If llngPayInterval = 0 Then llngPayInterval = 4
                End If
                ReturnPayPeriodWeekStartAndEnd(lstrPayFrequency, ldtePayPeriodStart, ldtePayPeriodEnd, llngPayInterval)

            Case "Monthly"
                If gobjGlobalData.CurrentEmployee.LastPayStatus = 3 Then
                    llngPayInterval = llngPayInterval + 1
                Else
                    If llngPayInterval = 0 Then llngPayInterval = 1
                End If
                ' Only the month-based frequencies write TaxWM to the pay object. Their period
                ' dates come from a routine that is not given the interval.
                mObjPay.TaxWM = llngPayInterval
                ReturnPayPeriodmonthStartAndEnd(ldtePayPeriodStart, ldtePayPeriodEnd, lstrPayFrequency)

            Case "Quarterly"
                If gobjGlobalData.CurrentEmployee.LastPayStatus = 3 Then
                    llngPayInterval = llngPayInterval + 4
                Else
                    If llngPayInterval = 0 Then llngPayInterval = 4
                End If
                mObjPay.TaxWM = llngPayInterval
                ReturnPayPeriodmonthStartAndEnd(ldtePayPeriodStart, ldtePayPeriodEnd, lstrPayFrequency)

            Case "Half-Yearly"
                If gobjGlobalData.CurrentEmployee.LastPayStatus = 3 Then
                    llngPayInterval = llngPayInterval + 6
                Else
                    If llngPayInterval = 0 Then llngPayInterval = 6
                End If
                mObjPay.TaxWM = llngPayInterval
                ReturnPayPeriodmonthStartAndEnd(ldtePayPeriodStart, ldtePayPeriodEnd, lstrPayFrequency)


            Case "Annual"

                ' For Annual, period dates are only worked out when status is not 3. With status 3
                ' they stay at the default Date, so no leave date can fall between them.
                If Not gobjGlobalData.CurrentEmployee.LastPayStatus = 3 Then
                    ReturnPayPeriodmonthStartAndEnd(ldtePayPeriodStart, ldtePayPeriodEnd, lstrPayFrequency)
                Else
                    If llngPayInterval = 0 Then llngPayInterval = 12
                End If

        End Select

        ' Both comparisons are strict, so a leave date on the first or last day of the period does
        ' not clear the leaver flag.
        If gobjGlobalData.CurrentEmployee.LeaveDate > ldtePayPeriodStart And gobjGlobalData.CurrentEmployee.LeaveDate < ldtePayPeriodEnd Then
            ' When a P45(1) status is recorded the flag is left as the caller passed it, and the
            ' user is only warned about final-payment taxation.
            If Not gobjGlobalData.CurrentEmployee.P451Status.Length > 0 Then
                rblnLeaver = False
            Else
                DisplayInformationMessage("A P45(1) has been submitted for this employee. This payment must be taxed as a Final Payment")
            End If
        End If

        ' Runs after the date test, so a zero pay count always ends with the flag set True,
        ' whatever the dates gave.
        If vlngPayCount = 0 Then
            rblnLeaver = True
        End If

        CheckLeaveDate = True
        Exit Function

CheckLeaveDate_Error:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.CheckLeaveDate"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' vlngPayInterval is the number of months in one pay period for the month-based frequencies.
    ''' Annual frequency matches neither case list, so for it only the final reformat of BasicPay
    ''' runs.
    ''' </summary>
    Private Function PopulateBasicPay(ByVal vlngPayInterval As Integer) As Boolean
        'Purpose : Populate controls that store input values
        'Inputs  : 
        'Returns : Success/Failure
        'Amended : 

        ' Load Data Entry Fields -----------------------------------------------------------------
        On Error GoTo PopulateBasicPay_Error

        With mObjPay
            Select Case gobjGlobalData.PayFrequency
                Case modEnums.qgPayFrequencyEnum.qgPayFrequencyWeekly, modEnums.qgPayFrequencyEnum.qgPayFrequency2Weekly, modEnums.qgPayFrequencyEnum.qgPayFrequency4Weekly
                    If gobjGlobalData.CurrentEmployee.Salaried Then
                        .BasicHrs = 0
                        .BasicRate = 0
                        ' For weekly frequencies the salary is taken as a weekly amount. For
                        ' example, salary 500 with NoWksPay 2 gives 1000.
                        .BasicPay = gobjGlobalData.CurrentEmployee.Salary * .NoWksPay
                    Else
                        ' Hourly example: 37.5 standard hours × NoWksPay 2 = 75 hours, × rate 10 =
                        ' 750.
                        .BasicHrs = gobjGlobalData.CurrentEmployee.StdHours * .NoWksPay
                        .BasicRate = gobjGlobalData.CurrentEmployee.PayRate
                        .BasicPay = FormatString(.BasicHrs * .BasicRate, mstr_CURRENCY_FORMAT)
                    End If
                Case modEnums.qgPayFrequencyEnum.qgPayFrequencyNone, modEnums.qgPayFrequencyEnum.qgPayFrequencyMonthly, modEnums.qgPayFrequencyEnum.qgPayFrequencyQuarterly, modEnums.qgPayFrequencyEnum.qgPayFrequencyHalfYearly
                    If gobjGlobalData.CurrentEmployee.Salaried Then
                        ' Pro rata applies only to the first payment (LastPayStatus 0) of a
                        ' salaried employee paid Monthly with ProRataFirstPayment set. Other
                        ' month-based cases take the full period share.
                        If gobjGlobalData.CurrentEmployee.ProRataFirstPayment And gobjGlobalData.CurrentEmployee.LastPayStatus = 0 And gobjGlobalData.PayFrequency = modEnums.qgPayFrequencyEnum.qgPayFrequencyMonthly Then
                            'First pay is Pro Rata
                            .BasicHrs = 0
                            .BasicRate = 0
                            Select Case gobjGlobalData.CurrentEmployee.ProRataCalculationType
                                Case 0
                                    ' Type 0 divides the annual salary over 365 calendar days. For
                                    ' example, 36500 ÷ 365 × 10 days worked = 1000.
                                    .BasicPay = (gobjGlobalData.CurrentEmployee.Salary / 365) * gobjGlobalData.CurrentEmployee.ProRataDaysWorked
                                Case 1
                                    ' Type 1 divides over 261 working days: 26100 ÷ 261 × 10 days
                                    ' = 1000.
                                    .BasicPay = (gobjGlobalData.CurrentEmployee.Salary / 261) * gobjGlobalData.CurrentEmployee.ProRataDaysWorked
                                Case 2
                                    ' Type 2 takes one month's salary scaled by the share of that
                                    ' month's working days worked. For example, 24000 ÷ 12 = 2000,
                                    ' × 10 ÷ 20 working days = 1000. Any other type leaves
                                    ' BasicPay as it was.
                                    .BasicPay = (gobjGlobalData.CurrentEmployee.Salary / 12) * (gobjGlobalData.CurrentEmployee.ProRataDaysWorked / WorkingDaysInMonth(.PayDate))
                            End Select

                        Else
                            .BasicHrs = 0
                            .BasicRate = 0
                            ' Salary ÷ (12 ÷ months per period). For example, 24000 with a
                            ' quarterly interval of 3 gives 24000 ÷ 4 = 6000.
                            .BasicPay = gobjGlobalData.CurrentEmployee.Salary / (12 / vlngPayInterval)
                        End If
                    Else
                        ' Standard hours are shared the same way. For example, 1950 with interval
                        ' 1 gives 162.50. The hours are formatted first, so pay is worked out from
                        ' the formatted hours.
                        .BasicHrs = FormatString(gobjGlobalData.CurrentEmployee.StdHours / (12 / vlngPayInterval), mstr_CURRENCY_FORMAT)
                        .BasicRate = gobjGlobalData.CurrentEmployee.PayRate
                        .BasicPay = FormatString(.BasicHrs * .BasicRate, mstr_CURRENCY_FORMAT)
                    End If
            End Select
            ' Runs for every branch, so BasicPay always leaves in the currency format.
            .BasicPay = FormatString(.BasicPay, mstr_CURRENCY_FORMAT)
        End With
        PopulateBasicPay = True
        Exit Function

PopulateBasicPay_Error:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.PopulateBasicPay"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Returns True when it finishes. If no history row starts on or before the period end, the
    ''' employee and the combos are left unchanged. Errors are re-raised by the handler.
    ''' </summary>
    Public Function PopulateFromPayHistory(ByVal vlngTaxWM As Integer, ByVal vlngPKEmployee As Integer, Optional ByVal vblnSuppressPayRateMsg As Boolean = False) As Boolean
        'Purpose : Check if mid period pay rate change has taken place
        'Inputs  :  
        'Returns : Success/Failure
        'Amended : 


        Dim ldtePreviousPayStart As Date

        Dim lclsPayFrequencys As clsLUPayFrequencys
        Dim lclsPayHistorys As New clsPayHistorys
        Dim lblnOK As Boolean
        Dim lblnPopulated As Boolean
        Dim llngIndex As Integer
        Dim llngIndex_Latest As Integer
        Dim lclsPayHistory As clsPayHistory
        Dim lstrMsg As String
        Dim lfrmMainParent As frmMDI
        Dim lcolOpenForms As FormCollection
        Dim ldtePayPeriodStartDate As Date
        Dim ldtePayPeriodEndDate As Date


        On Error GoTo PopulateFromPayHistory_Error

        lcolOpenForms = Application.OpenForms
        ' The parent form is found by name among the open forms; its combos are set below.
        lfrmMainParent = lcolOpenForms("frmMdi")

        lclsPayHistorys = New clsPayHistorys
        If gobjVELRERIX.TorteTecSelectPayHistoryByEmployee(lclsPayHistorys, vlngPKEmployee) Then

            ' Rule: Retrieve last Pay Rate entered before Pay End Date

            ''retrieve Tax Week /Month pay start and end date
            ReturnPayPeriodStartAndEnd(vlngTaxWM, vlngPKEmployee, ldtePayPeriodStartDate, ldtePayPeriodEndDate, 0, GalneRen.AutoEnrolment.Enums.PayPeriodPRPType.PRPisPayDate)

            For llngIndex = 1 To lclsPayHistorys.Count
                lclsPayHistory = lclsPayHistorys.Item(llngIndex)
                If lclsPayHistory.StartDate <= ldtePayPeriodEndDate Then
                    ' The previous start begins at the default Date, so the first qualifying row
                    ' is always taken. Because of >=, among rows with equal start dates the one
                    ' later in the collection wins. For example, rows starting 1 Apr, 1 Jun and 1
                    ' Sep with a period ending 30 Jun select 1 Jun.
                    If lclsPayHistory.StartDate >= ldtePreviousPayStart Or ldtePreviousPayStart = #12:00:00 AM# Then
                        ldtePreviousPayStart = lclsPayHistory.StartDate
                        llngIndex_Latest = llngIndex
                    End If
                End If
                lclsPayHistory = Nothing
            Next llngIndex

            If llngIndex_Latest > 0 Then

                lclsPayHistory = lclsPayHistorys.Item(llngIndex_Latest)
                gobjGlobalData.CurrentEmployee.PayRate = lclsPayHistory.PayRate
                gobjGlobalData.CurrentEmployee.Salaried = lclsPayHistory.Salaried
                gobjGlobalData.CurrentEmployee.Salary = lclsPayHistory.Salary
                gobjGlobalData.CurrentEmployee.StdHours = lclsPayHistory.StdHours
                gobjGlobalData.CurrentEmployee.FKLUPayFrequency = lclsPayHistory.FKPayFrequency
                gobjGlobalData.CurrentEmployee.PayDate = lclsPayHistory.StartDate
                gobjGlobalData.CurrentEmployee.CalculationType = lclsPayHistory.CalculationType

                'COPY_PH_EMP select the matching data in the cboCalcType than the employee's calculation type
                If lfrmMainParent.cboCalcType.Items.Count = 1 Then
                    ' A combo with one item is set to it whatever the calculation type.
                    lfrmMainParent.cboCalcType.SelectedIndex = 0
                Else
                    ' The calculation type is used directly as a list position, so the combo's
                    ' items must be in calculation-type order.
                    lfrmMainParent.cboCalcType.SelectedIndex = gobjGlobalData.CurrentEmployee.CalculationType
                End If


                'If these are changed, set PortalStatus to changed
                If (gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent) Then _
                gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate

                ' The employee is saved here with the history values before the frequency combos
                ' are touched.
                lblnOK = gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)

                lclsPayFrequencys = New clsLUPayFrequencys
                ' The frequency name is read again from the lookup, using the frequency just
                ' copied from history.
                lblnOK = gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", gobjGlobalData.CurrentEmployee.FKLUPayFrequency, lclsPayFrequencys)
                'tliST-11--

                'Populated = False is needed between these lines to stop the cboPayFrequency_Click activate running more than once
                lblnPopulated = Populated
                Populated = False
                lfrmMainParent.cboPayFrequency.Text = lclsPayFrequencys.Item(1).PayFrequency
                ' The earlier flag is restored rather than forced True, so a caller that was
                ' already mid-population stays that way.
                Populated = lblnPopulated

                ' Compared in upper case, so this mapping ignores case. An unknown name maps to
                ' qgPayFrequencyNone.
                Select Case UCase(lclsPayFrequencys.Item(1).PayFrequency)
                    Case "MONTHLY"
                        gobjGlobalData.PayFrequency = modEnums.qgPayFrequencyEnum.qgPayFrequencyMonthly
                    Case "WEEKLY"
                        gobjGlobalData.PayFrequency = modEnums.qgPayFrequencyEnum.qgPayFrequencyWeekly
                    Case "2-WEEKLY"
                        gobjGlobalData.PayFrequency = modEnums.qgPayFrequencyEnum.qgPayFrequency2Weekly
                    Case "4-WEEKLY"
                        gobjGlobalData.PayFrequency = modEnums.qgPayFrequencyEnum.qgPayFrequency4Weekly
                    Case "QUARTERLY"
                        gobjGlobalData.PayFrequency = modEnums.qgPayFrequencyEnum.qgPayFrequencyQuarterly
                    Case "HALF-YEARLY"
                        gobjGlobalData.PayFrequency = modEnums.qgPayFrequencyEnum.qgPayFrequencyHalfYearly
                    Case "ANNUAL"
                        gobjGlobalData.PayFrequency = modEnums.qgPayFrequencyEnum.qgPayFrequencyAnnually
                    Case Else
                        gobjGlobalData.PayFrequency = modEnums.qgPayFrequencyEnum.qgPayFrequencyNone
                End Select
                ' The combo is then set again by matching item data to the enum value, so its
                ' selection follows gobjGlobalData.PayFrequency.
                lfrmMainParent.cboPayFrequency.SelectedIndex = GetListIndexFromItemDataCbo(lfrmMainParent.cboPayFrequency, gobjGlobalData.PayFrequency)
                'End ST-11---
                gobjGlobalData.CurrentEmployee.PayDate = lclsPayHistory.StartDate
                ' Whatever the combo changes above set off, these fields are set from the history
                ' row again and saved a second time.
                gobjGlobalData.CurrentEmployee.CalculationType = lclsPayHistory.CalculationType
                'If these are changed, set PortalStatus to changed
                If (gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent) Then _
                gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                lblnOK = gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)

                If Not vblnSuppressPayRateMsg Then
                    ' Warns only when the chosen row starts after the period start. For a period
                    ' of 1–30 Jun, a row from 15 Jun triggers the message and one from 1 Jun does
                    ' not.
                    If lclsPayHistory.StartDate > ldtePayPeriodStartDate Then
                        ' Alert user to Pay Rate change within Pay Period
                        lstrMsg = "Employee Pay Rate changes within pay period. This will not be a Pro-Rata Rate change."
                        DisplayInformationMessage(lstrMsg)

                    End If
                End If

                lclsPayHistory = Nothing
            End If
        End If

        Return True

PopulateFromPayHistory_Error:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.PopulateFromPayHistory"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' A cmdSearch caption of "Search" means a new search; any other caption steps on from
    ''' mlngClientCodeCount, the 1-based position within mcolClientCodeCompanies.
    ''' </summary>
    Private Function CompanySearch() As Boolean
        'Purpose : Search to Company Name and set as current company
        'Inputs  : None
        'Returns : Success/Failure
        'Amended : 

        On Error GoTo CompanySearch_Error

        Dim lintIndex As Short
        Dim llngIndex As Integer

        'If the button still reads Search, search has not been initiated
        If cmdSearch.Text = "Search" Then

            'Search has not been initiated - search for first company match
            mlngClientCodeCount = 1
            'Create a Companys Collection:
            mcolClientCodeCompanies = New clsCompanys

            'Do the search and populate the collection:
            If gobjVELRERIX.TorteTecSelectCompanyforSearch(mcolClientCodeCompanies, gobjGlobalData.CurrentUser.PKUser, TorteTecSearchField.CompanyName, cboSearchComparison.SelectedIndex, txtSearchString.Text) Then

                'Find the first open company in the collection
                'Closed companies may be on the database but can't be accessed
                For llngIndex = 1 To mcolClientCodeCompanies.Count
                    ' The message only fires when the last item is reached and is closed, which
                    ' happens when every match is closed.
                    If mcolClientCodeCompanies.Item(llngIndex).Closed And (llngIndex = mcolClientCodeCompanies.Count) Then
                        DisplayInformationMessage("No active company found.")
                        txtSearchString.Focus()
                        CompanySearch = False
                        Exit Function
                    End If
                    If Not (mcolClientCodeCompanies.Item(llngIndex).Closed) Then
                        Exit For
                    End If
                    ' Keeps the cursor just past each closed company. For example, results
                    ' [closed, closed, open] leave the loop at 3 with the cursor at 3.
                    mlngClientCodeCount = llngIndex + 1
                Next llngIndex

                'Set the first active company to be the current company
                SetClientCodeCompany(llngIndex)

                ' With several matches the button switches to ">" stepping mode and shows the
                ' previous and clear buttons. With one match the form resets at once, so the next
                ' click starts a new search.
                If mcolClientCodeCompanies.Count > 1 Then
                    'Alter buttons for more functionality
                    cmdSearch.Text = ">"
                    cmdSearch.Width = 25
                    cmdSearch.Left = mlng_NEXT_LEFT_POSITION
                    cmdPrevious.Width = 25
                    cmdPrevious.Visible = True
                    cmdClearSearch.Visible = True
                Else
                    'Only one record so reset the search form
                    ResetSearch()
                    txtSearchString.Text = ""
                    txtSearchString.Focus()
                End If
            Else
                'No user company names match the search criteria
                DisplayInformationMessage("No records found")
                txtSearchString.Focus()
            End If
        Else
            'Search already initialised, find next record for each click of button
            mlngClientCodeCount = mlngClientCodeCount + 1
            ' The cursor has already moved one past the company on show, and the scan for the next
            ' open company starts there.
            lintIndex = mlngClientCodeCount

            'Find the next open company in the collection
            'Closed companies may be on the database but can't be accessed
            For llngIndex = lintIndex To mcolClientCodeCompanies.Count
                ' Reaching a closed last item here resets the search without a message, unlike the
                ' first search.
                If mcolClientCodeCompanies.Item(llngIndex).Closed And (llngIndex = mcolClientCodeCompanies.Count) Then
                    ResetSearch()
                    txtSearchString.Text = ""
                    txtSearchString.Focus()
                    Exit Function
                End If
                If Not mcolClientCodeCompanies.Item(llngIndex).Closed Then Exit For
                mlngClientCodeCount = mlngClientCodeCount + 1
            Next

            ' A cursor past Count means the last company was already shown. For example, with 3
            ' results and the cursor at 3, a click gives 4, the loop does not run, and the search
            ' resets.
            If mlngClientCodeCount <= mcolClientCodeCompanies.Count Then
                'Set the new active company to be the current company
                SetClientCodeCompany(mlngClientCodeCount)
            Else
                'End of companies so reset the search form
                If mcolClientCodeCompanies.Count > 1 Then
                    ResetSearch()
                    txtSearchString.Text = ""
                    txtSearchString.Focus()
                End If
            End If

        End If

        Exit Function

CompanySearch_Error:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.CompanySearch"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Works the same way as CompanySearch but matches on the company code through the client-code
    ''' search call, and shares the same result collection and cursor.
    ''' </summary>
    Private Function ClientCodeSearch() As Boolean
        'Purpose : Search on Client Code and set as current company
        'Inputs  : None
        'Returns : Success/Failure
        'Amended : 

        On Error GoTo ClientCodeSearch_Error

        Dim lintIndex As Short
        Dim llngIndex As Integer

        'If the button still reads Search, search has not been initiated
        If cmdSearch.Text = "Search" Then

            'Search has not been initiated - search for first company match
            mlngClientCodeCount = 1
            'Create a Companys Collection:
            mcolClientCodeCompanies = New clsCompanys

            'Do the search and populate the collection:
            If gobjVELRERIX.TorteTecSelectCompanyforClientCodeSearch(mcolClientCodeCompanies, gobjGlobalData.CurrentUser.PKUser, TorteTecSearchField.CompanyCode, cboSearchComparison.SelectedIndex, txtSearchString.Text) Then

                'Find the first open company in the collection
                'Closed companies may be on the database but can't be accessed
                For llngIndex = 1 To mcolClientCodeCompanies.Count
                    If mcolClientCodeCompanies.Item(llngIndex).Closed And (llngIndex = mcolClientCodeCompanies.Count) Then
                        DisplayInformationMessage("No active company found.")
                        txtSearchString.Focus()
                        ClientCodeSearch = False
                        Exit Function
                    End If
                    If Not mcolClientCodeCompanies.Item(llngIndex).Closed Then
                        Exit For
                    End If
                    mlngClientCodeCount = llngIndex + 1
                Next llngIndex

                'Set the first active company to be the current company
                SetClientCodeCompany(llngIndex)

                If mcolClientCodeCompanies.Count > 1 Then
                    'Alter buttons for more functionality
                    cmdSearch.Text = ">"
                    cmdSearch.Width = 25
                    cmdSearch.Left = mlng_NEXT_LEFT_POSITION
                    cmdPrevious.Width = 25
                    cmdPrevious.Visible = True
                    cmdClearSearch.Visible = True
                Else
                    'Only one record so reset the search form
                    ResetSearch()
                    txtSearchString.Text = ""
                    txtSearchString.Focus()
                End If
            Else
                'No user company names match the search criteria
                DisplayInformationMessage("No records found")
                txtSearchString.Focus()
            End If
        Else
            mlngClientCodeCount = mlngClientCodeCount + 1
            lintIndex = mlngClientCodeCount

            'Find the next open company in the collection
            'Closed companies may be on the database but can't be accessed
            For llngIndex = lintIndex To mcolClientCodeCompanies.Count
                ' The cursor and the loop variable start equal and move together, so indexing by
                ' the cursor reaches the same items. Unlike CompanySearch, a closed last item here
                ' shows a message and leaves the stepping state as it is.
                If mcolClientCodeCompanies.Item(mlngClientCodeCount).Closed And mlngClientCodeCount = mcolClientCodeCompanies.Count Then
                    DisplayInformationMessage("No active company found.")
                    txtSearchString.Focus()
                    ClientCodeSearch = False
                    Exit Function
                End If
                If Not mcolClientCodeCompanies.Item(mlngClientCodeCount).Closed Then Exit For
                mlngClientCodeCount = mlngClientCodeCount + 1
            Next

            ' Past the end, the form resets only when there was more than one result; a single
            ' result was already reset after the first search.
            If mlngClientCodeCount <= mcolClientCodeCompanies.Count Then
                'Set the new active company to be the current company
                SetClientCodeCompany(mlngClientCodeCount)
            Else
                'End of companies so reset the search form
                If mcolClientCodeCompanies.Count > 1 Then
                    ResetSearch()
                    txtSearchString.Text = ""
                    txtSearchString.Focus()
                End If
            End If
        End If

        Exit Function

ClientCodeSearch_Error:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.ClientCodeSearch"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


End Class
