Imports System.IO
Imports System.Windows.Forms
Imports CompanyImport1718
Imports Xunit

''' <summary>
''' The jobs of the company import that run without SQL Server: listing the source companies,
''' reading and checking the CSV files, writing the log and anomalies files, and the P45 tax check
''' through PAYEX, which stops at PAYE's licence check. That check may show its "unregistered" box:
''' the handler below closes a modal box as soon as its message loop is idle (the tests run under
''' Xvfb).
''' </summary>
Public Class CompanyImportTests

    Private Const COMPANY_HEADINGS As String = "CompanyName,Address1,Address2,Address3,Address4,Postcode,Country,PhoneNumber,TaxDistrict,TaxRef,TaxDistName,lngNICMethod,lngCalculationType,BankName,BankSortCode,BankBranch,BankAccountNo,BankAccountName,BSocRollNo,BOBSAutopayNo,PayFrequency,ClientNumber,Section,EmailAddress,AccountOfficeRef,AccountOffice,EmailPassword,UserDefinedLabel1,UserDefinedLabel2,UserDefinedLabel3,UserDefinedLabel4,UserDefinedLabel5,ECON,ECONSuffix,PayslipType,COTAXUTR,SAUTR,DutyStart,DefaultAEPension,AllowQtacAssessWorkers,AEGroup,PaymentSource,PostponeAssessOnDutyStart,WeeklyPostponement,TwoWeeklyPostponement,FourWeeklyPostponement,MonthlyPostponement,DefineOwnPostponementOnDutyStart,DelayAssessmentDate,PostponeNewEmployees,WeeklyPostponementNewEmp,TwoWeeklyPostponementNewEmp,FourWeeklyPostponementNewEmp,MonthlyPostponementNewEmp,WholeMonthPostponementOnNewEmp,PostponeAllNewEmps,EnableEJPostponement,WeeklyPostponementEJ,TwoWeeklyPostponementEJ,FourWeeklyPostponementEJ,MonthlyPostponementEJ,WholeMonthPostponementOnEJ,PostponeAllEJs,ProRataAgreement,PayPeriodPRPType"

    Shared Sub New()
        AddHandler Application.Idle,
            Sub(sender, e)
                For Each frmOpen As Form In Application.OpenForms
                    If frmOpen.Modal Then frmOpen.Close() : Exit For
                Next
            End Sub
    End Sub

    Public Sub New()
        gobjGlobalData = New clsGlobalData
        gobjGlobalData.FileSystem_Renamed = New Scripting.FileSystemObjectClass
        gobjGlobalData.SourceAppType = modEnums.qgSourceAppTypeEnum.qgSourceGeneric
    End Sub

    ''' <summary>A new source folder; the program joins company names straight onto it.</summary>
    Private Shared Function MakeSourceFolder(ByVal ParamArray vstrCompanies() As String) As String
        Dim strFolder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        For Each strCompany As String In vstrCompanies
            Directory.CreateDirectory(Path.Combine(strFolder, strCompany))
        Next
        Return strFolder & "\"
    End Function

    Private Shared Sub WriteCsv(ByVal vstrFolder As String, ByVal vstrCompany As String, ByVal vstrFile As String, ByVal ParamArray vstrLines() As String)
        File.WriteAllLines(Path.Combine(vstrFolder.TrimEnd("\"c), vstrCompany, vstrFile), vstrLines)
    End Sub

    Private Shared Function CompanyLine(ByVal ParamArray vstrFields() As String) As String
        ' vstrFields holds column number, value, column number, value ... of the 65 columns.
        Dim strColumns(64) As String
        For intField As Integer = 0 To vstrFields.Length - 1 Step 2
            strColumns(CInt(vstrFields(intField)) - 1) = vstrFields(intField + 1)
        Next
        Return String.Join(",", strColumns)
    End Function

    <Fact>
    Public Sub Prepare_ListsEachCompanyFolderOfTheSource()
        Dim strSource As String = MakeSourceFolder("ACME Ltd", "Beta Co")
        File.WriteAllText(strSource.TrimEnd("\"c) & "/notes.txt", "not a company")
        gobjGlobalData.SourceFolder = strSource
        Dim colCompanies As New Collection

        Assert.True(EnumerateCompanies(colCompanies))

        Dim lstNames As New List(Of String)
        For Each strName As String In colCompanies
            lstNames.Add(strName)
        Next
        lstNames.Sort()
        Assert.Equal({"ACME Ltd", "Beta Co"}, lstNames.ToArray())
    End Sub

    <Fact>
    Public Sub CompanyCsv_IsReadIntoTheSourceCompany()
        Dim strSource As String = MakeSourceFolder("ACME")
        WriteCsv(strSource, "ACME", "Company.csv", COMPANY_HEADINGS,
                 CompanyLine("1", """ACME, Trading Ltd""", "6", " AB1 2CD ", "35", "5", "40", "Y", "65", "1"))
        Dim objCompany As clsSourceCompany = Nothing

        Assert.True(PopulateSourceCompanyClass(strSource, "ACME", objCompany))

        Assert.Equal("ACME, Trading Ltd", objCompany.CompanyName)
        Assert.Equal("AB1 2CD", objCompany.PostCode)
        Assert.Equal(5, objCompany.PayslipType)
        Assert.True(objCompany.AllowQtacAssessWorkers)
        Assert.Equal(GalneRen.AutoEnrolment.Enums.PayPeriodPRPType.All, objCompany.enmPayPeriodPRPType)
    End Sub

    <Fact>
    Public Sub CompanyCsv_HeadingsAreCheckedBeforeMigrating()
        Dim strSource As String = MakeSourceFolder("Good", "Bad", "None")
        WriteCsv(strSource, "Good", "Company.csv", COMPANY_HEADINGS, CompanyLine("1", "Good Ltd"))
        WriteCsv(strSource, "Bad", "Company.csv", COMPANY_HEADINGS.Replace("TaxRef", "TaxReference"), CompanyLine("1", "Bad Ltd"))
        Dim blnExists As Boolean
        Dim strInvalid As String = ""
        Dim intCount As Integer

        Assert.True(ValidInputFileFormat(strSource & "Good", "Company.csv", blnExists, strInvalid, intCount))
        Assert.True(blnExists)

        Assert.False(ValidInputFileFormat(strSource & "Bad", "Company.csv", blnExists, strInvalid, intCount))
        Assert.True(blnExists)
        Assert.Equal("TAXREF", strInvalid)

        Assert.False(ValidInputFileFormat(strSource & "None", "Company.csv", blnExists, strInvalid, intCount))
        Assert.False(blnExists)
    End Sub

    <Fact>
    Public Sub EmployeeAEOCsv_GivesTheEmployeeItsOrdersByColumn()
        Dim strSource As String = MakeSourceFolder("ACME")
        WriteCsv(strSource, "ACME", "EmployeeAEO.csv",
                 "StaffNo,AEOType,LoanAmount,BFLoanAmount,LoanDeduction,BFLoanDeduction,RBStartDate,AEOReferenceNumber,AEODateOfIssue,AEODateReceived,FinishDate,AEOIssuingBodyReference,AEOApplyAdminCharge,ProtectedEarnings,PaymentsFinished,CAOEARequired",
                 "123,CTO,500,100,25,10,01/05/2017,REF1,02/05/2017,03/05/2017,,COURT1,Yes,80,No,Yes",
                 "124,DEO,900,0,50,0,,REF2,,,,AG2,No,0,No,No",
                 "123,""AEO, Council"",200,0,20,0,,REF3,,,,LA3,No,0,No,No")
        Dim colOrders As clsSourceEmpAEOs = Nothing

        ' Staff numbers are numeric here, so "00123" matches the file's "123".
        Assert.True(PopulateSourceEmployeeAEOs(strSource, "ACME", "00123", colOrders, False))

        Assert.Equal(2, colOrders.Count)
        With colOrders.Item(1)
            Assert.Equal("CTO", .AEOType)
            Assert.Equal("500", .LoanAmount)
            Assert.Equal("10", .BFLoanDeduction)
            Assert.Equal("01/05/2017", .RBStartDate)
            Assert.Equal("REF1", .AEOReferenceNumber)
            Assert.Equal("03/05/2017", .AEODateReceived)
            Assert.Equal(CStr(#1/1/2100#), .FinishDate)
            Assert.Equal("COURT1", .AOEIssuingBodyReference)
            Assert.Equal("80", .ProtectedEarnings)
            Assert.Equal("Yes", .CAOEARequired)
        End With
        Assert.Equal("AEO, Council", colOrders.Item(2).AEOType)
    End Sub

    <Fact>
    Public Sub LogAndAnomaliesFiles_RecordEachStepAndEachFailure()
        Directory.CreateDirectory(Path.Combine(CompanyImport1718.My.Application.Info.DirectoryPath, "datafiles"))
        gfrmMainObject = New frmMain
        Try
            CreateLogFile()
            Dim strLog As String = gobjGlobalData.LogFileName

            WriteToFile("Insert Company", True, "ACME")
            Assert.Equal(0, gobjGlobalData.ProblemCount)
            WriteToFile("Insert Employee", False, "00123 Smith")
            WriteToFile("Insert Pay", False, "00123 Smith")

            Assert.Equal(2, gobjGlobalData.ProblemCount)
            Dim strAnomalies As String = gfrmMainObject.lblProblemsFile.Text
            Assert.Contains("TalmevikMigrationAnomalies", strAnomalies)
            Dim strProblems() As String = File.ReadAllLines(strAnomalies)
            Assert.Contains("Anomalies File", strProblems)
            Assert.Equal(1, strProblems.Count(Function(s) s = "Insert Employee"))
            Assert.DoesNotContain("Insert Company", strProblems)

            Dim strLogText As String = File.ReadAllText(Path.Combine(CompanyImport1718.My.Application.Info.DirectoryPath, "datafiles", strLog))
            Assert.Contains("Insert Company", strLogText)
            Assert.Contains("OK ACME", strLogText)
            Assert.Contains("*** Failed *** 00123 Smith", strLogText)
        Finally
            TidyUp()
        End Try
    End Sub

    <Fact>
    Public Sub P45Check_StopsAtPAYEsLicenceCheck()
        ' The check hands PAYE its placeholder PIN, which the licence check refuses: no tax is
        ' worked out and the check fails, for any figures (here month 1, 1150L, £2,000).
        Dim dblTax As Double = -1

        Assert.False(P45Check(dblTax, True, "1150L", "Monthly", 2000, 1, 1))
        Assert.Equal(0.0, dblTax)
    End Sub

    <Fact>
    Public Sub NINumber_TakesOnlyDigitsAfterThePrefix()
        Assert.True(IsValidNINumber("AB123456C"))
        Assert.False(IsValidNINumber("AB12+456C"))
    End Sub

    <Fact>
    Public Sub MonthDates_FebruaryEndsOnItsLastDayInALeapYear()
        ' Tax month 11 of 2019-20 is February 2020.
        Dim dtmStart, dtmEnd, dtmPayDate As Date

        Assert.True(CalcDatesForMonth(2019, 11, dtmStart, dtmEnd, dtmPayDate))

        Assert.Equal(#2/29/2020#, dtmEnd)
        Assert.Equal(#2/29/2020#, dtmPayDate)
    End Sub

    <Fact>
    Public Sub DayNumber_DoesNotDependOnTheMachinesDateOrder()
        ' Regional settings that put the month before the day.
        Dim objCulture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
        Try
            Assert.Equal(1, CDate2Julian(#1/1/1952#))
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = objCulture
        End Try
    End Sub

    <Fact>
    Public Sub CompanyCsv_PostponementOutsideTheOfferedChoicesTakesTheDefault()
        ' The company screen offers 2 to 12 two-weekly (even), 4, 8 or 12 four-weekly and 1 to 3 months.
        Dim strSource As String = MakeSourceFolder("ACME")
        WriteCsv(strSource, "ACME", "Company.csv", COMPANY_HEADINGS,
                 CompanyLine("1", "ACME Ltd", "45", "14", "46", "14", "47", "10", "52", "12", "53", "8", "54", "3"))
        Dim objCompany As clsSourceCompany = Nothing

        Assert.True(PopulateSourceCompanyClass(strSource, "ACME", objCompany))

        Assert.Equal({2L, 4L, 1L}, {objCompany.TwoWeeklyPostponement, objCompany.FourWeeklyPostponement, objCompany.MonthlyPostponement})
        Assert.Equal({12L, 8L, 3L}, {objCompany.TwoWeeklyPostponementNewEmp, objCompany.FourWeeklyPostponementNewEmp, objCompany.MonthlyPostponementNewEmp})
    End Sub

    <Fact>
    Public Sub CsvReaders_ReleaseTheirFiles()
        Dim strSource As String = MakeSourceFolder("ACME")
        Dim strFiles() As String = {"Company.csv", "AdditionDeduction.csv", "Pension.csv", "EmployeeAEO.csv", "EmployeePension.csv", "EmployeeAdditionDeduction.csv", "EmployeeBF.csv", "EmployeeBFNI.csv"}
        For Each strFile As String In strFiles
            WriteCsv(strSource, "ACME", strFile, "Heading")
        Next

        PopulateSourceCompanyClass(strSource, "ACME", Nothing)
        PopulateSourceAdditionDeductions(strSource, "ACME", Nothing)
        PopulateSourcePensions(strSource, "ACME", Nothing)
        PopulateSourceEmployeeAEOs(strSource, "ACME", "1", Nothing, False)
        PopulateSourceEmployeePensions(strSource, "ACME", "1", Nothing, False)
        PopulateSourceEmployeeAdditionDeductions(strSource, "ACME", "1", Nothing, False)
        PopulateSourceEmployeeBFs(strSource, "ACME", "1", Nothing, False, 1)
        PopulateSourceEmployeeBFNIs(strSource, "ACME", "1", Nothing, False, 1)

        ' A reader still open makes an exclusive open fail with a sharing violation.
        For Each strFile As String In strFiles
            File.Open(Path.Combine(strSource.TrimEnd("\"c), "ACME", strFile), FileMode.Open, FileAccess.ReadWrite, FileShare.None).Close()
        Next
    End Sub

    <Fact>
    Public Sub EmployeeAEOCsv_ALongerStaffNumberIsAnotherEmployee()
        Dim strSource As String = MakeSourceFolder("ACME")
        WriteCsv(strSource, "ACME", "EmployeeAEO.csv", "StaffNo,AEOType", "1123,DEO", "0123,CTO")
        Dim colOrders As clsSourceEmpAEOs = Nothing

        Assert.True(PopulateSourceEmployeeAEOs(strSource, "ACME", "123", colOrders, False))

        Assert.Equal(1, colOrders.Count)
        Assert.Equal("CTO", colOrders.Item(1).AEOType)
    End Sub

    <Fact>
    Public Sub EmployeeAdditionDeductionCsv_ALongerStaffNumberIsAnotherEmployee()
        Dim strSource As String = MakeSourceFolder("ACME")
        WriteCsv(strSource, "ACME", "EmployeeAdditionDeduction.csv", "StaffNo,FKAdditionDeduction", "1123,7", "0123,5")
        Dim colAddDeds As clsSourceEmpAddDeds = Nothing

        Assert.True(PopulateSourceEmployeeAdditionDeductions(strSource, "ACME", "123", colAddDeds, False))

        Assert.Equal(1, colAddDeds.Count)
        Assert.Equal("5", colAddDeds.Item(1).FKAdditionDeduction)
    End Sub

    <Fact>
    Public Sub IniKey_MissingAfterAFoundOne_IsNotFound()
        ' The division loop reads keys 001, 002, 003 into one variable; 002 is not in the file.
        Dim strIniFile As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        File.WriteAllLines(strIniFile, {"[Divisions]", "001=North", "003=South"})
        Dim strName As String = ""

        Assert.True(GetINIFileString(strIniFile, "Divisions", "001", strName))
        Assert.Equal("North", strName)
        Assert.False(GetINIFileString(strIniFile, "Divisions", "002", strName))
        Assert.True(GetINIFileString(strIniFile, "Divisions", "003", strName))
        Assert.Equal("South", strName)
    End Sub

End Class
