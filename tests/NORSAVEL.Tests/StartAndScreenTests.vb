Imports System.IO
Imports System.Threading
Imports System.Windows.Forms
Imports NORSAVEL
Imports Xunit

''' <summary>
''' The start of the program, and the screens that work on data handed to them rather than read from
''' SQL Server: the DEO (CMEC) export and the tax rates.
''' </summary>
<Collection("Program state")>
Public Class StartAndScreenTests

    Shared Sub New()
        CloseModalBoxes()
    End Sub

    Public Sub New()
        gobjGlobalData = New clsGlobalData
        gobjGlobalData.CurrentVariant = New VELRERIX.clsVariant
        gobjGlobalData.CurrentCompany = New VELRERIX.clsCompany
        gobjGlobalData.CurrentConfiguration = New VELRERIX.clsConfiguration
    End Sub

    <Fact>
    Public Sub StartUp_TriesTheDatabaseReportsTheFailureAndStops()
        ' The program as started from its folder, with its payroll.ini: no SQL Server answers on this
        ' machine, so the start-up tries the local server's service next, which Mono cannot control,
        ' and reports that in the error log (then shows it and waits, and is ended here).
        Dim strBin As String = AppDomain.CurrentDomain.BaseDirectory
        Dim strFolder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(Path.Combine(strFolder, "datafiles"))
        File.Copy(Path.Combine(strBin, "NORSAVEL.exe"), Path.Combine(strFolder, "NORSAVEL.exe"))
        File.Copy(Path.Combine(strBin, "NORSAVEL.exe.config"), Path.Combine(strFolder, "NORSAVEL.exe.config"))
        File.WriteAllLines(Path.Combine(strFolder, "datafiles", "payroll.ini"),
                           {"[Database]", "Datasource=localhost", "DatabaseName=PAYROLL1718", "UserID=sa", "ConnectionTimeout=2"})
        Dim strLog As String = Path.Combine(strFolder, "datafiles", "ERRORLOG.TXT")
        Dim objStart As New ProcessStartInfo("mono", "NORSAVEL.exe") With {.WorkingDirectory = strFolder, .UseShellExecute = False}
        objStart.EnvironmentVariables("MONO_PATH") = strBin

        Using objProgram As Process = Process.Start(objStart)
            For intWait As Integer = 1 To 600
                If File.Exists(strLog) AndAlso File.ReadAllText(strLog).Contains("help desk") Then Exit For
                Thread.Sleep(100)
            Next
            If Not objProgram.HasExited Then objProgram.Kill()
        End Using

        Dim strReport As String = File.ReadAllText(strLog)
        Assert.Contains("*** An error occurred at ", strReport)
        Assert.Contains("Problem occurred in: System.ServiceProcess", strReport)
    End Sub

    ''' <summary>Two employees' DEO deductions, as the CMEC report hands them to the export.</summary>
    Private Shared Function DEOData() As DataSet
        Dim tblDEO As New DataTable
        For Each strColumn As String In {"strCompanyName", "strTaxDistrict", "strTaxRef", "strCMECReference", "strPayFrequency",
                                         "strForenames", "strSurname", "strNINumber", "strAEOReferenceNumber", "strReason"}
            tblDEO.Columns.Add(strColumn, GetType(String))
        Next
        tblDEO.Columns.Add("lngTaxWM", GetType(Integer))
        tblDEO.Columns.Add("dtmStartDate", GetType(Date))
        tblDEO.Columns.Add("dtmEndDate", GetType(Date))
        tblDEO.Columns.Add("dblLoanDeduction", GetType(Double))
        tblDEO.Columns.Add("dblAmount", GetType(Double))
        tblDEO.Rows.Add("Acme Construction and Engineering Services Ltd", "123", "AB456", "CMEC01", "M",
                        "Jo", "Smith", "AB123456C", "DEO-1", "", 3, #6/1/2017#, #6/30/2017#, 50.0, 50.0)
        tblDEO.Rows.Add("Acme Construction and Engineering Services Ltd", "123", "AB456", "CMEC01", "M",
                        "Sam", "Jones", "CD654321A", "DEO-2", "Low earnings", 3, #6/1/2017#, #6/30/2017#, 40.0, 12.5)
        Dim dstDEO As New DataSet
        dstDEO.Tables.Add(tblDEO)
        Return dstDEO
    End Function

    ''' <summary>Opens the export on the data, in the format the company last chose, and presses Create File.</summary>
    Private Shared Function Export(ByVal vblnXML As Boolean) As String
        Dim strFolder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        gobjGlobalData.CurrentConfiguration.CMECExportPath = strFolder
        gobjGlobalData.CurrentCompany.DEOFormat = vblnXML
        Dim frmExport As New frmDEOExport With {.dsDatset = DEOData()}
        frmExport.Show()
        frmExport.cmdCreateFile.PerformClick()
        frmExport.Hide()
        Return Path.Combine(strFolder, "1718 3 M CMEC01." & If(vblnXML, "xml", "csv"))
    End Function

    <Fact>
    Public Sub DEOExport_WritesTheScheduleAsXML()
        Dim xdoc As XDocument = XDocument.Load(Export(True))

        With xdoc.Root.Element("CompanyLevelInfo")
            Assert.Equal("Acme Construction and Engineer", .Element("EmployerName").Value)
            Assert.Equal("123/AB456", .Element("EmpPAYERef").Value)
            Assert.Equal("2017/06/01", .Element("PaymentFromDte").Value)
            Assert.Equal("62.5", .Element("TotalAmountPaid").Value)
        End With
        Dim colEmployees = xdoc.Root.Elements("EmployeeLevelInformation").ToList()
        Assert.Equal(2, colEmployees.Count)
        Assert.Equal({"Sam", "Jones", "CD654321A", "DEO-2", "40", "12.5", "Low earnings"},
                     colEmployees(1).Elements().Select(Function(x) x.Value).ToArray())
    End Sub

    <Fact>
    Public Sub DEOExport_CSVPutsTheTotalOnTheEmployerLine()
        Dim strLines() As String = File.ReadAllLines(Export(False))

        Assert.Equal("Comp,PAYE,ERN,Payfrom,Payto,Total", strLines(0))
        Assert.Equal("Acme Construction and Engineering Services Ltd,123/AB456,CMEC01,01/06/2017,30/06/2017,62.5", strLines(1))
        Assert.Equal("Firstname,Surname,NI,PIDNST,AmountDue,ActualAmount,Reason1", strLines(2))
        Assert.Equal("Jo,Smith,AB123456C,DEO-1,50,50,", strLines(3))
        Assert.Equal(5, strLines.Length)
    End Sub

    <Fact>
    Public Sub TaxRates_ShowTheYearsRatesFromPAYE()
        ' Help > Rates, as the menu opens it for the current tax year.
        Dim frmRates As New frmTaxRates With {.TaxYear = 2017}
        frmRates.Show()

        ' Band 1 is the starting band, 0 wide since 2008.
        Assert.Equal({"0", "33500", "116500"}, {frmRates.lblRestOfUKTaxBand1.Text, frmRates.lblRestOfUKTaxBand2.Text, frmRates.lblRestOfUKTaxBand3.Text})
        Assert.Equal({"20", "40", "45"}, {frmRates.lblRestOfUKTaxRate2.Text, frmRates.lblRestOfUKTaxRate3.Text, frmRates.lblRestOfUKTaxRate4.Text})
        Assert.Equal("31500", frmRates.lblScottishTaxBand2.Text)
        Assert.Equal("1150L", frmRates.lblEmergencyTaxCode.Text)
        Assert.Equal("89.35", frmRates.lblSSPRate.Text)
        Assert.Equal("140.98", frmRates.lblSMPLower.Text)
        frmRates.Hide()
    End Sub

    <Fact>
    Public Sub CompanyUpdate_EndsALeapYearFebruaryPeriodOnThe29th()
        ' Tax month 11 of 2019/20, as the import builds a new company's month periods.
        Dim dtmStart, dtmEnd, dtmPayDate As Date
        Using frmUpdate As New frmCompanyUpdate
            Assert.True(frmUpdate.CalcDatesForMonth(2019, 11, dtmStart, dtmEnd, dtmPayDate))
        End Using

        Assert.Equal(New Date(2020, 2, 1), dtmStart)
        Assert.Equal(New Date(2020, 2, 29), dtmEnd)
        Assert.Equal(New Date(2020, 2, 29), dtmPayDate)
    End Sub

End Class
