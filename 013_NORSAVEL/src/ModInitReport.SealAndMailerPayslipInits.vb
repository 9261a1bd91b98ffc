' Fills in the formula fields of several payslip, mailer, calculation audit and record card
' Crystal Reports before they are shown, so the report designs can switch their sections on these
' values. Each Sub copies settings from the shared gobjGlobalData (configuration, current company,
' current user, tax year) and report values from gObjReportValues into named formula fields as
' formula text. Values are read at the moment of the call, so the globals must already hold the
' right company, employee and message, and changes made afterwards do not reach a report object
' that has already been set up. Each Sub catches its own errors and reports them through
' DisplayErrorMessage instead of passing them to the caller.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine


Partial Module ModInitReport

    ''' <summary>
    ''' Sets the payslip-cheque report's display flags and message, plus one flag on a subreport.
    ''' The Show* flags that the seal and mailer layouts receive are not set here.
    ''' </summary>
    Public Sub PayslipChequeCheque(ByVal robjReport As rptpayslipcheque)

        ' Any failure, such as a formula field or report object name the report lacks, or a
        ' Nothing global, jumps to ErrHandler. Assignments made before the failure stay in place,
        ' the later ones are skipped, and the Sub returns normally.
        On Error GoTo ErrHandler

        ' A Boolean assigned to Text becomes "True" or "False", which the formula reads as a
        ' boolean literal. No quotes are added, unlike for the string fields.
        robjReport.DataDefinition.FormulaFields("blnClientCodeSet").Text = gobjGlobalData.CurrentConfiguration.ClientCodeSet
        robjReport.DataDefinition.FormulaFields("blnGlobalReport").Text = gObjReportValues.GlobalReport
        robjReport.DataDefinition.FormulaFields("blnPrintSalutation").Text = gobjGlobalData.CurrentCompany.PrintSalutation
        robjReport.DataDefinition.FormulaFields("blnSuppressTitles").Text = gobjGlobalData.CurrentCompany.SuppressTitles
        robjReport.DataDefinition.FormulaFields("blnForenamesOnPayslip").Text = gobjGlobalData.CurrentCompany.ForenamesOnPayslip
        ' The value goes inside single quotes so the formula reads it as a string literal. A
        ' single quote inside the message is doubled so it stays part of that literal.
        robjReport.DataDefinition.FormulaFields("strpayslipMessage").Text = "'" & Replace(gObjReportValues.PayslipMessage, "'", "''") & "'"
        robjReport.DataDefinition.FormulaFields("blnWindowedOHPZ1").Text = gobjGlobalData.CurrentCompany.WindowedOHPZ1
        ' Only the subreport at index 1 gets blnPayAndBill. If the report's subreports are
        ' reordered, this flag lands on a different subreport, or raises an error when that index
        ' does not exist.
        robjReport.Subreports(1).DataDefinition.FormulaFields("blnPayAndBill").Text = gObjReportValues.PayAndBill

        Exit Sub

ErrHandler:
        ' Shows the error to the user, then falls through to End Sub. The caller gets no sign that
        ' setup failed and may go on to show a partly set up report.
        DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Sets the self-seal layout's flags, including the Show* switches for pay method, employer
    ''' pension, holiday pay and credits and ERNI. It sets the same field set as SelfsealInit2 and
    ''' MachineSealInit, so a new field added to one design usually needs adding to all three.
    ''' </summary>
    Public Sub SelfsealInit(ByVal robjReport As rptselfseal)

        On Error GoTo ErrHandler

        robjReport.DataDefinition.FormulaFields("blnClientCodeSet").Text = gobjGlobalData.CurrentConfiguration.ClientCodeSet
        robjReport.DataDefinition.FormulaFields("blnGlobalReport").Text = gObjReportValues.GlobalReport
        robjReport.DataDefinition.FormulaFields("blnShowPayMethod").Text = gobjGlobalData.CurrentCompany.ShowPayMethod
        robjReport.DataDefinition.FormulaFields("blnShowEmployersPension").Text = gobjGlobalData.CurrentCompany.ShowEmployersPension
        robjReport.DataDefinition.FormulaFields("blnShowHolidayPay").Text = gobjGlobalData.CurrentCompany.ShowHolidayPay
        robjReport.DataDefinition.FormulaFields("blnShowHolidayCredits").Text = gobjGlobalData.CurrentCompany.ShowHolidayCredits
        robjReport.DataDefinition.FormulaFields("blnShowERNI").Text = gobjGlobalData.CurrentCompany.ShowERNI
        robjReport.DataDefinition.FormulaFields("blnPrintSalutation").Text = gobjGlobalData.CurrentCompany.PrintSalutation
        robjReport.DataDefinition.FormulaFields("blnSuppressTitles").Text = gobjGlobalData.CurrentCompany.SuppressTitles
        robjReport.DataDefinition.FormulaFields("blnForenamesOnPayslip").Text = gobjGlobalData.CurrentCompany.ForenamesOnPayslip
        ' The escaping follows the same rule as the payslip message in PayslipChequeCheque. For
        ' example, Don't forget becomes 'Don''t forget'.
        robjReport.DataDefinition.FormulaFields("strpayslipMessage").Text = "'" & Replace(gObjReportValues.PayslipMessage, "'", "''") & "'"
        robjReport.DataDefinition.FormulaFields("blnWindowedOHPZ1").Text = gobjGlobalData.CurrentCompany.WindowedOHPZ1
        ' This flag comes from the current user rather than the company, so two users printing for
        ' the same company can get different output.
        robjReport.DataDefinition.FormulaFields("blnQpayMode").Text = gobjGlobalData.CurrentUser.QPayMode

        Exit Sub

ErrHandler:
        DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Same assignments as SelfsealInit, applied to the rptSelfSeal2 design.
    ''' </summary>
    Public Sub SelfsealInit2(ByVal robjReport As rptSelfSeal2)

        On Error GoTo ErrHandler

        robjReport.DataDefinition.FormulaFields("blnClientCodeSet").Text = gobjGlobalData.CurrentConfiguration.ClientCodeSet
        robjReport.DataDefinition.FormulaFields("blnGlobalReport").Text = gObjReportValues.GlobalReport
        robjReport.DataDefinition.FormulaFields("blnShowPayMethod").Text = gobjGlobalData.CurrentCompany.ShowPayMethod
        robjReport.DataDefinition.FormulaFields("blnShowEmployersPension").Text = gobjGlobalData.CurrentCompany.ShowEmployersPension
        robjReport.DataDefinition.FormulaFields("blnShowHolidayPay").Text = gobjGlobalData.CurrentCompany.ShowHolidayPay
        robjReport.DataDefinition.FormulaFields("blnShowHolidayCredits").Text = gobjGlobalData.CurrentCompany.ShowHolidayCredits
        robjReport.DataDefinition.FormulaFields("blnShowERNI").Text = gobjGlobalData.CurrentCompany.ShowERNI
        robjReport.DataDefinition.FormulaFields("blnPrintSalutation").Text = gobjGlobalData.CurrentCompany.PrintSalutation
        robjReport.DataDefinition.FormulaFields("blnSuppressTitles").Text = gobjGlobalData.CurrentCompany.SuppressTitles
        robjReport.DataDefinition.FormulaFields("blnForenamesOnPayslip").Text = gobjGlobalData.CurrentCompany.ForenamesOnPayslip
        robjReport.DataDefinition.FormulaFields("strpayslipMessage").Text = "'" & Replace(gObjReportValues.PayslipMessage, "'", "''") & "'"
        robjReport.DataDefinition.FormulaFields("blnWindowedOHPZ1").Text = gobjGlobalData.CurrentCompany.WindowedOHPZ1
        robjReport.DataDefinition.FormulaFields("blnQpayMode").Text = gobjGlobalData.CurrentUser.QPayMode

        Exit Sub

ErrHandler:
        DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Same assignments as SelfsealInit, applied to the machine-seal design.
    ''' </summary>
    Public Sub MachineSealInit(ByVal robjReport As rptMachineSeal)

        On Error GoTo ErrHandler

        robjReport.DataDefinition.FormulaFields("blnClientCodeSet").Text = gobjGlobalData.CurrentConfiguration.ClientCodeSet
        robjReport.DataDefinition.FormulaFields("blnGlobalReport").Text = gObjReportValues.GlobalReport
        robjReport.DataDefinition.FormulaFields("blnShowPayMethod").Text = gobjGlobalData.CurrentCompany.ShowPayMethod
        robjReport.DataDefinition.FormulaFields("blnShowEmployersPension").Text = gobjGlobalData.CurrentCompany.ShowEmployersPension
        robjReport.DataDefinition.FormulaFields("blnShowHolidayPay").Text = gobjGlobalData.CurrentCompany.ShowHolidayPay
        robjReport.DataDefinition.FormulaFields("blnShowHolidayCredits").Text = gobjGlobalData.CurrentCompany.ShowHolidayCredits
        robjReport.DataDefinition.FormulaFields("blnShowERNI").Text = gobjGlobalData.CurrentCompany.ShowERNI
        robjReport.DataDefinition.FormulaFields("blnPrintSalutation").Text = gobjGlobalData.CurrentCompany.PrintSalutation
        robjReport.DataDefinition.FormulaFields("blnSuppressTitles").Text = gobjGlobalData.CurrentCompany.SuppressTitles
        robjReport.DataDefinition.FormulaFields("blnForenamesOnPayslip").Text = gobjGlobalData.CurrentCompany.ForenamesOnPayslip
        robjReport.DataDefinition.FormulaFields("strpayslipMessage").Text = "'" & Replace(gObjReportValues.PayslipMessage, "'", "''") & "'"
        robjReport.DataDefinition.FormulaFields("blnWindowedOHPZ1").Text = gobjGlobalData.CurrentCompany.WindowedOHPZ1
        robjReport.DataDefinition.FormulaFields("blnQpayMode").Text = gobjGlobalData.CurrentUser.QPayMode

        Exit Sub

ErrHandler:
        DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Sets the mailer payslip flags and message, then hides the five detail boxes in Section1 when
    ''' the company does not print boxes on master mailers.
    ''' </summary>
    Public Sub MailerPayslipInit(ByVal robjReport As rptmailerpayslip)

        On Error GoTo ErrHandler

        robjReport.DataDefinition.FormulaFields("blnGlobalReport").Text = gObjReportValues.GlobalReport
        robjReport.DataDefinition.FormulaFields("blnClientCodeSet").Text = gobjGlobalData.CurrentConfiguration.ClientCodeSet
        robjReport.DataDefinition.FormulaFields("blnShowPayMethod").Text = gobjGlobalData.CurrentCompany.ShowPayMethod
        robjReport.DataDefinition.FormulaFields("blnShowEmployersPension").Text = gobjGlobalData.CurrentCompany.ShowEmployersPension
        robjReport.DataDefinition.FormulaFields("blnShowHolidayPay").Text = gobjGlobalData.CurrentCompany.ShowHolidayPay
        robjReport.DataDefinition.FormulaFields("blnShowHolidayCredits").Text = gobjGlobalData.CurrentCompany.ShowHolidayCredits
        robjReport.DataDefinition.FormulaFields("blnShowERNI").Text = gobjGlobalData.CurrentCompany.ShowERNI
        robjReport.DataDefinition.FormulaFields("blnPrintSalutation").Text = gobjGlobalData.CurrentCompany.PrintSalutation
        robjReport.DataDefinition.FormulaFields("blnSuppressTitles").Text = gobjGlobalData.CurrentCompany.SuppressTitles
        robjReport.DataDefinition.FormulaFields("blnForenamesOnPayslip").Text = gobjGlobalData.CurrentCompany.ForenamesOnPayslip
        robjReport.DataDefinition.FormulaFields("blnWindowedOHPZ1").Text = gobjGlobalData.CurrentCompany.WindowedOHPZ1
        robjReport.DataDefinition.FormulaFields("strpayslipMessage").Text = "'" & Replace(gObjReportValues.PayslipMessage, "'", "''") & "'"

        ' Unlike the other flags, this value is wrapped in quotes, so the formula receives the
        ' text 'True' or 'False' rather than a boolean. Any formula in the report that uses it
        ' works with a string.
        robjReport.DataDefinition.FormulaFields("blnPrintBoxesOnMasterMailer").Text = "'" & gobjGlobalData.CurrentCompany.PrintBoxesOnMasterMailer & "'"


        'new formula added
        robjReport.DataDefinition.FormulaFields("blnQpayMode").Text = gobjGlobalData.CurrentUser.QPayMode


        ' The objects are suppressed only when the setting is False. When it is True, nothing is
        ' changed here, and the boxes keep whatever suppression the report design gives them. A
        ' box name the section does not contain raises an error, so the boxes after it stay
        ' visible.
        If gobjGlobalData.CurrentCompany.PrintBoxesOnMasterMailer = False Then

            robjReport.Section1.ReportObjects("Boxpaymethod").ObjectFormat.EnableSuppress = True
            robjReport.Section1.ReportObjects("BoxNiNumber").ObjectFormat.EnableSuppress = True
            robjReport.Section1.ReportObjects("BoxTaxCode").ObjectFormat.EnableSuppress = True
            robjReport.Section1.ReportObjects("BoxTaxWM").ObjectFormat.EnableSuppress = True
            robjReport.Section1.ReportObjects("BoxPayDate").ObjectFormat.EnableSuppress = True

        End If

        Exit Sub

ErrHandler:
        DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Same steps as MailerPayslipInit, including the box suppression, applied to the
    ''' rptmailerpayslip2 design.
    ''' </summary>
    Public Sub MailerPayslip2Init(ByVal robjReport As rptmailerpayslip2)

        On Error GoTo ErrHandler

        robjReport.DataDefinition.FormulaFields("blnGlobalReport").Text = gObjReportValues.GlobalReport
        robjReport.DataDefinition.FormulaFields("blnClientCodeSet").Text = gobjGlobalData.CurrentConfiguration.ClientCodeSet
        robjReport.DataDefinition.FormulaFields("blnShowPayMethod").Text = gobjGlobalData.CurrentCompany.ShowPayMethod
        robjReport.DataDefinition.FormulaFields("blnShowEmployersPension").Text = gobjGlobalData.CurrentCompany.ShowEmployersPension
        robjReport.DataDefinition.FormulaFields("blnShowHolidayPay").Text = gobjGlobalData.CurrentCompany.ShowHolidayPay
        robjReport.DataDefinition.FormulaFields("blnShowHolidayCredits").Text = gobjGlobalData.CurrentCompany.ShowHolidayCredits
        robjReport.DataDefinition.FormulaFields("blnShowERNI").Text = gobjGlobalData.CurrentCompany.ShowERNI
        robjReport.DataDefinition.FormulaFields("blnPrintSalutation").Text = gobjGlobalData.CurrentCompany.PrintSalutation
        robjReport.DataDefinition.FormulaFields("blnSuppressTitles").Text = gobjGlobalData.CurrentCompany.SuppressTitles
        robjReport.DataDefinition.FormulaFields("blnForenamesOnPayslip").Text = gobjGlobalData.CurrentCompany.ForenamesOnPayslip
        robjReport.DataDefinition.FormulaFields("blnWindowedOHPZ1").Text = gobjGlobalData.CurrentCompany.WindowedOHPZ1
        robjReport.DataDefinition.FormulaFields("strpayslipMessage").Text = "'" & Replace(gObjReportValues.PayslipMessage, "'", "''") & "'"

        robjReport.DataDefinition.FormulaFields("blnPrintBoxesOnMasterMailer").Text = "'" & gobjGlobalData.CurrentCompany.PrintBoxesOnMasterMailer & "'"


        'new formula added
        robjReport.DataDefinition.FormulaFields("blnQpayMode").Text = gobjGlobalData.CurrentUser.QPayMode


        ' Same rule as in MailerPayslipInit: only False suppresses the boxes, and True leaves the
        ' design as it is.
        If gobjGlobalData.CurrentCompany.PrintBoxesOnMasterMailer = False Then

            robjReport.Section1.ReportObjects("Boxpaymethod").ObjectFormat.EnableSuppress = True
            robjReport.Section1.ReportObjects("BoxNiNumber").ObjectFormat.EnableSuppress = True
            robjReport.Section1.ReportObjects("BoxTaxCode").ObjectFormat.EnableSuppress = True
            robjReport.Section1.ReportObjects("BoxTaxWM").ObjectFormat.EnableSuppress = True
            robjReport.Section1.ReportObjects("BoxPayDate").ObjectFormat.EnableSuppress = True

        End If

        Exit Sub

ErrHandler:
        DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Sets the calculation audit report's titles and flags. Company and employee names are made
    ''' safe for a quoted formula literal in two different ways.
    ''' </summary>
    Public Sub CalcAuditInit(ByVal robjReport As rptcalculationaudit)

        On Error GoTo ErrHandler

        ' Quotes are doubled, so Smith's Ltd becomes 'Smith''s Ltd' and prints with its
        ' apostrophe.
        robjReport.DataDefinition.FormulaFields("strCompNameTitle").Text = "'" & Replace(gObjReportValues.CompanyName, "'", "''") & "'"
        ' The tax year is inserted between quotes without escaping, so it goes into the literal
        ' exactly as it stands.
        robjReport.DataDefinition.FormulaFields("strTaxYear").Text = "'" & gobjGlobalData.TaxYear & "'"
        If Not gObjReportValues.EmployeeName Is Nothing Then
            ' The name is escaped by replacing each quote with a backtick, so O'Brien becomes
            ' O`Brien and prints that way. The result is written back into the shared
            ' gObjReportValues, so later code reading EmployeeName also sees the backtick.
            gObjReportValues.EmployeeName = gObjReportValues.EmployeeName.Replace("'", "`")
        End If
        ' When EmployeeName is Nothing, the & operator treats it as empty, and the field becomes
        ' the empty literal ''.
        robjReport.DataDefinition.FormulaFields("strNameTitle").Text = "'" & gObjReportValues.EmployeeName & "'"
        ' This flag comes from the global data rather than the current company. The employee
        ' record card uses the same value.
        robjReport.DataDefinition.FormulaFields("blnSTGreaterThanPT").Text = gobjGlobalData.STGreaterThanPT

        'new formula added.
        robjReport.DataDefinition.FormulaFields("blnOnePageCalcAuditReport").Text = gobjGlobalData.CurrentCompany.OnePageCalcAuditReport

        Exit Sub

ErrHandler:
        DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Sets only the single flag that the record card design uses.
    ''' </summary>
    Public Sub EmployeeRecordCardInit(ByVal robjReport As rptemployeerecordcard)

        On Error GoTo ErrHandler

        robjReport.DataDefinition.FormulaFields("blnSTGreaterThanPT").Text = gobjGlobalData.STGreaterThanPT

        Exit Sub

ErrHandler:
        DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Sets the security-address payslip flags, which are a subset of the self-seal set: there are
    ''' no pension, holiday or QPay flags here.
    ''' </summary>
    Public Sub SageAddressInit(ByVal robjReport As rptsagesecurityaddresspayslip)

        On Error GoTo ErrHandler

        robjReport.DataDefinition.FormulaFields("blnClientCodeSet").Text = gobjGlobalData.CurrentConfiguration.ClientCodeSet
        robjReport.DataDefinition.FormulaFields("blnGlobalReport").Text = gObjReportValues.GlobalReport
        robjReport.DataDefinition.FormulaFields("blnShowERNI").Text = gobjGlobalData.CurrentCompany.ShowERNI
        robjReport.DataDefinition.FormulaFields("blnPrintSalutation").Text = gobjGlobalData.CurrentCompany.PrintSalutation
        robjReport.DataDefinition.FormulaFields("blnSuppressTitles").Text = gobjGlobalData.CurrentCompany.SuppressTitles
        robjReport.DataDefinition.FormulaFields("blnForenamesOnPayslip").Text = gobjGlobalData.CurrentCompany.ForenamesOnPayslip
        robjReport.DataDefinition.FormulaFields("strpayslipMessage").Text = "'" & Replace(gObjReportValues.PayslipMessage, "'", "''") & "'"
        ' Assigns the same value that was already set for blnForenamesOnPayslip above, so the
        ' field's final text is the same.
        robjReport.DataDefinition.FormulaFields("blnForenamesOnPayslip").Text = gobjGlobalData.CurrentCompany.ForenamesOnPayslip
        robjReport.DataDefinition.FormulaFields("blnWindowedOHPZ1").Text = gobjGlobalData.CurrentCompany.WindowedOHPZ1
        robjReport.DataDefinition.FormulaFields("blnShowPayMethod").Text = gobjGlobalData.CurrentCompany.ShowPayMethod

        Exit Sub

ErrHandler:
        DisplayErrorMessage(Err)

    End Sub

End Module
