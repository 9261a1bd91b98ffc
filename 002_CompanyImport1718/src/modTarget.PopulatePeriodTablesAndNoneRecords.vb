Option Strict Off
Option Explicit On

Imports VELRERIX

Partial Module modTarget

  Public Function PopulateLookupTablePayFrequency() As Boolean

    '   PURPOSE : To populate the Pay Frequency lookup table

    '   PARAMETERS:

    '   RETURNS : Success - True/False

    Dim colPayFreq As Collection
    Dim lngIndex As Integer
    Dim lngRecordCount As Integer
    Dim objLUPayFrequency As clsLUPayFrequency
    Dim blnOK As Boolean

    On Error GoTo PROC_ERR

    ' Instantiate and create the collection of names.
    colPayFreq = New Collection
    With colPayFreq
      .Add("Monthly", vbNullString)
      .Add("Weekly", vbNullString)
      .Add("2-weekly", vbNullString)
      .Add("4-weekly", vbNullString)
      .Add("Quarterly", vbNullString)
      .Add("Half-Yearly", vbNullString)
      .Add("Annual", vbNullString)
    End With

    lngRecordCount = 0

    ' Create a new, uninitialised LUPayFrequency object.
    objLUPayFrequency = New clsLUPayFrequency
    With objLUPayFrequency
      For lngIndex = 1 To colPayFreq.Count
        lngRecordCount = lngRecordCount + 1
        ' lngRecordCount runs 1, 2, 3 in step with lngIndex, so SortOrder follows the order of the
        ' Add calls above.
        .SortOrder = lngRecordCount
        .Modifiable = False
        .PayFrequency = colPayFreq.Item(lngIndex)
        ' The same objLUPayFrequency is refilled and inserted on each pass, so every field the
        ' insert uses must be set inside the loop. blnOK stays False once any insert fails, and
        ' it decides the log entry and the return value.
        blnOK = gobjVELRERIX.TorteTecInsertEntity("LUPayFrequency", objLUPayFrequency, -1) And (lngIndex = 1 Or blnOK)
      Next
    End With

    '   Tidy up the objects
    colPayFreq = Nothing
    objLUPayFrequency = Nothing

    Call WriteToFile("Populate Payment Frequencies", blnOK, "")

    PopulateLookupTablePayFrequency = blnOK

    Exit Function

PROC_ERR:
    ' An error whose Source is still the application title, compared without regard to case, is
    ' relabelled with this module and function name. Any other Source is left as it was. The error
    ' is then raised again, so it reaches the caller instead of turning into a False return.
    With Err
      If UCase(.Source) = UCase(My.Application.Info.Title) Then
        .Source = "modTarget.PopulateLookupTablePayFrequency"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

  Public Function PopulateLookupTablePayrollStatus() As Boolean

    '   PURPOSE : To populate the Payroll Status lookup table

    '   PARAMETERS:

    '   RETURNS : Success - True/False

    Dim colPayrollStatus As Collection
    Dim lngIndex As Integer
    Dim lngRecordCount As Integer
    Dim objLUPayrollStatus As clsLUPayrollStatus
    Dim blnOK As Boolean

    On Error GoTo PROC_ERR

    ' Instantiate and create the collection of names.
    colPayrollStatus = New Collection
    With colPayrollStatus
      .Add("Active", vbNullString)
      .Add("Leaver", vbNullString)
      .Add("On-hold", vbNullString)
      .Add("Trade Dispute", vbNullString)
      .Add("Deceased", vbNullString)
      .Add("Due to Leave", vbNullString)
    End With

    lngRecordCount = 0

    ' Create a new, uninitialised LUPayrollStatus object.
    objLUPayrollStatus = New clsLUPayrollStatus
    With objLUPayrollStatus
      For lngIndex = 1 To colPayrollStatus.Count
        lngRecordCount = lngRecordCount + 1
        .SortOrder = lngRecordCount
        .Modifiable = False
        .PayrollStatus = colPayrollStatus.Item(lngIndex)
        ' As with pay frequencies, the object is reused per row and blnOK stays False once any
        ' insert fails.
        blnOK = gobjVELRERIX.TorteTecInsertEntity("LUPayrollStatus", objLUPayrollStatus, -1) And (lngIndex = 1 Or blnOK)
      Next
    End With

    '   Tidy up the objects
    colPayrollStatus = Nothing
    objLUPayrollStatus = Nothing

    Call WriteToFile("Populate Payroll Statuses", blnOK, "")

    PopulateLookupTablePayrollStatus = blnOK

    Exit Function

PROC_ERR:
    With Err
      If UCase(.Source) = UCase(My.Application.Info.Title) Then
        .Source = "modTarget.PopulateLookupTablePayrollStatus"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function


  Public Function PopulateLookupTablePaymentMethod() As Boolean

    '   PURPOSE : To populate the Payment Method lookup table
    '             with the supplied strings

    '   PARAMETERS:

    '   RETURNS : Success - True/False

    Dim colPaymentMethod As Collection
    Dim lngIndex As Integer
    Dim lngRecordCount As Integer
    Dim objLUPaymentMethod As clsLUPaymentMethod
    Dim blnOK As Boolean


    On Error GoTo PROC_ERR

    ' Instantiate and create the collection of names.
    colPaymentMethod = New Collection
    With colPaymentMethod
      .Add("Cash", vbNullString)
      .Add("Cheque", vbNullString)
      .Add("Giro", vbNullString)
      .Add("BOBS", vbNullString)
      .Add("Autopay", vbNullString)
      .Add("BACS", vbNullString)
      .Add("Faxpay", vbNullString)
      .Add("Telepay", vbNullString)
      .Add("Pay Flow", vbNullString)
      .Add("N/A", vbNullString)
    End With

    lngRecordCount = 0

    ' Create a new, uninitialised LUPaymentMethod object.
    objLUPaymentMethod = New clsLUPaymentMethod
    With objLUPaymentMethod
      For lngIndex = 1 To colPaymentMethod.Count
        lngRecordCount = lngRecordCount + 1
        .SortOrder = lngRecordCount
        .Modifiable = False
        .PaymentMethod = colPaymentMethod.Item(lngIndex)
        ' As with pay frequencies, the object is reused per row and blnOK stays False once any
        ' insert fails.
        blnOK = gobjVELRERIX.TorteTecInsertEntity("LUPaymentMethod", objLUPaymentMethod, -1) And (lngIndex = 1 Or blnOK)
      Next
    End With

    '   Tidy up the objects
    colPaymentMethod = Nothing
    objLUPaymentMethod = Nothing

    Call WriteToFile("Populate Payment Methods", blnOK, "")

    PopulateLookupTablePaymentMethod = blnOK

    Exit Function

PROC_ERR:
    With Err
      If UCase(.Source) = UCase(My.Application.Info.Title) Then
        .Source = "modTarget.PopulateLookupTablePaymentMethod"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

  Public Function PopulateLookupTableBACSFileFormat() As Boolean

    '   PURPOSE : To populate the BACSFileFormat lookup table
    '             with the supplied strings

    '   PARAMETERS:

    '   RETURNS : Success - True/False

    Dim colBACSFileFormat As Collection
    Dim lngIndex As Integer
    Dim lngRecordCount As Integer
    Dim objLUBACSFileFormat As clsLUBACSFileFormat
    Dim blnOK As Boolean


    On Error GoTo PROC_ERR

    ' Instantiate and create the collection of names.
    colBACSFileFormat = New Collection
    With colBACSFileFormat
      ' "(None)" is added first so that it gets SortOrder 1.
      .Add("(None)", vbNullString)
      .Add("Standard Format", vbNullString)
      .Add("Barclays Business Master Format", vbNullString)
      .Add("Web BACS", vbNullString)
      .Add("BACS Genie", vbNullString)
    End With

    lngRecordCount = 0

    ' Create a new, uninitialised LUBACSFileFormat object.
    objLUBACSFileFormat = New clsLUBACSFileFormat
    With objLUBACSFileFormat
      For lngIndex = 1 To colBACSFileFormat.Count
        lngRecordCount = lngRecordCount + 1
        .SortOrder = lngRecordCount
        .Modifiable = False
        .BACSFileFormat = colBACSFileFormat.Item(lngIndex)
        ' As with pay frequencies, the object is reused per row and blnOK stays False once any
        ' insert fails.
        blnOK = gobjVELRERIX.TorteTecInsertEntity("LUBACSFileFormat", objLUBACSFileFormat, -1) And (lngIndex = 1 Or blnOK)
      Next
    End With

    '   Tidy up the objects
    colBACSFileFormat = Nothing
    objLUBACSFileFormat = Nothing

    Call WriteToFile("Populate Payment Methods", blnOK, "")

    PopulateLookupTableBACSFileFormat = blnOK

    Exit Function

PROC_ERR:
    With Err
      If UCase(.Source) = UCase(My.Application.Info.Title) Then
        .Source = "modTarget.PopulateLookupTableBACSFileFormat"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function


  Public Function PopulatePrinterTable() As Boolean

    '   PURPOSE : To populate the printer list table

    '   PARAMETERS:

    '   RETURNS : Success - True/False


    Dim objPrintDoc As New Drawing.Printing.PrintDocument
    Dim objPrintSettings As New Drawing.Printing.PrinterSettings

    Dim strPrinter As String
    Dim objPrinter As clsPrinter

    Dim blnReturn As Boolean

    On Error GoTo PROC_ERR

    '   Work through the Collection of Printers inserting each into the Printer Table

    For Each strPrinter In Drawing.Printing.PrinterSettings.InstalledPrinters

      objPrinter = New clsPrinter

      With objPrinter
        .DeviceName = strPrinter

        objPrintDoc.PrinterSettings.PrinterName = strPrinter

        ' objPrintSettings is a fresh PrinterSettings, so its PrinterName is the system default
        ' printer. The PrinterName set on objPrintDoc just above belongs to a separate object and
        ' does not affect this comparison.
        If .DeviceName = objPrintSettings.PrinterName Then

          .DefaultPrinter = True

        Else

          .DefaultPrinter = False

        End If

        blnReturn = gobjVELRERIX.TorteTecInsertEntity("Printer", objPrinter, -1)

      End With 'objPrinter

    Next strPrinter

    '   Tidy up the object
    objPrinter = Nothing

    ' With no installed printers the loop never runs, so blnReturn stays False and failure is
    ' reported. Otherwise blnReturn holds only the last insert's result.
    Call WriteToFile("Populate Printer List", blnReturn, "")

    PopulatePrinterTable = blnReturn

    Exit Function

PROC_ERR:
    With Err
      If UCase(.Source) = UCase(My.Application.Info.Title) Then
        .Source = "modTarget.PopulatePrinterTable"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With


  End Function

  Public Function PopulateReportTable() As Boolean

    '   PURPOSE : To populate the Report list table
    '             with the supplied strings

    '   PARAMETERS:

    '   RETURNS : Success - True/False

    Dim colReports As Collection
    Dim lngIndex As Integer
    Dim objReport As clsReport
    Dim blnOK As Boolean


    On Error GoTo PROC_ERR

    ' Instantiate and create the collection of names.
    colReports = New Collection
    ' Each key is vbNullString, which leaves the items unkeyed. Repeated names such as "Company
    ' Details" and "Locations List" are stored twice, and each copy gets its own report number.
    With colReports
      .Add("Company Details", vbNullString)
      .Add("Divisions List", vbNullString)
      .Add("Locations List", vbNullString)
      .Add("Company Details", vbNullString)
      .Add("Division List", vbNullString)
      .Add("Locations List", vbNullString)
      .Add("Departments List", vbNullString)
      .Add("Payments and Deductions List  ", vbNullString)
      .Add("New Employee Form", vbNullString)
      .Add("Employee Record Card", vbNullString)
      .Add("Employee Status", vbNullString)
      .Add("P11 NI Deduction Sheet", vbNullString)
      .Add("P11 Tax Deduction Sheet", vbNullString)
      .Add("P11 Summary Sheet", vbNullString)
      .Add("Calculation Audit Report", vbNullString)
      .Add("Tax Credits Report", vbNullString)
      .Add("Payslips", vbNullString)
      .Add("Payroll Labels", vbNullString)
      .Add("Cash Receipt List", vbNullString)
      .Add("IR Remittance Report", vbNullString)
      .Add("Cheque List", vbNullString)
      .Add("Bank Giros", vbNullString)
      .Add("Bank Giro List", vbNullString)
      .Add("Autopay Submission", vbNullString)
      .Add("Bacs File Listing", vbNullString)
      .Add("Bobs List", vbNullString)
      .Add("Coin Analysis", vbNullString)
      .Add("Payroll Summary", vbNullString)
      .Add("Payments and Deductions Analysis", vbNullString)
      .Add("Company Totals", vbNullString)
      .Add("P14 P60s", vbNullString)
      .Add("P35 Summary", vbNullString)
      .Add("P45", vbNullString)
      .Add("Payroll Status", vbNullString)
      .Add("Security Payslips", vbNullString)
      .Add("Faxpay List", vbNullString)
      .Add("Telepay List", vbNullString)
      .Add("Address Payslips", vbNullString)
      .Add("Pressure Seal Payslips", vbNullString)
      .Add("Pensions Scheme Type", vbNullString)
      .Add("P45 Calculation Audit Report", vbNullString)
      .Add("Calculation Audit Report 2001", vbNullString)
      .Add("Rates", vbNullString)
      .Add("Pay Rates", vbNullString)
      .Add("Payflow", vbNullString)
      .Add("Detailed Dec Balance", vbNullString)
      .Add("Dec Balance Summary", vbNullString)
      .Add("User Privileges", vbNullString)
      .Add("Payment Summary", vbNullString)
      .Add("Anomalies", vbNullString)
      .Add("Holiday", vbNullString)
      .Add("Bulk Pay Amendment Audit Report", vbNullString)
      .Add("Holiday Maintenance Audit Report", vbNullString)
      .Add("Payslip", vbNullString)
      .Add("Tax Code Uplift Audit Report", vbNullString)
      .Add("Detailed AEO", vbNullString)
      .Add("AEO Summary", vbNullString)
      .Add("Audit Trail", vbNullString)
      .Add("Import Anomaly", vbNullString)
      .Add("Batch Summary", vbNullString)
      .Add("Pension  Details", vbNullString)
      .Add("Pension  Summary", vbNullString)
      .Add("Payslip Summary", vbNullString)
      .Add("Payslip Summary ", vbNullString)
      .Add("GL Export", vbNullString)
      .Add("Automated Payment List", vbNullString)
      .Add("AutoPay List", vbNullString)
      .Add("Employee List", vbNullString)
      .Add("BACS Authorisation", vbNullString)
    End With

    ' Create a new, uninitialised Report object.
    objReport = New clsReport
    With objReport
      For lngIndex = 1 To colReports.Count
        ' An empty name is skipped but still uses up its position number.
        If colReports.Item(lngIndex) <> "" Then
          ' ReportNumber is the 1-based position in colReports, not a running count. The numbers
          ' in the Select Case below therefore name positions in the list above. Adding, removing
          ' or reordering an entry shifts every later report's number and the offset and payslip
          ' flags it gets.
          .ReportNumber = CInt(lngIndex)
          .ReportName = colReports.Item(lngIndex)
          ' Positions 15 and 64 are payslip reports without user offsets. 16, 31 and 33 allow user
          ' offsets but are not payslips. 35, 38, 39 and 54 are both. Every other position is
          ' neither.
          Select Case .ReportNumber
            Case 15, 64
              .UserDefinableOffsets = False
              .PayslipReport = True

            Case 16, 31, 33
              .UserDefinableOffsets = True
              .PayslipReport = False

            Case 35, 38, 39, 54
              .UserDefinableOffsets = True
              .PayslipReport = True

            Case Else
              .UserDefinableOffsets = False
              .PayslipReport = False

          End Select

          blnOK = gobjVELRERIX.TorteTecInsertEntity("Report", objReport, -1)

        End If
      Next
    End With

    '   Tidy up the objects
    objReport = Nothing
    colReports = Nothing

    Call WriteToFile("Populate Report List", blnOK, "")

    PopulateReportTable = blnOK

    Exit Function

PROC_ERR:
    With Err
      If UCase(.Source) = UCase(My.Application.Info.Title) Then
        .Source = "modTarget.PopulateReportTable"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function


  Public Function PopulatePeriodTables() As Boolean

    '   PURPOSE : Populate Month and Week tables

    '   PARAMETERS: None

    '   RETURNS : True/False - Success/Failure

    Dim objTaxYears As New clsLUTaxYears
    Dim lngIndex As Integer
    Dim objTaxYear As clsLUTaxYear
    Dim lngPKLUTaxYear As Integer
    Dim intTaxYearNumber As Integer
    Dim varTaxYear As String
    Dim lngMonthNumber As Integer
    Dim dtmPayDate As Date
    Dim dtmMonthStartDate As Date
    Dim dtmMonthEndDate As Date
    Dim lngWeekNumber As Integer
    Dim dtmWeekStartDate As Date
    Dim dtmWeekEndDate As Date
    Dim dtmWeeksPayDate As Date
    Dim objPeriodMonth As clsPeriodMonth
    Dim objPeriodWeek As clsPeriodWeek

    Dim blnSuccess As Boolean

    On Error GoTo PROC_ERR

    blnSuccess = True

    ' The tax years loaded here decide which years get period rows. With none loaded, nothing is
    ' inserted and True is returned.
    Call SelectTargetLUTaxYearRecords(objTaxYears)

    ' Instantiate Periods objects
    objPeriodMonth = New clsPeriodMonth
    objPeriodWeek = New clsPeriodWeek

    For lngIndex = 1 To objTaxYears.Count

      varTaxYear = objTaxYears.Item(lngIndex).TaxYear

      ' Finds the primary key of the tax year picked above by matching its TaxYear text.
      For Each objTaxYear In objTaxYears.CollectionObj
        With objTaxYear
          If .TaxYear = varTaxYear Then
            '       Have found the LUTaxYear object with the required TaxYear
            lngPKLUTaxYear = .PKLUTaxYear
            ' The year number is the first four characters of TaxYear, e.g. "2017/18" gives 2017.
            ' If those characters are not a number, CInt raises and the error goes to PROC_ERR.
            intTaxYearNumber = CInt(Left(varTaxYear, 4))
            Exit For
          End If
        End With
      Next

      '   Insert the Months for this Tax Year
      For lngMonthNumber = 1 To 12
        '   For each Month ...

        '   Calculate the dates and the Pay Date
        ' NB TaxYearNumber is start of year ie 2006
        CalcDatesForMonth(intTaxYearNumber, lngMonthNumber, dtmMonthStartDate, dtmMonthEndDate, dtmPayDate)

        ' objPeriodMonth is reused for every month of every year. Any field not set here keeps the
        ' previous row's value.
        With objPeriodMonth
          .FKLUTaxYear = lngPKLUTaxYear
          .MonthNumber = lngMonthNumber
          .MonthStartDate = dtmMonthStartDate
          .MonthEndDate = dtmMonthEndDate
          .PayDate = dtmPayDate
        End With

        ' A failed insert clears blnSuccess for good, but the loops carry on, so every month and
        ' week of every tax year is still attempted.
        If Not gobjVELRERIX.TorteTecInsertEntity("PeriodMonth", objPeriodMonth, -1) Then
          blnSuccess = False
        End If

      Next lngMonthNumber

      '   Insert the Weeks for this Tax Year
      For lngWeekNumber = 1 To 53
        '   For each Week ...

        '   Calculate the dates and the Pay Date
        ' NB TaxYearNumber is start of year ie 2006
        CalcDatesForWeek(intTaxYearNumber, lngWeekNumber, dtmWeekStartDate, dtmWeekEndDate, dtmWeeksPayDate)

        ' objPeriodWeek is reused the same way, so every field the insert needs must be set on
        ' each pass.
        With objPeriodWeek
          .FKLUTaxYear = lngPKLUTaxYear
          .WeekNumber = lngWeekNumber
          .WeekStartDate = dtmWeekStartDate
          .WeekEndDate = dtmWeekEndDate
          .PayDate = dtmWeeksPayDate
        End With

        If Not gobjVELRERIX.TorteTecInsertEntity("PeriodWeek", objPeriodWeek, -1) Then
          blnSuccess = False
        End If


      Next lngWeekNumber


    Next

    ' Tidy up the objects
    objTaxYears = Nothing
    objTaxYear = Nothing
    objPeriodMonth = Nothing
    objPeriodWeek = Nothing

    Call WriteToFile("Populate Periods", blnSuccess, "")

    PopulatePeriodTables = blnSuccess

    Exit Function

PROC_ERR:
    With Err
      If UCase(.Source) = UCase(My.Application.Info.Title) Then
        .Source = "modTarget.PopulatePeriodTables"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function


  Public Function InsertNoneRecords() As Boolean

    '   PURPOSE : To insert  None records for reports etc

    '   PARAMETERS:

    '   RETURNS : Success - True/False

    Dim objVPDBName As clsLUVPDBName
    Dim blnOK As Boolean

    On Error GoTo PROC_ERR

    '   First create the VPDBName record
    objVPDBName = New clsLUVPDBName

    With objVPDBName
      .SortOrder = 1
      .Modifiable = False
      ' The "(None)" row takes SortOrder 1 so it comes first in the list.
      .VPDBName = "(None)"
      blnOK = gobjVELRERIX.TorteTecInsertEntity("LUVPDBName", objVPDBName, -1)
    End With

    '   Tidy up objects
    objVPDBName = Nothing

    Call WriteToFile("Insert VPDBName ""(None)"" record", blnOK, "")

    InsertNoneRecords = blnOK

    Exit Function

PROC_ERR:
    With Err
      If UCase(.Source) = UCase(My.Application.Info.Title) Then
        .Source = "modTarget.InsertNoneRecords"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

  Public Function InsertNoneRecordsForCompany(ByVal vlngPKCompany As Integer) As Boolean

    '   PURPOSE : To insert  None records for reports etc

    '   PARAMETERS:

    '   RETURNS : Success - True/False

    Dim objDept As clsDepartment
    Dim objDivision As clsDivision
    Dim objGLCode As clsGeneralLedger
    Dim objLocation As clsLocation

    Dim blnOK As Boolean


    On Error GoTo PROC_ERR

    '   A blank record for every company too
    objDept = New clsDepartment
    ' Each of the four rows is tied to vlngPKCompany through FKCompany and has an empty name with
    ' Modifiable False.
    With objDept
      .FKCompany = vlngPKCompany
      .Modifiable = False
      .DepartmentName = ""
      blnOK = gobjVELRERIX.TorteTecInsertEntity("Department", objDept, -1)
    End With

    objDivision = New clsDivision
    With objDivision
      .FKCompany = vlngPKCompany
      .Modifiable = False
      .DivisionName = ""
      blnOK = gobjVELRERIX.TorteTecInsertEntity("Division", objDivision, -1)
    End With

    objLocation = New clsLocation
    With objLocation
      .FKCompany = vlngPKCompany
      .Modifiable = False
      .LocationName = ""
      blnOK = gobjVELRERIX.TorteTecInsertEntity("Location", objLocation, -1)
    End With

    objGLCode = New clsGeneralLedger
    With objGLCode
      .FKCompany = vlngPKCompany
      .GLCode = ""
      .Modifiable = False
      .GLDescription = ""
      blnOK = gobjVELRERIX.TorteTecInsertEntity("GeneralLedger", objGLCode, -1)
    End With

    '   Tidy up objects
    objDivision = Nothing
    objDept = Nothing
    objLocation = Nothing
    objGLCode = Nothing

    ' blnOK holds only the GeneralLedger insert's result, so the log entry and the return value do
    ' not reflect the first three inserts.
    Call WriteToFile("Insert DepDivLocGL """" records", blnOK, "")

    InsertNoneRecordsForCompany = blnOK

    Exit Function

PROC_ERR:
    With Err
      If UCase(.Source) = UCase(My.Application.Info.Title) Then
        .Source = "modTarget.InsertNoneRecordsForCompany"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

  Public Function FlushTargetCache() As Boolean

    '   PURPOSE : Close and Re-open the Target DB connection
    '             to clear the SQL cache

    '   PARAMETERS:

    '   RETURNS : True/False Success/Failure

    Dim blnSuccess As Boolean

    On Error GoTo PROC_ERR

    '   Close the connection
    blnSuccess = CloseTargetConnection()

    If blnSuccess = True Then

      ' The connection is reopened only after a successful close. If closing fails, False is
      ' returned and nothing is reopened.
      blnSuccess = OpenTargetConnection()

    End If

    FlushTargetCache = blnSuccess

    Exit Function

PROC_ERR:
    With Err
      If UCase(.Source) = UCase(My.Application.Info.Title) Then
        .Source = "modTarget.FlushTargetCache"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

End Module
