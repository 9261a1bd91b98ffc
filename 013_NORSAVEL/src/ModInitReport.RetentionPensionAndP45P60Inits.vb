' Prepares report objects before they are shown by writing values from shared globals into their
' formula fields and by showing or hiding sections and objects. Each public Sub takes one report
' instance and reads gObjReportValues, gobjGlobalData or an open form. It writes formula text
' either as a single-quoted literal such as 'Weekly' or as an unquoted value for flag formulas.
' Many reports share one pattern: GetPayFrequency fills a string that becomes strPayFreqTitle.
' Option Strict Off lets non-string settings be assigned straight to formula text. Every Sub sends
' a runtime error to its ErrHandler label, which shows it through DisplayErrorMessage and ends the
' Sub, keeping the fields already set.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports NORMEVEX
Imports VELRERIX
Imports GalneRen1718
Imports DORVAVO
Imports System.Windows.Forms.Form
Imports System.Data.DataTableExtensions
Imports System.Data.SqlClient
Imports BELDAVO
Imports EvlaLio

Partial Module ModInitReport
    ''' <summary>
    ''' Puts a status label into strStatusText from gObjReportValues.Status. Each branch writes a
    ''' complete formula literal with its quotes, so qgStatusFailed gives '- Failed'. A status
    ''' outside the five tested values leaves the formula as the report defines it.
    ''' </summary>
    Public Sub StatusWNUInit(ByVal robjReport As rptstatuswnu)

        ' From here any runtime error, such as a report lacking a strStatusText formula field,
        ' jumps to ErrHandler.
        On Error GoTo ErrHandler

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

        ' Without this the success path would fall into ErrHandler and report an error that did
        ' not happen.
        Exit Sub

' Shows the current error to the user. The Sub then ends, so the report goes on with whatever
' fields were set before the failure.
ErrHandler:
        Dim objError As ErrObject

        objError = Err
        DisplayErrorMessage(Err)
        objError = Nothing

    End Sub
    ''' <summary>
    ''' Uses the same status-to-label mapping as StatusWNUInit, applied to the verification status
    ''' report's own strStatusText field.
    ''' </summary>
    Public Sub StatusCisVeriInit(ByVal robjReport As rptstatusverification)

        On Error GoTo ErrHandler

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

        Exit Sub

ErrHandler:
        Dim objError As ErrObject

        objError = Err
        DisplayErrorMessage(Err)
        objError = Nothing

    End Sub
    ''' <summary>
    ''' Builds a heading of the form 'Starters since &lt;DateFrom&gt; - &lt;status&gt;' in the
    ''' strStarters formula.
    ''' </summary>
    Public Sub statusP453Init(ByVal robjReport As rptstatusp453)

        Dim strText As String = ""

        On Error GoTo ErrHandler

        If gObjReportValues.Status = qgP45P46Status.qgStatusAll Then
            strText = " - All'"
        ElseIf gObjReportValues.Status = qgP45P46Status.qgStatusSuccessful Then
            strText = " - Successful'"
        ElseIf gObjReportValues.Status = qgP45P46Status.qgStatusFailed Then
            strText = " - Failed'"
        ElseIf gObjReportValues.Status = qgP45P46Status.qgStatusIncomplete Then
            strText = " - Incomplete'"
        ElseIf gObjReportValues.Status = qgP45P46Status.qgStatusNotSent Then
            strText = " - Not Sent'"
        End If

        ' DateFrom is joined with &, so it appears in its default string form between the fixed
        ' prefix and the status suffix.
        robjReport.DataDefinition.FormulaFields.Item("strStarters").Text = "'Starters since " & gObjReportValues.DateFrom & strText

        Exit Sub

ErrHandler:

        Dim objError As ErrObject

        objError = Err
        DisplayErrorMessage(Err)
        objError = Nothing

    End Sub
    ''' <summary>
    ''' Sets the pay frequency title on the retention summary. RetentionSum2Init, RetentionInit and
    ''' Retention2Init do the same for their own report types.
    ''' </summary>
    Public Sub RetentionSumInit(robjReport As rptretentionsummary)
        Dim strFrequency As String = "", i As Integer

        On Error GoTo ErrHandler

        ' strFrequency starts as an empty string. Whatever text GetPayFrequency leaves in it is
        ' wrapped in quotes, so an unchanged value gives the empty literal ''.
        Call GetPayFrequency(strFrequency)
        robjReport.DataDefinition.FormulaFields.Item("strPayFreqTitle").Text = "'" & strFrequency & "'"

        Exit Sub

ErrHandler:
        Dim objError As ErrObject
        objError = Err
        DisplayErrorMessage(Err)
        objError = Nothing
    End Sub
    Public Sub RetentionSum2Init(robjReport As rptretentionsummary2)
        Dim strFrequency As String = "", i As Integer

        On Error GoTo ErrHandler

        Call GetPayFrequency(strFrequency)
        robjReport.DataDefinition.FormulaFields.Item("strPayFreqTitle").Text = "'" & strFrequency & "'"

        Exit Sub

ErrHandler:
        Dim objError As ErrObject
        objError = Err
        DisplayErrorMessage(Err)
        objError = Nothing
    End Sub
    Public Sub RetentionInit(robjReport As rptretention)
        Dim strFrequency As String = "", i As Integer

        On Error GoTo ErrHandler

        Call GetPayFrequency(strFrequency)
        robjReport.DataDefinition.FormulaFields.Item("strPayFreqTitle").Text = "'" & strFrequency & "'"

        Exit Sub

ErrHandler:
        Dim objError As ErrObject
        objError = Err
        DisplayErrorMessage(Err)
        objError = Nothing
    End Sub
    Public Sub Retention2Init(robjReport As rptretention2)
        Dim strFrequency As String = "", i As Integer

        On Error GoTo ErrHandler

        Call GetPayFrequency(strFrequency)
        robjReport.DataDefinition.FormulaFields.Item("strPayFreqTitle").Text = "'" & strFrequency & "'"

        Exit Sub

ErrHandler:
        Dim objError As ErrObject
        objError = Err
        DisplayErrorMessage(Err)
        objError = Nothing
    End Sub
    ''' <summary>
    ''' Puts the tax year and the first NICBandA value on the PS66 report, using a PAYEX object set
    ''' up from the global tax year.
    ''' </summary>
    Public Sub PS66init(ByVal robjReport As rptps66)

        Dim objPayeX As PAYEX, objDataset As DataSet
        Dim cboTaxYear As New ComboBox

        objPayeX = New PAYEX

        On Error GoTo ErrHandler

        With objPayeX
            .PIN = "<PAYEX_PIN>"
            ' LeftString with 4 takes the leading part of the global tax year, the same part the
            ' year headings in P38DeclarInit and P35Summaryinit build on.
            .TaxYear = LeftString(gobjGlobalData.TaxYear, 4)
            .PAYErr = &H7FFF
            .NIC()
        End With

        ' Needs the frmMDI form to be open with a cboTaxYear control. If either is missing, the
        ' lookup raises an error and the handler reports it. The ComboBox created above is
        ' replaced by this reference.
        cboTaxYear = Application.OpenForms.Item("frmMDI").Controls.Item("cboTaxYear")

        ' VB.Right keeps the last four characters of the combo text, so a selection ending in a
        ' four-digit year prints only that year.
        robjReport.DataDefinition.FormulaFields.Item("strTaxYear").Text = "'" & VB.Right(cboTaxYear.Text, 4) & "'"
        ' Index 0 is the first element of NICBandA. It is written as a quoted string, so the
        ' report sees text, not a number.
        robjReport.DataDefinition.FormulaFields.Item("intUptoLEL").Text = "'" & objPayeX.NICBandA(0) & "'"

        Exit Sub

ErrHandler:
        Dim objError As ErrObject

        objError = Err
        DisplayErrorMessage(Err)
        objError = Nothing

    End Sub
    ''' <summary>
    ''' Adds the pay frequency title and the pension pay grand total to the original pension
    ''' summary. pensumorig2 does the same for its second layout.
    ''' </summary>
    Public Sub pensumorig(ByVal robjReport As rptpensionsummaryoriginal)

        On Error GoTo ErrHandler

        Dim strFrequency As String = ""

        Call GetPayFrequency(strFrequency)
        robjReport.DataDefinition.FormulaFields.Item("strPayFreqTitle").Text = "'" & strFrequency & "'"
        ' The "0.00" format fixes two decimal places, so a PenPay of 1234.5 prints as '1234.50'
        ' and 0 prints as '0.00'.
        robjReport.DataDefinition.FormulaFields.Item("dblPenPayGrandTotal").Text = "'" & gObjReportValues.PenPay.ToString("0.00") & "'"

        Exit Sub

ErrHandler:
        Dim objError As ErrObject

        objError = Err
        DisplayErrorMessage(Err)
        objError = Nothing


    End Sub
    Public Sub pensumorig2(ByVal robjReport As rptpensionsummaryoriginal2)

        On Error GoTo ErrHandler

        Dim strFrequency As String = ""

        Call GetPayFrequency(strFrequency)
        robjReport.DataDefinition.FormulaFields.Item("strPayFreqTitle").Text = "'" & strFrequency & "'"
        robjReport.DataDefinition.FormulaFields.Item("dblPenPayGrandTotal").Text = "'" & gObjReportValues.PenPay.ToString("0.00") & "'"

        Exit Sub

ErrHandler:
        Dim objError As ErrObject

        objError = Err
        DisplayErrorMessage(Err)
        objError = Nothing
    End Sub
    ''' <summary>
    ''' Sets only the pay frequency title. The same applies to pendetail, pendetail2, the three
    ''' payslip summary Subs, PayratesInit, P35init and P11taxinit.
    ''' </summary>
    Public Sub pensum(ByVal robjReport As rptpensionsummary)

        On Error GoTo ErrHandler

        Dim strFrequency As String = ""

        Call GetPayFrequency(strFrequency)
        robjReport.DataDefinition.FormulaFields.Item("strPayFreqTitle").Text = "'" & strFrequency & "'"

        Exit Sub

ErrHandler:
        Dim objError As ErrObject

        objError = Err
        DisplayErrorMessage(Err)
        objError = Nothing
    End Sub
    Public Sub pendetail(ByVal robjReport As rptpensiondetails)

        On Error GoTo ErrHandler

        Dim strFrequency As String = ""

        Call GetPayFrequency(strFrequency)
        robjReport.DataDefinition.FormulaFields.Item("strPayFreqTitle").Text = "'" & strFrequency & "'"

        Exit Sub

ErrHandler:
        Dim objError As ErrObject

        objError = Err
        DisplayErrorMessage(Err)
        objError = Nothing
    End Sub
    Public Sub pendetail2(ByVal robjReport As rptpensiondetails2)

        On Error GoTo ErrHandler
        Dim strFrequency As String = ""

        Call GetPayFrequency(strFrequency)
        robjReport.DataDefinition.FormulaFields.Item("strPayFreqTitle").Text = "'" & strFrequency & "'"

        Exit Sub

ErrHandler:
        Dim objError As ErrObject

        objError = Err
        DisplayErrorMessage(Err)
        objError = Nothing

    End Sub
    ''' <summary>
    ''' Handles the payslip summary grouped by location. The division and department versions below
    ''' differ only in report type.
    ''' </summary>
    Public Sub PayslipSumLoc(ByVal robjReport As rptpayslipsummaryloctotals)

        On Error GoTo ErrHandler

        Dim strFrequency As String = ""

        Call GetPayFrequency(strFrequency)
        robjReport.DataDefinition.FormulaFields.Item("strPayFreqTitle").Text = "'" & strFrequency & "'"

        Exit Sub

ErrHandler:
        Dim objError As ErrObject

        objError = Err
        DisplayErrorMessage(Err)
        objError = Nothing

    End Sub
    Public Sub PayslipSumDiv(ByVal robjReport As rptpayslipsummarydivtotals)

        On Error GoTo ErrHandler
        Dim strFrequency As String = ""

        Call GetPayFrequency(strFrequency)
        robjReport.DataDefinition.FormulaFields.Item("strPayFreqTitle").Text = "'" & strFrequency & "'"

        Exit Sub

ErrHandler:
        Dim objError As ErrObject

        objError = Err
        DisplayErrorMessage(Err)
        objError = Nothing

    End Sub

    Public Sub PayslipSumDept(ByVal robjReport As rptpayslipsummarydepttotals)

        On Error GoTo ErrHandler

        Dim strFrequency As String = ""

        Call GetPayFrequency(strFrequency)

        robjReport.DataDefinition.FormulaFields.Item("strPayFreqTitle").Text = "'" & strFrequency & "'"

        Exit Sub

ErrHandler:
        Dim objError As ErrObject

        objError = Err
        DisplayErrorMessage(Err)
        objError = Nothing

    End Sub

    ''' <summary>
    ''' Writes the period range with two spaces on either side of "to", so a start of 1 and an end
    ''' of 4 give '1  to  4'.
    ''' </summary>
    Public Sub PayslipNoEmailInit(ByVal robjReport As rptpayslipnoemail)

        On Error GoTo ErrHandler

        robjReport.DataDefinition.FormulaFields.Item("strPayWM").Text = "'" & gObjReportValues.TaxPeriodStart & "  to  " & gObjReportValues.TaxPeriodEnd & "'"

        Exit Sub

ErrHandler:
        Dim objError As ErrObject
        objError = Err
        DisplayErrorMessage(Err)
        objError = Nothing
    End Sub
    ''' <summary>
    ''' The three company settings are assigned to formula text without quotes, so each becomes
    ''' formula text in its converted form. A Boolean becomes True or False, unlike the quoted
    ''' string formulas elsewhere.
    ''' </summary>
    Public Sub PayslipCL95(ByVal robjReport As rptpayslipcl95)

        On Error GoTo ErrHandler

        robjReport.DataDefinition.FormulaFields.Item("blnPrintSalutation").Text = gobjGlobalData.CurrentCompany.PrintSalutation
        robjReport.DataDefinition.FormulaFields.Item("blnForenamesOnPayslip").Text = gobjGlobalData.CurrentCompany.ForenamesOnPayslip
        robjReport.DataDefinition.FormulaFields.Item("blnShowEmployersPension").Text = gobjGlobalData.CurrentCompany.ShowEmployersPension

        Exit Sub

ErrHandler:
        Dim objError As ErrObject

        objError = Err
        DisplayErrorMessage(Err)
        objError = Nothing

    End Sub

    ''' <summary>
    ''' Hides the address field on the 38mm labels when the company setting is off and shows it when
    ''' on. PayrollLabelsinit applies the same rule to the standard labels.
    ''' </summary>
    Public Sub Labels38mmInit(ByVal robjReport As rptpayrolllabels38mm)

        On Error GoTo ErrHandler

        ' Both branches set EnableSuppress, so the result depends only on the current company and
        ' not on the report's design-time state.
        If gobjGlobalData.CurrentCompany.ShowAddressOnPayrollLabels Then
            robjReport.Section1.ReportObjects.Item("fldAddress").ObjectFormat.EnableSuppress = False
        Else
            robjReport.Section1.ReportObjects.Item("fldAddress").ObjectFormat.EnableSuppress = True
        End If

        Exit Sub

ErrHandler:
        Dim objError As ErrObject

        objError = Err
        DisplayErrorMessage(Err)
        objError = Nothing

    End Sub
    Public Sub PayrollLabelsinit(ByVal robjReport As rptpayrolllabels)

        On Error GoTo ErrHandler


        If gobjGlobalData.CurrentCompany.ShowAddressOnPayrollLabels Then
            robjReport.Section1.ReportObjects.Item("fldAddress").ObjectFormat.EnableSuppress = False
        Else
            robjReport.Section1.ReportObjects.Item("fldAddress").ObjectFormat.EnableSuppress = True
        End If

        Exit Sub

ErrHandler:
        Dim objError As ErrObject

        objError = Err
        DisplayErrorMessage(Err)
        objError = Nothing

    End Sub
    Public Sub PayratesInit(ByVal robjReport As rptpayratesgroupby)

        On Error GoTo ErrHandler

        Dim strFrequency As String = ""

        Call GetPayFrequency(strFrequency)
        robjReport.DataDefinition.FormulaFields.Item("strPayFreqTitle").Text = "'" & strFrequency & "'"

        Exit Sub

ErrHandler:
        Dim objError As ErrObject

        objError = Err
        DisplayErrorMessage(Err)
        objError = Nothing


    End Sub
    ''' <summary>
    ''' Writes the payslip message into strpayslipMessage on the P60 as a literal. An empty message
    ''' gives ''.
    ''' </summary>
    Public Sub p60init(ByVal robjReport As rptp60)

        On Error GoTo ErrHandler

        ' A single quote in PayslipMessage is doubled so it stays inside the literal.
        robjReport.DataDefinition.FormulaFields.Item("strpayslipMessage").Text = "'" & Replace(gObjReportValues.PayslipMessage, "'", "''") & "'"

        Exit Sub

ErrHandler:
        Dim objError As ErrObject

        objError = Err
        DisplayErrorMessage(Err)
        objError = Nothing

    End Sub
    ''' <summary>
    ''' Copies the P45 check inputs and the calculated result from frmMain into the report as quoted
    ''' text, so the printout carries the on-screen values.
    ''' </summary>
    Public Sub P45Checkinit(ByVal robjReport As rptp45check)

        Dim strFrequency As String = "", objMain As frmMain
        Dim tvw As New TreeView

        On Error GoTo ErrHandler

        objMain = Application.OpenForms.Item("frmMain")
        Call GetPayFrequency(strFrequency)
        robjReport.DataDefinition.FormulaFields.Item("strPayFreqTitle").Text = "'" & strFrequency & "'"

        ' Unlike the other year headings in this module, the global TaxYear is written unchanged
        ' rather than cut to four characters.
        robjReport.DataDefinition.FormulaFields.Item("strTaxYear").Text = "'" & gobjGlobalData.TaxYear & "'"
        ' The text box values go in exactly as typed, with no number formatting or validation
        ' here.
        robjReport.DataDefinition.FormulaFields.Item("strTaxCode").Text = "'" & objMain.txtP45CheckTaxCode.Text & "'"
        robjReport.DataDefinition.FormulaFields.Item("strP45GP").Text = "'" & objMain.txtP45CheckTaxableGross.Text & "'"
        robjReport.DataDefinition.FormulaFields.Item("strP45Tax").Text = "'" & objMain.txtP45CheckTaxPaid.Text & "'"
        robjReport.DataDefinition.FormulaFields.Item("strCalcTaxPaid").Text = "'" & objMain.lblP45CheckCalculated.Text & "'"
        ' Fixed label naming the calculation type on the printout.
        robjReport.DataDefinition.FormulaFields.Item("strCalcType").Text = "'P45 Check'"
        robjReport.DataDefinition.FormulaFields.Item("strTaxAtMonth").Text = "'" & objMain.txtP45CheckTaxWM.Text & "'"

        Exit Sub

ErrHandler:
        Dim objError As ErrObject

        objError = Err
        DisplayErrorMessage(Err)
        objError = Nothing


    End Sub
    ''' <summary>
    ''' Section7 is hidden when P45Part1Type is 1 and shown for any other value. P45initb, P45initC
    ''' and P45initD apply the same rule to their own report types.
    ''' </summary>
    Public Sub P45init(ByVal robjReport As rptP45)

        On Error GoTo ErrHandler


        If gObjReportValues.P45Part1Type = 1 Then
            robjReport.Section7.SectionFormat.EnableSuppress = True
        Else
            robjReport.Section7.SectionFormat.EnableSuppress = False
        End If

        Exit Sub

ErrHandler:
        Dim objError As ErrObject

        objError = Err
        DisplayErrorMessage(Err)
        objError = Nothing

    End Sub
    Public Sub P45initb(ByVal robjReport As rptP45b)

        On Error GoTo ErrHandler


        If gObjReportValues.P45Part1Type = 1 Then
            robjReport.Section7.SectionFormat.EnableSuppress = True
        Else
            robjReport.Section7.SectionFormat.EnableSuppress = False
        End If


        Exit Sub

ErrHandler:
        Dim objError As ErrObject

        objError = Err
        DisplayErrorMessage(Err)
        objError = Nothing

    End Sub
    Public Sub P45initC(ByVal robjReport As rptP45c)

        On Error GoTo ErrHandler


        If gObjReportValues.P45Part1Type = 1 Then
            robjReport.Section7.SectionFormat.EnableSuppress = True
        Else
            robjReport.Section7.SectionFormat.EnableSuppress = False
        End If


        Exit Sub

ErrHandler:
        Dim objError As ErrObject

        objError = Err
        DisplayErrorMessage(Err)
        objError = Nothing

    End Sub
    Public Sub P45initD(ByVal robjReport As rptP45d)

        On Error GoTo ErrHandler

        If gObjReportValues.P45Part1Type = 1 Then
            robjReport.Section7.SectionFormat.EnableSuppress = True
        Else
            robjReport.Section7.SectionFormat.EnableSuppress = False
        End If


        Exit Sub

ErrHandler:
        Dim objError As ErrObject

        objError = Err
        DisplayErrorMessage(Err)
        objError = Nothing

    End Sub
    ''' <summary>
    ''' Fills the limit line, declaration text and tax year on the P38A declaration, choosing
    ''' between the P46 wording and a no-payments declaration.
    ''' </summary>
    Public Sub P38DeclarInit(ByVal robjReport As rptp38adeclaration)

        Dim dblLEL As Double, dblWeekly As Double, strTaxYear As String = ""

        On Error GoTo ErrHandler

        ' For a P46 declaration, ReturnP38ADeclarationData supplies the weekly and monthly limits
        ' and the year. If it returns False, nothing is set in this branch and the year falls back
        ' below.
        If gObjReportValues.DeclarationP46 Then
            If ReturnP38ADeclarationData(dblWeekly, dblLEL, strTaxYear) Then
                ' The Doubles are joined with &, so they print in default form: 113 stays 113 and
                ' 490.5 prints as 490.5, with no forced pence.
                robjReport.DataDefinition.FormulaFields.Item("strLEL").Text = "'- the worker was paid less than £" & dblWeekly & " every week, or £" & dblLEL & " if paid monthly.'"
                robjReport.DataDefinition.FormulaFields.Item("strTaxYear").Text = "'" & strTaxYear & "'"
            End If
        Else
            ' The non-P46 branch empties the limit line, sets the no-payments wording in
            ' strDeclaration and hides the txtDeclaration object.
            robjReport.DataDefinition.FormulaFields.Item("strLEL").Text = "''"
            robjReport.DataDefinition.FormulaFields.Item("strDeclaration").Text = "'I declare that to the best of my knowledge and belief I have no payments that need to be submitted.'"
            robjReport.Section1.ReportObjects.Item("txtDeclaration").ObjectFormat.EnableSuppress = True
        End If
        ' This runs only when no year was set above. Addition binds tighter
        ' than &, so the year is added to first: "2017" and 2017 + 1 give '2017-2018'.
        If strTaxYear.Length = 0 Then robjReport.DataDefinition.FormulaFields.Item("strTaxYear").Text = "'" & LeftString(gobjGlobalData.TaxYear, 4) & "-" & CLng(LeftString(gobjGlobalData.TaxYear, 4)) + 1 & "'"

        Exit Sub

ErrHandler:
        Dim objError As ErrObject

        objError = Err
        DisplayErrorMessage(Err)
        objError = Nothing

    End Sub
    ''' <summary>
    ''' Sets the P35 summary year heading, the folder shown as strAppPath, and two flags.
    ''' </summary>
    Public Sub P35Summaryinit(ByVal robjReport As rptp35summary)


        On Error GoTo ErrHandler


        ' Same year heading as in P38DeclarInit, from the global tax year, e.g. '2017-2018'.
        robjReport.DataDefinition.FormulaFields.Item("strTaxYear").Text = "'" & LeftString(gobjGlobalData.TaxYear, 4) & "-" & CLng(LeftString(gobjGlobalData.TaxYear, 4)) + 1 & "'"

        ' A configured PDF path is used as stored. With none, the application's folder followed by
        ' \PDF\ is used.
        If gobjGlobalData.CurrentConfiguration.PdfPayslipFilePath.Length > 0 Then
            robjReport.DataDefinition.FormulaFields.Item("strAppPath").Text = "'" & gobjGlobalData.CurrentConfiguration.PdfPayslipFilePath & "'"
        Else
            robjReport.DataDefinition.FormulaFields.Item("strAppPath").Text = "'" & My.Application.Info.DirectoryPath & "\PDF\'"
        End If

        ' Both values are written unquoted. As in PayslipCL95, a Boolean becomes bare True or
        ' False text.
        robjReport.DataDefinition.FormulaFields.Item("blnClientCodeSet").Text = gobjGlobalData.CurrentConfiguration.ClientCodeSet
        robjReport.DataDefinition.FormulaFields.Item("blnGlobalReport").Text = gObjReportValues.GlobalReport

        Exit Sub

ErrHandler:
        Dim objError As ErrObject

        objError = Err
        DisplayErrorMessage(Err)
        objError = Nothing

    End Sub
    ''' <summary>
    ''' Sets only the pay frequency title on the P35 report, by the same GetPayFrequency pattern.
    ''' </summary>
    Public Sub P35init(ByVal robjReport As rptp35)

        On Error GoTo ErrHandler

        Dim strFrequency As String = ""

        Call GetPayFrequency(strFrequency)
        robjReport.DataDefinition.FormulaFields.Item("strPayFreqTitle").Text = "'" & strFrequency & "'"

        Exit Sub

ErrHandler:
        Dim objError As ErrObject

        objError = Err
        DisplayErrorMessage(Err)
        objError = Nothing

    End Sub
    ''' <summary>
    ''' Puts the payslip message on the combined P14/P60, with quotes doubled as in p60init.
    ''' txtDuplicate is shown only when DuplicateP14P60 is True and hidden otherwise.
    ''' </summary>
    Public Sub p14p60init(ByVal robjReport As rptp14p60)

        On Error GoTo ErrHandler


        robjReport.DataDefinition.FormulaFields.Item("strpayslipMessage").Text = "'" & Replace(gObjReportValues.PayslipMessage, "'", "''") & "'"
        If gobjGlobalData.DuplicateP14P60 = True Then
            robjReport.Section1.ReportObjects.Item("txtDuplicate").ObjectFormat.EnableSuppress = False
        Else
            robjReport.Section1.ReportObjects.Item("txtDuplicate").ObjectFormat.EnableSuppress = True
        End If

        Exit Sub

ErrHandler:
        Dim objError As ErrObject

        objError = Err
        DisplayErrorMessage(Err)

        objError = Nothing

    End Sub
    ''' <summary>
    ''' Sets only the pay frequency title on the P11 tax report.
    ''' </summary>
    Public Sub P11taxinit(ByVal robjReport As rptp11tax)

        On Error GoTo ErrHandler

        Dim strFrequency As String = ""

        Call GetPayFrequency(strFrequency)
        robjReport.DataDefinition.FormulaFields.Item("strPayFreqTitle").Text = "'" & strFrequency & "'"

        Exit Sub

ErrHandler:
        Dim objError As ErrObject

        objError = Err
        DisplayErrorMessage(Err)
        objError = Nothing

    End Sub
    ''' <summary>
    ''' Writes STGreaterThanPT to the formula unquoted, so a Boolean setting becomes bare True or
    ''' False.
    ''' </summary>
    Public Sub NIYTDInit(ByVal robjReport As rptniytd)

        On Error GoTo ErrHandler


        robjReport.DataDefinition.FormulaFields.Item("blnSTGreaterThanPT").Text = gobjGlobalData.STGreaterThanPT

        Exit Sub

ErrHandler:
        Dim objError As ErrObject

        objError = Err
        DisplayErrorMessage(Err)
        objError = Nothing

    End Sub
    ''' <summary>
    ''' Combines the pay frequency title with the same STGreaterThanPT flag that NIYTDInit writes.
    ''' </summary>
    Public Sub P11comboinit(ByVal robjReport As rptp11combo)

        On Error GoTo ErrHandler

        Dim strFrequency As String = ""

        Call GetPayFrequency(strFrequency)
        robjReport.DataDefinition.FormulaFields.Item("strPayFreqTitle").Text = "'" & strFrequency & "'"

        robjReport.DataDefinition.FormulaFields.Item("blnSTGreaterThanPT").Text = gobjGlobalData.STGreaterThanPT

        Exit Sub

ErrHandler:
        Dim objError As ErrObject

        objError = Err
        DisplayErrorMessage(Err)
        objError = Nothing

    End Sub

End Module
