' These routines prepare Crystal Reports report objects before they are shown, by writing values
' into their formula fields and, in one case, a section's suppress setting. The values come from
' the shared report settings in gObjReportValues and from the current company, configuration and
' user in gobjGlobalData. Each routine takes a report object that has already been created and
' sets string formulas as single-quoted Crystal literals and Boolean formulas through CStr. Any
' error jumps to one handler that passes Err to DisplayErrorMessage and returns, so fields after
' the failing line stay at their design values. The global settings must be filled in before these
' routines run.
Option Strict Off
Option Explicit On

Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports BRASAVEL
Imports DORVAVO
Imports TelreNia1718

Partial Module ModInitReport

    ''' <summary>
    ''' Sets the pay-frequency title and the page-break-per-company switch for the grouped employee
    ''' list.
    ''' </summary>
    Public Sub EmployeeList2Init(ByVal robjReport As rptemployeelistgroupby2)
        On Error GoTo ErrLabel
        Dim strPayFreq As String = ""

        ' The title text comes from GetPayFrequency, which writes into strPayFreq, rather than
        ' from gObjReportValues.PayFrequency directly.
        Call modReports.GetPayFrequency(strPayFreq)

        ' Formula text is a Crystal expression, so a string value has to be wrapped in single
        ' quotes to be read as a string literal and not as formula code.
        robjReport.DataDefinition.FormulaFields("strPayFreqTitle").Text = "'" & strPayFreq & "'"
        ' CStr on a Boolean gives "True" or "False", which Crystal reads as Boolean literals.
        robjReport.DataDefinition.FormulaFields("blnNewpagePerCompany").Text = CStr(gObjReportValues.NewPagePerCompany)

        Exit Sub
ErrLabel:
        Call DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' Sets the pay-frequency title and hides or shows the employee-level section of the employee
    ''' cost report.
    ''' </summary>
    Public Sub EmployeeCostInit(ByVal robjReport As rptemployeecost)
        On Error GoTo ErrLabel
        Dim strPayFreq As String = ""

        Call modReports.GetPayFrequency(strPayFreq)

        robjReport.DataDefinition.FormulaFields("strPayFreqTitle").Text = "'" & strPayFreq & "'"

        ' The section is chosen by its position in the report's Sections collection, so reordering
        ' sections in the report design changes which section this hides. Both branches set the
        ' flag, so the result never depends on the design's own default.
        If gObjReportValues.SuppressEmployees = True Then
            robjReport.ReportDefinition.Sections(6).SectionFormat.EnableSuppress = True
        Else
            robjReport.ReportDefinition.Sections(6).SectionFormat.EnableSuppress = False
        End If

        Exit Sub
ErrLabel:
        Call DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' Sets only the pay-frequency title for the department costing summary.
    ''' </summary>
    Public Sub deptCostSummaryInit(ByVal robjReport As rptdeptcostingsummary)
        On Error GoTo ErrLabel
        Dim strPayFreq As String = ""

        Call modReports.GetPayFrequency(strPayFreq)

        robjReport.DataDefinition.FormulaFields("strPayFreqTitle").Text = "'" & strPayFreq & "'"

        Exit Sub
ErrLabel:
        Call DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' Copies the current company's payslip display switches, the payslip message and the user's
    ''' QPay mode into the payslip report.
    ''' </summary>
    Public Sub cypherinit(ByVal robjreport As rptcyphersealpayslip)

        On Error GoTo ErrLabel

        robjreport.DataDefinition.FormulaFields("blnPrintSalutation").Text = CStr(gobjGlobalData.CurrentCompany.PrintSalutation)
        robjreport.DataDefinition.FormulaFields("blnForenamesOnPayslip").Text = CStr(gobjGlobalData.CurrentCompany.ForenamesOnPayslip)
        robjreport.DataDefinition.FormulaFields("blnShowPayMethod").Text = CStr(gobjGlobalData.CurrentCompany.ShowPayMethod)
        robjreport.DataDefinition.FormulaFields("blnShowEmployersPension").Text = CStr(gobjGlobalData.CurrentCompany.ShowEmployersPension)
        robjreport.DataDefinition.FormulaFields("blnShowHolidayPay").Text = CStr(gobjGlobalData.CurrentCompany.ShowHolidayPay)
        robjreport.DataDefinition.FormulaFields("blnShowHolidayCredits").Text = CStr(gobjGlobalData.CurrentCompany.ShowHolidayCredits)
        robjreport.DataDefinition.FormulaFields("blnShowERNI").Text = CStr(gobjGlobalData.CurrentCompany.ShowERNI)
        ' Replace doubles every single quote so that the message fits inside a single-quoted
        ' Crystal literal. For example, Don't becomes 'Don''t'.
        robjreport.DataDefinition.FormulaFields("strpayslipMessage").Text = "'" & Replace(gObjReportValues.PayslipMessage, "'", "''") & "'"
        robjreport.DataDefinition.FormulaFields("blnSuppressTitles").Text = CStr(gobjGlobalData.CurrentCompany.SuppressTitles)
        robjreport.DataDefinition.FormulaFields("blnWindowedOHPZ1").Text = CStr(gobjGlobalData.CurrentCompany.WindowedOHPZ1)
        ' Unlike the other switches here, this one comes from the current user, not the company.
        robjreport.DataDefinition.FormulaFields("blnQpayMode").Text = CStr(gobjGlobalData.CurrentUser.QPayMode)

        Exit Sub
ErrLabel:
        Call DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' The four CompanyTotalsNew routines set the same fields in the same way and differ only in
    ''' the report type they accept.
    ''' </summary>
    Public Sub CompanyTotalsNewLocInit(ByVal robjReport As rptcompanytotalslocationnew)
        On Error GoTo ErrLabel
        Dim strPayFreq As String = ""

        Call modReports.GetPayFrequency(strPayFreq)

        robjReport.DataDefinition.FormulaFields("strPayFreqTitle").Text = "'" & strPayFreq & "'"
        robjReport.DataDefinition.FormulaFields("blnClientCodeSet").Text = CStr(gobjGlobalData.CurrentConfiguration.ClientCodeSet)
        robjReport.DataDefinition.FormulaFields("blnGlobalReport").Text = CStr(gObjReportValues.GlobalReport)

        ' If PdfPayslipFilePath is set, it is used as it stands, without an added trailing
        ' separator. If it is empty, the application folder plus \PDF\ is used; for example, an
        ' application in C:\Pay gives 'C:\Pay\PDF\'. A Nothing path makes .Length raise an error,
        ' which goes to the handler.
        If gobjGlobalData.CurrentConfiguration.PdfPayslipFilePath.Length > 0 Then
            robjreport.DataDefinition.FormulaFields("strAppPath").Text = "'" & gobjGlobalData.CurrentConfiguration.PdfPayslipFilePath & "'"
        Else
            robjreport.DataDefinition.FormulaFields("strAppPath").Text = "'" & My.Application.Info.DirectoryPath & "\PDF\'"
        End If

        Exit Sub
ErrLabel:
        Call DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' Same fields and path choice as CompanyTotalsNewLocInit, for the division report.
    ''' </summary>
    Public Sub CompanyTotalsNewDivInit(ByVal robjReport As rptcompanytotalsdivisionnew)
        On Error GoTo ErrLabel
        Dim strPayFreq As String = ""

        Call modReports.GetPayFrequency(strPayFreq)

        robjReport.DataDefinition.FormulaFields("strPayFreqTitle").Text = "'" & strPayFreq & "'"
        robjReport.DataDefinition.FormulaFields("blnClientCodeSet").Text = CStr(gobjGlobalData.CurrentConfiguration.ClientCodeSet)
        robjReport.DataDefinition.FormulaFields("blnGlobalReport").Text = CStr(gObjReportValues.GlobalReport)

        If gobjGlobalData.CurrentConfiguration.PdfPayslipFilePath.Length > 0 Then
            robjreport.DataDefinition.FormulaFields("strAppPath").Text = "'" & gobjGlobalData.CurrentConfiguration.PdfPayslipFilePath & "'"
        Else
            robjreport.DataDefinition.FormulaFields("strAppPath").Text = "'" & My.Application.Info.DirectoryPath & "\PDF\'"
        End If

        Exit Sub
ErrLabel:
        Call DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' Same fields and path choice as CompanyTotalsNewLocInit, for the department report.
    ''' </summary>
    Public Sub CompanyTotalsNewDeptInit(ByVal robjReport As rptcompanytotalsdepartmentnew)
        On Error GoTo ErrLabel
        Dim strPayFreq As String = ""

        Call modReports.GetPayFrequency(strPayFreq)

        robjReport.DataDefinition.FormulaFields("strPayFreqTitle").Text = "'" & strPayFreq & "'"
        robjReport.DataDefinition.FormulaFields("blnClientCodeSet").Text = CStr(gobjGlobalData.CurrentConfiguration.ClientCodeSet)
        robjReport.DataDefinition.FormulaFields("blnGlobalReport").Text = CStr(gObjReportValues.GlobalReport)

        If gobjGlobalData.CurrentConfiguration.PdfPayslipFilePath.Length > 0 Then
            robjreport.DataDefinition.FormulaFields("strAppPath").Text = "'" & gobjGlobalData.CurrentConfiguration.PdfPayslipFilePath & "'"
        Else
            robjreport.DataDefinition.FormulaFields("strAppPath").Text = "'" & My.Application.Info.DirectoryPath & "\PDF\'"
        End If

        Exit Sub
ErrLabel:
        Call DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' Same fields and path choice as CompanyTotalsNewLocInit, for the ungrouped company totals
    ''' report.
    ''' </summary>
    Public Sub CompanyTotalsNewInit(ByVal robjReport As rptcompanytotalsnew)
        On Error GoTo ErrLabel
        Dim strPayFreq As String = ""

        Call modReports.GetPayFrequency(strPayFreq)

        robjReport.DataDefinition.FormulaFields("strPayFreqTitle").Text = "'" & strPayFreq & "'"
        robjReport.DataDefinition.FormulaFields("blnClientCodeSet").Text = CStr(gobjGlobalData.CurrentConfiguration.ClientCodeSet)
        robjReport.DataDefinition.FormulaFields("blnGlobalReport").Text = CStr(gObjReportValues.GlobalReport)

        If gobjGlobalData.CurrentConfiguration.PdfPayslipFilePath.Length > 0 Then
            robjreport.DataDefinition.FormulaFields("strAppPath").Text = "'" & gobjGlobalData.CurrentConfiguration.PdfPayslipFilePath & "'"
        Else
            robjreport.DataDefinition.FormulaFields("strAppPath").Text = "'" & My.Application.Info.DirectoryPath & "\PDF\'"
        End If

        Exit Sub
ErrLabel:
        Call DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' The coin analysis reports receive the raw PayFrequency setting in a formula named
    ''' strPayFreq, not the title text from GetPayFrequency.
    ''' </summary>
    Public Sub CoinAnalysisNameInit(ByVal robjReport As rptcoinanalysisbyname)
        On Error GoTo ErrLabel

        robjReport.DataDefinition.FormulaFields("strPayFreq").Text = "'" & gObjReportValues.PayFrequency & "'"

        Exit Sub
ErrLabel:
        Call DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' Same as CoinAnalysisNameInit, for the report ordered by staff number.
    ''' </summary>
    Public Sub CoinAnalysisStaffInit(ByVal robjReport As rptcoinanalysisbystaffno)
        On Error GoTo ErrLabel

        robjReport.DataDefinition.FormulaFields("strPayFreq").Text = "'" & gObjReportValues.PayFrequency & "'"

        Exit Sub
ErrLabel:
        Call DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' Passes the starting tax period number to the report as a quoted string.
    ''' </summary>
    Public Sub CisMonthlyReturnInit(ByVal robjReport As rptcismonthlyreturn)
        On Error GoTo ErrLabel

        robjReport.DataDefinition.FormulaFields("strStartPeriod").Text = "'" & gObjReportValues.TaxPeriodStart & "'"

        Exit Sub
ErrLabel:
        Call DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' Turns the starting tax period into a date on the 5th of the matching month for the deduction
    ''' statement.
    ''' </summary>
    Public Sub CisDedStatInit(ByVal robjReport As rptcisdedstat)
        On Error GoTo ErrLabel

        ' This raw period number stays in place only when the period is outside 1 to 12; every
        ' case below overwrites it.
        robjReport.DataDefinition.FormulaFields("strDate").Text = "'" & gObjReportValues.TaxPeriodStart & "'"
        ' Periods 1 to 8 map to May through December of the year taken from the first four
        ' characters of the tax year box on frmMDI. Periods 9 to 12 map to January through April
        ' of the following year. With the box reading 2017/18 and period 10, the result is '05
        ' February 2018'. The form's combo box must therefore hold a tax year when this runs.
        Select Case gObjReportValues.TaxPeriodStart
            Case 1 'may
                robjReport.DataDefinition.FormulaFields("strDate").Text = "'05 May " & Left(frmMDI.cboTaxYear.Text, 4) & "'"
            Case 2 'june
                robjReport.DataDefinition.FormulaFields("strDate").Text = "'05 June " & Left(frmMDI.cboTaxYear.Text, 4) & "'"
            Case 3 'july
                robjReport.DataDefinition.FormulaFields("strDate").Text = "'05 July " & Left(frmMDI.cboTaxYear.Text, 4) & "'"
            Case 4 'aug
                robjReport.DataDefinition.FormulaFields("strDate").Text = "'05 August " & Left(frmMDI.cboTaxYear.Text, 4) & "'"
            Case 5 'sept
                robjReport.DataDefinition.FormulaFields("strDate").Text = "'05 September " & Left(frmMDI.cboTaxYear.Text, 4) & "'"
            Case 6 'oct
                robjReport.DataDefinition.FormulaFields("strDate").Text = "'05 October " & Left(frmMDI.cboTaxYear.Text, 4) & "'"
            Case 7 'nov
                robjReport.DataDefinition.FormulaFields("strDate").Text = "'05 November " & Left(frmMDI.cboTaxYear.Text, 4) & "'"
            Case 8 'dec
                robjReport.DataDefinition.FormulaFields("strDate").Text = "'05 December " & Left(frmMDI.cboTaxYear.Text, 4) & "'"
            Case 9 'jan
                ' + binds more tightly than &, so the four-character year is converted to a number
                ' and incremented before being joined. This depends on Option Strict Off.
                robjReport.DataDefinition.FormulaFields("strDate").Text = "'05 January " & Left(frmMDI.cboTaxYear.Text, 4) + 1 & "'"
            Case 10 'feb
                robjReport.DataDefinition.FormulaFields("strDate").Text = "'05 February " & Left(frmMDI.cboTaxYear.Text, 4) + 1 & "'"
            Case 11 'march
                robjReport.DataDefinition.FormulaFields("strDate").Text = "'05 March " & Left(frmMDI.cboTaxYear.Text, 4) + 1 & "'"
            Case 12 'April
                robjReport.DataDefinition.FormulaFields("strDate").Text = "'05 April " & Left(frmMDI.cboTaxYear.Text, 4) + 1 & "'"
        End Select

        Exit Sub
ErrLabel:
        Call DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' Same as CisMonthlyReturnInit, for the declarations report.
    ''' </summary>
    Public Sub CisdeclareInit(ByVal robjReport As rptcisdeclarations)
        On Error GoTo ErrLabel

        robjReport.DataDefinition.FormulaFields("strStartPeriod").Text = "'" & gObjReportValues.TaxPeriodStart & "'"

        Exit Sub
ErrLabel:
        Call DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' Builds the audit date range title and the paging and ordering switches for the PDV changes
    ''' report.
    ''' </summary>
    Public Sub PDVChangesInit(ByVal robjReport As rptPDVChanges)
        On Error GoTo ErrLabel

        ' DateFrom and DateTo are joined in their default string form, so the title follows
        ' however those values convert to text.
        robjReport.DataDefinition.FormulaFields("strAuditDates").Text = "'Audit Dates from " & gObjReportValues.DateFrom & " to " & gObjReportValues.DateTo & "'"
        robjReport.DataDefinition.FormulaFields("blnNewPage").Text = CStr(gObjReportValues.NewPagePerCompany)
        robjReport.DataDefinition.FormulaFields("blnAllCompaniesNoPageThrow").Text = CStr(gObjReportValues.AllCompaniesNoPageThrow)
        ' The ordering switch comes from the configuration setting that puts company references in
        ' the company combo box.
        robjReport.DataDefinition.FormulaFields("blnOrderbyCompanyRef").Text = CStr(gobjGlobalData.CurrentConfiguration.CompRefInCompCbo)

        Exit Sub
ErrLabel:
        Call DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' Uses the same fields and PDF path choice as the CompanyTotalsNew routines, for the grouped
    ''' cheque list.
    ''' </summary>
    Public Sub ChequeListInit(ByVal robjReport As rptchequelistgroupby)
        On Error GoTo ErrLabel
        Dim strPayFreq As String = ""

        Call modReports.GetPayFrequency(strPayFreq)

        robjReport.DataDefinition.FormulaFields("strPayFreqTitle").Text = "'" & strPayFreq & "'"
        robjReport.DataDefinition.FormulaFields("blnClientCodeSet").Text = CStr(gobjGlobalData.CurrentConfiguration.ClientCodeSet)
        robjReport.DataDefinition.FormulaFields("blnGlobalReport").Text = CStr(gObjReportValues.GlobalReport)

        If gobjGlobalData.CurrentConfiguration.PdfPayslipFilePath.Length > 0 Then
            robjreport.DataDefinition.FormulaFields("strAppPath").Text = "'" & gobjGlobalData.CurrentConfiguration.PdfPayslipFilePath & "'"
        Else
            robjreport.DataDefinition.FormulaFields("strAppPath").Text = "'" & My.Application.Info.DirectoryPath & "\PDF\'"
        End If

        Exit Sub
ErrLabel:
        Call DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' Sets the payslip display switches, the message and a single employee name for the
    ''' Ceridian-layout payslip.
    ''' </summary>
    Public Sub CeridianInit(ByVal robjReport As rptceridianpayslip)
        On Error GoTo ErrLabel

        robjReport.DataDefinition.FormulaFields("blnPrintSalutation").Text = CStr(gobjGlobalData.CurrentCompany.PrintSalutation)
        robjReport.DataDefinition.FormulaFields("blnSuppressTitles").Text = CStr(gobjGlobalData.CurrentCompany.SuppressTitles)
        robjReport.DataDefinition.FormulaFields("blnForenamesOnPayslip").Text = CStr(gobjGlobalData.CurrentCompany.ForenamesOnPayslip)
        robjReport.DataDefinition.FormulaFields("strpayslipMessage").Text = "'" & Replace(gObjReportValues.PayslipMessage, "'", "''") & "'"
        robjReport.DataDefinition.FormulaFields("blnQpayMode").Text = CStr(gobjGlobalData.CurrentUser.QPayMode)
        ' The employee name has its quotes doubled like the message, so a name such as O'Neil
        ' stays inside the literal.
        robjReport.DataDefinition.FormulaFields("strEmployeeName").Text = "'" & Replace(gObjReportValues.EmployeeName, "'", "''") & "'"

        Exit Sub
ErrLabel:
        Call DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' Sets only the pay-frequency title for the grouped cash receipt list.
    ''' </summary>
    Public Sub CashReceiptInit(ByVal robjReport As rptcashreceiptlistgroupby)
        On Error GoTo ErrLabel
        Dim strPayFreq As String = ""

        Call modReports.GetPayFrequency(strPayFreq)

        robjReport.DataDefinition.FormulaFields("strPayFreqTitle").Text = "'" & strPayFreq & "'"

        Exit Sub
ErrLabel:
        Call DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' Sets payslip switches on the main report and one switch on a subreport of the
    ''' cheque-with-payslip report.
    ''' </summary>
    Public Sub PayslipChequeinit(ByVal robjReport As rptpayslipcheque)

        On Error GoTo ErrLabel

        robjReport.DataDefinition.FormulaFields("blnClientCodeSet").Text = CStr(gobjGlobalData.CurrentConfiguration.ClientCodeSet)
        robjReport.DataDefinition.FormulaFields("blnGlobalReport").Text = CStr(gObjReportValues.GlobalReport)
        robjReport.DataDefinition.FormulaFields("blnPrintSalutation").Text = CStr(gobjGlobalData.CurrentCompany.PrintSalutation)
        robjReport.DataDefinition.FormulaFields("blnSuppressTitles").Text = CStr(gobjGlobalData.CurrentCompany.SuppressTitles)
        robjReport.DataDefinition.FormulaFields("blnForenamesOnPayslip").Text = CStr(gobjGlobalData.CurrentCompany.ForenamesOnPayslip)
        robjReport.DataDefinition.FormulaFields("strpayslipMessage").Text = "'" & Replace(gObjReportValues.PayslipMessage, "'", "''") & "'"
        robjReport.DataDefinition.FormulaFields("blnWindowedOHPZ1").Text = CStr(gobjGlobalData.CurrentCompany.WindowedOHPZ1)
        ' A subreport keeps its own formula fields, so this must go through Subreports. The
        ' subreport is chosen by index, so it depends on subreport order in the design. If this
        ' line fails, blnShowPayMethod below is never set.
        robjreport.Subreports(1).DataDefinition.FormulaFields("blnPayAndBill").Text = CStr(gObjReportValues.PayAndBill)
        robjReport.DataDefinition.FormulaFields("blnShowPayMethod").Text = CStr(gobjGlobalData.CurrentCompany.ShowPayMethod)

        Exit Sub
ErrLabel:
        Call DisplayErrorMessage(Err)
    End Sub

End Module
