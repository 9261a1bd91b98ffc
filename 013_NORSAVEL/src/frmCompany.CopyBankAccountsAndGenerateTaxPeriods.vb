' Part of the company form that turns its controls into data objects and builds the tax-period
' calendars. The bank-account methods copy the form's combos and text boxes onto a bank account
' object. The foreign-tax method creates one fixed deduction record and links it to the current
' company. The EJ method measures how far the chosen postponement settings differ from those
' stored on the current company. The three generators rewrite the form-level month, week and
' two-week collections in place, deriving each period from the one before it, so those collections
' are read by 1-based index in period order. Each method with a handler relabels errors raised
' under the project's own source name and re-raises them, so callers see a failure as an exception
' rather than a False result.
Imports BRASAVEL
Imports NORMEVEX
Imports DORVAVO
Imports TelreNia1718
Imports VELRERIX
Imports GalneRen.Generic
Partial Friend Class frmCompany
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Returns, through the ByRef arguments, how far each EJ combo's selection differs from the
    ''' value stored on the current company; the two- and four-weekly selections are first scaled by
    ''' 2 and 4. For example, index 1 in the two-weekly combo against a stored value of 0 gives a
    ''' difference of 2. The result is True on success, and any error is re-raised rather than
    ''' turned into False.
    ''' </summary>
    Private Function ReturnEJDifference(ByRef rintMonthlyEJDifference As Integer, ByRef rintWeeklyEJDifference As Integer, ByRef rintTwoWeeklyEJDifference As Integer, ByRef rintFourWeeklyEJDifference As Integer) As Boolean

        On Error GoTo ErrHnd
        rintMonthlyEJDifference = cboEJMonthly.SelectedIndex - gobjGlobalData.CurrentCompany.MonthlyPostponementEJ
        rintWeeklyEJDifference = cboEJWeekly.SelectedIndex - gobjGlobalData.CurrentCompany.WeeklyPostponementEJ
        rintTwoWeeklyEJDifference = (cboEJ2Weekly.SelectedIndex * 2) - gobjGlobalData.CurrentCompany.TwoWeeklyPostponementEJ
        rintFourWeeklyEJDifference = (cboEJ4Weekly.SelectedIndex * 4) - gobjGlobalData.CurrentCompany.FourWeeklyPostponementEJ

        ReturnEJDifference = True
        Exit Function

ErrHnd:
        ' An error raised under the project's own source name is relabelled with this method's
        ' name so the re-raised error shows where it happened; errors from other sources keep
        ' their source.
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmCompany.ReturnEJDifference"
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function
    ''' <summary>
    ''' Makes sure the company has a non-modifiable "Foreign Tax" deduction when its check box is
    ''' ticked. Returns True when the box is unticked, when the lookup reports failure, or when a
    ''' new row is inserted and the company update succeeds. If a matching row already exists,
    ''' nothing is written and the result stays False.
    ''' </summary>
    Private Function CreateForiegnTaxDeduction(ByVal vlngFKCompany As Long) As Boolean
        Dim objDepartments As clsDepartments
        Dim objDepartment As VELRERIX.clsDepartment
        Dim objGeneralLedgers As clsGeneralLedgers
        Dim objGeneralLedger As VELRERIX.clsGeneralLedger

        Dim objADRecordset As ADODB.Recordset
        Dim objAdditionDeduction As VELRERIX.clsAdditionDeduction
        Dim strSQL As String
        Dim lngAddDeducID As Long

        On Error GoTo ErrHnd

        If chkForiegnTaxDeduction.Checked Then
            ' The row is matched on company, exact description and the non-modifiable flag, so a
            ' modifiable deduction with the same description does not count.
            strSQL = "Select * from tblAdditionDeduction where lngFKCompany = " & vlngFKCompany & " and strDescription ='Foreign Tax' and blnModifiable = 0 "
            objADRecordset = New ADODB.Recordset
            objADRecordset.LockType = ADODB.LockTypeEnum.adLockOptimistic
            If gobjVELRERIX.TorteTecSelectRecordset(strSQL, objADRecordset, ADODB.LockTypeEnum.adLockOptimistic) Then
                If objADRecordset.RecordCount = 0 Then
                    objAdditionDeduction = New VELRERIX.clsAdditionDeduction
                    With objAdditionDeduction

                        .Addition = False
                        .Description = "Foreign Tax"
                        .Modifiable = False
                        .FKCompany = vlngFKCompany
                        .FKCustomer = GetNoneCustomerRecord
                        .FKBillingRate = GetNoneBillingRateRecord
                        .Display = True

                        ' The deduction is linked to the first department with an empty name; if
                        ' none is found, FKDepartment keeps whatever value the new object starts
                        ' with. This lookup, like the ledger one, uses the current company's key
                        ' rather than vlngFKCompany.
                        objDepartments = New clsDepartments
                        If gobjVELRERIX.TorteTecSelectDepartmentsForCompany(gobjGlobalData.CurrentCompany.PKCompany, objDepartments) Then
                            For Each objDepartment In objDepartments.CollectionObj
                                If objDepartment.DepartmentName = "" Then
                                    .FKDepartment = objDepartment.PKDepartment
                                    Exit For
                                End If
                            Next
                        End If

                        ' The same rule applies to the general ledger: the first ledger with an
                        ' empty description is used.
                        objGeneralLedgers = New clsGeneralLedgers
                        If gobjVELRERIX.TorteTecSelectEntityByFK("GeneralLedger", "Company", gobjGlobalData.CurrentCompany.PKCompany, objGeneralLedgers, "") Then
                            For Each objGeneralLedger In objGeneralLedgers.CollectionObj
                                If objGeneralLedger.GLDescription = "" Then
                                    .FKGeneralLedger = objGeneralLedger.PKGeneralLedger
                                    Exit For
                                End If
                            Next
                        End If

                    End With
                    ' The insert returns the new key, which is stored on the current company
                    ' before that company is written back, so the result reflects the company
                    ' update rather than the insert.
                    If gobjVELRERIX.TorteTecInsertEntity("AdditionDeduction", objAdditionDeduction, lngAddDeducID) Then
                        gobjGlobalData.CurrentCompany.FKAdditionDeductionForiegnTax = lngAddDeducID
                        CreateForiegnTaxDeduction = gobjVELRERIX.TorteTecUpdateEntity("Company", gobjGlobalData.CurrentCompany)
                    End If

                End If

            Else
                CreateForiegnTaxDeduction = True
            End If
        Else
            CreateForiegnTaxDeduction = True
        End If
        Exit Function
ErrHnd:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmCompany.CreateForiegnTaxDeduction"
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function
    ''' <summary>
    ''' Copies the main bank controls onto the given account. The sort-code combo must have a
    ''' selection: with SelectedIndex at -1 the Items lookup fails and the error is re-raised to the
    ''' caller.
    ''' </summary>
    Private Function CopyControlsToBankAccountObject(ByRef robjBankAccount As VELRERIX.clsBankAccount) As Boolean

        Dim objDataItem As DataItem
        Dim lngID As Long

        On Error GoTo ErrHnd

        With robjBankAccount
            objDataItem = CType(cboBankSortCode.Items(cboBankSortCode.SelectedIndex), DataItem)
            lngID = CType(objDataItem.ID, Long)
            .FKLUBank = lngID
            .BankAccountNo = Trim(txtAccountNumber.Text)
            .BankAccountName = Trim(txtCompanyName.Text)
            ' For the two named file formats the roll number is not copied, so any value already
            ' on the object is kept.
            If cboBACSFileFormat.Text <> "Apacs 18" And cboBACSFileFormat.Text <> "Northern Bank" Then
                .BSocRollNo = Trim(txtAutopayReference.Text)
            End If
            .BOBSAutopayNo = Trim(txtAutopayCustomerNumber.Text)
        End With

        CopyControlsToBankAccountObject = True
        Exit Function
ErrHnd:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmCompany.CopyControlsToBankAccountObject"
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function
    ''' <summary>
    ''' Same copy for the HMRC account, except that when nothing is selected the first sort-code
    ''' entry is used, so an empty selection does not raise. The account name still comes from the
    ''' company name, and the autopay fields come from the same text boxes as the main account.
    ''' </summary>
    Private Function CopyControlsToBankAccountHMRCObject(ByRef robjBankAccount As VELRERIX.clsBankAccount) As Boolean

        Dim objDataItem As DataItem
        Dim lngID As Long
        Dim intListItem As Integer

        On Error GoTo ErrHnd

        With robjBankAccount
            If cboHMRCBankSortCode.SelectedIndex < 0 Then
                intListItem = 0
            Else
                intListItem = cboHMRCBankSortCode.SelectedIndex
            End If
            objDataItem = CType(cboHMRCBankSortCode.Items(intListItem), DataItem)

            lngID = CType(objDataItem.ID, Long)
            .FKLUBank = lngID
            .BankAccountNo = Trim(txtHMRCAccountNumber.Text)
            .BankAccountName = Trim(txtCompanyName.Text)
            If cboBACSFileFormat.Text <> "Apacs 18" And cboBACSFileFormat.Text <> "Northern Bank" Then
                .BSocRollNo = Trim(txtAutopayReference.Text)
            End If
            .BOBSAutopayNo = Trim(txtAutopayCustomerNumber.Text)
        End With

        CopyControlsToBankAccountHMRCObject = True
        Exit Function
ErrHnd:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmCompany.CopyControlsToBankAccountHMRCObject"
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function
    ''' <summary>
    ''' Copies every field the library handles for the Company table from vobjCompany into the
    ''' collection element at vlngElement; that element must already exist.
    ''' </summary>
    Private Function CopyCompanyObjectToCollection(ByRef rcolCompanys As clsCompanys, ByVal vlngElement As Integer, ByVal vobjCompany As VELRERIX.clsCompany) As Boolean

        On Error GoTo ErrHnd

        Call gobjVELRERIX.CopyTableObjectValues("Company", vobjCompany, rcolCompanys.Item(vlngElement))

        CopyCompanyObjectToCollection = True
        Exit Function
ErrHnd:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmCompany.CopyCompanyObjectToCollection"
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function
    ''' <summary>
    ''' Rebuilds pay dates, period end dates and start dates for the months in mcolCompanyMonths
    ''' when pay falls on the same day number each month. Each month after the first is the previous
    ''' month's stored date plus one month, so items must be processed in MonthNumber order with
    ''' Item(MonthNumber - 1) already updated. Always returns True; errors propagate to the caller.
    ''' </summary>
    Private Function GenerateTaxMonthsWithSameDates(ByVal vstrPayslipDayNumber As Integer, ByVal vstrPayPeriodEndDate As String) As Boolean

        Dim intMonthNumber As Integer
        Dim objCompanyMonth As VELRERIX.clsCompanyMonth
        Dim strDate As String
        Dim LeapYear As Boolean

        Dim blnEndDateIsBeforeDeadline As Boolean
        Dim blnDatePeriodIncludesFeb As Boolean
        Dim lngDatePayDay As Integer
        Dim lngDatePayDayDivisor As Integer
        Dim lngDayOffset As Integer
        Dim lngDayOfPayslipDate As Integer

        Dim MonthEndIsLastDayOfMonth As Boolean = False

        Dim lngEndDateIn_JulianDays As Integer

        Dim objTALMEVIKClasses As GalneRen.Generic.clsDate

        GenerateTaxMonthsWithSameDates = True

        lngDayOfPayslipDate = vstrPayslipDayNumber

        ' The day number of the period end date is taken from its first two characters, so the
        ' string must be day-first with a two-digit day.
        lngDayOffset = LeftString(vstrPayPeriodEndDate, 2)

        lngEndDateIn_JulianDays = CDate2Julian(vstrPayPeriodEndDate)

        ' End dates earlier than ten months before the hard-coded April cutoff never shift the
        ' month mapping.
        blnEndDateIsBeforeDeadline = lngEndDateIn_JulianDays < CDate2Julian(DateAdd(DateInterval.Month, -10.0#, CDate("06/04/" & "2017")))

        If blnEndDateIsBeforeDeadline Then
            blnDatePeriodIncludesFeb = False
        Else
            ' Otherwise, an end date before the cutoff shifts the mapping when the tax-month combo
            ' is empty or shows "1"; blnEndDateIsBeforeDeadline is only reused here as a
            ' temporary.
            blnEndDateIsBeforeDeadline = CDate2Julian(vstrPayPeriodEndDate) < CDate2Julian("06/04/" & "2017") And cboTaxMonth.Text = "" 'In our terms it is the second month of quater( 7 8 9x )
            If blnEndDateIsBeforeDeadline Then
                blnDatePeriodIncludesFeb = True
            Else
                blnEndDateIsBeforeDeadline = CDate2Julian(vstrPayPeriodEndDate) < CDate2Julian("06/04/" & "2017") And cboTaxMonth.Text = "1" 'In our terms it is the first month of the year (5x 6 7 )
                If blnEndDateIsBeforeDeadline Then
                    blnDatePeriodIncludesFeb = True
                End If
            End If
        End If


        For Each objCompanyMonth In mcolCompanyMonths.CollectionObj

            With objCompanyMonth
                lngDatePayDay = lngDayOfPayslipDate 'that months payslip date
                lngDatePayDayDivisor = lngDayOffset 'that payrun enddate
                ' With the shift, each month is clamped by the length of the month before it, so
                ' month 1 uses the rules for 12 and month 12 uses the February rules of case 11.
                If blnDatePeriodIncludesFeb Then
                    If .MonthNumber - 1 = 0 Then
                        intMonthNumber = 12
                    Else
                        intMonthNumber = .MonthNumber - 1
                    End If
                Else
                    intMonthNumber = .MonthNumber
                End If
                ' Day numbers are clamped to the length of the month being built. For example, a
                ' payslip day of 31 becomes 28 in case 11 of a non-leap year, 29 in a leap year,
                ' and 30 in cases 1, 3, 6 and 8.
                Select Case intMonthNumber
                    Case 11
                        LeapYear = IsLeapYear(Year(.MonthStartDate))
                        'fix the payslip date for feburary date
                        If lngDayOfPayslipDate > 28 Then
                            If LeapYear Then
                                lngDatePayDay = 29
                            Else
                                lngDatePayDay = 28
                            End If
                        End If

                        ' Once MonthEndIsLastDayOfMonth is set it stays True for the rest of the
                        ' loop, and LeapYear keeps the value from the last case-11 month; both are
                        ' passed to the start-date calculation of every later month.
                        If lngDayOffset > 28 And LeapYear = False Then
                            lngDatePayDayDivisor = 28
                            MonthEndIsLastDayOfMonth = True
                        ElseIf lngDayOffset > 29 And LeapYear = True Then
                            lngDatePayDayDivisor = 29
                            MonthEndIsLastDayOfMonth = True
                        End If
                    Case 1, 3, 6, 8
                        If lngDayOfPayslipDate = 31 Then
                            lngDatePayDay = 30
                        End If
                        If lngDayOffset = 31 Then
                            lngDatePayDayDivisor = 30
                        End If
                    Case Else
                        ' Only when the last-day-of-month option is selected is a day of 30
                        ' widened to 31.
                        If radLastDayOfMonth.Checked Then
                            If (lngDayOfPayslipDate = 30) Then
                                lngDatePayDay = 31
                            End If
                            If (lngDayOffset = 30) Then
                                lngDatePayDayDivisor = 31
                            End If
                        End If
                End Select


                ' Month 1 keeps its stored pay date, except that a date in May with a payslip day
                ' over 28 is pulled back to the 28th of April of the same year.
                If .MonthNumber = 1 Then
                    strDate = .PayDate
                    If Month(strDate) = 5 And lngDayOfPayslipDate > 28 Then
                        strDate = "28" & "/04/" & Year(strDate)
                    End If
                Else
                    strDate = DateAdd(DateInterval.Month, 1, mcolCompanyMonths.Item(.MonthNumber - 1).PayDate)
                End If
                ' Replaces the two-digit day at the front of the day-first string. For example,
                ' day 31 applied to a June date gives a string IsDate rejects, so the fallback
                ' uses day 30.
                strDate = RightString("00" + CStr(lngDatePayDay), 2) & Mid$(strDate, 3)
                If IsDate(strDate) Then
                    .PayDate = CDate(strDate)
                Else
                    strDate = RightString("00" + CStr(lngDatePayDay - 1), 2) & Mid$(strDate, 3)
                    .PayDate = CDate(strDate)
                End If

                'that Months Payrun EndDate
                If .MonthNumber = 1 Then
                    strDate = .MonthEndDate
                Else
                    strDate = DateAdd(DateInterval.Month, 1, mcolCompanyMonths.Item(.MonthNumber - 1).MonthEndDate)
                End If

                strDate = RightString("00" + CStr(lngDatePayDayDivisor), 2) & Mid$(strDate, 3)
                If IsDate(strDate) Then
                    .MonthEndDate = CDate(strDate)
                Else
                    strDate = RightString("00" + CStr(lngDatePayDay - 1), 2) & Mid$(strDate, 3)
                    .MonthEndDate = CDate(strDate)
                End If

                ' The start date comes from the library, given the end date, month number,
                ' clamping flag, leap-year flag and the unclamped end-day number.
                objTALMEVIKClasses = New GalneRen.Generic.clsDate
                .MonthStartDate = objTALMEVIKClasses.GetMonthStartDateFromEndDate(CDate(strDate), .MonthNumber, .MonthEndDate, MonthEndIsLastDayOfMonth, LeapYear, lngDayOffset)
            End With
        Next
    End Function
    ''' <summary>
    ''' Rebuilds the tax months when pay falls on a given weekday in a given week of each month;
    ''' vlngWeekNumber counts from 0, so the library receives vlngWeekNumber + 1. As in the
    ''' same-date variant, each month is derived from the previous item, so MonthNumber order
    ''' matters. Always returns True.
    ''' </summary>
    Private Function GenerateTaxMonthsWithDifferentDates(ByVal vlngWeekday As Integer, ByVal vlngWeekNumber As Integer, ByVal vstrPayPeriodEndDate As String) As Boolean

        Dim intMonthNumber As Integer
        Dim objCompanyMonth As VELRERIX.clsCompanyMonth
        Dim dtStart As Date
        Dim strDate As String = " "
        Dim LeapYear As Boolean
        Dim lngWeekdayOfPayslipDate As Integer
        Dim lngDayOffset As Integer
        Dim MonthEndIsLastDayOfMonth As Boolean = False

        Dim objTALMEVIKClasses As GalneRen.Generic.clsDate

        GenerateTaxMonthsWithDifferentDates = True

        ' Unlike the same-date variant, lngDayOffset is clamped in place and never reset, so a
        ' clamp carries into later months. For example, 31 becomes 30 for MonthNumber 2, then the
        ' final branch turns it back to 31 for MonthNumber 3.
        lngDayOffset = LeftString(vstrPayPeriodEndDate, 2)
        With mcolCompanyMonths
            For Each objCompanyMonth In .CollectionObj
                With objCompanyMonth
                    ' The month-length rules are keyed on MonthNumber - 1, the same one-month
                    ' shift the other variant applies only conditionally.
                    If .MonthNumber - 1 = 11 Then
                        LeapYear = IsLeapYear(Year(.MonthStartDate))
                        If lngDayOffset > 28 And LeapYear = False Then
                            lngDayOffset = 28
                            MonthEndIsLastDayOfMonth = True
                        ElseIf lngDayOffset > 29 And LeapYear = True Then
                            lngDayOffset = 29
                            MonthEndIsLastDayOfMonth = True
                        End If
                    ElseIf (.MonthNumber - 1 = 1 Or .MonthNumber - 1 = 3 Or .MonthNumber - 1 = 6 Or .MonthNumber - 1 = 8) Then
                        If lngDayOffset = 31 Then
                            lngDayOffset = 30
                        End If
                    Else
                        If lngDayOffset = 30 Then
                            lngDayOffset = 31
                        End If
                    End If

                    If .MonthNumber = 1 Then
                        strDate = .PayDate
                    Else
                        strDate = DateAdd(DateInterval.Month, 1, mcolCompanyMonths.Item(.MonthNumber - 1).PayDate)
                    End If

                    ' dtStart is the first day of the pay month, built by replacing the day of the
                    ' day-first string with "01".
                    dtStart = CDate("01" + Mid$(strDate, 3))
                    If Weekday(dtStart) = vlngWeekday Then
                        If vlngWeekNumber > 0 And Weekday(dtStart) = vlngWeekday Then
                            lngWeekdayOfPayslipDate = vlngWeekday - Weekday(dtStart) + 7 + (vlngWeekNumber * 7)
                        End If
                    Else
                        lngWeekdayOfPayslipDate = vlngWeekday - Weekday(dtStart) + (vlngWeekNumber * 7)
                    End If
                    If lngWeekdayOfPayslipDate = -1 Then
                        lngWeekdayOfPayslipDate = lngWeekdayOfPayslipDate + 7
                    End If


                    If vlngWeekNumber = 4 Then
                        Select Case .MonthNumber - 1
                            Case 11
                                LeapYear = IsLeapYear(Year(.MonthStartDate))
                                If lngWeekdayOfPayslipDate > 27 And LeapYear = False Then
                                    lngWeekdayOfPayslipDate = lngWeekdayOfPayslipDate - 7
                                ElseIf lngWeekdayOfPayslipDate > 28 And LeapYear = True Then
                                    lngWeekdayOfPayslipDate = lngWeekdayOfPayslipDate - 7
                                End If
                            Case 1, 3, 6, 8
                                If lngWeekdayOfPayslipDate > 29 Then
                                    lngWeekdayOfPayslipDate = lngWeekdayOfPayslipDate - 7
                                End If
                            Case Else
                                If lngWeekdayOfPayslipDate > 30 Then
                                    lngWeekdayOfPayslipDate = lngWeekdayOfPayslipDate - 7
                                End If
                        End Select
                    End If

                    strDate = CStr(DateAdd(DateInterval.Day, lngWeekdayOfPayslipDate, dtStart))

                    objTALMEVIKClasses = New GalneRen.Generic.clsDate
                    ' The pay date comes from the library: week vlngWeekNumber + 1 of the month,
                    ' on weekday vlngWeekday, counted from dtStart.
                    .PayDate = objTALMEVIKClasses.GetDateOfSpecifiedWeekAndDayInTheWeekOfThatMonth(vlngWeekNumber + 1, vlngWeekday, dtStart)
                    ' A pay date on or before one year before the hard-coded April date is moved a
                    ' week later and the user is told, so the April payslip falls inside the tax
                    ' year.
                    If .PayDate <= DateAdd(DateInterval.Year, -1.0#, CDate("2018-04-05")) Then
                        .PayDate = DateAdd(DateInterval.Day, 7, .PayDate)
                        DisplayInformationMessage("Payslip Date for April has been moved forward 1 week," & ControlChars.NewLine & "to make it within this tax year.")
                    End If

                    If .MonthNumber = 1 Then
                        strDate = .MonthEndDate
                    Else
                        strDate = DateAdd(DateInterval.Month, 1, mcolCompanyMonths.Item(.MonthNumber - 1).MonthEndDate)
                    End If

                    ' The end date takes the running, already clamped lngDayOffset as its day.
                    strDate = RightString("00" + CStr(lngDayOffset), 2) & Mid$(strDate, 3)
                    If IsDate(strDate) Then
                        .MonthEndDate = CDate(strDate)
                    Else
                        strDate = RightString("00" + CStr(lngDayOffset), 2) & Mid$(strDate, 3)
                        .MonthEndDate = CDate(strDate)
                    End If

                    objTALMEVIKClasses = New GalneRen.Generic.clsDate
                    ' The start-date calculation receives the original end-day number from
                    ' vstrPayPeriodEndDate, not the clamped one.
                    .MonthStartDate = objTALMEVIKClasses.GetMonthStartDateFromEndDate(CDate(strDate), .MonthNumber, .MonthEndDate, MonthEndIsLastDayOfMonth, LeapYear, CInt(LeftString(vstrPayPeriodEndDate, 2)))
                End With
            Next
        End With
    End Function
    ''' <summary>
    ''' Fills the weekly periods from the first week's payslip and period end dates. Week 1 only
    ''' gets its start date here; its pay and end dates are left unchanged. Week n has both dates
    ''' moved on by (n - 1) * 7 days, so week 3 is 14 days after week 1, and each start date is six
    ''' days before its end. Items 1 to 53 must already exist.
    ''' </summary>
    Private Function GenerateTaxWeeks(ByVal vstrPayslipDate As String, ByVal vstrPayPeriodEndDate As String) As Boolean

        Dim dtPayslipDate As Date
        Dim dtPayPeriodEndDate As Date
        Dim lngWeekIndex As Integer
        Dim strTaxDate As String
        Dim strNewDate As String
        Dim objCompanyWeek As VELRERIX.clsCompanyWeek

        dtPayslipDate = CDate(vstrPayslipDate)
        dtPayPeriodEndDate = CDate(vstrPayPeriodEndDate)
        mcolCompanyWeeks.Item(1).WeekStartDate = DateAdd(DateInterval.Day, -6.0#, dtPayPeriodEndDate)
        For lngWeekIndex = 2 To 53  '53 is included to take account of the 53rd week in 52 week tax year periods
            objCompanyWeek = mcolCompanyWeeks.Item(lngWeekIndex)
            objCompanyWeek.PayDate = Date.FromOADate(dtPayslipDate.ToOADate + ((lngWeekIndex - 1) * 7))
            objCompanyWeek.WeekEndDate = Date.FromOADate(dtPayPeriodEndDate.ToOADate + ((lngWeekIndex - 1) * 7))
            objCompanyWeek.WeekStartDate = DateAdd(DateInterval.Day, -6.0#, objCompanyWeek.WeekEndDate)
            ' The week-53 pay date is capped at the tax-year end date of its own year. That date
            ' is built day-first with the current date separator, taking the year from the last
            ' four characters of the pay date's dd/MM/yyyy text.
            If lngWeekIndex = 53 Then
                strNewDate = RightString(FormatString(CStr(mcolCompanyWeeks.Item(lngWeekIndex).PayDate), "dd/MM/yyyy"), 4)
                strTaxDate = "05" + DateSeparator() + "04" + DateSeparator() + strNewDate
                If mcolCompanyWeeks.Item(lngWeekIndex).PayDate > CDate(strTaxDate) Then
                    mcolCompanyWeeks.Item(lngWeekIndex).PayDate = CDate(strTaxDate)
                End If
            End If

        Next

        GenerateTaxWeeks = True

    End Function
    ''' <summary>
    ''' Rebuilds the two-weekly collection from scratch with 27 periods; item 1 must exist
    ''' beforehand because its company key is read and copied onto every new item. Period n has
    ''' WeekNumber 2n, so the last is 54, and its dates move on by (n - 1) * 14 days: period 3 pays
    ''' 28 days after period 1. Each start date is 13 days before its end. Always returns True.
    ''' </summary>
    Private Function GenerateTaxTwoWeeks(ByVal vstrPayslipDate As String, ByVal vstrPayPeriodEndDate As String) As Boolean

        Dim dtPayslipDate As Date
        Dim dtPayPeriodEndDate As Date
        Dim lngWeekIndex As Integer
        Dim strTaxDate As String
        Dim strNewDate As String
        Dim objCompanyTwoWeek As VELRERIX.clsCompanyTwoWeek
        Dim lngFKCompany As Long

        dtPayslipDate = CDate(vstrPayslipDate)
        dtPayPeriodEndDate = CDate(vstrPayPeriodEndDate)

        lngFKCompany = mcolCompanyTwoWeeks.Item(1).FKCompany

        ' Clearing and adding empty items discards every other value on the old items; only the
        ' company key is carried over.
        mcolCompanyTwoWeeks.Clear()
        mcolCompanyTwoWeeks.Add("")

        mcolCompanyTwoWeeks.Item(1).FKCompany = lngFKCompany
        mcolCompanyTwoWeeks.Item(1).WeekStartDate = DateAdd(DateInterval.Day, -13.0#, dtPayPeriodEndDate)
        mcolCompanyTwoWeeks.Item(1).WeekEndDate = CDate(vstrPayPeriodEndDate)
        mcolCompanyTwoWeeks.Item(1).PayDate = CDate(vstrPayslipDate)
        mcolCompanyTwoWeeks.Item(1).WeekNumber = 2
        For lngWeekIndex = 2 To 27 '27 ( 54 in biweekly terms)
            mcolCompanyTwoWeeks.Add("")
            objCompanyTwoWeek = mcolCompanyTwoWeeks.Item(lngWeekIndex)
            objCompanyTwoWeek.FKCompany = lngFKCompany
            objCompanyTwoWeek.WeekNumber = lngWeekIndex * 2
            objCompanyTwoWeek.PayDate = Date.FromOADate(dtPayslipDate.ToOADate + ((lngWeekIndex - 1) * 14))
            objCompanyTwoWeek.WeekEndDate = Date.FromOADate(dtPayPeriodEndDate.ToOADate + ((lngWeekIndex - 1) * 14))
            objCompanyTwoWeek.WeekStartDate = DateAdd(DateInterval.Day, -13.0#, objCompanyTwoWeek.WeekEndDate)
            ' Period 27 is capped in the same way as week 53, at the tax-year end date of its own
            ' year.
            If lngWeekIndex = 27 Then
                strNewDate = RightString(FormatString(CStr(objCompanyTwoWeek.PayDate), "dd/MM/yyyy"), 4)
                strTaxDate = "05" + DateSeparator() + "04" + DateSeparator() + strNewDate
                objCompanyTwoWeek.WeekNumber = 54
                If objCompanyTwoWeek.PayDate > CDate(strTaxDate) Then
                    objCompanyTwoWeek.PayDate = CDate(strTaxDate)
                End If
            End If
        Next

        GenerateTaxTwoWeeks = True

    End Function
End Class
