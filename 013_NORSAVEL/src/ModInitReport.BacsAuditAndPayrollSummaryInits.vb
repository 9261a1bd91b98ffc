' Sets up Crystal Reports report objects before they are run: each public Sub takes one report
' class and writes formula field text from the shared globals gObjReportValues and gobjGlobalData.
' Some routines also hide, show or move sections and objects. String values are wrapped in single
' quotes so the formula text is a string literal, while Boolean values are assigned directly and
' rely on Option Strict Off to become "True" or "False". Each routine uses On Error GoTo, so the
' first failing step jumps to DisplayErrorMessage and every later step is skipped. The globals,
' and the main form for the BACS list, must be ready before any routine is called.
Option Strict Off
Option Explicit On

Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Partial Module ModInitReport


    ''' <summary>
    ''' Fills the BACS list formulas and picks which header object shows, based on the node selected
    ''' in the company tree of the open main form.
    ''' </summary>
    Public Sub BacsListInit(ByVal robjReport As rptbacslist)

        Dim strGroupSelectionFormula As String
        Dim strPayFrequency As String
        Dim tvwSelected As TreeView
        Dim colCurrentForms As FormCollection
        Dim strSelectedNodeKey As String
        Const strThisProc As String = "rptreportBACSlist"

        strGroupSelectionFormula = ""
        ' Under Option Strict Off this stores the string "True"; what reaches the formula is
        ' whatever strPayFrequency holds after GetPayFrequency runs.
        strPayFrequency = True 'set initially by get function
        tvwSelected = New TreeView

        On Error GoTo BacsListInit_Err

        'set report formulas
        With robjReport.DataDefinition

            .FormulaFields("blnGlobalReport").Text = gObjReportValues.GlobalReport
            ' The trailing backslash lets the report append file names directly to the application
            ' folder path.
            .FormulaFields("strAppPath").Text = "'" & My.Application.Info.DirectoryPath & "\'"
            .FormulaFields("blnClientCodeSet").Text = gobjGlobalData.CurrentConfiguration.ClientCodeSet
            GetPayFrequency(strPayFrequency)
            .FormulaFields("strPayFrequencyTitle").Text = "'" & strPayFrequency & "'"

            'take current level
            colCurrentForms = Application.OpenForms
            ' Reaches the tree by control names, so frmMain must be open and hold fraTreeView with
            ' tvwCompany in it. Otherwise the lookup fails and the error handler runs before any
            ' suppression is set.
            tvwSelected = colCurrentForms("frmMain").Controls("fraTreeView").Controls("tvwCompany")
            ' If no node is selected, SelectedNode is Nothing, this line raises an error and the
            ' remaining formulas stay unset.
            strSelectedNodeKey = tvwSelected.SelectedNode.Name

            ' The length check keeps Substring(0, 5) from throwing on shorter keys. For "Level2",
            ' the first five characters are "Level", so the title shows and the company is hidden.
            ' For "Site1", the prefix is "Site1", so the company shows. For "Co1", the length is 3
            ' and the else branch shows the company.
            If strSelectedNodeKey.Length > 4 Then
                If strSelectedNodeKey.Substring(0, 5) = "Level" Then
                    'no scope would be filtering on site/all sites so if here its department level
                    robjReport.Section1.ReportObjects("fldTitle").ObjectFormat.EnableSuppress = False
                    robjReport.Section1.ReportObjects("fldCompany").ObjectFormat.EnableSuppress = True
                Else
                    robjReport.Section1.ReportObjects("fldTitle").ObjectFormat.EnableSuppress = True
                    robjReport.Section1.ReportObjects("fldCompany").ObjectFormat.EnableSuppress = False
                End If
            Else
                robjReport.Section1.ReportObjects("fldTitle").ObjectFormat.EnableSuppress = True
                robjReport.Section1.ReportObjects("fldCompany").ObjectFormat.EnableSuppress = False
            End If

            'formulae dependant on BACS format
            If gobjGlobalData.BACSFormat = 7 Then
                .FormulaFields("strBeneficiaryNarrative").Text = "'" & gobjGlobalData.CurrentCompany.BeneficiaryNarrative & "'"
            Else
                .FormulaFields("strBeneficiaryNarrative").Text = "''"
            End If

        End With

        ' Keeps the normal path from falling into the error handler below.
        Exit Sub

BacsListInit_Err:
        DisplayErrorMessage(Err())
    End Sub

    ''' <summary>
    ''' Summary mode hides Section5 and Section8 together; detail mode shows both.
    ''' </summary>
    Public Sub AverageHoursInit(ByVal robjReport As rptaveragehours)

        Dim strSelectionFormula As String
        Dim strPayPeriod As String

        Const strThisProc As String = "AverageHoursInit"

        strSelectionFormula = ""
        strPayPeriod = True 'set initially by get function

        On Error GoTo AverageHoursInit_Err

        'set report formulas
        With robjReport.DataDefinition

            ' The period end is embedded inside the quoted text, so a period of 12 gives 'Weeks
            ' Ending in Period 12'.
            .FormulaFields("txtWeeks").Text = "'Weeks Ending in Period " & gObjReportValues.TaxPeriodEnd & "'"

            If gObjReportValues.Summary = True Then
                robjReport.Section5.SectionFormat.EnableSuppress = True
            Else
                robjReport.Section5.SectionFormat.EnableSuppress = False
            End If

            If gObjReportValues.Summary = True Then
                robjReport.Section8.SectionFormat.EnableSuppress = True
            Else
                robjReport.Section8.SectionFormat.EnableSuppress = False
            End If

        End With

        Exit Sub

AverageHoursInit_Err:
        DisplayErrorMessage(Err())
    End Sub

    ''' <summary>
    ''' Sets the frequency and date range titles, then hides one of two title objects depending on
    ''' CompanyUpdate.
    ''' </summary>
    Public Sub AuditInit(ByVal robjReport As rptaudit)

        Dim datToday As Date
        Dim strPayFrequency As String
        Dim strSelectionFormula As String
        Const strThisProc As String = "AuditInit"

        strSelectionFormula = ""
        strPayFrequency = True 'set initially by get function
        datToday = Date.Today

        On Error GoTo AuditInit_Err

        GetPayFrequency(strPayFrequency)

        'set report formulas
        With robjReport.DataDefinition
            .FormulaFields("strPayFrequency").Text = "'" & strPayFrequency & "'"
            ' DateFrom and DateTo are converted with default string formatting inside one literal,
            ' for example 'From 01/04 To 30/04' if they hold those texts.
            .FormulaFields("strDate").Text = "'From " & gObjReportValues.DateFrom & " To " & gObjReportValues.DateTo & "'"

            ' Only one object is hidden in each branch; the other keeps whatever suppression the
            ' report design gives it.
            If gobjGlobalData.CompanyUpdate = True Then
                robjReport.Section1.ReportObjects("fldTitle").ObjectFormat.EnableSuppress = True
            Else
                robjReport.Section1.ReportObjects("txtTitle").ObjectFormat.EnableSuppress = True
            End If
        End With

        Exit Sub

AuditInit_Err:
        DisplayErrorMessage(Err())
    End Sub

    ''' <summary>
    ''' Same formula setup as AuditInit, then moves three header objects in Section1 to the same
    ''' vertical position.
    ''' </summary>
    Public Sub AuditInit2(ByVal robjReport As rptaudit2)

        Dim datToday As Date
        Dim strPayFrequency As String
        Dim strSelectionFormula As String
        Const strThisProc As String = "rptreportAuditReport"

        strSelectionFormula = ""
        strPayFrequency = True 'set initially by get function
        datToday = Date.Today

        On Error GoTo AuditInit_Err

        GetPayFrequency(strPayFrequency)

        'set report formulas
        With robjReport.DataDefinition
            .FormulaFields("strPayFrequency").Text = "'" & strPayFrequency & "'"
            .FormulaFields("strDate").Text = "'From " & gObjReportValues.DateFrom & " To " & gObjReportValues.DateTo & "'"

            If gobjGlobalData.CompanyUpdate = True Then
                robjReport.Section1.ReportObjects("fldTitle").ObjectFormat.EnableSuppress = True
            Else
                robjReport.Section1.ReportObjects("txtTitle").ObjectFormat.EnableSuppress = True
            End If
        End With

        ' Crystal object positions are in twips, so 360 places each object a quarter inch below
        ' the section top. If any named object is missing from Section1, the handler runs and the
        ' later moves are skipped.
        robjReport.Section1.ReportObjects("fldTitle").Top = 360
        robjReport.Section1.ReportObjects("strDate").Top = 360
        robjReport.Section1.ReportObjects("txtTitle").Top = 360


        Exit Sub

AuditInit_Err:
        DisplayErrorMessage(Err())
    End Sub
    ''' <summary>
    ''' Has two title modes: an employee-update title dated today, or a tax period title built from
    ''' GetAnomalyPayPeriod. The company name and tax year are then added to either mode.
    ''' </summary>
    Public Sub AnomaliesInit(ByVal robjReport As rptanomalies)

        Dim datToday As Date
        Dim strTempTitle1 As String
        Dim strTempTitle2 As String

        Const strThisProc As String = "AnomaliesInit"

        strTempTitle1 = ""
        strTempTitle2 = ""
        datToday = Date.Today

        On Error GoTo AnomaliesInit_Err

        ' In employee-update mode, strReportTitle is never written and the pay period title is
        ' just today's date.
        If gObjReportValues.EmployeeUpdate = True Then
            robjReport.DataDefinition.FormulaFields("strTitle").Text = "'Anomaly Report for Employee Update'"
            robjReport.DataDefinition.FormulaFields("strPayPeriodTitle").Text = "'" & datToday & "'"
        Else
            'set report formulas
            robjReport.DataDefinition.FormulaFields("strReportTitle").Text = "'" & gObjReportValues.TaxPeriodStart & "'" 'global formula
            ' Here get the get pay period and tax month for anomalies
            GetAnomalyPayPeriod(strTempTitle1, strTempTitle2)

            ' A first part of "0" leaves strPayPeriodTitle as designed in the report.
            If strTempTitle1 = "0" Then
            Else
                ' strTempTitle2 starts as "", so it is Nothing only if GetAnomalyPayPeriod sets it
                ' so. When it is not Nothing, the title puts the second part first: "12" and
                ' "Week" give 'Week 12'.
                If strTempTitle2 Is Nothing Then
                    robjReport.DataDefinition.FormulaFields("strPayPeriodTitle").Text = "'" & strTempTitle1 & "'"
                Else
                    robjReport.DataDefinition.FormulaFields("strPayPeriodTitle").Text = "'" & strTempTitle2 & " " & strTempTitle1 & "'"
                End If
            End If

            ' The "Deceased" anomaly run gets a P45 title stamped with today's date; all other
            ' runs share the tax period title.
            If gobjGlobalData.AnomalyReport = "Deceased" Then
                robjReport.DataDefinition.FormulaFields("strTitle").Text = "'P45 Anomaly report " & datToday & "'"
            Else
                robjReport.DataDefinition.FormulaFields("strTitle").Text = "'Anomalies Report for Tax Period'"
            End If
        End If

        ' Both the PDV case and the all-companies case leave strCompanyNameTitle as designed in
        ' the report.
        If gObjReportValues.PDV = True Then
            'PDV report not run for company so cannot use gobjGlobalData.CurrentCompany.CompanyName 
        Else
            If Not gobjGlobalData.PayAllCompanies Then
                ' Apostrophes are removed so the name cannot end the quoted literal early.
                robjReport.DataDefinition.FormulaFields("strCompanyNameTitle").Text = "'" & gobjGlobalData.CurrentCompany.CompanyName.Replace("'", "") & "'" 'global 
            End If
        End If
        ' Set in both title modes, after the company name.
        robjReport.DataDefinition.FormulaFields("strTaxYear").Text = "'" & gobjGlobalData.TaxYear & "'" 'global formula

        Exit Sub

AnomaliesInit_Err:
        DisplayErrorMessage(Err())
    End Sub

    ''' <summary>
    ''' Passes payslip email settings, period range, paths and encryption flag to the payslip
    ''' report.
    ''' </summary>
    Public Sub PayslipMacProInit(ByVal robjReport As rptpayslipmacpro)
        On Error GoTo PayslipMacProInit_Err

        With robjReport.DataDefinition

            .FormulaFields("blnClientCodeSet").Text = gobjGlobalData.CurrentConfiguration.ClientCodeSet
            .FormulaFields("blnGlobalReport").Text = gObjReportValues.GlobalReport
            .FormulaFields("strPdfPayslipFilePath").Text = "'" & gobjGlobalData.CurrentConfiguration.EPayslipFolderPath & "'"
            .FormulaFields("strStartPeriod").Text = "'" & gObjReportValues.TaxPeriodStart & "'"
            .FormulaFields("strEndPeriod").Text = "'" & gObjReportValues.TaxPeriodEnd & "'"
            ' Doubling each apostrophe keeps it as a literal character inside the single-quoted
            ' Crystal string, so a subject with an apostrophe does not break the formula. The same
            ' is done for the message on the next line.
            .FormulaFields("strEmailSubject").Text = "'" & Replace(gobjGlobalData.CurrentConfiguration.PayslipEmailSubject, "'", "''") & "'"
            .FormulaFields("strPayslipMsgTextBox").Text = "'" & Replace(gObjReportValues.PayslipMessage, "'", "''") & "'"
            .FormulaFields("strPayFreq").Text = "'" & gObjReportValues.PayFrequency & "'"

            ' Unlike the payroll summary routines, this path has no trailing backslash.
            .FormulaFields("strAppPath").Text = "'" & My.Application.Info.DirectoryPath & "\PDF'"
            ' Builds a short tax year from characters 3 and 4 of TaxYear followed by
            ' RightString(TaxYear, 2). For a TaxYear of "20232024", the Mid part is "23".
            .FormulaFields("strTaxYear").Text = "'" & Mid(gobjGlobalData.TaxYear, 3, 2) & RightString(gobjGlobalData.TaxYear, 2) & "'"
            .FormulaFields("blnEncrypt").Text = gobjGlobalData.CurrentCompany.Encryptemail
        End With

        Exit Sub

PayslipMacProInit_Err:
        DisplayErrorMessage(Err())
    End Sub

    ''' <summary>
    ''' Email payslip setup for rptjsaEmailPayslip2, matching jsaEmailPayslipInit except for the
    ''' report type.
    ''' </summary>
    Public Sub jsaEmailPayslipInit2(ByVal robjReport As rptjsaEmailPayslip2)
        On Error GoTo jsaEmailPayslipInit2_Err

        With robjReport.DataDefinition

            .FormulaFields("blnGlobalReport").Text = gObjReportValues.GlobalReport
            .FormulaFields("strPdfPayslipFilePath").Text = "'" & gobjGlobalData.CurrentConfiguration.EPayslipFolderPath & "'"
            .FormulaFields("strStartPeriod").Text = "'" & gObjReportValues.TaxPeriodStart & "'"
            .FormulaFields("strEndPeriod").Text = "'" & gObjReportValues.TaxPeriodEnd & "'"
            .FormulaFields("strPayFreq").Text = "'" & gObjReportValues.PayFrequency & "'"

            .FormulaFields("strAppPath").Text = "'" & My.Application.Info.DirectoryPath & "\PDF'"
            .FormulaFields("strTaxYear").Text = "'" & Mid(gobjGlobalData.TaxYear, 3, 2) & RightString(gobjGlobalData.TaxYear, 2) & "'"

            ' The image is shown only when both flags are True. And evaluates both operands, so
            ' each property is always read.
            If gobjGlobalData.Specialist = True And gobjGlobalData.CurrentConfiguration.SearchAllCompaniesForEmployee = True Then
                .FormulaFields("blnSuppressImage").Text = False
            Else
                .FormulaFields("blnSuppressImage").Text = True
            End If
            .FormulaFields("strEmailSubject").Text = "'" & Replace(gobjGlobalData.CurrentConfiguration.PayslipEmailSubject, "'", "''") & "'"
        End With

        Exit Sub

jsaEmailPayslipInit2_Err:
        DisplayErrorMessage(Err())
    End Sub

    ''' <summary>
    ''' Sets the period range and flags, and chooses the PDF folder for the payroll summary.
    ''' </summary>
    Public Sub PayrollSummaryInit(ByVal robjReport As rptpayrollsummary)
        On Error GoTo PayrollSummaryInit_Err

        With robjReport.DataDefinition
            .FormulaFields("blnClientCodeSet").Text = gobjGlobalData.CurrentConfiguration.ClientCodeSet
            .FormulaFields("blnGlobalReport").Text = gObjReportValues.GlobalReport
            .FormulaFields("strStartPeriod").Text = "'" & gObjReportValues.TaxPeriodStart & "'"
            .FormulaFields("strEndPeriod").Text = "'" & gObjReportValues.TaxPeriodEnd & "'"
            .FormulaFields("strPayFreq").Text = "'" & gObjReportValues.PayFrequency & "'"
            ' A configured path is used exactly as entered. Otherwise the fallback is the
            ' application folder plus \PDF\. If PdfPayslipFilePath is Nothing, .Length raises an
            ' error and blnForenamesOnPayslip is not set.
            If gobjGlobalData.CurrentConfiguration.PdfPayslipFilePath.Length > 0 Then
                .FormulaFields("strAppPath").Text = "'" & gobjGlobalData.CurrentConfiguration.PdfPayslipFilePath & "'"
            Else
                .FormulaFields("strAppPath").Text = "'" & My.Application.Info.DirectoryPath & "\PDF\'"
            End If
            .FormulaFields("blnForenamesOnPayslip").Text = gobjGlobalData.CurrentCompany.ForenamesOnPayslip
        End With

        Exit Sub

PayrollSummaryInit_Err:
        DisplayErrorMessage(Err())
    End Sub

    ''' <summary>
    ''' Same formula values as PayrollSummaryInit, applied to rptpayrollsummary2.
    ''' </summary>
    Public Sub PayrollSummary2Init(ByVal robjReport As rptpayrollsummary2)
        On Error GoTo PayrollSummary2Init_Err

        With robjReport.DataDefinition

            .FormulaFields("blnGlobalReport").Text = gObjReportValues.GlobalReport
            .FormulaFields("blnClientCodeSet").Text = gobjGlobalData.CurrentConfiguration.ClientCodeSet

            .FormulaFields("strStartPeriod").Text = "'" & gObjReportValues.TaxPeriodStart & "'"
            .FormulaFields("strEndPeriod").Text = "'" & gObjReportValues.TaxPeriodEnd & "'"
            .FormulaFields("strPayFreq").Text = "'" & gObjReportValues.PayFrequency & "'"

            ' Same path choice as PayrollSummaryInit: the configured folder when non-empty, else
            ' the application folder plus \PDF\.
            If gobjGlobalData.CurrentConfiguration.PdfPayslipFilePath.Length > 0 Then
                .FormulaFields("strAppPath").Text = "'" & gobjGlobalData.CurrentConfiguration.PdfPayslipFilePath & "'"
            Else
                .FormulaFields("strAppPath").Text = "'" & My.Application.Info.DirectoryPath & "\PDF\'"
            End If
            .FormulaFields("blnForenamesOnPayslip").Text = gobjGlobalData.CurrentCompany.ForenamesOnPayslip
        End With

        Exit Sub

PayrollSummary2Init_Err:
        DisplayErrorMessage(Err())
    End Sub

    ''' <summary>
    ''' Email payslip setup for rptjsaEmailPayslip, with the same fields and image rule as
    ''' jsaEmailPayslipInit2.
    ''' </summary>
    Public Sub jsaEmailPayslipInit(ByVal robjReport As rptjsaEmailPayslip)
        On Error GoTo jsaEmailPayslipInit_Err

        With robjReport.DataDefinition

            .FormulaFields("blnGlobalReport").Text = gObjReportValues.GlobalReport
            .FormulaFields("strPdfPayslipFilePath").Text = "'" & gobjGlobalData.CurrentConfiguration.EPayslipFolderPath & "'"
            .FormulaFields("strStartPeriod").Text = "'" & gObjReportValues.TaxPeriodStart & "'"
            .FormulaFields("strEndPeriod").Text = "'" & gObjReportValues.TaxPeriodEnd & "'"
            .FormulaFields("strPayFreq").Text = "'" & gObjReportValues.PayFrequency & "'"

            .FormulaFields("strAppPath").Text = "'" & My.Application.Info.DirectoryPath & "\PDF'"
            .FormulaFields("strTaxYear").Text = "'" & Mid(gobjGlobalData.TaxYear, 3, 2) & RightString(gobjGlobalData.TaxYear, 2) & "'"

            ' Shows the image only for Specialist runs that also search all companies for the
            ' employee.
            If gobjGlobalData.Specialist = True And gobjGlobalData.CurrentConfiguration.SearchAllCompaniesForEmployee = True Then
                .FormulaFields("blnSuppressImage").Text = False
            Else
                .FormulaFields("blnSuppressImage").Text = True
            End If
            ' Apostrophes in the subject are doubled to stay inside the quoted literal.
            .FormulaFields("strEmailSubject").Text = "'" & Replace(gobjGlobalData.CurrentConfiguration.PayslipEmailSubject, "'", "''") & "'"

        End With

        Exit Sub

jsaEmailPayslipInit_Err:
        DisplayErrorMessage(Err())
    End Sub

End Module
