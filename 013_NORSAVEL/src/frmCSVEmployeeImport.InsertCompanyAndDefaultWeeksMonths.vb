' Creates the company and employee records needed during a CSV employee import. InsertCompany
' works out a section, a BACS file format and a payslip report, then inserts a contact and the
' company. Only after the company insert succeeds does it build the company's weekly, two-weekly,
' four-weekly and monthly pay calendars, and then add the P35 detail, ledger, none records, user
' company, company link and extension rows. The calendar builder fills four form-level collections
' from the tax year's period weeks and months, overrides the first period from the section's
' default company settings, and passes each collection to a generator. InsertEmployee separately
' inserts one employee and an opening pay history row.
Imports NORSAVEL.modDeclarations
Imports NORSAVEL.modGeneric
Imports VELRERIX
Imports ADODB
Imports NORSAVEL.modLookUps

Partial Friend Class frmCSVEmployeeImport
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' These four collections are shared with SetDefaultCompanyWeeksMonths and the generators it
    ''' calls. They are cleared and added to there but never created, so each must already hold an
    ''' instance before that method runs.
    ''' </summary>
    Private mcolCompanyMonths As clsCompanyMonths
    Private mcolCompanyWeeks As clsCompanyWeeks
    Private mcolCompanyTwoWeeks As clsCompanyTwoWeeks
    Private mcolCompanyFourWeeks As clsCompanyFourWeeks
    ''' <summary>
    ''' Fills robjCompany in place and returns its new key in rlngPKCompany. The result depends only
    ''' on the chain from the contact insert through the company extension insert. The section
    ''' insert, ledger insert and P35 insert do not decide it: their results are either overwritten
    ''' or not kept.
    ''' </summary>
    Public Function InsertCompany(ByVal vlngPKBankAccount As Long, ByVal vlngFKTitle As Long, ByRef rlngPKCompany As Long, ByVal vlngFKLUPayFrequency As Long, ByRef robjCompany As clsCompany) As Boolean

        'Purpose : This function gets passed a Company object.
        '          A company is created. The company Id is returned to the calling code.
        '          A new Id is only reserved if the function returns True.

        Const ThisProcedure As String = "frmCSVEmployeeImport.InsertCompany"
        Dim lstrSQLStatement As String
        Dim lblnResult As Boolean
        Dim lobjContact As New clsContact
        Dim lrecW4CompanyData As New ADODB.Recordset
        Dim lobjP35Detail As New clsP35Detail
        Dim lobjReports As New clsReports
        Dim lobjCompanyExtension As New clsCompanyExtension
        Dim lobjLUBACSFileFormats As clsLUBACSFileFormats
        Dim lobjLUBACSFileFormat As clsLUBACSFileFormat
        Dim lintPKPayslipReport As Integer
        Dim lstrMessage As String
        Dim llngPKContact As Long
        Dim llngPKSection As Long
        Dim lobjGeneralLedger As clsGeneralLedger
        Dim lobjSection As clsSection

        On Error GoTo Error_Trap

        robjCompany.FKLUPayFrequency = vlngFKLUPayFrequency
        robjCompany.FKBankAccount = vlngPKBankAccount
        lobjContact.FKLUTitle = vlngFKTitle

        ' A section already on the current company is reused. Otherwise the '(None)' section is
        ' looked up by name, and is created as a non-modifiable row when it is absent.
        If gobjGlobalData.CurrentCompany.FKSection > 0 Then
            robjCompany.FKSection = gobjGlobalData.CurrentCompany.FKSection
        Else
            ' Use the (None) section, creating it if it does not exist
            lstrSQLStatement = "select lngPKSection from tblSection where strSection = '(None)'"
            lrecW4CompanyData = New ADODB.Recordset
            lblnResult = gobjVELRERIX.TorteTecSelectRecordset(lstrSQLStatement, lrecW4CompanyData, ADODB.LockTypeEnum.adLockReadOnly)
            ' BOF and EOF both being true means the query returned no rows.
            If Not (lrecW4CompanyData.BOF And lrecW4CompanyData.EOF) Then
                llngPKSection = CLng(lrecW4CompanyData.Fields("lngPKSection").Value)
            Else
                lobjSection = New clsSection
                With lobjSection
                    .Modifiable = False
                    .Description = "(None)"
                    .Section = "(None)"
                End With
                lblnResult = gobjVELRERIX.TorteTecInsertEntity("Section", lobjSection, llngPKSection)
            End If
            ' The recordset is closed on both branches, including when a new section was inserted
            ' instead of read.
            lrecW4CompanyData.Close()
            robjCompany.FKSection = llngPKSection
        End If

        lobjLUBACSFileFormats = New clsLUBACSFileFormats
        ' Only the lookup row whose text is exactly 'Standard Format' is used. If none matches,
        ' the company keeps its current value. SetDefaultValues runs afterwards on the same
        ' object, so it can still change this field.
        lblnResult = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUBACSFileFormat", clsQTACBL.TorteTecFieldSelectionEnum.All, lobjLUBACSFileFormats, False, False)
        For Each lobjLUBACSFileFormat In lobjLUBACSFileFormats.CollectionObj
            If lobjLUBACSFileFormat.BACSFileFormat = "Standard Format" Then
                robjCompany.FKLUBACSFileFormat = lobjLUBACSFileFormat.PKLUBACSFileFormat
                Exit For
            End If
        Next

        SetDefaultValues(robjCompany, lobjCompanyExtension, lobjP35Detail)

        ' -1 marks an unset payslip report. In that case the report identified by 15 among the
        ' loaded report records becomes the default.
        If robjCompany.FKPayslipReport = -1 Then
            SelectReportRecords(lobjReports)
            IdentifyReportRecord(15, lobjReports, lintPKPayslipReport)
            robjCompany.FKPayslipReport = lintPKPayslipReport
        End If

        ' The contact must exist first, because its new key becomes the company's FKContact. If
        ' the contact insert fails, the company is not inserted at all.
        If gobjVELRERIX.TorteTecInsertEntity("Contact", lobjContact, llngPKContact) Then
            ' Assign the Primary Key of the newly inserted contact
            robjCompany.FKContact = llngPKContact

            ' The Font size default value is 10
            robjCompany.FontSize = 10

            ' The calendar, P35, ledger and link rows all need the new company key, so they are
            ' created only after this insert returns it.
            If gobjVELRERIX.TorteTecInsertEntity("Company", robjCompany, rlngPKCompany) Then
                ' insert Company Weeks, Twoweeks, fourweeks and months
                SetDefaultCompanyWeeksMonths(rlngPKCompany)
                ' The key is narrowed to Integer for the dependent objects. A key above the
                ' Integer range raises an overflow, which goes to Error_Trap.
                lobjP35Detail.FKCompany = CInt(rlngPKCompany)

                ' This result is overwritten further down, so a failed P35 insert does not change
                ' the value the function returns.
                lblnResult = gobjVELRERIX.TorteTecInsertEntity("P35Detail", lobjP35Detail)

                ' A blank code and a blank description form the company's default ledger entry.
                ' InsertGLRecord writes the new ledger key back into this object.
                lobjGeneralLedger = New clsGeneralLedger
                With lobjGeneralLedger
                    .FKCompany = CInt(rlngPKCompany)
                    .GLCode = ""
                    .GLDescription = ""
                    .Modifiable = True
                End With

                ' Insert a none record into GL ledger.
                InsertGLRecord(lobjGeneralLedger)

                ' Insert None records for the new Company.
                If frmCompany.InsertNoneRecordsForCompany(CInt(rlngPKCompany)) Then
                    ' Insert The UserCompany record.
                    If frmCompany.InsertUserCompany(CInt(rlngPKCompany)) Then
                        ' Insert the CompanyLink Record.
                        If frmCompany.InsertCompanyLink(CInt(rlngPKCompany)) Then
                            'Insert Company Extension record - Added for BACS file Naming Convention
                            lobjCompanyExtension.FKCompany = rlngPKCompany
                            ' Each nested step runs only when the previous one succeeded, and each
                            ' failure branch records a message naming the step that failed. The
                            ' extension row carries the company key assigned just above.
                            If gobjVELRERIX.TorteTecInsertEntity("Companyextension", lobjCompanyExtension) Then
                                lblnResult = True
                            Else
                                'Insert failed
                                lblnResult = False
                                lstrMessage = "Company Extension could not be inserted"
                            End If
                        Else
                            lblnResult = False
                            lstrMessage = "Company Link could not be inserted"
                        End If
                    Else
                        lstrMessage = "User Companies could not be inserted"
                        lblnResult = False
                    End If
                Else
                    lblnResult = False
                    lstrMessage = "Related Division, Department, Location and GL Code details could not be inserted"
                End If
            Else
                lblnResult = False
                lstrMessage = "Company details could not be inserted"
            End If
        Else
            lblnResult = False
            lstrMessage = "FBI Contact details could not be inserted"
        End If

        ' Reached on the normal path. Without it, execution would continue into the error handler
        ' below.
        Return lblnResult

' An error whose source is the application's own title is relabelled with this procedure's name
' before it is re-raised. Errors from any other source keep their original source.
Error_Trap:
        With Err()
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = ThisProcedure
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Completes robjEmployee with the passed keys and period values, inserts it, and then inserts
    ''' one salaried pay history row for it. Returns False as soon as either insert fails.
    ''' </summary>
    Public Function InsertEmployee(ByVal vlngPKBankAccount As Long, ByVal vlngPKLocation As Long, ByVal vlngPKDepartment As Long, ByVal vlngPKDivision As Long, ByVal vlngPKCompany As Long, ByVal vlngFKLUVPDBName As Long, ByVal vlngFKLUPaymentMethod As Long, ByVal vlngPKLUPayFrequency As Long, ByVal vdblBFTaxablePay As Double, ByVal vintPeriodNo As Integer, ByVal vobjDefaultCompany As clsDefaultCompany, ByRef robjEmployee As clsEmployee, ByRef rlngPKEmployee As Long) As Boolean

        'Purpose : This function gets passed a Employee object.
        '          A employee is created. The employee Id is returned to the calling code.
        '          A new Id is only reserved if the function returns True.

        Const ThisProcedure As String = "frmCSVEmployeeImport.InsertEmployee"
        Dim lblnResult As Boolean
        Dim lintPayrollStatusPK As Integer

        On Error GoTo Error_Trap

        Dim lobjLUPayrollStatuss As New clsLUPayrollStatuss

        ' The payroll status lookup is loaded on every call, even when the employee already has a
        ' status.
        SelectLUPayrollStatusRecords(lobjLUPayrollStatuss)

        ' (If all of the following conditions hold :
        ' The Payroll group is not already set (i.e. is 0)
        ' ...) Then Default the Payroll group to "Active".
        If robjEmployee.FKLUPayrollStatus = 0 Then
            ' Only an unset status of 0 is defaulted. When no 'Active' row exists, the status
            ' stays 0 and the insert still goes ahead.
            If IdentifyLUPayrollStatusRecord("Active", lobjLUPayrollStatuss, lintPayrollStatusPK) = True Then
                ' Record found.
                robjEmployee.FKLUPayrollStatus = lintPayrollStatusPK
            Else
                '  Not found - hence leave the payroll group blank. 
                '  Although while going to the payroll summary screen will give a warning.
            End If
        End If

        robjEmployee.FKBankAccount = vlngPKBankAccount
        robjEmployee.QPayMode = True
        robjEmployee.FKLocation = vlngPKLocation
        robjEmployee.FKDepartment = vlngPKDepartment
        robjEmployee.FKDivision = vlngPKDivision
        robjEmployee.FKCompany = vlngPKCompany

        robjEmployee.FKLUVPDBName = vlngFKLUVPDBName
        robjEmployee.FKLUPaymentMethod = vlngFKLUPaymentMethod
        ' Added Last PayWM default value.
        robjEmployee.LastPayWM = vintPeriodNo
        ' The last pay period and the last tax period both take the same period number passed by
        ' the caller.
        robjEmployee.LastTaxWM = vintPeriodNo

        lblnResult = gobjVELRERIX.TorteTecInsertEntity("Employee", robjEmployee, rlngPKEmployee)
        ' Exit Function without assigning a value returns the Boolean default False, and the pay
        ' history insert is skipped.
        If Not lblnResult Then
            lblnResult = False
            Exit Function
        End If

        ' Insert a PayHistory record for the employee.
        Dim lobjPayHistory As New clsPayHistory
        lobjPayHistory.FKEmployee = CInt(rlngPKEmployee)
        lobjPayHistory.FKPayFrequency = CInt(vlngPKLUPayFrequency)
        ' The brought-forward taxable pay is spread evenly over the periods so far, so 5200 at
        ' period 4 gives a rate of 1300. The division is floating point, so a period number of 0
        ' gives an infinite or undefined rate instead of an error.
        lobjPayHistory.PayRate = vdblBFTaxablePay / vintPeriodNo
        lobjPayHistory.Salaried = True
        ' The calculation type comes from the default company passed in, not from the employee.
        lobjPayHistory.CalculationType = CInt(vobjDefaultCompany.CalculationType)
        lblnResult = gobjVELRERIX.TorteTecInsertEntity("Payhistory", lobjPayHistory)
        If Not lblnResult Then
            lblnResult = False
            Exit Function
        End If

        Return lblnResult

Error_Trap:
        With Err()
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = ThisProcedure
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Inserts the ledger row, then reads back the most recent GeneralLedger key and stores it in
    ''' robjGeneralLedger.PKGeneralLedger. This relies on the latest row being the one just
    ''' inserted, because this insert call returns no key.
    ''' </summary>
    Public Function InsertGLRecord(ByRef robjGeneralLedger As clsGeneralLedger) As Boolean

        'Purpose : Insert Gl code Record.

        Const ThisProcedure As String = "frmCSVEmployeeImport.InsertGLRecord"
        Dim lblnResult As Boolean
        Dim lobjGeneralLedgers As clsGeneralLedgers

        On Error GoTo Error_Trap

        'Insert GL code
        lblnResult = gobjVELRERIX.TorteTecInsertEntity("GeneralLedger", robjGeneralLedger)

        If lblnResult Then

            lobjGeneralLedgers = New clsGeneralLedgers
            lblnResult = gobjVELRERIX.TorteTecSelectEntityLatest("GeneralLedger", clsQTACBL.TorteTecFieldSelectionEnum.Key, lobjGeneralLedgers)

            If lblnResult Then
                ' Obtain the insert GL code PK
                robjGeneralLedger.PKGeneralLedger = lobjGeneralLedgers(1).PKGeneralLedger
                lobjGeneralLedgers.Clear()
            End If
            lobjGeneralLedgers = Nothing
        End If

        Return lblnResult

Error_Trap:
        With Err()
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = ThisProcedure
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Builds the new company's pay calendars for the current tax year. It loads the default
    ''' company settings, copies the tax year's period weeks and months into the form-level
    ''' collections, overrides each first period with the default dates, and hands each collection
    ''' to its generator. End-of-year totals are inserted last. Callers in this class ignore the
    ''' return value.
    ''' </summary>
    Private Function SetDefaultCompanyWeeksMonths(ByVal vlngPKCompany As Long) As Boolean
        Const ThisProcedure As String = "frmCSVEmployeeImport.SetDefaultValues"
        Dim lobjDefaultCompany As New clsDefaultCompany
        Dim lobjCompanyTwoWeek As New clsCompanyTwoWeek
        Dim lobjCompanyFourWeek As New clsCompanyFourWeek

        On Error GoTo Error_Trap

        Dim lblnResult As Boolean
        Dim lintcount As Integer
        Dim lintcounter As Integer
        Dim intcount As Integer
        Dim intcount2 As Integer
        Dim lobjPeriodMonths As clsPeriodMonths
        Dim lobjPeriodWeeks As clsPeriodWeeks
        Dim lstrWeekEndDate As String
        Dim lintTaxYearPK As Integer
        Dim lobjSections As clsSections
        Dim lobjprevCompanyTwoWeek As clsCompanyTwoWeek
        Dim lobjprevCompanyFourWeek As clsCompanyFourWeek
        Dim lintPKSectionNone As Integer
        Dim lobjCompanyWeek As clsCompanyWeek
        Dim lobjCompanyMonth As clsCompanyMonth
        Dim lobjDefaultCompanys As New clsDefaultCompanys

        ' Get the default Week and Month information from the Default Company table for the current section.
        lblnResult = gobjVELRERIX.TorteTecSelectEntityByFK("DefaultCompany", "Section", CInt(gobjGlobalData.CurrentUser.FKCurrentSection), lobjDefaultCompanys)
        If lblnResult Then
            lobjDefaultCompany = lobjDefaultCompanys(1)
        Else
            ' No record for the current Section, so get the default Week and Month information from the Default Company table for the new/None section.
            lobjSections = New clsSections
            SelectSectionRecords(lobjSections)
            ' See if there is a None record for Section.
            IdentifySectionRecord("(None)", lobjSections, lintPKSectionNone)
            lblnResult = gobjVELRERIX.TorteTecSelectEntityByFK("DefaultCompany", "Section", lintPKSectionNone, lobjDefaultCompanys)
            If lblnResult Then
                lobjDefaultCompany = lobjDefaultCompanys(1)
            End If
        End If

        ' Get the Week information for the Current Tax Year.
        lintTaxYearPK = gobjGlobalData.PKLUTaxYear

        lobjPeriodWeeks = New clsPeriodWeeks
        lblnResult = gobjVELRERIX.TorteTecSelectPeriodWeeksForTaxYear(lintTaxYearPK, lobjPeriodWeeks)
        ' Clearing first keeps rows from an earlier company out of the collection when this form
        ' creates more than one company.
        mcolCompanyWeeks.Clear()

        ' One company week is made per period week, copying its number and its dates.
        For lintcount = 1 To lobjPeriodWeeks.Count
            lobjCompanyWeek = mcolCompanyWeeks.Add()
            With lobjCompanyWeek
                .FKCompany = CInt(vlngPKCompany)
                .WeekNumber = lobjPeriodWeeks(lintcount).WeekNumber
                .WeekStartDate = lobjPeriodWeeks(lintcount).WeekStartDate
                .WeekEndDate = lobjPeriodWeeks(lintcount).WeekEndDate
                .PayDate = lobjPeriodWeeks(lintcount).PayDate
            End With
        Next lintcount

        ' Item 1 must exist, so the tax year needs at least one period week; an empty set fails
        ' here and goes to Error_Trap. The first week's pay date and end date come from the
        ' defaults and are also passed to GenerateTaxWeeks as its starting point.
        mcolCompanyWeeks.Item(1).PayDate = lobjDefaultCompany.FirstWeeklyPayslipDate
        mcolCompanyWeeks.Item(1).WeekEndDate = lobjDefaultCompany.FirstWeeklyPayPeriodEndDate

        GenerateTaxWeeks(lobjDefaultCompany.FirstWeeklyPayslipDate, lobjDefaultCompany.FirstWeeklyPayPeriodEndDate, mcolCompanyWeeks)


        mcolCompanyTwoWeeks.Clear()
        ' Two Weeks
        For intcount2 = 2 To lobjPeriodWeeks.Count Step 2
            lobjCompanyTwoWeek = mcolCompanyTwoWeeks.Add()
            With lobjCompanyTwoWeek
                .FKCompany = CInt(vlngPKCompany)
                .WeekNumber = lobjPeriodWeeks(intcount2).WeekNumber
                .WeekStartDate = lobjPeriodWeeks(intcount2 - 1).WeekStartDate
                .WeekEndDate = lobjPeriodWeeks(intcount2).WeekEndDate
                .PayDate = lobjPeriodWeeks(intcount2).PayDate
            End With
        Next intcount2

        ' One extra period follows the last pair. It is numbered one above that pair, starts the
        ' day after the pair ends, and ends and is paid on day 05 of month 04 in the year of the
        ' pair's pay date. With 52 weeks this is period 53, and the collection holds 27 items. If
        ' no pair was made, lobjCompanyTwoWeek is Nothing and this line fails into Error_Trap.
        lobjprevCompanyTwoWeek = mcolCompanyTwoWeeks.Add()
        With lobjprevCompanyTwoWeek
            .WeekNumber = lobjCompanyTwoWeek.WeekNumber + 1
            .WeekStartDate = DateAdd(DateInterval.Day, 1, lobjCompanyTwoWeek.WeekEndDate)
            ' The year is the last four characters of the pay date formatted as day/month/year.
            ' CDate parses the new string using the current culture, so it is read as day then
            ' month only where the culture orders dates that way.
            lstrWeekEndDate = RightString(FormatString(CStr(lobjCompanyTwoWeek.PayDate), "dd/MM/yyyy"), 4)
            .WeekEndDate = CDate("05" & DateSeparator() & "04" & DateSeparator() & lstrWeekEndDate)
            .PayDate = CDate("05" & DateSeparator() & "04" & DateSeparator() & lstrWeekEndDate)
            .FKCompany = CInt(vlngPKCompany)
        End With

        ' Overrides the first period after the loop; GenerateTaxTwoWeeks then starts from the same
        ' default dates.
        mcolCompanyTwoWeeks.Item(1).PayDate = lobjDefaultCompany.FirstTwoWeeklyPayslipDate
        mcolCompanyTwoWeeks.Item(1).WeekEndDate = lobjDefaultCompany.FirstTwoWeeklyPayPeriodEndDate

        ' Set FKCompany to the newly inserted Company ID
        mcolCompanyTwoWeeks.Item(1).FKCompany = CInt(vlngPKCompany)

        GenerateTaxTwoWeeks(lobjDefaultCompany.FirstTwoWeeklyPayslipDate, lobjDefaultCompany.FirstTwoWeeklyPayPeriodEndDate, mcolCompanyTwoWeeks)

        ' Four Weeks
        mcolCompanyFourWeeks.Clear()
        ' Each four-week period spans weeks n-3 to n, with n stepping through 4, 8, 12 and so on.
        ' 52 period weeks give 13 periods, plus the extra one added below, for 14 in all. Trailing
        ' weeks short of a full four are not covered.
        For intcount = 4 To lobjPeriodWeeks.Count Step 4
            lobjCompanyFourWeek = mcolCompanyFourWeeks.Add()
            With lobjCompanyFourWeek
                .FKCompany = CInt(vlngPKCompany)
                .WeekNumber = lobjPeriodWeeks(intcount).WeekNumber
                .WeekStartDate = lobjPeriodWeeks(intcount - 3).WeekStartDate
                .WeekEndDate = lobjPeriodWeeks(intcount).WeekEndDate
                .PayDate = lobjPeriodWeeks(intcount).PayDate
            End With
        Next intcount

        ' Built the same way as the extra two-week period, but from the last four-week period.
        lobjprevCompanyFourWeek = mcolCompanyFourWeeks.Add()
        With lobjprevCompanyFourWeek
            .WeekNumber = lobjCompanyFourWeek.WeekNumber + 1
            .WeekStartDate = DateAdd(DateInterval.Day, 1, lobjCompanyFourWeek.WeekEndDate)
            lstrWeekEndDate = RightString(FormatString(CStr(lobjCompanyFourWeek.PayDate), "dd/MM/yyyy"), 4)
            .WeekEndDate = CDate("05" & DateSeparator() & "04" & DateSeparator() & lstrWeekEndDate)
            .PayDate = CDate("05" & DateSeparator() & "04" & DateSeparator() & lstrWeekEndDate)
            .FKCompany = CInt(vlngPKCompany)
        End With

        mcolCompanyFourWeeks.Item(1).PayDate = lobjDefaultCompany.FirstFourWeeklyPayslipDate
        mcolCompanyFourWeeks.Item(1).WeekEndDate = lobjDefaultCompany.FirstFourWeeklyPayPeriodEndDate

        GenerateTaxFourWeeks(lobjDefaultCompany.FirstFourWeeklyPayslipDate, lobjDefaultCompany.FirstFourWeeklyPayPeriodEndDate, mcolCompanyFourWeeks)


        ' Get the Month information for the Current Tax Year.
        lintTaxYearPK = gobjGlobalData.PKLUTaxYear

        lobjPeriodMonths = New clsPeriodMonths
        lblnResult = gobjVELRERIX.TorteTecSelectPeriodMonthsForTaxYear(lintTaxYearPK, lobjPeriodMonths)
        mcolCompanyMonths.Clear()
        ' Copies each period month's number and dates. The month generators below then rewrite
        ' those dates.
        For lintcounter = 1 To lobjPeriodMonths.Count
            lobjCompanyMonth = mcolCompanyMonths.Add()
            With lobjCompanyMonth
                .FKCompany = CInt(vlngPKCompany)
                .MonthNumber = lobjPeriodMonths(lintcounter).MonthNumber
                .MonthStartDate = lobjPeriodMonths(lintcounter).MonthStartDate
                .MonthEndDate = lobjPeriodMonths(lintcounter).MonthEndDate
                .PayDate = lobjPeriodMonths(lintcounter).PayDate
            End With
        Next lintcounter

        ' A positive DateOfEachMonth selects a fixed day number for every month. Zero or less
        ' selects a pattern built from a weekday and its week number within the month.
        If lobjDefaultCompany.DateOfEachMonth > 0 Then
            GenerateTaxMonthsWithSameDates(lobjDefaultCompany.DateOfEachMonth, lobjDefaultCompany.FirstMonthlyPayPeriodEndDate, mcolCompanyMonths)
        Else
            GenerateTaxMonthsWithDifferentDates(lobjDefaultCompany.DayOfWeek, lobjDefaultCompany.WeekNumberOfMonth, lobjDefaultCompany.FirstMonthlyPayPeriodEndDate, mcolCompanyMonths)
        End If

        ' Insert end of year total records for the new company (weeks).
        InsertEOYTotals(vlngPKCompany)

        'Clean
        lobjPeriodWeeks = Nothing
        lobjPeriodMonths = Nothing
        lobjCompanyWeek = Nothing
        lobjCompanyMonth = Nothing

        Exit Function

Error_Trap:
        With Err()
            ' Unlike the other handlers, this one compares the source with the fixed text
            ' 'NORSAVEL' instead of the application title.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = ThisProcedure
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Walks the months in collection order and rewrites each month's pay date, end date and start
    ''' date so they fall on the requested day numbers, limited to what the month can hold, then
    ''' inserts the month record. Every month after month 1 is derived from the already rewritten
    ''' dates of the item at position MonthNumber - 1. The collection must therefore be in month
    ''' order, with position n holding month n.
    ''' </summary>
    Private Function GenerateTaxMonthsWithSameDates(ByVal vstrPayslipDayNumber As Integer, ByVal vstrPayPeriodEndDate As String, ByRef rcolCompanyMonths As clsCompanyMonths) As Boolean

        ' Purpose : This function updates the pay date and period end date date for all the tax months.
        '    PayDate: Payslipdate
        '    PeriodEndDate: To be the same as the PaySlip date
        '    PeriodStartDate: periodenddate
        '       vstrPayslipDayNumber is now an integer containing the day number of the month of the Payslip Date.  In other words, 
        '       it is the day number part of all the monthly payslip dates.
        '       vstrPayPeriodEndDate is a string in the PayPeriodEndDate date format containing the day number part of the monthly 
        '       period end dates are calculated.

        Dim lblnResult As Boolean
        Dim lintPayDayNumber As Integer
        Dim lintPeriodEndDayNumber As Integer
        Dim lobjCompanyMonth As clsCompanyMonth
        Dim lstrDate As String
        Dim lstrDate2 As String

        lblnResult = True

        Dim lobjPeriodMonth As clsCompanyMonth
        Dim lblnAddOneDayToStartDate As Boolean
        Dim llngYear As Integer
        Dim lintEndDayNumber As Integer
        Dim lblnLeapYear As Boolean

        lblnAddOneDayToStartDate = False

        lintPayDayNumber = vstrPayslipDayNumber
        ' Only the first two characters of the period end string are read as a day number, so the
        ' string must start with a two-digit day. A non-numeric start raises an error, and since
        ' this function has no handler it reaches the caller's Error_Trap.
        lintPeriodEndDayNumber = CInt(LeftString(vstrPayPeriodEndDate, 2))

        For Each lobjCompanyMonth In rcolCompanyMonths.CollectionObj
            lobjPeriodMonth = lobjCompanyMonth

            'check pay date

            llngYear = lintPayDayNumber
            lintEndDayNumber = lintPeriodEndDayNumber
            ' Month 11 is limited to day 28 or 29 depending on whether its start year is a leap
            ' year, and it sets the start-date correction flag. Months 1, 3, 6 and 8 lower day 31
            ' to 30. All other months raise day 30 to 31, and the invalid-date fallback below
            ' lowers it again when the month has only 30 days.
            Select Case lobjPeriodMonth.MonthNumber
                Case 11 ':: Changed to 11 instead of 1, as GenerateMonthsWithSameDates was always adding one day to the start dates
                    lblnLeapYear = IsLeapYear(Year(lobjPeriodMonth.MonthStartDate))
                    'check for day number and if is not leapyear
                    If (lintPayDayNumber > 28) Then
                        If lblnLeapYear Then
                            llngYear = 29
                        Else
                            llngYear = 28
                        End If
                    End If
                    If lintPeriodEndDayNumber > 28 And Not lblnLeapYear Then
                        lintEndDayNumber = 28
                        ' The flag is never cleared inside the loop, but only month 11 reads it
                        ' below.
                        lblnAddOneDayToStartDate = True
                    ElseIf lintPeriodEndDayNumber > 29 And lblnLeapYear Then
                        lintEndDayNumber = 29
                        lblnAddOneDayToStartDate = True
                    End If
                Case 1, 3, 6, 8
                    If lintPayDayNumber = 31 Then
                        llngYear = 30
                    End If
                    If lintPeriodEndDayNumber = 31 Then
                        lintEndDayNumber = 30
                    End If
                Case Else
                    If lintPayDayNumber = 30 Then
                        llngYear = 31
                    End If
                    If lintPeriodEndDayNumber = 30 Then
                        lintEndDayNumber = 31
                    End If
            End Select
            '
            If lobjPeriodMonth.MonthNumber = 1 Then
                lstrDate = lobjPeriodMonth.PayDate
            Else
                ' Month 1 keeps its copied pay date as the anchor. Later months add one month to
                ' the previous item's pay date, which this loop has already rewritten, and the
                ' result is held as a string.
                lstrDate = DateAdd(DateInterval.Month, 1, rcolCompanyMonths.Item(lobjCompanyMonth.MonthNumber - 1).PayDate)
            End If
            ' Replaces the first two characters of the date text with the two-digit day, so day 7
            ' becomes '07' followed by the rest of the text. This assumes the text starts with a
            ' two-digit day. If the result is not a valid date, such as day 31 in a 30-day month,
            ' the day is lowered by one and used without a further check.
            lstrDate2 = RightString("00" & llngYear, 2) & Mid(lstrDate, 3)
            If IsDate(lstrDate2) Then
                lobjPeriodMonth.PayDate = CDate(lstrDate2)

            Else
                'print at end of month
                lstrDate2 = RightString("00" & (llngYear - 1), 2) & Mid(lstrDate, 3)
                lobjPeriodMonth.PayDate = CDate(lstrDate2)

            End If

            'check week end date

            If lobjPeriodMonth.MonthNumber = 1 Then
                lstrDate = lobjPeriodMonth.MonthEndDate
            Else
                lstrDate = DateAdd(DateInterval.Month, 1, rcolCompanyMonths.Item(lobjCompanyMonth.MonthNumber - 1).MonthEndDate)
            End If
            ' The same day replacement is applied to the period end date; lstrDate2 then holds the
            ' end date actually used.
            lstrDate2 = RightString("00" & lintEndDayNumber, 2) & Mid(lstrDate, 3)
            If IsDate(lstrDate2) Then
                lobjPeriodMonth.MonthEndDate = CDate(lstrDate2)
            Else
                'print at end of month
                lstrDate2 = RightString("00" & (lintEndDayNumber - 1), 2) & Mid(lstrDate, 3)
                lobjPeriodMonth.MonthEndDate = CDate(lstrDate2)
            End If

            ' The start date begins one month before the end date and gains one day at the end of
            ' the loop. So an end day of 25 gives a start on day 26 of the previous month, before
            ' the corrections below.
            lobjPeriodMonth.MonthStartDate = DateAdd(DateInterval.Month, -1, CDate(lstrDate2))

            Select Case lobjCompanyMonth.MonthNumber
                Case 1, 3, 6, 8
                    ' The first two characters of the end date text are compared with 30. When the
                    ' end fell on day 30, the start moves one day later.
                    If LeftString(CStr(lobjPeriodMonth.MonthEndDate), 2) = 30 Then
                        lobjPeriodMonth.MonthStartDate = DateAdd(DateInterval.Day, 1, lobjPeriodMonth.MonthStartDate)
                    End If
                Case 11
                    ' For month 11 with a limited end day, the start moves 2 more days in a leap
                    ' year. In other years it moves 1 day if the requested end day was 29, and 3
                    ' days otherwise. With the final added day this lands 3, 2 or 4 days after the
                    ' same day number a month before.
                    If lblnAddOneDayToStartDate And lblnLeapYear Then
                        lobjPeriodMonth.MonthStartDate = DateAdd(DateInterval.Day, 2, lobjPeriodMonth.MonthStartDate)
                    ElseIf lblnAddOneDayToStartDate And Not lblnLeapYear Then
                        If lintPeriodEndDayNumber = 29 Then
                            lobjPeriodMonth.MonthStartDate = DateAdd(DateInterval.Day, 1, lobjPeriodMonth.MonthStartDate)
                        Else
                            lobjPeriodMonth.MonthStartDate = DateAdd(DateInterval.Day, 3, lobjPeriodMonth.MonthStartDate)
                        End If
                    End If

            End Select

            lobjPeriodMonth.MonthStartDate = DateAdd(DateInterval.Day, 1, lobjPeriodMonth.MonthStartDate)
            ' lobjPeriodMonth refers to the same object as lobjCompanyMonth. The changes above are
            ' therefore already in the collection item that is inserted next and that the
            ' following month reads.
            lobjPeriodMonth = Nothing

            ' Each month is inserted as soon as it is computed, inside the loop.
            InsertCompanyMonthRecord(lobjCompanyMonth)

        Next lobjCompanyMonth

        ' lblnResult is set True at the start and never changed, so the result is True whenever
        ' the loop completes.
        GenerateTaxMonthsWithSameDates = lblnResult

    End Function
End Class
