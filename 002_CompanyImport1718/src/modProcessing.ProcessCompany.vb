' Imports one company from its own folder of CSV files into the target payroll database, and
' returns whether the final Company update succeeded. ProcessCompany first reads the company
' source record. It then inserts the bank, contact, company, index, link and 'None' records,
' builds weekly, two-weekly, four-weekly and monthly pay periods from the tax year's periods and
' the DefaultCompany settings, and creates or reuses a general ledger. Next it imports
' AdditionDeduction.csv and Pension.csv, rewrites the Company row, links every target user to the
' company, and passes Employee.csv to ProcessCompanyEmployees. The new primary keys are written
' back into the source objects and into gcolPensions, so the employee step, which runs last,
' receives the mapping from source rows to target rows. Any runtime error is re-raised to the
' caller.
Option Strict Off
Option Explicit On

Imports System.IO
Imports Microsoft.VisualBasic.Compatibility
Imports VELRERIX
Imports DORVAVO
Imports CompanyImport1718.modMain
Imports CompanyImport1718.modDeclarations
Imports CompanyImport1718.modLookup
Imports CompanyImport1718.modSource
Imports CompanyImport1718.modTarget

Partial Module modProcessing

  ''' <summary>
  ''' Titles are read here directly. Pay frequencies, BACS file formats and the security payslip
  ''' flag go to SelectSourceCompanyRecord, and the other lookup collections used go only to
  ''' ProcessCompanyEmployees. The function returns False when the source company record can't be
  ''' selected. Otherwise it returns the outcome of the TorteTecUpdateEntity call on Company,
  ''' because nothing assigns lblnOk after that call. If an error occurs part way, rows already
  ''' inserted stay in the target, since nothing in this routine removes them.
  ''' </summary>
  Public Function ProcessCompany(vstrCompanyName As String, vlngCompanyNumber As Int32, vcolUsersSource As clsUsers, vcolUserNumbersSource As Collection, vcolDepartments As clsDepartments, vcolDepartmentNumbers As Collection, vcolDivisions As clsDivisions, vcolDivisionNumbers As Collection, vcolLocations As clsLocations, vcolLocationNumbers As Collection, vcolLUNICodes As clsLUNICodes, vcolLUPayFrequencys As clsLUPayFrequencys, vcolLUPaymentMethods As clsLUPaymentMethods, vcolLUPayrollStatuss As clsLUPayrollStatuss, vcolLUPensionSchemeTypesMain As clsLUPensionSchemeTypes, vcolLUPensionSchemeTypesAdd As clsLUPensionSchemeTypes, vcolLUTaxYears As clsLUTaxYears, vcolLUTitles As clsLUTitles, vcolLUBACSFileFormats As clsLUBACSFileFormats, ByRef rcolLUVPDBNames As clsLUVPDBNames, vblnSecurityPayslips As Boolean, vblnP45CheckUsePreBudgetTaxRates As Boolean) As Boolean

    Dim lBoolTemp1 As Boolean
    Dim lBoolTemp2 As Boolean
    Dim lblnOT1 As Boolean
    Dim lblnOT2 As Boolean

    Dim lLngTemp1 As Int64
    Dim lLngCompanyAEGroupPK As Int64
    Dim lIntYearNumber As Int32
    Dim lIntMonthNumber As Int32
    Dim lIntNetPayExclDBPK As Int32
    Dim lIntNewNetPayExclDBPK As Int32
    Dim lIntPayslipMessagePK As Int32
    Dim lLngCompanyPaymentSourcePK As Int64
    Dim lIntBankDBPK As Int32
    Dim lblnOk As Boolean
    Dim lcolGLCodes As Collection
    Dim lcolAdditionDeductions As clsAdditionDeductions
    Dim lcolBillingRates As clsBillingRates
    Dim lcolCustomers As clsCustomers
    Dim lcolCompanies As clsDefaultCompanys
    Dim lcolGeneralLedgers As clsGeneralLedgers
    Dim lcolPensions As Collection
    Dim lcolPensionFunds As clsPensionFunds
    Dim lcolPeriodMonths As clsPeriodMonths
    Dim lcolPeriodWeeks As clsPeriodWeeks
    Dim lcolSourceAddDeds As clsSourceAddDeds
    Dim lcolSourcePensions As clsSourcePensions
    Dim lcolTaxDistricts As clsTaxDistricts
    Dim lcolUsers As clsUsers
    Dim lintTemp1 As Int32
    Dim lintTemp2 As Int32
    Dim lintNewCompanyPK As Int32
    Dim lintNewDefaultCompanyPK As Int32
    Dim lintNewUserPK As Int32
    Dim lintExistingCompanyNumber As Int32
    Dim lintExistingUserNumber As Int32
    Dim lintUserCount As Int32
    Dim lintSourceUserNumber As Int32
    Dim lintPeriodCount As Int32
    Dim lintPKLUTaxYear As Int32
    Dim lBillingRateDBPK As Int32
    Dim lCustomerDBPK As Int32
    Dim lDepartmentDBPK As Int32
    Dim lNewTaxDistrictDBPK As Int32

    Dim objQAdditionDeduction As clsAdditionDeduction
    Dim objQBankAccount As New clsBankAccount
    Dim objQCompany As New clsCompany
    Dim objQCompanyFourWeek As New clsCompanyFourWeek
    Dim objQCompanyIndex As clsCompanyIndex
    Dim objQCompanyFourWeek2 As clsCompanyFourWeek
    Dim objQCompanyTwoWeek As clsCompanyTwoWeek
    Dim objQCompanyLink As clsCompanyLink
    Dim objQCompanyMonth As clsCompanyMonth
    Dim objQCompanyStandardGL As clsCompanyStandardGL
    Dim objQCompanyTwoWeek2 As New clsCompanyTwoWeek
    Dim objQCompanyWeek As clsCompanyWeek
    Dim objQContact As clsContact
    Dim objQDefaultCompany As clsDefaultCompany
    Dim objQDepartment As clsDepartment
    Dim objQDivision As clsDivision
    Dim objQGeneralLedger As clsGeneralLedger
    Dim objQLocation As clsLocation
    Dim objQLUBank As New clsLUBank
    Dim objQLUNICode As clsLUNICode
    Dim objQLUPayFrequency As clsLUPayFrequency
    Dim objQLUPaymentMethod As clsLUPaymentMethod
    Dim objQLUPayrollStatus As clsLUPayrollStatus
    Dim objQLUPensionSchemeType As clsLUPensionSchemeType
    Dim objQLUTaxYear As clsLUTaxYear
    Dim objQLUTitle As clsLUTitle
    Dim objQPensionFund As clsPensionFund
    Dim objSourceAdditionDed As clsSourceAddDed
    Dim objSourceCompany As clsSourceCompany
    Dim objSourcePension As clsSourcePension
    Dim objUserCompany As New clsUserCompany

    Dim lFourWeekCompany As Boolean

    Dim lblnAdditionDeductions As Boolean
    Dim lblnPensions As Boolean
    Dim lblnEmployees As Boolean

    Dim lobjCompanyMonths As New clsCompanyMonths
    Dim lobjCompanyWeeks As New clsCompanyWeeks
    Dim lobjCompanyTwoWeeks As New clsCompanyTwoWeeks
    Dim lobjCompanyFourWeeks As New clsCompanyFourWeeks

    Dim lstrPeriodEndDateCompany2Week As String
    Dim lstrPeriodEndDateCompany4Week As String
    Dim lstrFirstPeriodEndDate As String
    Dim lstrTempString1 As String
    Dim lstrNIcode As String
    Dim lstrFile As String
    Dim lstrFieldName As String
    Dim lintExpectedFieldCount As Int32
    Dim lintBillingRatePK As Int32
    Dim lintCustomerPK As Int32
    Dim lintDepartmentPK As Int32
    Dim lintTaxDistrictPK As Int32
    Dim lstrCompanyPayrollCode As String
    Dim lstrCompanyAENumber As String

    Dim objSourceCompanySource As New clsSourceCompany
    Dim objSourceAdditionDedSource As New clsSourceAddDed
    Dim objSourceAdditionDedsSource As New clsSourceAddDeds
    Dim objSourcePensionSource As New clsSourcePension
    Dim objSourcePensionsSource As New clsSourcePensions
    Dim objSourceDefaultCompanySource As clsSourceDefaultCompany

    Dim lstrCompanyAddDedFirstLine As String = ""
    Dim lstrCompanyPensionFirstLine As String = ""
    Dim lobjTaxDistricts As New clsTaxDistricts
    Dim lstrPreviousTaxDistrictNumber As String = ""
    Dim lstrCompanyTaxDistrictAsString As String = ""

    Dim objDefaultCompany As New clsDefaultCompany

    Dim lcolBeneficiarys As New clsBeneficiarys
    Dim lcolAEGroups As New clsAEGroups
    Dim lcolPaymentSources As New clsPaymentSources

    ' Every runtime failure below jumps to ProcessCompany_Error, which re-raises with no Resume,
    ' so the rest of the company is skipped. This includes a CDbl or CLng conversion of a
    ' non-numeric CSV field and a duplicate key added to gcolPensions.
    On Error GoTo ProcessCompany_Error

    ' The company name is held in module state for the length of this import, and each call
    ' overwrites it.
    mstrCompanyName = vstrCompanyName

    ' Both overtime flags start False on each call, lblnOT2 through VB's default initialisation of
    ' a local Boolean. Only these flags decide whether the overtime warnings near the end are
    ' written.
    lblnOT1 = False

    ' The counter is incremented before the source record is read, so a company that then fails is
    ' still counted in the progress display.
    gobjGlobalData.CompanyCount = gobjGlobalData.CompanyCount + 1
    Call gfrmMainObject.DisplayProgress()

    ' If the source company exists.
    ' Grab all the information on SAGE Company. Previously HCW.CSV.
    Call PopulateSourceCompanyClass(gobjGlobalData.SourceFolder, vstrCompanyName, objSourceCompanySource)

    ' This result decides whether anything is written to the target. On False the whole import
    ' branch is skipped, a message names the company number, and the function returns False. On
    ' True, the bank, company and period objects handed in here are inserted or rebuilt below, and
    ' lstrPreviousTaxDistrictNumber is the value the tax district lookup matches on.
    lblnOk = SelectSourceCompanyRecord(vlngCompanyNumber, vcolLUPayFrequencys, vcolLUBACSFileFormats, vblnSecurityPayslips, objQCompany, objQBankAccount, objQLUBank, lobjCompanyMonths, lobjCompanyWeeks, lobjCompanyTwoWeeks, lobjCompanyFourWeeks, lstrCompanyPayrollCode, lstrCompanyAENumber, objSourceCompanySource, lstrCompanyTaxDistrictAsString, lstrPreviousTaxDistrictNumber)
    If lblnOk Then
      ' New file to add to the target system, based on the Company bank file.
      ' Insert a new LUBank record.
      Call InsertLUBankRecord(objQLUBank)

      ' Update the BankAccount record.
      objQBankAccount.FKLUBank = objQLUBank.PKLUBank
      ' Insert a new BankAccount record.
      Call InsertBankAccountRecord(objQBankAccount)

      ' Insert a new Contact record.
      objQContact = New clsContact
      ' The contact takes the first entry of vcolLUTitles as its title key, so that collection
      ' must hold at least one title. The inserts run in the order LUBank, BankAccount, Contact,
      ' Company because each supplies the key that the next record refers to.
      Call InsertContactRecord(objQContact, vcolLUTitles.Item(1).PKLUTitle)

      ' Update the company record.
      objQCompany.FKContact = objQContact.PKContact
      ' Both foreign keys have to be set before InsertCompanyRecord, because the Company row is
      ' first written with them.
      objQCompany.FKBankAccount = objQBankAccount.PKBankAccount

      ' All tax districts are loaded and then matched on the district number taken from the source
      ' record. The matching key comes back in lNewTaxDistrictDBPK.
      Call SelectTaxDistrictRecords(lobjTaxDistricts)
      Call IdentifyTaxDistrictRecord(lstrPreviousTaxDistrictNumber, lobjTaxDistricts, lNewTaxDistrictDBPK, lstrCompanyTaxDistrictAsString)
      objQCompany.FKTaxDistrict = lNewTaxDistrictDBPK

      ' Both RTI flags are set to 1 for every imported company, whatever the source data says.
      objQCompany.RTIEnabled = 1
      objQCompany.RTIOnboarded = 1

      ' Insert a Company record.
      Call InsertCompanyRecord(objQCompany)

      ' New system functionality.
      ' Insert a CompanyIndex record.
      objQCompanyIndex = New clsCompanyIndex
      ' CompanyIndex and CompanyLink can only be built once InsertCompanyRecord has produced
      ' objQCompany.PKCompany. Every company gets index number 1, and the link row points the
      ' company at itself. The lblnOk results of these inserts are overwritten later and have no
      ' effect on the return value.
      With objQCompanyIndex
        .FKCompany = objQCompany.PKCompany
        .CompanyIndex = 1

        lblnOk = gobjVELRERIX.TorteTecInsertEntity("CompanyIndex", objQCompanyIndex)
      End With

      ' New system functionality.
      ' Insert a CompanyLink record.
      objQCompanyLink = New clsCompanyLink
      With objQCompanyLink
        .FKCompany = objQCompany.PKCompany
        .FKCompanyLinkedTo = objQCompany.PKCompany
        lblnOk = gobjVELRERIX.TorteTecInsertEntity("CompanyLink", objQCompanyLink)
      End With

      ' From here on this key is the foreign key for every child row: periods, GL, additions and
      ' deductions, pensions, user links and employees.
      lintNewCompanyPK = objQCompany.PKCompany

      ' Update the global data object with the new company PK.
      gobjGlobalData.CurrentCompanyPK = lintNewCompanyPK

      '
      ' Insert 'None' records.
      Call InsertNoneRecordsForCompany(lintNewCompanyPK)

      ' Get the default company settings.
      lcolCompanies = New clsDefaultCompanys
      ' All DefaultCompany rows are selected and the first one is used. If the select returns
      ' False, objDefaultCompany stays the blank instance created at its declaration, so the
      ' display settings and first-period dates below come from that blank object.
      If gobjVELRERIX.TorteTecSelectEntities("DefaultCompany", clsQTACBL.TorteTecFieldSelectionEnum.PrimaryKey, lcolCompanies) = True Then
        objDefaultCompany = lcolCompanies(1)
      End If

      ' These settings are applied after InsertCompanyRecord, so they reach the database only
      ' through the TorteTecUpdateEntity call on Company after the pension step.
      objQCompany.ShowHolidayPay = objDefaultCompany.ShowHolidayPay
      objQCompany.ShowHolidayCredits = objDefaultCompany.ShowHolidayCredits
      objQCompany.ShowEmployersPension = objDefaultCompany.ShowEmployersPension
      objQCompany.SinglePayslipPerPage = objDefaultCompany.SinglePayslipPerPage

      ' Build the weekly periods for the tax year.
      lintPKLUTaxYear = gobjGlobalData.PKLUTaxYear
      ' The weekly periods come from the tax year in gobjGlobalData.PKLUTaxYear.
      lcolPeriodWeeks = New clsPeriodWeeks
      ' The select result is stored but not checked, so an empty week collection is only noticed
      ' when the first week is indexed below.
      lblnOk = gobjVELRERIX.TorteTecSelectPeriodWeeksForTaxYear(lintPKLUTaxYear, lcolPeriodWeeks)

      ' Clearing first replaces whatever SelectSourceCompanyRecord put into this collection. One
      ' CompanyWeek is added per PeriodWeek, copying its number, start, end and pay date.
      lobjCompanyWeeks.Clear()
      For lintPeriodCount = 1 To lcolPeriodWeeks.Count
        objQCompanyWeek = lobjCompanyWeeks.Add("")
        With objQCompanyWeek
          .FKCompany = lintNewCompanyPK
          .WeekNumber = lcolPeriodWeeks(lintPeriodCount).WeekNumber
          .WeekStartDate = lcolPeriodWeeks(lintPeriodCount).WeekStartDate
          .WeekEndDate = lcolPeriodWeeks(lintPeriodCount).WeekEndDate
          .PayDate = lcolPeriodWeeks(lintPeriodCount).PayDate
        End With
      Next lintPeriodCount

      ' Week 1 then takes its pay date and period end from the default company, and
      ' GenerateTaxWeeks receives the same two dates as strings together with the collection. If
      ' the tax year has no weeks, Item(1) fails and the error handler re-raises.
      lobjCompanyWeeks(1).PayDate = objDefaultCompany.FirstWeeklyPayslipDate
      lobjCompanyWeeks(1).WeekEndDate = objDefaultCompany.FirstWeeklyPayPeriodEndDate
      Call GenerateTaxWeeks(CStr(objDefaultCompany.FirstWeeklyPayslipDate), CStr(objDefaultCompany.FirstWeeklyPayPeriodEndDate), lobjCompanyWeeks)

      ' Build the two weekly periods.
      lobjCompanyTwoWeeks.Clear()
      ' Weeks are paired (1,2), (3,4) and so on. Each period takes its start from the odd week and
      ' its number, end and pay date from the even week. For 52 weeks this gives 26 periods
      ' numbered 2, 4 ... 52. With an odd count, the last week is left unpaired by this loop.
      For lintPeriodCount = 2 To lcolPeriodWeeks.Count Step 2
        objQCompanyTwoWeek2 = lobjCompanyTwoWeeks.Add("")
        With objQCompanyTwoWeek2
          .FKCompany = lintNewCompanyPK
          .WeekNumber = lcolPeriodWeeks(lintPeriodCount).WeekNumber
          .WeekStartDate = lcolPeriodWeeks(lintPeriodCount - 1).WeekStartDate
          .WeekEndDate = lcolPeriodWeeks(lintPeriodCount).WeekEndDate
          .PayDate = lcolPeriodWeeks(lintPeriodCount).PayDate
        End With
      Next lintPeriodCount

      ' One extra period is appended after the loop. Its number is one past the last, it starts
      ' the day after the last end, and both its end and its pay date are DateSerial(year, 4, 5).
      ' The year is the last four characters of the last pay date formatted as dd/MM/yyyy. After
      ' periods up to 52 this one is numbered 53. If the loop never ran, objQCompanyTwoWeek2 is
      ' still the blank instance from its declaration and this period is built from it.
      objQCompanyTwoWeek = lobjCompanyTwoWeeks.Add("")
      With objQCompanyTwoWeek
        .WeekNumber = objQCompanyTwoWeek2.WeekNumber + 1
        .WeekStartDate = DateAdd(DateInterval.Day, 1, objQCompanyTwoWeek2.WeekEndDate)
        lstrTempString1 = RightString(FormatString(CStr(objQCompanyTwoWeek2.PayDate), "dd/MM/yyyy"), 4)
        .WeekEndDate = DateSerial(CInt(lstrTempString1), 4, 5)
        .PayDate = DateSerial(CInt(lstrTempString1), 4, 5)
        .FKCompany = lintNewCompanyPK
      End With

      ' The first two-weekly period takes its pay date and period end from the default company.
      lobjCompanyTwoWeeks(1).PayDate = objDefaultCompany.FirstTwoWeeklyPayslipDate
      lobjCompanyTwoWeeks(1).WeekEndDate = objDefaultCompany.FirstTwoWeeklyPayPeriodEndDate
      lobjCompanyTwoWeeks(1).FKCompany = lintNewCompanyPK
      ' As with weeks, the first period's default dates go to the generator as strings along with
      ' the whole two-weekly collection.
      Call GenerateTaxTwoWeeks(CStr(objDefaultCompany.FirstTwoWeeklyPayslipDate), CStr(objDefaultCompany.FirstTwoWeeklyPayPeriodEndDate), lobjCompanyTwoWeeks)

      ' Build the four weekly periods.
      lobjCompanyFourWeeks.Clear()
      ' Weeks are grouped 1-4, 5-8 and so on: each period starts at week n-3 and ends at week n.
      ' For 52 weeks this gives 13 periods numbered 4, 8 ... 52. Weeks after the last multiple of
      ' four are not covered by the loop.
      For lintPeriodCount = 4 To lcolPeriodWeeks.Count Step 4
        objQCompanyFourWeek = lobjCompanyFourWeeks.Add("")
        With objQCompanyFourWeek
          .FKCompany = lintNewCompanyPK
          .WeekNumber = lcolPeriodWeeks(lintPeriodCount).WeekNumber
          .WeekStartDate = lcolPeriodWeeks(lintPeriodCount - 3).WeekStartDate
          .WeekEndDate = lcolPeriodWeeks(lintPeriodCount).WeekEndDate
          .PayDate = lcolPeriodWeeks(lintPeriodCount).PayDate
        End With
      Next lintPeriodCount

      ' The closing four-weekly period follows the same rule as the two-weekly one. It is numbered
      ' one past the last (53 after 52), starts the day after the last end, and both ends and is
      ' paid on DateSerial(year, 4, 5) of the last pay date's year. objQCompanyFourWeek is
      ' declared with New, so an empty loop leaves it as that blank object.
      objQCompanyFourWeek2 = lobjCompanyFourWeeks.Add("")
      With objQCompanyFourWeek2
        .WeekNumber = objQCompanyFourWeek.WeekNumber + 1
        .WeekStartDate = DateAdd(DateInterval.Day, 1, objQCompanyFourWeek.WeekEndDate)
        lstrTempString1 = RightString(FormatString(CStr(objQCompanyFourWeek.PayDate), "dd/MM/yyyy"), 4)
        .WeekEndDate = DateSerial(CInt(lstrTempString1), 4, 5)
        .PayDate = DateSerial(CInt(lstrTempString1), 4, 5)
        .FKCompany = lintNewCompanyPK
      End With

      ' Period 1 is overridden with the default company's first four-weekly dates before
      ' GenerateTaxFourWeeks runs over the collection.
      lobjCompanyFourWeeks(1).PayDate = objDefaultCompany.FirstFourWeeklyPayslipDate
      lobjCompanyFourWeeks(1).WeekEndDate = objDefaultCompany.FirstFourWeeklyPayPeriodEndDate
      Call GenerateTaxFourWeeks(CStr(objDefaultCompany.FirstFourWeeklyPayslipDate), CStr(objDefaultCompany.FirstFourWeeklyPayPeriodEndDate), lobjCompanyFourWeeks)

      ' Build the monthly periods for the tax year.
      lintPKLUTaxYear = gobjGlobalData.PKLUTaxYear
      ' The monthly periods copy the tax year's PeriodMonths one to one, after clearing what
      ' SelectSourceCompanyRecord put into the collection. The select result is not checked.
      lcolPeriodMonths = New clsPeriodMonths
      lblnOk = gobjVELRERIX.TorteTecSelectPeriodMonthsForTaxYear(lintPKLUTaxYear, lcolPeriodMonths)

      lobjCompanyMonths.Clear()
      For lintPeriodCount = 1 To lcolPeriodMonths.Count
        objQCompanyMonth = lobjCompanyMonths.Add("")
        With objQCompanyMonth
          .FKCompany = lintNewCompanyPK
          .MonthNumber = lcolPeriodMonths(lintPeriodCount).MonthNumber
          .MonthStartDate = lcolPeriodMonths(lintPeriodCount).MonthStartDate
          .MonthEndDate = lcolPeriodMonths(lintPeriodCount).MonthEndDate
          .PayDate = lcolPeriodMonths(lintPeriodCount).PayDate
        End With
      Next lintPeriodCount

      ' A positive DateOfEachMonth selects generation from that day number plus the first monthly
      ' period end. Zero or a negative value falls through to generation from DayOfWeek and
      ' WeekNumberOfMonth.
      If objDefaultCompany.DateOfEachMonth > 0 Then
        Call GenerateTaxMonthsWithSameDates(objDefaultCompany.DateOfEachMonth, CStr(objDefaultCompany.FirstMonthlyPayPeriodEndDate), lobjCompanyMonths)
      Else
        Call GenerateTaxMonthsWithDifferentDates(objDefaultCompany.DayOfWeek, objDefaultCompany.WeekNumberOfMonth, CStr(objDefaultCompany.FirstMonthlyPayPeriodEndDate), lobjCompanyMonths)
      End If

      '---------------------
      ' Insert an EOYTotals record.
      '---------------------
      Call InsertEOYTotals(lintNewCompanyPK)

      '
      ' Create SAGE Default GL.
      '
      lcolGeneralLedgers = New clsGeneralLedgers
      ' The select result itself is ignored. Only the number of rows in lcolGeneralLedgers decides
      ' the branch below.
      If gobjVELRERIX.TorteTecSelectEntityByFK("GeneralLedger", "Company", lintNewCompanyPK, lcolGeneralLedgers, "") = False Then
      End If

      '
      ' If no GLs for this Company
      '
      If lcolGeneralLedgers.Count = 0 Then
        ' Create a default GL Code.
        objQGeneralLedger = New clsGeneralLedger
        ' The default GL has an empty code and description and is modifiable. Its key becomes
        ' FKGeneralLedger of every imported addition and deduction.
        With objQGeneralLedger
          .FKCompany = lintNewCompanyPK
          .GLCode = ""
          .GLDescription = ""
          .Modifiable = True
        End With

        ' Insert a GL record.
        Call InsertGLRecord(objQGeneralLedger)
      Else
        ' When GL rows already exist for the company, the first one is reused and no new GL is
        ' inserted.
        objQGeneralLedger = lcolGeneralLedgers(1)
      End If

      ' SPIKE - AE
      ' Add a 'None' record into AE group collection.
      Call AddNoneRecordForAEGroup(lintNewCompanyPK)
      ' Add a 'None' record into Payment Source collection.
      Call AddNoneRecordForPaymentSource(lintNewCompanyPK)

      ' lstrFile joins the source folder and the company name with nothing between them, while the
      ' messages append "\" and a file name. For this to name the company folder, SourceFolder has
      ' to end with a path separator.
      lstrFile = gobjGlobalData.SourceFolder & vstrCompanyName
      ' ValidInputFileFormat reports through three outputs, and only one message is written,
      ' checked in this order. lBoolTemp1 False means the file is missing. A non-empty
      ' lstrFieldName names a missing column. A non-zero lintExpectedFieldCount is the column
      ' count found, reported against 20. Any of these skips the import of all additions and
      ' deductions.
      If Not ValidInputFileFormat(lstrFile, "AdditionDeduction.csv", lBoolTemp1, lstrFieldName, lintExpectedFieldCount) Then
        If (lBoolTemp1 = False) Then
          Call WriteToFile("* " & lstrFile & "\AdditionDeduction.csv does not exist.")
        Else
          If lstrFieldName <> "" Then
            Call WriteToFile("*" & lstrFieldName & " field does not exist within " & lstrFile & "\AdditionDeduction.csv")
          Else

            If lintExpectedFieldCount <> 0 Then
              Call WriteToFile(vbNewLine _
                      & "* " & lstrFile & "\AdditionDeduction.csv contains the wrong number of fields." & _
                      vbNewLine + "It should contain " & CStr(20) & " but currently contains " & CStr(lintExpectedFieldCount))
            End If

          End If
        End If

        ' The module flag records whether the file was imported. It is False after any validation
        ' failure and True only on the import branch.
        mblnCompanyAdditionDeductionsExist = False

      Else
        mblnCompanyAdditionDeductionsExist = True

        ' Each source row becomes one AdditionDeduction for the new company. All rows are tied to
        ' the GL chosen above and marked for display.
        Call PopulateSourceAdditionDeductions(gobjGlobalData.SourceFolder, vstrCompanyName, objSourceAdditionDedsSource)

        For Each objSourceAdditionDedSource In objSourceAdditionDedsSource.CollectionObj

          ' New class for addition deductions based on the Sage Addition Deduction file.
          objQAdditionDeduction = New clsAdditionDeduction

          'Populate the fields of the Addition Deduction.
          With objQAdditionDeduction
            .FKCompany = lintNewCompanyPK
            .FKGeneralLedger = objQGeneralLedger.PKGeneralLedger
            .Display = True
            .Description = objSourceAdditionDedSource.Description
            .ShortDesc = objSourceAdditionDedSource.ShortDesc
            ' Every yes/no column is converted the same way. A value equal to Nothing, which under
            ' VB string comparison includes an empty string, is passed on as Nothing. Otherwise
            ' the result is True only for YES, Y, TRUE or T in any case, or exactly "-1" or "1".
            ' For example "yes" and "-1" give True, while "N", "0" and "on" give False.
            If objSourceAdditionDedSource.Addition = Nothing Then
              .Addition = Nothing
            Else
              .Addition = (UCase(objSourceAdditionDedSource.Addition) = "YES" Or UCase(objSourceAdditionDedSource.Addition) = "Y" _
                      Or UCase(objSourceAdditionDedSource.Addition) = "TRUE" Or UCase(objSourceAdditionDedSource.Addition) = "T" _
                      Or objSourceAdditionDedSource.Addition = "-1" Or objSourceAdditionDedSource.Addition = "1")
            End If
            If objSourceAdditionDedSource.Tax = Nothing Then
              .Tax = Nothing
            Else
              .Tax = (UCase(objSourceAdditionDedSource.Tax) = "YES" Or UCase(objSourceAdditionDedSource.Tax) = "Y" _
                      Or UCase(objSourceAdditionDedSource.Tax) = "TRUE" Or UCase(objSourceAdditionDedSource.Tax) = "T" _
                      Or objSourceAdditionDedSource.Tax = "-1" Or objSourceAdditionDedSource.Tax = "1")
            End If
            If objSourceAdditionDedSource.NIC = Nothing Then
              .NIC = Nothing
            Else
              .NIC = (UCase(objSourceAdditionDedSource.NIC) = "YES" Or UCase(objSourceAdditionDedSource.NIC) = "Y" _
                      Or UCase(objSourceAdditionDedSource.NIC) = "TRUE" Or UCase(objSourceAdditionDedSource.NIC) = "T" _
                      Or objSourceAdditionDedSource.NIC = "-1" Or objSourceAdditionDedSource.NIC = "1")
            End If

            If objSourceAdditionDedSource.Pension = Nothing Then
              .Pension = Nothing
            Else
              .Pension = (UCase(objSourceAdditionDedSource.Pension) = "YES" Or UCase(objSourceAdditionDedSource.Pension) = "Y" _
                      Or UCase(objSourceAdditionDedSource.Pension) = "TRUE" Or UCase(objSourceAdditionDedSource.Pension) = "T" _
                      Or objSourceAdditionDedSource.Pension = "-1" Or objSourceAdditionDedSource.Pension = "1")
            End If

            If objSourceAdditionDedSource.Holiday = Nothing Then
              .Holiday = Nothing
            Else
              .Holiday = (UCase(objSourceAdditionDedSource.Holiday) = "YES" Or UCase(objSourceAdditionDedSource.Holiday) = "Y" _
                      Or UCase(objSourceAdditionDedSource.Holiday) = "TRUE" Or UCase(objSourceAdditionDedSource.Holiday) = "T" _
                      Or objSourceAdditionDedSource.Holiday = "-1" Or objSourceAdditionDedSource.Holiday = "1")
            End If
            If objSourceAdditionDedSource.Grossup = Nothing Then
              .GrossUp = Nothing
            Else
              .GrossUp = (UCase(objSourceAdditionDedSource.Grossup) = "YES" Or UCase(objSourceAdditionDedSource.Grossup) = "Y" _
                      Or UCase(objSourceAdditionDedSource.Grossup) = "TRUE" Or UCase(objSourceAdditionDedSource.Grossup) = "T" _
                      Or objSourceAdditionDedSource.Grossup = "-1" Or objSourceAdditionDedSource.Grossup = "1")
            End If

            ' The numeric columns Multiplier and OptionalRate use 0 when the value is missing.
            ' CDbl follows the current culture's number format and raises on non-numeric text, and
            ' that error ends the whole company import.
            If objSourceAdditionDedSource.Multiplier = Nothing Then
              .Multiplier = 0
            Else
              .Multiplier = CDbl(objSourceAdditionDedSource.Multiplier)
            End If
            If objSourceAdditionDedSource.OptionalRate = Nothing Then
              .OptionalRate = 0
            Else
              .OptionalRate = CDbl(objSourceAdditionDedSource.OptionalRate)
            End If
            If objSourceAdditionDedSource.ReducingBalance = Nothing Then
              .ReducingBalance = Nothing
            Else
              .ReducingBalance = (UCase(objSourceAdditionDedSource.ReducingBalance) = "YES" Or UCase(objSourceAdditionDedSource.ReducingBalance) = "Y" _
                      Or UCase(objSourceAdditionDedSource.ReducingBalance) = "TRUE" Or UCase(objSourceAdditionDedSource.ReducingBalance) = "T" _
                      Or objSourceAdditionDedSource.ReducingBalance = "-1" Or objSourceAdditionDedSource.ReducingBalance = "1")
            End If
            If objSourceAdditionDedSource.CarryForwardDeficit = Nothing Then
              .CarryForwardDeficit = Nothing
            Else
              .CarryForwardDeficit = (UCase(objSourceAdditionDedSource.CarryForwardDeficit) = "YES" Or UCase(objSourceAdditionDedSource.CarryForwardDeficit) = "Y" _
                      Or UCase(objSourceAdditionDedSource.CarryForwardDeficit) = "TRUE" Or UCase(objSourceAdditionDedSource.CarryForwardDeficit) = "T" _
                      Or objSourceAdditionDedSource.CarryForwardDeficit = "-1" Or objSourceAdditionDedSource.CarryForwardDeficit = "1")
            End If

            If objSourceAdditionDedSource.PayslipPriority = Nothing Then
              ' A missing payslip priority becomes -1 rather than 0. Other values go through CLng,
              ' which rounds fractions and raises on non-numeric text.
              .PayslipPriority = -1
            Else
              .PayslipPriority = CLng(objSourceAdditionDedSource.PayslipPriority)
            End If

            If objSourceAdditionDedSource.BACSDeduction = Nothing Then
              .BACSDeduction = Nothing
            Else
              .BACSDeduction = (UCase(objSourceAdditionDedSource.BACSDeduction) = "YES" Or UCase(objSourceAdditionDedSource.BACSDeduction) = "Y" _
                      Or UCase(objSourceAdditionDedSource.BACSDeduction) = "TRUE" Or UCase(objSourceAdditionDedSource.BACSDeduction) = "T" _
                      Or objSourceAdditionDedSource.BACSDeduction = "-1" Or objSourceAdditionDedSource.BACSDeduction = "1")
            End If

            If objSourceAdditionDedSource.HolidayCredits = Nothing Then
              .HolidayCredits = Nothing
            Else
              .HolidayCredits = (UCase(objSourceAdditionDedSource.HolidayCredits) = "YES" Or UCase(objSourceAdditionDedSource.HolidayCredits) = "Y" _
                      Or UCase(objSourceAdditionDedSource.HolidayCredits) = "TRUE" Or UCase(objSourceAdditionDedSource.HolidayCredits) = "T" _
                      Or objSourceAdditionDedSource.HolidayCredits = "-1" Or objSourceAdditionDedSource.HolidayCredits = "1")
            End If

            If objSourceAdditionDedSource.HolidayPay = Nothing Then
              .HolidayPay = Nothing
            Else
              .HolidayPay = (UCase(objSourceAdditionDedSource.HolidayPay) = "YES" Or UCase(objSourceAdditionDedSource.HolidayPay) = "Y" _
                            Or UCase(objSourceAdditionDedSource.HolidayPay) = "TRUE" Or UCase(objSourceAdditionDedSource.HolidayPay) = "T" _
                            Or objSourceAdditionDedSource.HolidayPay = "-1" Or objSourceAdditionDedSource.HolidayPay = "1")
            End If

            If objSourceAdditionDedSource.AttachableEarnings = Nothing Then
              .AttachableEarnings = Nothing
            Else
              .AttachableEarnings = (UCase(objSourceAdditionDedSource.AttachableEarnings) = "YES" Or UCase(objSourceAdditionDedSource.AttachableEarnings) = "Y" _
                        Or UCase(objSourceAdditionDedSource.AttachableEarnings) = "TRUE" Or UCase(objSourceAdditionDedSource.AttachableEarnings) = "T" _
                        Or objSourceAdditionDedSource.AttachableEarnings = "-1" Or objSourceAdditionDedSource.AttachableEarnings = "1")
            End If

            If objSourceAdditionDedSource.Var = Nothing Then
              .Var = Nothing
            Else
              .Var = (UCase(objSourceAdditionDedSource.Var) = "YES" Or UCase(objSourceAdditionDedSource.Var) = "Y" _
                      Or UCase(objSourceAdditionDedSource.Var) = "TRUE" Or UCase(objSourceAdditionDedSource.Var) = "T" _
                      Or objSourceAdditionDedSource.Var = "-1" Or objSourceAdditionDedSource.Var = "1")
            End If

            ' The source column QE feeds QualifyingEarnings using the same yes/no rule.
            If objSourceAdditionDedSource.QE = Nothing Then
              .QualifyingEarnings = Nothing
            Else
              .QualifyingEarnings = (UCase(objSourceAdditionDedSource.QE) = "YES" Or UCase(objSourceAdditionDedSource.QE) = "Y" _
                      Or UCase(objSourceAdditionDedSource.QE) = "TRUE" Or UCase(objSourceAdditionDedSource.QE) = "T" _
                      Or objSourceAdditionDedSource.QE = "-1" Or objSourceAdditionDedSource.QE = "1")
            End If

            .Modifiable = True
            ' New rows get a fixed early date literal for LockedDate and ModificationDate, an
            ' empty LockedBy, and the import time as CreationDate. Pension funds below receive the
            ' same values.
            .LockedDate = #1/1/1800#
            .LockedBy = ""
            .CreationDate = Now()
            .ModificationDate = #1/1/1800#

            ' Billing Info. Assign to *None* by default.
            'Store the BillingRate DBPK.
            lcolBillingRates = New clsBillingRates
            '=============================================
            If gobjVELRERIX.TorteTecSelectEntities("BillingRate", clsQTACBL.TorteTecFieldSelectionEnum.PrimaryKey, lcolBillingRates) = True Then
              ' The BillingRate and Customer tables are re-read for every row, and each row gets
              ' the key of the entry named "(None)". If a select returns False, the key from the
              ' previous row is kept, or 0 for the first row.
              Call IdentifyBillingRateRecord("(None)", lcolBillingRates, lBillingRateDBPK)
            End If
            '=============================================

            lcolCustomers = New clsCustomers
            '=============================================
            If gobjVELRERIX.TorteTecSelectEntities("Customer", clsQTACBL.TorteTecFieldSelectionEnum.PrimaryKey, lcolCustomers) = True Then
              Call IdentifyCustomerRecord("(None)", lcolCustomers, lCustomerDBPK)
            End If
            '=============================================

            .FKBillingRate = lBillingRateDBPK
            .FKCustomer = lCustomerDBPK

            ' Identify the department record.
            Call IdentifyDepartmentRecord("(None)", lintNewCompanyPK, lDepartmentDBPK)
            ' The "(None)" department is looked up by the new company key, so it can only match a
            ' department record created after this company was inserted.
            .FKDepartment = lDepartmentDBPK

          End With

          ' After the insert, the new PKAdditionDeduction is stored on the source row.
          ' ProcessCompanyEmployees receives objSourceAdditionDedsSource with these keys filled
          ' in.
          Call InsertAddDedRecord(objQAdditionDeduction)

          ' Update the PK in the SourceAdditionDed instance.
          objSourceAdditionDedSource.PKAdditionDeductionQTAC = objQAdditionDeduction.PKAdditionDeduction

        Next 'objSourceAdditionDeds in Collection.

      End If 'File to import exists.

      '========================================
      ' PENSIONS PENSIONSPENSIONS PENSIONS
      '
      lstrFile = gobjGlobalData.SourceFolder & vstrCompanyName
      ' Pension.csv goes through the same three-stage validation, with 27 as the expected column
      ' count. gcolPensions is recreated only when the file is valid; otherwise it keeps whatever
      ' it held before this call.
      If Not ValidInputFileFormat(lstrFile, "Pension.csv", lBoolTemp1, lstrFieldName, lintExpectedFieldCount) Then
        If (lBoolTemp1 = False) Then
          Call WriteToFile("* " & lstrFile & "\Pension.csv does not exist")
        Else

          If lstrFieldName <> "" Then
            Call WriteToFile("* " & lstrFieldName & " field does not exist within " & lstrFile & "\Pension.csv")
          Else

            If lintExpectedFieldCount <> 0 Then
              Call WriteToFile(vbNewLine & "* " & lstrFile & "\Pension.csv contains the wrong number of fields." & vbNewLine + "It should contain " & CStr(27) & " but currently contains " & CStr(lintExpectedFieldCount))
            End If

          End If
        End If

        mblnCompanyPensionsExist = False
      Else
        'File to import exists.
        mblnCompanyPensionsExist = True

        ' Populate the PensionFund object.
        Call PopulateSourcePensions(gobjGlobalData.SourceFolder, vstrCompanyName, objSourcePensionsSource)

        ' Get the General Ledger information.
        ' Store the value temporarily instead of populating the GL object.
        If gobjVELRERIX.TorteTecSelectPrimaryKeyNone("GeneralLedger", lintNewCompanyPK, lintTemp2) = False Then
        End If

        ' Get the AE Groups object by company. - SPIKE - AE
        Call SelectAEGroupsByCompany(lcolAEGroups, lintNewCompanyPK)
        ' Get all Payment Sources by Company.
        Call SelectPaymentSources(lcolPaymentSources, lintNewCompanyPK)

        ' gcolPensions stores the new target PKPensionFund as the value, keyed by the source
        ' PKPensionFund, both as strings. If two source rows share a key, Collection.Add raises
        ' and the error handler ends the import.
        gcolPensions = New Collection
        ' Need to create a pension fund collection/object to store the Pensions.
        For Each objSourcePension In objSourcePensionsSource.CollectionObj

          ' One PensionFund is created per source row. Text columns default to "", scheme type and
          ' selection codes default to 0, and yes/no columns follow the same rule as additions and
          ' deductions.
          objQPensionFund = New clsPensionFund
          With objQPensionFund
            .FKCompany = lintNewCompanyPK
            ' lintTemp2 is set only by the TorteTecSelectPrimaryKeyNone lookup above; if that lookup
            ' returns False it stays 0. Pension funds use this GL, while additions/deductions use
            ' objQGeneralLedger.
            .FKGeneralLedger = lintTemp2

            If objSourcePension.PensionFundName = Nothing Then
              .PensionFundName = ""
            Else
              .PensionFundName = objSourcePension.PensionFundName
            End If
            If objSourcePension.SchemeRef = Nothing Then
              .SchemeRef = ""
            Else
              .SchemeRef = objSourcePension.SchemeRef
            End If
            If objSourcePension.SCONCOMP = Nothing Then
              .SCONCOMP = ""
            Else
              .SCONCOMP = objSourcePension.SCONCOMP
            End If

            If objSourcePension.SCONCOMPSchemeType = Nothing Then
              .SCONCOMPSchemeType = 0
            Else
              .SCONCOMPSchemeType = CLng(objSourcePension.SCONCOMPSchemeType)
            End If

            If objSourcePension.SCONCOSR = Nothing Then
              .SCONCOSR = ""
            Else
              .SCONCOSR = objSourcePension.SCONCOSR
            End If
            If objSourcePension.SCONCOSRSuffix = Nothing Then
              .SCONCOSRSuffix = ""
            Else
              .SCONCOSRSuffix = objSourcePension.SCONCOSRSuffix
            End If
            If objSourcePension.SCONCOSRSchemeType = Nothing Then
              .SCONCOSRSchemeType = 0
            Else
              .SCONCOSRSchemeType = CLng(objSourcePension.SCONCOSRSchemeType)
            End If
            If objSourcePension.IRAPP = Nothing Then
              .IRAPP = Nothing
            Else
              .IRAPP = (UCase(objSourcePension.IRAPP) = "YES" Or UCase(objSourcePension.IRAPP) = "Y" _
                      Or UCase(objSourcePension.IRAPP) = "TRUE" Or UCase(objSourcePension.IRAPP) = "T" _
                      Or objSourcePension.IRAPP = "-1" Or objSourcePension.IRAPP = "1")
            End If
            If objSourcePension.ECONSCONSelection = Nothing Then
              .ECONSCONSelection = 0
            Else
              .ECONSCONSelection = CLng(objSourcePension.ECONSCONSelection)
            End If
            If objSourcePension.GrossLessBasicRateTax = Nothing Then
              .GrossLessBasicRateTax = Nothing
            Else
              .GrossLessBasicRateTax = (UCase(objSourcePension.GrossLessBasicRateTax) = "YES" Or UCase(objSourcePension.GrossLessBasicRateTax) = "Y" _
                      Or UCase(objSourcePension.GrossLessBasicRateTax) = "TRUE" Or UCase(objSourcePension.GrossLessBasicRateTax) = "T" _
                      Or objSourcePension.GrossLessBasicRateTax = "-1" Or objSourcePension.GrossLessBasicRateTax = "1")
            End If
            If objSourcePension.Holiday = Nothing Then
              .Holiday = Nothing
            Else
              .Holiday = (UCase(objSourcePension.Holiday) = "YES" Or UCase(objSourcePension.Holiday) = "Y" _
                      Or UCase(objSourcePension.Holiday) = "TRUE" Or UCase(objSourcePension.Holiday) = "T" _
                      Or objSourcePension.Holiday = "-1" Or objSourcePension.Holiday = "1")
            End If
            If objSourcePension.DefaultAEPension = Nothing Then
              .DefaultAEPension = Nothing
            Else
              .DefaultAEPension = (UCase(objSourcePension.DefaultAEPension) = "YES" Or UCase(objSourcePension.DefaultAEPension) = "Y" _
                        Or UCase(objSourcePension.DefaultAEPension) = "TRUE" Or UCase(objSourcePension.DefaultAEPension) = "T" _
                        Or objSourcePension.DefaultAEPension = "-1" Or objSourcePension.DefaultAEPension = "1")
            End If
            If objSourcePension.QualifyingScheme = Nothing Then
              .QualifyingScheme = Nothing
            Else
              .QualifyingScheme = (UCase(objSourcePension.QualifyingScheme) = "YES" Or UCase(objSourcePension.QualifyingScheme) = "Y" _
                      Or UCase(objSourcePension.QualifyingScheme) = "TRUE" Or UCase(objSourcePension.QualifyingScheme) = "T" _
                      Or objSourcePension.QualifyingScheme = "-1" Or objSourcePension.QualifyingScheme = "1")
            End If

            ' Beneficiaries are reloaded for every pension and matched on the source Beneficiary
            ' value, and the match's key comes back in lLngTemp1.
            Call SelectBeneficiarys(lcolBeneficiarys)
            Call IdentifyBeneficiaryRecord(objSourcePension.Beneficiary, lcolBeneficiarys, lLngTemp1)
            .FKBeneficiary = lLngTemp1

            ' SPIKE - AE - UTF077 - Company Pensions Add - load AE Group as 'None' by default if AE Group not provided.
            Call ProcessAEGroup(objSourcePension.AEGroup, lintNewCompanyPK, lcolAEGroups, lLngCompanyAEGroupPK)

            ' SPIKE - AE - UTF078 - Company Pensions Add - load Payment Source as 'None' by default if Payment Source not provided.
            Call ProcessPaymentSource(objSourcePension.PaymentSource, lintNewCompanyPK, lcolPaymentSources, lLngCompanyPaymentSourcePK)

            ' ProcessAEGroup and ProcessPaymentSource return their keys in lLngCompanyAEGroupPK
            ' and lLngCompanyPaymentSourcePK. The two assignments after this block write those
            ' keys to the fund whatever their value, including 0 or less.
            If lLngCompanyAEGroupPK > 0 Then
              .FKAEGroup = lLngCompanyAEGroupPK
            End If

            If lLngCompanyPaymentSourcePK > 0 Then
              .FKPaymentSource = lLngCompanyPaymentSourcePK
            End If

            .FKAEGroup = lLngCompanyAEGroupPK
            .FKPaymentSource = lLngCompanyPaymentSourcePK

            ' A missing AEPensionType becomes -1 rather than 0. Other values go through CLng.
            If objSourcePension.AEPensionType = Nothing Then
              .AEPensionType = -1
            Else
              .AEPensionType = CLng(objSourcePension.AEPensionType)
            End If
            If objSourcePension.SalaryExchange = Nothing Then
              .SalaryExchange = Nothing
            Else
              .SalaryExchange = (UCase(objSourcePension.SalaryExchange) = "YES" Or UCase(objSourcePension.SalaryExchange) = "Y" _
                      Or UCase(objSourcePension.SalaryExchange) = "TRUE" Or UCase(objSourcePension.SalaryExchange) = "T" _
                      Or objSourcePension.SalaryExchange = "-1" Or objSourcePension.SalaryExchange = "1")
            End If
            If objSourcePension.ErNICReinvestment = Nothing Then
              .ErNICReinvestment = 0
            Else
              .ErNICReinvestment = CDbl(objSourcePension.ErNICReinvestment)
            End If
            If objSourcePension.MaxContribution = Nothing Then
              .MaxContribution = Nothing
            Else
              .MaxContribution = (UCase(objSourcePension.MaxContribution) = "YES" Or UCase(objSourcePension.MaxContribution) = "Y" _
                      Or UCase(objSourcePension.MaxContribution) = "TRUE" Or UCase(objSourcePension.MaxContribution) = "T" _
                      Or objSourcePension.MaxContribution = "-1" Or objSourcePension.MaxContribution = "1")
            End If
            If objSourcePension.MaximumContribution = Nothing Then
              .MaximumContribution = 0
            Else
              .MaximumContribution = CDbl(objSourcePension.MaximumContribution)
            End If
            'NHRD22811 Scottish pension changes
            If objSourcePension.EmployeeCalcBetweenAELowerAndUpper = Nothing Then
              .EmployeeCalcBetweenAELowerAndUpper = Nothing
            Else
              .EmployeeCalcBetweenAELowerAndUpper = (UCase(objSourcePension.EmployeeCalcBetweenAELowerAndUpper) = "YES" Or UCase(objSourcePension.EmployeeCalcBetweenAELowerAndUpper) = "Y" _
                      Or UCase(objSourcePension.EmployeeCalcBetweenAELowerAndUpper) = "TRUE" Or UCase(objSourcePension.EmployeeCalcBetweenAELowerAndUpper) = "T" _
                      Or objSourcePension.EmployeeCalcBetweenAELowerAndUpper = "-1" Or objSourcePension.EmployeeCalcBetweenAELowerAndUpper = "1")
            End If
            'SS-38
            If objSourcePension.ErCalcBetweenAELowerAndUpper = Nothing Then
              .ErCalcBetweenAELowerAndUpper = Nothing
            Else
              .ErCalcBetweenAELowerAndUpper = (UCase(objSourcePension.ErCalcBetweenAELowerAndUpper) = "YES" Or UCase(objSourcePension.ErCalcBetweenAELowerAndUpper) = "Y" _
                      Or UCase(objSourcePension.ErCalcBetweenAELowerAndUpper) = "TRUE" Or UCase(objSourcePension.ErCalcBetweenAELowerAndUpper) = "T" _
                      Or objSourcePension.ErCalcBetweenAELowerAndUpper = "-1" Or objSourcePension.ErCalcBetweenAELowerAndUpper = "1")
            End If
            If objSourcePension.MaximumContribution = Nothing Then
              .MaximumContribution = 0
            Else
              .MaximumContribution = CDbl(objSourcePension.MaximumContribution)
            End If
            ' Missing employee and employer percentages become 0. Other values go through CDbl.
            If objSourcePension.EePercentage = Nothing Then
              .EePercentage = 0
            Else
              .EePercentage = CDbl(objSourcePension.EePercentage)
            End If
            If objSourcePension.ErPercentage = Nothing Then
              .ErPercentage = 0
            Else
              .ErPercentage = CDbl(objSourcePension.ErPercentage)
            End If
            .LockedDate = #1/1/1800#
            .LockedBy = ""
            .CreationDate = Now()
            .ModificationDate = #1/1/1800#
          End With

          ' Now insert the record.
          Call InsertPensionFundRecord(objQPensionFund)
          ' Add the Pension PK into a collection. Need this as will use it during the Employee processing.
          gcolPensions.Add(CStr(objQPensionFund.PKPensionFund), CStr(objSourcePension.PKPensionFund))
        Next  ' For each query pension object.


      End If  ' Pensions.CSV does not exist.




      ' Extract the pension fund object in the target database and assign to the Company object.
      lcolPensionFunds = New clsPensionFunds
      ' All pension funds of the new company are read back and compared by exact name with the
      ' PensionFundName from the source company record, and a match writes its PKPensionFund into
      ' FKAEPensionSchemeType. The loop doesn't stop at a match, so with duplicate names the last
      ' one wins. With no match the field keeps its earlier value. The following update is what
      ' stores this key and the default-company display settings, and its result becomes the
      ' return value.
      If gobjVELRERIX.TorteTecSelectEntityByFK("PensionFund", "Company", objQCompany.PKCompany, lcolPensionFunds, "") = False Then
      End If
      ' Company created above in the Target database.
      If lcolPensionFunds.Count > 0 Then
        For Each objQPensionFund In lcolPensionFunds.CollectionObj
          ' Check the pension names match.
          If objQPensionFund.PensionFundName = objSourceCompanySource.PensionFundName Then
            ' Assign the pension scheme type to the Company object.
            objQCompany.FKAEPensionSchemeType = objQPensionFund.PKPensionFund
          End If
        Next objQPensionFund
      End If
      ' Update the Company record created in the Target database.
      lblnOk = gobjVELRERIX.TorteTecUpdateEntity("Company", objQCompany)

      ' Every user in the target gets a UserCompany link to the new company. lintSourceUserNumber
      ' is 1 on every pass, while lintExistingUserNumber takes each user's PKUser.
      ' AddUserCompanyForSVR is then called with the new company key after all users are handled.
      lcolUsers = New clsUsers
      If gobjVELRERIX.TorteTecSelectEntities("User", clsQTACBL.TorteTecFieldSelectionEnum.PrimaryKey, lcolUsers) = True Then
        ' Assume user numbers are in sequence.
        For lintUserCount = 1 To lcolUsers.Count
          lintSourceUserNumber = 1
          lintExistingUserNumber = lcolUsers(lintUserCount).PKUser
          ' Select the user from user class based on the company number and the lintSourceUserNumber.
          Call SelectSourceUserRecord(vlngCompanyNumber, lintNewCompanyPK, lintSourceUserNumber, lintExistingUserNumber, objUserCompany)
          ' Insert record.
          Call InsertUserCompanyRecord(objUserCompany)
        Next lintUserCount
      End If
      Call AddUserCompanyForSVR(lintNewCompanyPK)

      If lblnOT1 Then
        Call WriteToFile("* A Company Overtime rate of Time + 1/3 is used and the default rate has been set to 1.3333. Please amend this in Company Additions if necessary.")
      End If

      'Or earnings factor is 2, overtime uplift is Time and a Half.
      If lblnOT2 Then
        Call WriteToFile("* A rate of Time + 1/2 has been assigned to all employees with an addition short description of OVT. Please amend this in Company Additions if necessary.")
      End If

      'Compose the file name using the source folder instance variable and fixed filenames.
      lstrFile = gobjGlobalData.SourceFolder & vstrCompanyName
      ' Employee.csv is validated against 108 columns. Unlike the other two files, no module flag
      ' is set here, and on any failure no employees are imported for this company.
      If Not ValidInputFileFormat(lstrFile, "Employee.csv", lBoolTemp1, lstrFieldName, lintExpectedFieldCount) Then
        If (lBoolTemp1 = False) Then
          Call WriteToFile("* " & lstrFile & "\Employee.csv does not exist")
        Else

          If lstrFieldName <> "" Then
            Call WriteToFile("* " & lstrFieldName & " field does not exist within " & lstrFile & "\Employee.csv")
          Else

            If lintExpectedFieldCount <> 0 Then
              Call WriteToFile(vbNewLine _
                      & "* " & lstrFile & "\Employee.csv contains the wrong number of fields." & _
                      vbNewLine + "It should contain " & CStr(108) & " but currently contains " & CStr(lintExpectedFieldCount))
            End If
          End If
        End If

      Else

        ' The two file-warning flags are reset for each company before its employees are
        ' processed, so values left by a previous company don't carry over.
        mblnBFFileWarning = False
        mblnAEOFileWarning = False
        ' This call receives the source addition/deduction and pension collections with the target
        ' keys filled in above, the source company object, and PostponeAssessonStaging taken from
        ' objQCompany.
        Call ProcessCompanyEmployees(vlngCompanyNumber, lintNewCompanyPK, vcolLUTaxYears, vcolLUTitles, vcolLUNICodes, vcolLUPayrollStatuss, vcolLUPaymentMethods, vcolLUPayFrequencys, vcolLUPensionSchemeTypesMain, vcolLUPensionSchemeTypesAdd, rcolLUVPDBNames, objSourceAdditionDedsSource, objSourcePensionsSource, objSourceCompanySource, vblnP45CheckUsePreBudgetTaxRates, objQCompany.PostponeAssessonStaging)

      End If 'Employees.CSV
    Else
      'PRB003440 and PRB003461 Only change gone in as part of $19 5.17 Source Validation Changes.
      DisplayMessageExclamation("Can't read data for Company number " & VB6.Format(vlngCompanyNumber) & ".")
    End If 'Company.CSV exists.
    ' References are released on both the success and the failure-to-select paths. This cleanup
    ' runs only when no error occurred, because the error handler leaves by raising.
    objQBankAccount = Nothing
    objQCompany = Nothing
    objQCompanyMonth = Nothing
    objQCompanyWeek = Nothing
    objQCompanyStandardGL = Nothing
    objQDivision = Nothing
    objQDepartment = Nothing
    objQLocation = Nothing
    objQGeneralLedger = Nothing
    objQAdditionDeduction = Nothing
    objQPensionFund = Nothing
    objUserCompany = Nothing
    objQLUNICode = Nothing
    objQLUPayFrequency = Nothing
    objQLUPaymentMethod = Nothing
    objQLUPayrollStatus = Nothing
    objQLUPensionSchemeType = Nothing
    objQLUTaxYear = Nothing
    objQLUTitle = Nothing
    lobjCompanyMonths = Nothing
    lobjCompanyWeeks = Nothing
    lcolGeneralLedgers = Nothing
    lcolAdditionDeductions = Nothing
    lcolPensionFunds = Nothing
    lcolGLCodes = Nothing
    lcolPensions = Nothing

    ' The result is False if the source selection failed. Otherwise it is lblnOk as last set by
    ' the Company update, since the user and employee steps don't assign it.
    ProcessCompany = (lblnOk)

    Exit Function

ProcessCompany_Error:

    With Err
      ' The source is replaced with this routine's name only when Err.Source equals the
      ' application title, ignoring case; any other source is kept. Raise passes on the original
      ' number and description, so the caller sees the same error.
      If UCase(.Source) = UCase(My.Application.Info.Title) Then
        .Source = "modProcessing.ProcessCompany"
      End If

      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

End Module
