' Sets up typed Crystal Reports objects before display: each routine takes a report instance and
' either fills its title, subtitle and bank name formula fields or sets a section's suppression
' from the shared gObjReportValues. The caller picks the routine matching the report and payment
' method. Every routine traps its own errors and reports them through DisplayErrorMessage instead
' of raising them.
Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Partial Module ModInitReport

    Private Const mstr_MODULE_NAME As String = "ModInitReport"

    Public Sub AutoPayInit2(ByVal robjReport As rptpaymethodmain2)

        On Error GoTo ErrHandler
        ' Formula field text is parsed as a Crystal formula, so each value is wrapped in single
        ' quotes to make it a string literal rather than an expression.
        robjReport.DataDefinition.FormulaFields("strReportTitle").Text = "'AUTOPAY SERVICE PAYMENT INPUT FORM'"
        robjReport.DataDefinition.FormulaFields("strReportSubTitle").Text = "'AUTOPAY User Number and Name'"
        robjReport.DataDefinition.FormulaFields("strBankName").Text = "'NATWEST'"


        Exit Sub

' The error is shown and then swallowed, so the caller carries on with whatever fields were set
' before the failure.
ErrHandler:
        Dim objError As ErrObject
        objError = Err
        DisplayErrorMessage(objError)
        objError = Nothing

    End Sub
    Public Sub P45inite(ByVal robjReport As rptP45e)
        ' updates 16/3/2011 bdo#25475, report section 7 not displaying as should
        On Error GoTo ErrHandler

        ' gObjReportValues must be filled before this call; a type of 1 hides section 7, and any
        ' other value, including 0, shows it.
        If gObjReportValues.P45Part1Type = 1 Then
            robjReport.Section7.SectionFormat.EnableSuppress = True
        Else
            robjReport.Section7.SectionFormat.EnableSuppress = False
        End If
        Exit Sub

ErrHandler:
        Dim objError As ErrObject
        objError = Err
        DisplayErrorMessage(objError)
        objError = Nothing

    End Sub


    ''' <summary>
    ''' Sets the same three fields as AutoPayInit2, but on rptpaymethodmain; TelePayInit and
    ''' FaxPayInit fill those fields with their own text.
    ''' </summary>
    Public Sub AutoPayInit(ByVal robjReport As rptpaymethodmain)

        On Error GoTo ErrHandler
        robjReport.DataDefinition.FormulaFields("strReportTitle").Text = "'AUTOPAY SERVICE PAYMENT INPUT FORM'"
        robjReport.DataDefinition.FormulaFields("strReportSubTitle").Text = "'AUTOPAY User Number and Name'"
        robjReport.DataDefinition.FormulaFields("strBankName").Text = "'NATWEST'"


        Exit Sub

ErrHandler:
        Dim objError As ErrObject
        objError = Err
        DisplayErrorMessage(objError)
        objError = Nothing

    End Sub


    Public Sub TelePayInit(ByVal robjReport As rptpaymethodmain)

        On Error GoTo ErrHandler
        robjReport.DataDefinition.FormulaFields("strReportTitle").Text = "'TELEPAY PAYMENT INPUT FORM'"
        robjReport.DataDefinition.FormulaFields("strReportSubTitle").Text = "'TELEPAY User Number and Name'"
        robjReport.DataDefinition.FormulaFields("strBankName").Text = "'Lloyds Bank'"
        Exit Sub

ErrHandler:
        Dim objError As ErrObject
        objError = Err
        DisplayErrorMessage(objError)
        objError = Nothing

    End Sub


    Public Sub FaxPayInit(ByVal robjReport As rptpaymethodmain)

        On Error GoTo ErrHandler

        robjReport.DataDefinition.FormulaFields("strReportTitle").Text = "'FAXPAY PAYMENT INPUT FORM'"
        robjReport.DataDefinition.FormulaFields("strReportSubTitle").Text = "'FAXPAY User Number and Name'"
        robjReport.DataDefinition.FormulaFields("strBankName").Text = "'HSBC'"
        Exit Sub

ErrHandler:
        Dim objError As ErrObject
        objError = Err
        DisplayErrorMessage(objError)
        objError = Nothing

    End Sub

End Module
