' Fills in Crystal Reports formula fields on a set of payroll report objects before they are run.
' Each public Init routine takes one typed report, reads values from the shared globals
' gobjGlobalData and gObjReportValues, and writes them as formula text. Text values are wrapped in
' single quotes so the report reads them as string literals, while flags are assigned directly.
' Many routines share the heading built by GetPayFrequency. The globals must be populated before
' the matching routine is called, since each routine reads them at call time.
Option Strict Off
Option Explicit On


Imports VELRERIX
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Module ModInitReport

    Public Sub P11NIinit(robjReport As rptp11ni)

        Dim strHeading As String = ""
        ' Every routine here uses the same pattern: any runtime error jumps to PROC_ERR,
        ' DisplayErrorMessage shows it, and Resume PROC_EXIT leaves the sub without raising, so
        ' formula fields written before the fault stay set.
        On Error GoTo PROC_ERR
        GetPayFrequency(strHeading)

        ' strHeading starts empty and is handed to GetPayFrequency before use; if it comes back
        ' unchanged the title becomes an empty quoted string.
        robjReport.DataDefinition.FormulaFields.Item("strPayFreqTitle").Text = "'" & strHeading & "'"
        ' With Option Strict Off the Boolean converts implicitly to the text True or False, which
        ' the formula reads as a boolean literal; the other bln fields below rely on the same
        ' conversion.
        robjReport.DataDefinition.FormulaFields.Item("blnSTGreaterThanPT").Text = gobjGlobalData.STGreaterThanPT

PROC_EXIT:
        Exit Sub
PROC_ERR:
        Call DisplayErrorMessage(Err)
        Resume PROC_EXIT

    End Sub

    Public Sub SalaryExceptionInit(robjReport As rptsalaryexception)

        Dim dblLimit As Double = 0
        Dim strNTG As String
        Dim strSecondHeading As String = ""

        On Error GoTo PROC_ERR
        ' The tax year is built from the fixed "1718" literal: "20" & "17" & "-20" & "18" gives
        ' '2017-2018' inside quotes, whatever gobjGlobalData.TaxYear holds.
        robjReport.DataDefinition.FormulaFields.Item("strTaxYear").Text = "'20" & "1718".Substring(0, 2) & "-20" & "1718".Substring(2) & "'"

        ' Scales PayAmount by frequency: Weekly uses it unchanged, 2-weekly and 4-weekly multiply,
        ' Monthly, Quarterly and Half-Yearly divide. A frequency not listed leaves dblLimit at 0,
        ' so the heading reads "above £0.00".
        Select Case gObjReportValues.PayFrequency
            Case "Weekly"
                dblLimit = gObjReportValues.PayAmount
            Case "2-weekly"
                dblLimit = gObjReportValues.PayAmount * 2
            Case "4-weekly"
                dblLimit = gObjReportValues.PayAmount * 4
            Case "Monthly"
                dblLimit = gObjReportValues.PayAmount / 12
            Case "Quarterly"
                dblLimit = gObjReportValues.PayAmount / 4
            Case "Half-Yearly"
                dblLimit = gObjReportValues.PayAmount / 2
        End Select
        'Line below relatesto CR13107
        If gObjReportValues.NetToGross Then
            ' Example: PayFrequency "Monthly", PayAmount 1200 and NetToGross False give "Monthly
            ' Paid Gross to Net above £100.00".
            strSecondHeading = gObjReportValues.PayFrequency & " Paid Net to Gross above " & "£" & Format(dblLimit, "0.00")
        Else
            strSecondHeading = gObjReportValues.PayFrequency & " Paid Gross to Net above " & "£" & Format(dblLimit, "0.00")
        End If
        ' The frequency text is placed between the quotes without escaping, so it must not itself
        ' contain a single quote.
        robjReport.DataDefinition.FormulaFields.Item("strSecondHeading").Text = "'" & strSecondHeading & "'"

PROC_EXIT:
        Exit Sub
PROC_ERR:
        Call DisplayErrorMessage(Err)
        Resume PROC_EXIT

    End Sub

    Public Sub PayExceptionInit(robjReport As rptpayexception)

        On Error GoTo PROC_ERR

        ' Period values are concatenated as they stand; the report receives whatever text form
        ' TaxPeriodStart and TaxPeriodEnd convert to.
        robjReport.DataDefinition.FormulaFields.Item("strStartPeriod").Text = "'" & gObjReportValues.TaxPeriodStart & "'"
        robjReport.DataDefinition.FormulaFields.Item("strEndPeriod").Text = "'" & gObjReportValues.TaxPeriodEnd & "'"
        robjReport.DataDefinition.FormulaFields.Item("strPayFreqTitle").Text = "'" & gObjReportValues.PayFrequency & "'"
        ' Same fixed '2017-2018' tax-year text as the salary exception report.
        robjReport.DataDefinition.FormulaFields.Item("strTaxYear").Text = "'20" & "1718".Substring(0, 2) & "-20" & "1718".Substring(2) & "'"

PROC_EXIT:

        Exit Sub
PROC_ERR:
        Call DisplayErrorMessage(Err)
        Resume PROC_EXIT

    End Sub

    Public Sub NIDOBInit(robjReport As rptninumberexception)

        On Error GoTo PROC_ERR

        ' Only the tax-year field is set; the shared literal again yields '2017-2018'.
        robjReport.DataDefinition.FormulaFields.Item("strTaxYear").Text = "'20" & "1718".Substring(0, 2) & "-20" & "1718".Substring(2) & "'"

PROC_EXIT:

        Exit Sub
PROC_ERR:
        Call DisplayErrorMessage(Err)
        Resume PROC_EXIT

    End Sub
    Public Sub TaxExceptionInit(robjReport As rpttaxexception)

        On Error GoTo PROC_ERR

        ' Identical to NIDOBInit apart from the report type it accepts.
        robjReport.DataDefinition.FormulaFields.Item("strTaxYear").Text = "'20" & "1718".Substring(0, 2) & "-20" & "1718".Substring(2) & "'"

PROC_EXIT:

        Exit Sub
PROC_ERR:
        Call DisplayErrorMessage(Err)
        Resume PROC_EXIT

    End Sub
    Public Sub NiExceptionInit(robjReport As rptniexception)

        On Error GoTo PROC_ERR

        ' Identical to NIDOBInit apart from the report type it accepts.
        robjReport.DataDefinition.FormulaFields.Item("strTaxYear").Text = "'20" & "1718".Substring(0, 2) & "-20" & "1718".Substring(2) & "'"

PROC_EXIT:

        Exit Sub
PROC_ERR:
        Call DisplayErrorMessage(Err)
        Resume PROC_EXIT

    End Sub

    Public Sub JSAMonthlyinitEmail(robjReport As rptjsamonthlyEmail)

        On Error GoTo PROC_ERR

        ' GlobalReport is assigned as a flag, so it reaches the formula as True or False text.
        robjReport.DataDefinition.FormulaFields.Item("blnGlobalReport").Text = gObjReportValues.GlobalReport

        ' No Header/Footer - need to print from this folder now.
        robjReport.DataDefinition.FormulaFields.Item("strPdfPayslipFilePath").Text = "'" & gobjGlobalData.CurrentConfiguration.EPayslipFolderPath & "'"
        ' Start, end and frequency reuse the values the pay exception report shows, unescaped
        ' inside quotes.
        robjReport.DataDefinition.FormulaFields.Item("strStartPeriod").Text = "'" & gObjReportValues.TaxPeriodStart & "'"
        robjReport.DataDefinition.FormulaFields.Item("strEndPeriod").Text = "'" & gObjReportValues.TaxPeriodEnd & "'"
        robjReport.DataDefinition.FormulaFields.Item("strPayFreq").Text = "'" & gObjReportValues.PayFrequency & "'"

        ' The application folder plus "\PDF\" gives a path ending in a backslash, so the report
        ' can append a file name directly.
        robjReport.DataDefinition.FormulaFields.Item("strAppPath").Text = "'" & My.Application.Info.DirectoryPath & "\PDF\'"

        ' This e-mail report receives the short year code ('1718'), unlike the '2017-2018' form used
        ' by the exception reports.
        robjReport.DataDefinition.FormulaFields.Item("strTaxYear").Text = "'" & Mid(gobjGlobalData.TaxYear, 3, 2) & RightString(gobjGlobalData.TaxYear, 2) & "'"
        ' Doubling each single quote keeps a subject such as "Jo's payslip" inside the quoted
        ' literal as Jo''s payslip instead of ending it early.
        robjReport.DataDefinition.FormulaFields.Item("strEmailSubject").Text = "'" & Replace(gobjGlobalData.CurrentConfiguration.PayslipEmailSubject, "'", "''") & "'"

        robjReport.DataDefinition.FormulaFields.Item("blnPrintSalutation").Text = gobjGlobalData.CurrentCompany.PrintSalutation
        robjReport.DataDefinition.FormulaFields.Item("blnSuppressTitles").Text = gobjGlobalData.CurrentCompany.SuppressTitles
        robjReport.DataDefinition.FormulaFields.Item("blnForenamesOnPayslip").Text = gobjGlobalData.CurrentCompany.ForenamesOnPayslip
        robjReport.DataDefinition.FormulaFields.Item("blnWindowedOHPZ1").Text = gobjGlobalData.CurrentCompany.WindowedOHPZ1
        robjReport.DataDefinition.FormulaFields.Item("strEmailSubject").Text = "'" & Replace(gobjGlobalData.CurrentConfiguration.PayslipEmailSubject, "'", "''") & "'"

PROC_EXIT:
        Exit Sub
PROC_ERR:
        Call DisplayErrorMessage(Err)
        Resume PROC_EXIT

    End Sub

    ''' <summary>
    ''' Sets only the four company display flags that the e-mail variant also sets; no period,
    ''' tax-year or path fields are written here.
    ''' </summary>
    Public Sub JSAMonthlyinit(robjReport As rptjsamonthly)

        On Error GoTo PROC_ERR

        'General fields
        robjReport.DataDefinition.FormulaFields.Item("blnPrintSalutation").Text = gobjGlobalData.CurrentCompany.PrintSalutation
        robjReport.DataDefinition.FormulaFields.Item("blnSuppressTitles").Text = gobjGlobalData.CurrentCompany.SuppressTitles
        robjReport.DataDefinition.FormulaFields.Item("blnForenamesOnPayslip").Text = gobjGlobalData.CurrentCompany.ForenamesOnPayslip
        robjReport.DataDefinition.FormulaFields.Item("blnWindowedOHPZ1").Text = gobjGlobalData.CurrentCompany.WindowedOHPZ1


PROC_EXIT:

        Exit Sub
PROC_ERR:
        Call DisplayErrorMessage(Err)
        Resume PROC_EXIT

    End Sub

    Public Sub ImportAnomalyInit(robjReport As rptimportanomaly)

        Dim strHeading As String = ""
        Dim strTitle As String

        On Error GoTo PROC_ERR
        ' The company name gets its quotes doubled for the same reason as the e-mail subject.
        robjReport.DataDefinition.FormulaFields.Item("strCompany").Text = "'" & Replace(gobjGlobalData.CurrentCompany.CompanyName, "'", "''") & "'"
        ' The tax year is passed in its stored form, not the short or hyphenated forms used
        ' elsewhere in this module.
        robjReport.DataDefinition.FormulaFields.Item("strTaxYear").Text = "'" & gobjGlobalData.TaxYear & "'"


        ' CIS verification gets a fixed title and labels the entity column Company; every other
        ' FBIType gets a timestamped import title and an Employee label.
        If gobjGlobalData.FBIType = qgFBIType.qgFBICISVerification Then
            robjReport.DataDefinition.FormulaFields.Item("strTitle").Text = "'Anomalies for CIS Verification.'"
            robjReport.DataDefinition.FormulaFields.Item("strEmployee").Text = "'Company'"
        Else
            ' Today is formatted as dd/MM/yyyy and TimeOfDay is joined through implicit string
            ' conversion, so the time part follows the current culture's format.
            strTitle = "'Anomalies for import on " & Format(Today, "dd/MM/yyyy") & " at " & TimeOfDay & "'"
            robjReport.DataDefinition.FormulaFields.Item("strTitle").Text = strTitle
            robjReport.DataDefinition.FormulaFields.Item("strEmployee").Text = "'Employee'"
        End If

PROC_EXIT:
        Exit Sub
PROC_ERR:
        Call DisplayErrorMessage(Err)
        Resume PROC_EXIT

    End Sub

    Public Sub HolidayInit(robjReport As rptholidaygroupby)

        Dim strHeading As String = ""
        On Error GoTo PROC_ERR
        ' Only the frequency title is set; the holiday, giro and notes routines below share this
        ' exact shape.
        GetPayFrequency(strHeading)

        robjReport.DataDefinition.FormulaFields.Item("strPayFreqTitle").Text = "'" & strHeading & "'"

PROC_EXIT:
        Exit Sub
PROC_ERR:
        Call DisplayErrorMessage(Err)
        Resume PROC_EXIT

    End Sub
    Public Sub HolidayCreditsSummary2Init(robjReport As rptholidaycreditssummary2)

        Dim strHeading As String = ""
        On Error GoTo PROC_ERR
        GetPayFrequency(strHeading)

        robjReport.DataDefinition.FormulaFields.Item("strPayFreqTitle").Text = "'" & strHeading & "'"

PROC_EXIT:
        Exit Sub
PROC_ERR:
        Call DisplayErrorMessage(Err)
        Resume PROC_EXIT

    End Sub
    Public Sub HolidayCreditsSummaryInit(robjReport As rptholidaycreditssummary)

        Dim strHeading As String = ""
        On Error GoTo PROC_ERR
        GetPayFrequency(strHeading)

        robjReport.DataDefinition.FormulaFields.Item("strPayFreqTitle").Text = "'" & strHeading & "'"

PROC_EXIT:
        Exit Sub
PROC_ERR:
        Call DisplayErrorMessage(Err)
        Resume PROC_EXIT

    End Sub

    Public Sub HolidayCredits2Init(robjReport As rptholidaycredits2)


        Dim strHeading As String = ""
        On Error GoTo PROC_ERR
        GetPayFrequency(strHeading)

        robjReport.DataDefinition.FormulaFields.Item("strPayFreqTitle").Text = "'" & strHeading & "'"
        ' PageThrowSections is passed as a flag; this and HolidayCreditsInit are the only holiday
        ' routines that set it.
        robjReport.DataDefinition.FormulaFields.Item("blnPageThrowSections").Text = gobjGlobalData.CurrentCompany.PageThrowSections

PROC_EXIT:
        Exit Sub
PROC_ERR:
        Call DisplayErrorMessage(Err)
        Resume PROC_EXIT


    End Sub

    Public Sub HolidayCreditsInit(robjReport As rptholidaycredits)

        Dim strHeading As String = ""
        On Error GoTo PROC_ERR
        GetPayFrequency(strHeading)

        robjReport.DataDefinition.FormulaFields.Item("strPayFreqTitle").Text = "'" & strHeading & "'"
        robjReport.DataDefinition.FormulaFields.Item("blnPageThrowSections").Text = gobjGlobalData.CurrentCompany.PageThrowSections

PROC_EXIT:
        Exit Sub
PROC_ERR:
        Call DisplayErrorMessage(Err)
        Resume PROC_EXIT

    End Sub


    Public Sub HandSealInit(robjReport As rpthandsealps60)

        'This starts off the PAWS module there so that PAYEX is populated, for some reason it requires the Reg office address

        Dim objPayX As New BELDAVO.PAYEX

        On Error GoTo PROC_ERR
        ' The PIN and tax year are set on the PAYEX object before NIC is called, and NICBandA is
        ' read only after that call.
        With objPayX
            .PIN = "<PAYEX-PIN>"
            ' The first four characters of TaxYear must be numeric and fit a Short; otherwise
            ' CShort raises and the handler exits before any field is written.
            .TaxYear = CShort(LeftString(gobjGlobalData.TaxYear, 4))
            .PAYErr = 32767
            .NIC()

        End With

        ' The report uses the last four characters of TaxYear, so a stored value such as
        ' "20172018" would show as '2018'.
        robjReport.DataDefinition.FormulaFields.Item("strTaxYear").Text = "'" & Right(gobjGlobalData.TaxYear, 4) & "'"
        ' Element 0 of NICBandA is placed between quotes, so the report receives it as text rather
        ' than a number.
        robjReport.DataDefinition.FormulaFields.Item("intUptoLEL").Text = "'" & objPayX.NICBandA(0) & "'"

PROC_EXIT:
        Exit Sub
PROC_ERR:
        Call DisplayErrorMessage(Err)
        Resume PROC_EXIT

    End Sub

    Public Sub TranCodeInit(robjReport As rptgiros)

        On Error GoTo PROC_ERR

        ' The transaction code is inserted without doubling quotes, so it must not contain a
        ' single quote.
        robjReport.DataDefinition.FormulaFields.Item("strTranCode").Text = "'" & gObjReportValues.TranCode & "'"

PROC_EXIT:
        Exit Sub
PROC_ERR:
        Call DisplayErrorMessage(Err)
        Resume PROC_EXIT

    End Sub
    Public Sub GiroListInit(robjReport As rptgirolist)

        Dim strHeading As String = ""
        On Error GoTo PROC_ERR
        GetPayFrequency(strHeading)

        robjReport.DataDefinition.FormulaFields.Item("strPayFreqTitle").Text = "'" & strHeading & "'"

PROC_EXIT:
        Exit Sub
PROC_ERR:
        Call DisplayErrorMessage(Err)
        Resume PROC_EXIT

    End Sub

    Public Sub fbiresponseInit(robjReport As rptfbiresponse)

        On Error GoTo PROC_ERR

        ' Carriage returns, line feeds and single quotes are stripped from the global FBIResponse
        ' itself, so anything reading it after this call sees the cleaned text.
        gObjReportValues.FBIResponse = Replace(gObjReportValues.FBIResponse, vbCr, "")
        gObjReportValues.FBIResponse = Replace(gObjReportValues.FBIResponse, vbLf, "")
        gObjReportValues.FBIResponse = Replace(gObjReportValues.FBIResponse, "'", "")

        ' With quotes removed, the response can sit between the literal's quotes without ending it
        ' early.
        robjReport.DataDefinition.FormulaFields.Item("strFBIResponse").Text = "'" & gObjReportValues.FBIResponse & "'"
PROC_EXIT:
        Exit Sub
PROC_ERR:
        Call DisplayErrorMessage(Err)
        Resume PROC_EXIT

    End Sub
    Public Sub EOYValidationInit(robjReport As rpteoyvalidation)

        Dim strMonthEnd As String
        Dim frmCurrentForm As FormCollection

        On Error GoTo PROC_ERR
        ' Tax year goes in its stored form, matching the import anomaly report.
        robjReport.DataDefinition.FormulaFields.Item("strTaxYear").Text = "'" & gobjGlobalData.TaxYear & "'"

        ' Both CIS types relabel the name column; this is set independently of the title chain
        ' below.
        If gobjGlobalData.FBIType = qgFBIType.qgFBICISMonthly Or gobjGlobalData.FBIType = qgFBIType.qgFBICISVerification Then
            robjReport.DataDefinition.FormulaFields.Item("strNameTitle").Text = "'Subcontractor Name'"
        End If

        ' Only the first matching FBIType sets the title; a type not listed falls through to the
        ' generic 'E-Filing Report'.
        If gobjGlobalData.FBIType = qgFBIType.qgFBIP38A Then
            robjReport.DataDefinition.FormulaFields.Item("strTitle").Text = "'P38A E-Filing Report'"
        ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBIP451 Then
            robjReport.DataDefinition.FormulaFields.Item("strTitle").Text = "'P45 Part 1 E-Filing Report'"
        ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBIWNU Then
            robjReport.DataDefinition.FormulaFields.Item("strTitle").Text = "'WNU E-Filing Report'"
        ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBIP453 Then
            robjReport.DataDefinition.FormulaFields.Item("strTitle").Text = "'P45 Part 3 E-Filing Report'"
        ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBIP46 Then
            robjReport.DataDefinition.FormulaFields.Item("strTitle").Text = "'RTI Starter Validation Report'"
        ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBIP46Expat Then
            robjReport.DataDefinition.FormulaFields.Item("strTitle").Text = "'P46 Ex-Pat E-Filing Report'"
        ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBIP46Pension Then
            robjReport.DataDefinition.FormulaFields.Item("strTitle").Text = "'P46 Pension E-Filing Report'"
        ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBICISMonthly Then
            strMonthEnd = ""

            ' The month text is read from the cboMonthEnding control on the open
            ' frmCISMonthlyReturn form, so that form must be open; if it is not, the lookup fails
            ' and the handler exits with the title unset.
            frmCurrentForm = System.Windows.Forms.Application.OpenForms
            strMonthEnd = frmCurrentForm("frmCISMonthlyReturn").Controls("cboMonthEnding").Text
            robjReport.DataDefinition.FormulaFields.Item("strTitle").Text = "'CIS Monthly Return - Month " & strMonthEnd & "'"
            ' Only the CIS monthly return turns off suppression of fldCompany in Section1, making
            ' the company field visible on that report.
            robjReport.Section1.ReportObjects.Item("fldCompany").ObjectFormat.EnableSuppress = False
        ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBICISVerification Then
            robjReport.DataDefinition.FormulaFields.Item("strTitle").Text = "'CIS Validation Report'"
        ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBI_RTI_EPS Then
            robjReport.DataDefinition.FormulaFields.Item("strTitle").Text = "'RTI EPS Validation Report'"
        ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBI_RTI_FPS Then
            robjReport.DataDefinition.FormulaFields.Item("strTitle").Text = "'RTI FPS Validation Report'"
        ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBI_RTI_EYU Then
            robjReport.DataDefinition.FormulaFields.Item("strTitle").Text = "'RTI EYU Validation Report'"

        Else
            robjReport.DataDefinition.FormulaFields.Item("strTitle").Text = "'E-Filing Report'"
        End If

PROC_EXIT:
        Exit Sub
PROC_ERR:
        Call DisplayErrorMessage(Err)
        Resume PROC_EXIT

    End Sub

    Public Sub EOYStatusInit(robjReport As rpteoystatus)

        On Error GoTo PROC_ERR

        ' A status matching none of the five branches leaves strStatusText with whatever text the
        ' report already holds.
        If gObjReportValues.Status = qgP45P46Status.qgStatusAll Then
            robjReport.DataDefinition.FormulaFields.Item("strStatusText").Text = "'- All'"
        ElseIf gObjReportValues.Status = qgP45P46Status.qgStatusSuccessful Then
            robjReport.DataDefinition.FormulaFields.Item("strStatusText").Text = "'- Successful'"
        ElseIf gObjReportValues.Status = qgP45P46Status.qgStatusFailed Then
            robjReport.DataDefinition.FormulaFields.Item("strStatusText").Text = "'- Failed'"
        ElseIf gObjReportValues.Status = qgP45P46Status.qgStatusIncomplete Then
            robjReport.DataDefinition.FormulaFields.Item("strStatusText").Text = "'- Incomplete'"
        ElseIf gObjReportValues.Status = qgP45P46Status.qgStatusNotSent Then
            robjReport.DataDefinition.FormulaFields.Item("strStatusText").Text = "'- Not Sent'"
        End If

PROC_EXIT:
        Exit Sub
PROC_ERR:
        Call DisplayErrorMessage(Err)
        Resume PROC_EXIT


    End Sub

    Public Sub EmployeeNotesInit(robjReport As rptemployeenotes)

        Dim strHeading As String = ""
        On Error GoTo PROC_ERR
        ' Same frequency-title setup as the holiday and giro reports.
        GetPayFrequency(strHeading)

        robjReport.DataDefinition.FormulaFields.Item("strPayFreqTitle").Text = "'" & strHeading & "'"

PROC_EXIT:
        Exit Sub
PROC_ERR:
        Call DisplayErrorMessage(Err)

        Resume PROC_EXIT

    End Sub

    Public Sub EmployeeListInit(robjReport As rptemployeelistgroupby)

        Dim strHeading As String = ""
        On Error GoTo PROC_ERR
        GetPayFrequency(strHeading)
        robjReport.DataDefinition.FormulaFields.Item("strPayFreqTitle").Text = "'" & strHeading & "'"
        ' NewPagePerCompany comes from the report values, not from company settings as the holiday
        ' page-throw flag does.
        robjReport.DataDefinition.FormulaFields.Item("blnNewpagePerCompany").Text = gObjReportValues.NewPagePerCompany

PROC_EXIT:
        Exit Sub
PROC_ERR:
        Call DisplayErrorMessage(Err)
        Resume PROC_EXIT

    End Sub

End Module
