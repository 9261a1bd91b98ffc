' Copies the default company record of the section chosen in cboSection onto every company in that
' section, then saves each company and counts the saves that succeed. For each company it also
' updates or inserts its first P35Detail record, may replace its tax district, updates its first
' CompanyExtension record and regenerates its weekly, two-weekly, four-weekly and monthly tax
' periods from the default's first dates. A second routine recalculates the pay date, end date and
' start date of each month held in the form's mcolCompanyMonths collection, deriving each month
' after the first from the month numbered one below it. Both routines work through the shared
' gobjVELRERIX data object.
Option Strict Off
Option Explicit On
Imports VELRERIX

Partial Friend Class frmDefaultCompanyTemplate
    Inherits System.Windows.Forms.Form

    Private Sub SetAllCompaniesDefaultSettings()
        Dim mlngRecordsUpdated As Integer
        Dim mblnData As Boolean
        Dim mobjDataItem As DataItem
        Dim mcolCompanys As New clsCompanys
        Dim mcolDefaultCompanys As clsDefaultCompanys
        Dim mobjDefaultCompany As New clsDefaultCompany
        Dim mcolP35Details As New clsP35Details
        Dim mobjP35Detail As New clsP35Detail
        Dim mcolCompanyExtensions As clsCompanyExtensions
        Dim mcolTaxDistricts As clsTaxDistricts
        Dim mPreviousCursor As Cursor
        Dim mobjCompany As clsCompany
        ' Set the Weeks, 2 Weeks, 4 Weeks, Months
        ' For all companies
        Dim mcolCompanyWeeks As New clsCompanyWeeks
        Dim mcolCompanyTwoWeeks As New clsCompanyTwoWeeks
        Dim mcolCompanyFourWeeks As New clsCompanyFourWeeks
        Dim mcolCompanyMonths As New clsCompanyMonths
        Dim mobjCompanyWeek As New clsCompanyWeek
        Dim mobjCompanyTwoWeek As New clsCompanyTwoWeek
        Dim mobjCompanyFourWeek As New clsCompanyFourWeek
        Dim mobjCompanyMonth As New clsCompanyMonth
        On Error GoTo ErrorHandler
        mPreviousCursor = Cursor.Current
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        ' If nothing is selected the first section in the list is used; with an empty list that
        ' index access fails and control passes to ErrorHandler.
        If cboSection.SelectedIndex >= 0 Then
            mobjDataItem = cboSection.Items(cboSection.SelectedIndex)
        Else
            mobjDataItem = cboSection.Items(0)
        End If
        mblnData = gobjVELRERIX.TorteTecSelectCompaniesBySection(mcolCompanys, CInt(mobjDataItem.ID))
        ' Select the Default Company Record for the Selected Section
        mcolDefaultCompanys = New clsDefaultCompanys
        ' When the section has no DefaultCompany row, mobjDefaultCompany stays the blank object
        ' created at its declaration, and its unset values are what get copied to every company
        ' below. Only the first matching row is used.
        If gobjVELRERIX.TorteTecSelectEntityByFK("DefaultCompany", "Section", CInt(mobjDataItem.ID), mcolDefaultCompanys, "") Then
            mobjDefaultCompany = mcolDefaultCompanys.Item(1)
        End If

        For Each mobjCompany In mcolCompanys.CollectionObj

            ' Pending window messages are processed only when the loop reaches the company whose
            ' key is 111; no other company yields here.
            If mobjCompany.PKCompany = 111 Then
                System.Windows.Forms.Application.DoEvents()
            End If

            mcolP35Details = New clsP35Details
            ' An existing P35Detail is overwritten field by field from the default and saved,
            ' touching only the first record found for the company. Otherwise a new record is
            ' built with FKCompany set so it links to this company. The update and insert results
            ' go into mblnData and do not stop the loop.
            If gobjVELRERIX.TorteTecSelectEntityByFK("P35Detail", "Company", CInt(mobjCompany.PKCompany), mcolP35Details, "") Then
                mcolP35Details.Item(1).P11DDue = mobjDefaultCompany.P11DDue
                mcolP35Details.Item(1).FreeOfTaxPayments = mobjDefaultCompany.FreeOfTaxPayments
                mcolP35Details.Item(1).ExpensesorBenefits = mobjDefaultCompany.ExpensesorBenefits
                mcolP35Details.Item(1).EmpOutOfUK = mobjDefaultCompany.EmpOutOfUK
                mcolP35Details.Item(1).EmpPaidtoThirdParty = mobjDefaultCompany.EmpPaidtoThirdParty
                mcolP35Details.Item(1).ServicePayments = mobjDefaultCompany.ServicePayments
                mblnData = gobjVELRERIX.TorteTecUpdateEntity("P35Detail", mcolP35Details.Item(1))
            Else
                ' Insert New Record
                mobjP35Detail = New clsP35Detail
                mobjP35Detail.P11DDue = mobjDefaultCompany.P11DDue
                mobjP35Detail.FreeOfTaxPayments = mobjDefaultCompany.FreeOfTaxPayments
                mobjP35Detail.ExpensesorBenefits = mobjDefaultCompany.ExpensesorBenefits
                mobjP35Detail.EmpOutOfUK = mobjDefaultCompany.EmpOutOfUK
                mobjP35Detail.EmpPaidtoThirdParty = mobjDefaultCompany.EmpPaidtoThirdParty
                mobjP35Detail.ServicePayments = mobjDefaultCompany.ServicePayments
                mobjP35Detail.FKCompany = CInt(mobjCompany.PKCompany)
                mblnData = gobjVELRERIX.TorteTecInsertEntity("P35Detail", mobjP35Detail, -1)
            End If
            ' Fields set from here on change only the in-memory company; they reach the database
            ' through the TorteTecUpdateEntity call at the end of the loop.
            With mobjDefaultCompany
                mobjCompany.DisplayForenames = .DisplayForenames
                mobjCompany.StaffNoLength = CStr(.StaffNoLength)
                ' Get Tax District
                mcolTaxDistricts = New clsTaxDistricts
                ' The company keeps its own tax district unless that district is found and named
                ' "(None)", in which case it takes the default's district; if the lookup finds
                ' nothing the current key is left as it is.
                If gobjVELRERIX.TorteTecSelectEntity("TaxDistrict", CInt(mobjCompany.FKTaxDistrict), mcolTaxDistricts) Then
                    If mcolTaxDistricts.Item(1).TaxDistrict <> "(None)" Then

                    Else
                        mobjCompany.FKTaxDistrict = .FKTaxDistrict
                    End If
                End If
                mobjCompany.AnnualTaxMonth = .AnnualTaxMonth
                mobjCompany.WeeklyPostponement = .WeeklyPostponement
                mobjCompany.TwoWeeklyPostponement = .TwoWeeklyPostponement
                mobjCompany.FourWeeklyPostponement = .FourWeeklyPostponement
                mobjCompany.MonthlyPostponement = .MonthlyPostponement
                mobjCompany.HMRCPayment = .HMRCPayment
                mobjCompany.NICMethod = .NICMethod
                mobjCompany.SchemeType = .SchemeType
                mobjCompany.FKLUNICode = .FKLUNICode
                mobjCompany.FKLUPaymentMethod = .FKLUPaymentMethod
                mobjCompany.NormalHoursWorked = .NormalHoursWorked
                mobjCompany.StdHours = .StdHours
                mobjCompany.PayRate = .PayRate
                mobjCompany.HolidayHours = .HolidayHours
                mobjCompany.HolsAllowance = .HolsAllowance
                mobjCompany.IrregularPayment = .IrregularPayment
                mobjCompany.AccountOffice = .AccountOffice
                mobjCompany.SERelief = .SERelief
                mobjCompany.DEOFormat = .DEOFormat
                mobjCompany.HMRCPaymentQuarterly = .HMRCPaymentQuarterly
                mobjCompany.EffectiveDateOption = .EffectiveDateOption
                mobjCompany.ShowBACSHeader = .ShowBACSHeader
                mobjCompany.BasicPayAdjustment = .BasicPayAdjustment
                mobjCompany.Salaried = .Salaried
                mobjCompany.CHAPSAdviceIndicator = .CHAPSAdviceIndicator
                mobjCompany.PayifNoHours = .PayifNoHours
                mobjCompany.ExcludeOnHold = .ExcludeOnHold
                mobjCompany.CalculationType = mobjDefaultCompany.CalculationType
                mobjCompany.FKLUPayFrequency = .FKLUPayFrequency
                mobjCompany.FKLUBACSFileFormat = mobjDefaultCompany.FKLUBACSFileFormat
                mobjCompany.Rounding = mobjDefaultCompany.Rounding
                mobjCompany.GLCode = .GLCode
                mobjCompany.GLCodeCompanyLength = .GLCodeCompanyLength
                mobjCompany.GLCodeCompanyPosition = .GLCodeCompanyPosition
                mobjCompany.GLCodeDepartmentLength = .GLCodeDepartmentLength
                mobjCompany.GLCodeDepartmentPosition = .GLCodeDepartmentPosition
                mobjCompany.GLCodeDivisionLength = .GLCodeDivisionLength
                mobjCompany.GLCodeDivisionPosition = .GLCodeDivisionPosition
                mobjCompany.GLCodeEventLength = .GLCodeEventLength
                mobjCompany.GLCodeEventPosition = .GLCodeEventPosition
                mobjCompany.GLCodeLocationLength = .GLCodeLocationLength
                mobjCompany.GLCodeLocationPosition = .GLCodeLocationPosition
                mobjCompany.SinglePayslipPerPage = .SinglePayslipPerPage
                mobjCompany.ForenamesOnPayslip = .ForenamesOnPayslip
                mobjCompany.ShowPayMethod = .ShowPayMethod
                mobjCompany.PrintZeroNetPay = .PrintZeroNetPay
                mobjCompany.PrintSecurityPayslipBoxes = .PrintSecurityPayslipBoxes
                mobjCompany.WindowedOHPZ1 = .WindowedOHPZ1
                mobjCompany.PrintSalutation = .PrintSalutation
                mobjCompany.SuppressTitles = .SuppressTitles
                mobjCompany.ShowHolidayPay = .ShowHolidayPay
                mobjCompany.ShowERNI = .ShowERNI
                mobjCompany.ShowHolidayCredits = .ShowHolidayCredits
                mobjCompany.ShowEmployersPension = .ShowEmployersPension
                mobjCompany.EmailPayslipToEmp = .EmailPayslipToEmp
                mobjCompany.PageThrowSections = .PageThrowSections
                mobjCompany.SupressSupercededP11 = .SupressSupercededP11
                mobjCompany.SuppressTitleShading = .SuppressTitleShading
                mobjCompany.ShowEeCostIRRem = .ShowEeCostIRRem
                mobjCompany.YTDIRRem = .YTDIRRem
                mobjCompany.FKPayslipReport = .FKPayslipReport
                mobjCompany.ShowAddressOnPayrollLabels = .ShowAddressOnPayrollLabels
                mobjCompany.CalcAuditNINetRebate = .CalcAuditNINetRebate
                mobjCompany.ThreePartP45Stat = .ThreePartP45Stat
                ' BACSListDates is held in the CompanyExtension row rather than the company, so it
                ' is saved separately and at once; a company with no extension row gets no change
                ' here, and this update's result does not affect the count.
                mcolCompanyExtensions = New clsCompanyExtensions
                If gobjVELRERIX.TorteTecSelectEntityByFK("Companyextension", "Company", CInt(mobjCompany.PKCompany), mcolCompanyExtensions, "") Then
                    mcolCompanyExtensions.Item(1).BACSListDates = .BACSListDates
                    If gobjVELRERIX.TorteTecUpdateEntity("CompanyExtension", mcolCompanyExtensions.Item(1)) Then

                    End If
                End If
                ' The quarterly report text depends on the company's own PayDirect flag, so
                ' companies in one section can end up with different texts from the same default.
                If mobjCompany.PayDirect = True Then
                    mobjCompany.QuarterlyRptText = .QuarterlyRptTextPayDirect
                Else
                    mobjCompany.QuarterlyRptText = .QuarterlyRptTextNotPD
                End If

            End With

            ' Period generation takes the default's first payslip and period-end dates for each
            ' frequency plus the company key, and it runs for every company whether or not the
            ' company save below succeeds.
            GenerateTaxWeeks(mobjDefaultCompany.FirstWeeklyPayslipDate, mobjDefaultCompany.FirstWeeklyPayPeriodEndDate, mobjCompany.PKCompany)
            GenerateTaxTwoWeeks(mobjDefaultCompany.FirstTwoWeeklyPayslipDate, mobjDefaultCompany.FirstTwoWeeklyPayPeriodEndDate, mobjCompany.PKCompany)
            GenerateTaxFourWeeks(mobjDefaultCompany.FirstFourWeeklyPayslipDate, mobjDefaultCompany.FirstFourWeeklyPayPeriodEndDate, mobjCompany.PKCompany)
            ' Option _optMonthRepeatedType_0 chooses GenerateTaxMonthsWithSameDates with
            ' DateOfEachMonth; any other choice passes the default's DayOfWeek plus one and its
            ' WeekNumberOfMonth, so a stored 4 is passed as 5.
            If _optMonthRepeatedType_0.Checked = True Then
                GenerateTaxMonthsWithSameDates(mobjDefaultCompany.DateOfEachMonth, mobjDefaultCompany.FirstMonthlyPayPeriodEndDate, mobjCompany.PKCompany)
            Else
                GenerateDefaultTaxMonthsWithDifferentDates(CInt(mobjDefaultCompany.DayOfWeek + 1), CInt(mobjDefaultCompany.WeekNumberOfMonth), mobjDefaultCompany.FirstMonthlyPayPeriodEndDate, mobjCompany.PKCompany)
            End If

            ' Only a Sent portal status is moved to SendAndUpdate; any other status is saved
            ' unchanged.
            If mobjCompany.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then mobjCompany.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
            ' mlngRecordsUpdated counts only companies whose final save returns True, so the
            ' message can report fewer than the number of companies in the section.
            If gobjVELRERIX.TorteTecUpdateEntity("Company", mobjCompany) Then
                ' All OK
                mlngRecordsUpdated += 1
            End If


        Next


        DisplayInformationMessage(mlngRecordsUpdated & " Companies updated")

        ' The cursor captured before the work is restored here, on the path that completes the
        ' loop.
        Cursor.Current = mPreviousCursor
        Exit Sub
ErrorHandler:
        With Err()
            ' Every error is raised again to the caller, which ends the loop. Companies already
            ' saved stay saved. Only errors whose source is "NORSAVEL", in any case, are given
            ' this method's name.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmDefaultCompany.SetAllCompaniesDefaultSettings"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub


    ''' <summary>
    ''' Rebuilds each month of mcolCompanyMonths, a class-level collection rather than a parameter,
    ''' so its pay date falls on a given weekday of a given week and its period ends on the day of
    ''' month taken from vstrPayPeriodEndDate. Month 11 is treated as February and months 1, 3, 6
    ''' and 8 as the 30-day months. Each month after the first reads the PayDate and MonthEndDate of
    ''' the month numbered one lower as they stand when it is reached.
    ''' </summary>
    Private Function GenerateTaxMonthsWithDifferentDates(ByVal vlngWeekday As Integer, ByVal vlngWeekNumber As Integer, ByVal vstrPayPeriodEndDate As String) As Boolean

        Dim mblnData As Boolean
        Dim mdteDate As Date
        Dim mintWeekday As Integer
        Dim mlngdiff As Integer
        Dim mintPayDay As Integer
        Dim mintAlteredPayDay As Integer
        Dim mblnIsLeap As Boolean
        Dim mblnAltered As Boolean
        Dim mstrDate As String

        mblnData = True
        ' The pay day is the first two characters of the end date string, so the string must begin
        ' with a two-digit day; for example "31/03/..." gives 31.
        mintPayDay = CInt(LeftString(vstrPayPeriodEndDate, 2))
        Dim mobjPayMonth As clsCompanyMonth
        Dim mstrFirstpaydate As String
        Dim mobjNewMonth As clsCompanyMonth
        ' Always set the first date of the Next month to the
        ' Last date of the last month
        For Each mobjPayMonth In mcolCompanyMonths.CollectionObj
            mobjNewMonth = mobjPayMonth
            ' The SECOND month will have a Start Date according to the Payday

            ' Deal with the first pay-day on 31st
            mintAlteredPayDay = mintPayDay

            ' The pay day is fitted to each month's length: in February it is capped at 28, or 29
            ' in a leap year, and mblnAltered is set; in the 30-day months 31 becomes 30; in the
            ' rest 30 becomes 31, so a pay day of 30 ends May on the 31st.
            Select Case mobjNewMonth.MonthNumber
                Case 11 ' February
                    mblnIsLeap = IsLeapYear(Year(mobjNewMonth.MonthStartDate))
                    If mintAlteredPayDay > 28 And Not mblnIsLeap Then
                        mintAlteredPayDay = 28
                        mblnAltered = True
                    ElseIf mintAlteredPayDay > 29 And mblnIsLeap Then
                        mintAlteredPayDay = 29
                        mblnAltered = True
                    End If
                Case 1, 3, 6, 8 ' April, June, September, November
                    If mintAlteredPayDay = 31 Then mintAlteredPayDay = 30
                Case Else
                    If mintAlteredPayDay = 30 Then mintAlteredPayDay = 31
            End Select

            'End of deal with the pay-day on the 31st

            If mobjNewMonth.MonthNumber = 1 Then
                mstrFirstpaydate = mobjNewMonth.PayDate
            Else
                ' Later months start from the previous month's pay date moved on one month; its
                ' day is then replaced by "01" to find which weekday the month begins on.
                mstrFirstpaydate = DateAdd(DateInterval.Month, 1, mcolCompanyMonths(mobjPayMonth.MonthNumber - 1).PayDate)
            End If
            ' Temporarily date for Weekday
            mdteDate = CDate("01" & Mid(mstrFirstpaydate, 3))

            mintWeekday = Weekday(mdteDate)

            ' The offset reaches the first matching weekday on or after the 1st, then adds whole
            ' weeks, so vlngWeekNumber 0 means the first occurrence. For example, a month starting
            ' on weekday 4 with target 6 and week 1 gives 6 - 4 + 7 = 9, which is the 10th.
            If mintWeekday > vlngWeekday Then
                mlngdiff = vlngWeekday - mintWeekday + 7 + (vlngWeekNumber * 7)
            Else
                mlngdiff = vlngWeekday - mintWeekday + (vlngWeekNumber * 7)
            End If

            ' Week number 4 can run past the month's last day, so it is pulled back a week to the
            ' last occurrence. For example, a 30-day month starting on weekday 2 with target 1
            ' gives 1 - 2 + 7 + 28 = 34, which is over 29, so it becomes 27 and the pay date is
            ' the 28th.
            If vlngWeekNumber = 4 Then
                Select Case mobjNewMonth.MonthNumber
                    Case 11 ' February
                        mblnIsLeap = IsLeapYear(Year(mobjNewMonth.MonthStartDate))
                        If mlngdiff > 27 And Not mblnIsLeap Then
                            mlngdiff -= 7
                        ElseIf mlngdiff > 28 And mblnIsLeap Then
                            mlngdiff -= 7
                        End If
                    Case 1, 3, 6, 8 ' April, June, September, November
                        If mlngdiff > 29 Then mlngdiff -= 7
                    Case Else
                        If mlngdiff > 30 Then mlngdiff -= 7
                End Select

            End If
            mstrDate = DateAdd(DateInterval.Day, mlngdiff, mdteDate)

            If IsDate(mstrDate) Then
                mobjNewMonth.PayDate = mstrDate
            Else
                mstrDate = DateAdd(DateInterval.Day, mlngdiff, mdteDate)
                mobjNewMonth.PayDate = CDate(mstrDate)
            End If

            ' A pay date on or before the day one year before the fixed constant in this
            ' comparison is moved a week later and a message is shown; the check runs for every
            ' month, not only April.
            If mobjNewMonth.PayDate <= DateAdd(DateInterval.Year, -1, CDate("2018-04-05")) Then
                mobjNewMonth.PayDate = DateAdd(DateInterval.Day, 7, mobjNewMonth.PayDate)
                DisplayInformationMessage("Payslip Date for April has been moved forward 1 week," & vbCrLf & "to make it within this tax year.")
            End If
            If mobjNewMonth.MonthNumber = 1 Then
                mstrFirstpaydate = mobjNewMonth.MonthEndDate
            Else
                ' The end date is chained the same way: the previous month's end is moved on one
                ' month and its day is replaced by the fitted pay day. For example, April ending
                ' on the 30th with pay day 31 gives 30 May, which becomes 31 May.
                mstrFirstpaydate = DateAdd(DateInterval.Month, 1, mcolCompanyMonths.Item(mobjPayMonth.MonthNumber - 1).MonthEndDate)
            End If
            mstrDate = RightString("00" & mintAlteredPayDay, 2) & Mid(mstrFirstpaydate, 3)
            If IsDate(mstrDate) Then
                mobjNewMonth.MonthEndDate = CDate(mstrDate)
            Else
                mstrDate = RightString("00" & mintAlteredPayDay, 2) & Mid(mstrFirstpaydate, 3)
                mobjNewMonth.MonthEndDate = CDate(mstrDate)
            End If

            ' The start is first set to one month before the end date, then adjusted so it lands
            ' the day after the previous month's end. For example, June ending on the 30th starts
            ' at 30 May, gets 1 here because its end day is 30, then 1 more below, giving 1 June
            ' after May ended on the 31st.
            mobjNewMonth.MonthStartDate = DateAdd(DateInterval.Month, -1, CDate(mstrDate))


            ' To deal with the day of the start of the new month
            ' When the end day of the old month is 30
            ' Take into account LEAP YEARS !!
            Select Case mobjPayMonth.MonthNumber
                Case 1, 3, 6, 8
                    If CDbl(LeftString(mobjNewMonth.MonthEndDate, 2)) = 30 Then
                        mobjNewMonth.MonthStartDate = DateAdd(DateInterval.Day, 1, mobjNewMonth.MonthStartDate)
                    End If

                ' For February with pay day 31 in a non-leap year, the month ends on 28 Feb; the
                ' start of 28 Jan gets 3 days plus the 1 below, giving 1 Feb after January's 31st.
                ' With pay day 29 it gets 1 plus 1, giving 30 Jan after January ended on the 29th.
                Case 11
                    If mblnAltered And mblnIsLeap Then
                        mobjNewMonth.MonthStartDate = DateAdd(DateInterval.Day, 2, mobjNewMonth.MonthStartDate)
                    ElseIf mblnAltered And Not mblnIsLeap Then
                        If mintPayDay = 29 Then
                            mobjNewMonth.MonthStartDate = DateAdd(DateInterval.Day, 1, mobjNewMonth.MonthStartDate)
                        Else
                            mobjNewMonth.MonthStartDate = DateAdd(DateInterval.Day, 3, mobjNewMonth.MonthStartDate)
                        End If
                    End If
            End Select
            ' Add ONE Day
            ' So that the start date is after the END DATE of the PREVIOUS PERIOD
            mobjNewMonth.MonthStartDate = DateAdd(DateInterval.Day, 1, mobjNewMonth.MonthStartDate)

            ' The same cutoff as for the pay date applies here: a start date on or before it moves
            ' a week later, this time without a message.
            If mobjNewMonth.MonthStartDate <= DateAdd(DateInterval.Year, -1, CDate("2018-04-05")) Then
                mobjNewMonth.MonthStartDate = DateAdd(DateInterval.Day, 7, mobjNewMonth.MonthStartDate)
            End If

        Next

        ' mblnData is set True at the start and never changed, so the function always returns
        ' True.
        Return mblnData

    End Function

End Class
