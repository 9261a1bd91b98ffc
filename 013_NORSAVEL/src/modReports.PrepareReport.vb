' Chooses, loads and configures the Crystal Reports document for the report selected in
' gObjReportValues.ReportId, leaves it in the module field mobjReport and returns whether it is
' ready to show or print. Most branches call BuildRecordset with a named query to fill the
' module's report recordsets, create the matching report class, hide group sections, apply
' SetGroupBy and call a per-report init routine. Some branches also prompt the user, write payment
' files or stop after producing a file. After the branch, printer name, paper size, paper source
' and duplex are copied onto mobjReport from the configured printer, the user's saved printer
' table or the Windows default printer, and SetSubReports then binds sub-report data. Errors jump
' to a handler that lets a set of known printer and engine errors continue with the next statement
' and re-raises every other error.
Option Strict Off
Option Explicit On

Imports ADODB
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports VELRERIX

Partial Module modReports

    ''' <summary>
    ''' The result is True only when blnSuccess survives to the end: the chosen branch must set it,
    ''' the printer setup must not clear it, and the sub-report step must not cancel it. A False
    ''' result can also come with mblnReportCancelled set True, as the payments-export branch does
    ''' after writing its export. Errors the handler does not recognise are raised to the caller
    ''' instead of being turned into a False return.
    ''' </summary>
    Function PrepareReport() As Boolean

        Dim blnSuccess As Boolean
        Dim blnAccessBACS As Boolean
        Dim strMachine As String
        Dim strAssemblyTitle As String

        Dim objBAccounts As clsBankAccounts
        Dim objBAccount As clsBankAccount
        Dim objCompanyExts As clsCompanyExtensions
        Dim objContacts As clsContacts
        Dim objContact As clsContact
        Dim objLUBanks As clsLUBanks

        'Pick  up from table
        Dim objReports As clsReports
        Dim intPrinter As Integer
        ' strPrinter starts as an empty string rather than Nothing because the printer block calls
        ' strPrinter.Length and strPrinter.IndexOf on it even when the saved-printer lookup never
        ' ran or found no row.
        Dim strPrinter As String = ""
        Dim lngPaperSourceAttrib As Long
        ' The paper size, paper source and duplex attributes are passed to
        ' ReturnSavedPrinterValues together with strPrinter and read back afterwards; for source
        ' and duplex a value of -1 is treated as nothing saved, so the report keeps its own
        ' setting.
        Dim intPaperSizeAttrib As Integer
        Dim intPaperSourceAttrib As Integer
        Dim lngOrientationAttrib As Long
        Dim intDuplexAttrib As Integer

        'from windows
        'pick up window default printer, set up paper sizes
        Dim objTreeView As TreeView
        Dim objTreeNode As TreeNode
        Dim colForm As FormCollection
        Dim objTreeItem As TreeView
        ' A newly created PrintDocument is bound to the Windows default printer, so objPD supplies
        ' the default printer name, the list of paper sizes and the default page settings used as
        ' fallbacks in the printer block and in the error handler.
        Dim objPD As New System.Drawing.Printing.PrintDocument

        Dim strKey As String
        Dim strDebug As String
        Dim strTempPrinter As String
        Dim strTempPrinterPort As String
        Dim blnSinglePrinter As Boolean
        Dim blnExists As Boolean
        Dim strWinDefaultPrinter As String
        Dim strMsg As String
        Dim strHoldCompanyName As String
        Dim strHoldBACSFilename As String
        Dim blnCreateTALMEVIKGlobalBACSFile As Boolean
        Dim blnError As Boolean
        Dim strPeriod As String
        Dim strFileNameDate As String
        Dim strPeriodStartEnd As String
        Dim strAssemblyVersion As String
        Dim blnNoNegatives As Boolean
        Dim blnMailMerge As Boolean
        Dim lngCurrentCompanyCode As Integer

        ' rstStartEndDates keeps the sub-report recordset built by the BACS deductions query,
        ' because the second BuildRecordset call in that branch would otherwise replace
        ' mrstSubReportData before PrepareBacsFile needs it.
        Dim rstStartEndDates As New ADODB.Recordset
        ' rstReportData receives a clone of mrstReportData in the BACS branch; an ADO clone has
        ' its own current-record position, so the per-company loop can walk the rows without
        ' moving the cursor the listing report later reads.
        Dim rstReportData As New Recordset

        Dim strType As String
        Dim lngMajorVersion As Long
        Dim lngMajorMinorVersion As Long

        ' The six level variables are filled from a tree node's Tag by ExtractLevelsFromTag; the
        ' P60 branch passes them on to EOYValidationReport so validation covers only the selected
        ' level of the company.
        Dim qgintLevelFilter1 As qgDisplayLevelsEnum
        Dim qglngLevel1Value As Integer
        Dim qgintLevelFilter2 As qgDisplayLevelsEnum
        Dim qglngLevel2Value As Integer
        Dim qgintLevelFilter3 As qgDisplayLevelsEnum
        Dim qglngLevel3Value As Integer

        ' Both BACS dialogs are created here and again inside the branches that show them, so each
        ' ShowDialog call in a branch works on a freshly constructed form.
        Dim frmBACS As New frmBACS
        Dim frmBACSFileFormat As New frmBACSFileFormat
        Dim objFoundReport As clsReports

        Dim tvwCompany As New TreeView

        Dim strCompanyName As String
        Dim objMainForm As Form
        Dim strSelectedNodeName As String
        Dim strCrystalPrinter As String

        strAssemblyVersion = ""
        strCrystalPrinter = ""
        Dim strCurrentSurname As String = ""
        Dim objMainTreeView As New TreeView
        Dim strUserSelection As String

        blnCreateTALMEVIKGlobalBACSFile = False
        blnNoNegatives = False
        blnMailMerge = False

        ' From here on every runtime error jumps to L8, which compares the message or number with
        ' a fixed list and either continues at the next statement or re-raises; this covers report
        ' construction as well as the printer setup.
        On Error GoTo L8
        ' mblnBureauDetails is cleared on every call, so the BACS authorisation branch can only
        ' find it True when it has matched a bureau contact during this run.
        mblnBureauDetails = False

        Dim objCompanyExt As clsCompanyExtension

        ' EXEMajorMinorVersion returns the version text and is given lngMajorVersion and
        ' lngMajorMinorVersion as arguments; lngMajorMinorVersion is compared with 99 further down
        ' to decide whether the Windows default printer may be changed.
        strAssemblyVersion = modGeneric.EXEMajorMinorVersion(lngMajorVersion, lngMajorMinorVersion)

        ' blnSinglePrinter is handed to every BuildRecordset call. Automated runs, the second
        ' quarterly tax report and employee allowance runs start with it True; several branches
        ' below also force it True just before their own call, and the BACS and GL branches force
        ' it True between their first and second queries.
        If gObjReportValues.AutomatedReports = True Then
            blnSinglePrinter = True
        End If

        'if year end quarterly tax report set single printer to be true
        If gObjReportValues.QuarterlyTaxReportSecond = True Or gObjReportValues.EmpAllowance = True Then
            blnSinglePrinter = True
        End If
        ' mblnReportCancelled starts False on each call; only the payments-export branch sets it
        ' True again.
        mblnReportCancelled = False
        ' The Select keys on ReportId. A branch that produces a report assigns mobjReport and sets
        ' blnSuccess; when BuildRecordset returns False the branch does neither, so blnSuccess
        ' stays False. Section suppression, SetGroupBy and init routines all act through
        ' mobjReport, so they must come after the assignment in each branch.
        Select Case gObjReportValues.ReportId
            ' The plain list reports follow the simplest pattern: build the recordset from the
            ' named query and, if that succeeds, create the report class with no grouping or init
            ' step.
            Case glng_R01_COMPANY_DETAILS
                If BuildRecordset("qryReportCompanyDetails", blnSinglePrinter) Then
                    Dim rprCompanyDetails As New rptcompanydetails
                    mobjReport = rprCompanyDetails
                    blnSuccess = True
                End If
            Case glng_R02_DIVISIONS_LIST
                If BuildRecordset("qryReportDivisionsList", blnSinglePrinter) Then
                    Dim rprDivision As New rptdivisionslist
                    mobjReport = rprDivision
                    blnSuccess = True
                End If
            Case glng_R03_LOCATIONS_LIST
                If BuildRecordset("qryReportLocationsList", blnSinglePrinter) Then
                    Dim rprLocation As New rptlocationslist
                    mobjReport = rprLocation
                    blnSuccess = True
                End If
            Case glng_R04_DEPARTMENTS_LIST
                If BuildRecordset("qryReportDepartmentsList", blnSinglePrinter) Then
                    Dim rprDepartment As New rptdepartmentlist
                    mobjReport = rprDepartment
                    blnSuccess = True
                End If
            Case glng_R05_PAYMENTS_AND_DEDUCTIONS_LIST
                If BuildRecordset("qryReportPaymentsDeductionsList", blnSinglePrinter) Then
                    Dim rprPDList As New rptpaymentsdeductionslist
                    mobjReport = rprPDList
                    blnSuccess = True
                End If
            ' When HideReports is set the new employee form is built in single-printer mode, like
            ' the automated and preview-only reports.
            Case glng_R06_NEW_EMPLOYEE_FORM
                If gobjGlobalData.HideReports Then
                    blnSinglePrinter = True
                End If
                If BuildRecordset("qryReportNewEmployeeForm", blnSinglePrinter) Then
                    Dim rprNewEmployeeForm As New rptnewemployeeform
                    mobjReport = rprNewEmployeeForm
                    blnSuccess = True
                End If
            ' EmployeeRecordCardInit runs before SetGroupBy here, so the grouping from the query
            ' name is applied to the report as the init routine leaves it.
            Case glng_R07_EMPLOYEE_RECORD_CARD
                If BuildRecordset("qryReportEmployeeRecordCard", blnSinglePrinter) Then
                    Dim rprEmpRecordCard As New rptemployeerecordcard
                    mobjReport = rprEmpRecordCard

                    ModInitReport.EmployeeRecordCardInit(DirectCast(mobjReport, rptemployeerecordcard)) 'New for printdone

                    SetGroupBy("qryReportEmployeeRecordCard", mobjReport.DataDefinition.Groups)
                    blnSuccess = True
                End If
            ' When a grouping level is "Company" the header and footer sections for that level are
            ' suppressed. The pairs nest from the outside in: level one uses 2 and 10, level two 3
            ' and 9, level three 4 and 8. For example GroupByLvl2 = "Company" hides only sections
            ' 3 and 9. These indexes belong to this layout; a section added to or removed from the
            ' report would need them changed here.
            Case glng_R08_EMPLOYEE_STATUS
                If BuildRecordset("qryReportEmployeeStatus", blnSinglePrinter) Then
                    Dim rprEmpStatusGBrp As New rptemployeestatusgroupby
                    mobjReport = rprEmpStatusGBrp

                    If gObjReportValues.GroupByLvl1 = "Company" Then
                        mobjReport.ReportDefinition.Sections(2).SectionFormat.EnableSuppress = True
                        mobjReport.ReportDefinition.Sections(10).SectionFormat.EnableSuppress = True
                    End If
                    If gObjReportValues.GroupByLvl2 = "Company" Then
                        mobjReport.ReportDefinition.Sections(3).SectionFormat.EnableSuppress = True
                        mobjReport.ReportDefinition.Sections(9).SectionFormat.EnableSuppress = True
                    End If
                    If gObjReportValues.GroupByLvl3 = "Company" Then
                        mobjReport.ReportDefinition.Sections(4).SectionFormat.EnableSuppress = True
                        mobjReport.ReportDefinition.Sections(8).SectionFormat.EnableSuppress = True
                    End If

                    SetGroupBy("qryReportEmployeeStatus", mobjReport.DataDefinition.Groups)
                    blnSuccess = True
                End If
            ' The three P11 layouts skip SetGroupBy and are configured only by their own init
            ' routine after the recordset is built.
            Case glng_R10_P11_NI_DEDUCTION_SHEET
                If BuildRecordset("qryReportP11NI", blnSinglePrinter) Then
                    Dim rprP11NI As New rptp11ni
                    mobjReport = rprP11NI

                    P11NIinit(DirectCast(mobjReport, rptp11ni))
                    blnSuccess = True
                End If
            Case glng_R11_P11_TAX_DEDUCTION_SHEET
                If BuildRecordset("qryReportP11Tax", blnSinglePrinter) Then
                    Dim rprP11Tax As New rptp11tax
                    mobjReport = rprP11Tax

                    P11taxinit(DirectCast(mobjReport, rptp11tax))
                    blnSuccess = True
                End If
            Case glng_R12_P11_SUMMARY_SHEET
                If BuildRecordset("qryReportP11Combo", blnSinglePrinter) Then
                    Dim rprP11Combo As New rptp11combo
                    mobjReport = rprP11Combo

                    P11comboinit(DirectCast(mobjReport, rptp11combo))
                    blnSuccess = True
                End If
            ' CalcAuditInit always runs; when the audit is printed from the calculation screen
            ' (PrintFromCalculation True) SetGroupBy is skipped, so the report keeps the grouping
            ' left by its design and the init routine.
            Case glng_R13_CALCULATION_AUDIT_REPORT
                If BuildRecordset("qryReportCalculationAudit", blnSinglePrinter) Then
                    Dim rprCalculationAudit As New rptcalculationaudit
                    mobjReport = rprCalculationAudit

                    CalcAuditInit(DirectCast(mobjReport, rptcalculationaudit))
                    If gObjReportValues.PrintFromCalculation = False Then
                        SetGroupBy("qryReportCalculationAudit", mobjReport.DataDefinition.Groups)
                    End If
                    blnSuccess = True
                End If
            ' The payslip is grouped first and initialised second, so PayslipInit works on a
            ' report whose group definitions SetGroupBy has already written.
            Case glng_R15_PAYSLIPS
                If BuildRecordset("qryReportPayslip", blnSinglePrinter) Then
                    ' These message boxes appear only when a folder named "TALMEVIK DEV MSG"
                    ' exists in the application directory. They trace progress and change nothing.
                    If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                        MsgBox("create instance of payslip ")
                    End If
                    Dim rprPayslip As New rptpayslip
                    mobjReport = rprPayslip
                    'ADDED: April 2009
                    If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                        MsgBox("set group by ")
                    End If
                    SetGroupBy("qryReportPayslip", mobjReport.DataDefinition.Groups)
                    If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                        MsgBox("payslip init")
                    End If

                    PayslipInit(DirectCast(mobjReport, rptpayslip))
                    blnSuccess = True
                End If
            ' Payroll labels group by the query first and then run PayrollLabelsinit; the 38mm
            ' label case further down repeats this with its own layout and init routine.
            Case glng_R16_PAYROLL_LABELS
                If BuildRecordset("qryReportPayrollLabels", blnSinglePrinter) Then
                    Dim rprPayrollLabels As New rptpayrolllabels
                    mobjReport = rprPayrollLabels

                    SetGroupBy("qryReportPayrollLabels", mobjReport.DataDefinition.Groups)
                    PayrollLabelsinit(DirectCast(mobjReport, rptpayrolllabels))
                    blnSuccess = True
                End If
            ' The cash receipt list uses the same section pairs as the employee status report
            ' (2/10, 3/9, 4/8), then groups and runs CashReceiptInit in that order.
            Case glng_R17_CASH_RECEIPT_LIST
                If BuildRecordset("qryReportCashReceiptList", blnSinglePrinter) Then
                    Dim rprCashReceiptList As New rptcashreceiptlistgroupby
                    mobjReport = rprCashReceiptList

                    If gObjReportValues.GroupByLvl1 = "Company" Then
                        mobjReport.ReportDefinition.Sections(2).SectionFormat.EnableSuppress = True
                        mobjReport.ReportDefinition.Sections(10).SectionFormat.EnableSuppress = True
                    End If
                    If gObjReportValues.GroupByLvl2 = "Company" Then
                        mobjReport.ReportDefinition.Sections(3).SectionFormat.EnableSuppress = True
                        mobjReport.ReportDefinition.Sections(9).SectionFormat.EnableSuppress = True
                    End If
                    If gObjReportValues.GroupByLvl3 = "Company" Then
                        mobjReport.ReportDefinition.Sections(4).SectionFormat.EnableSuppress = True
                        mobjReport.ReportDefinition.Sections(8).SectionFormat.EnableSuppress = True
                    End If
                    SetGroupBy("qryReportCashReceiptList", mobjReport.DataDefinition.Groups)
                    CashReceiptInit(DirectCast(mobjReport, rptcashreceiptlistgroupby))
                    blnSuccess = True
                End If
            ' The cheque list layout has one more leading section, so its header and footer pairs
            ' are shifted by one: 3/11 for level one, 4/10 for level two and 5/9 for level three.
            Case glng_R20_CHEQUE_LIST
                If BuildRecordset("qryReportChequeList", blnSinglePrinter) Then
                    Dim rprChequeListGroupBy As New rptchequelistgroupby
                    mobjReport = rprChequeListGroupBy

                    If gObjReportValues.GroupByLvl1 = "Company" Then
                        mobjReport.ReportDefinition.Sections(3).SectionFormat.EnableSuppress = True
                        mobjReport.ReportDefinition.Sections(11).SectionFormat.EnableSuppress = True
                    End If
                    If gObjReportValues.GroupByLvl2 = "Company" Then
                        mobjReport.ReportDefinition.Sections(4).SectionFormat.EnableSuppress = True
                        mobjReport.ReportDefinition.Sections(10).SectionFormat.EnableSuppress = True
                    End If
                    If gObjReportValues.GroupByLvl3 = "Company" Then
                        mobjReport.ReportDefinition.Sections(5).SectionFormat.EnableSuppress = True
                        mobjReport.ReportDefinition.Sections(9).SectionFormat.EnableSuppress = True
                    End If
                    SetGroupBy("qryReportChequeList", mobjReport.DataDefinition.Groups)
                    ChequeListInit(DirectCast(mobjReport, rptchequelistgroupby))
                    blnSuccess = True
                End If
            ' blnSuccess is set True before two input boxes; a blank or cancelled giro date, or a
            ' blank transaction code, turns it back to False. A cancelled InputBox returns an
            ' empty string, which Trim leaves empty. The transaction code is asked for only when a
            ' date was given, and TranCodeInit runs whenever the recordset was built, whatever the
            ' prompts returned.
            Case glng_R21_BANK_GIROS
                If BuildRecordset("qryReportGiros", blnSinglePrinter) Then
                    Dim rprGiro As New rptgiros
                    mobjReport = rprGiro
                    blnSuccess = True

                    ' The prompt offers today's date in dd/MM/yyyy form as its default answer; the
                    ' text the user leaves is stored in GiroDate as typed, with no date check in
                    ' this function.
                    gObjReportValues.GiroDate = InputBox("Enter Bank Giro Date", "Bank Giros Print", modGeneric.FormatString(Now(), "dd/MM/yyyy"))

                    If Trim(gObjReportValues.GiroDate) = "" Then
                        blnSuccess = False
                    Else
                        gObjReportValues.TranCode = InputBox("Enter Transaction Code", "Bank Giros Print")

                        If Trim(gObjReportValues.TranCode) = "" Then
                            blnSuccess = False
                        End If
                    End If

                    TranCodeInit(DirectCast(mobjReport, rptgiros))
                End If
            Case glng_R22_BANK_GIRO_LIST
                If BuildRecordset("qryReportGiroList", blnSinglePrinter) Then
                    Dim rprGiroList As New rptgirolist
                    mobjReport = rprGiroList

                    GiroListInit(DirectCast(mobjReport, rptgirolist))
                    blnSuccess = True
                End If
            ' A recordset holding exactly one row picks the single-record layout rptpaymethodmain2
            ' with AutoPayInit2. Any other count, including zero or the -1 that an ADO cursor
            ' reports when it cannot count its rows, picks rptpaymethodmain with AutoPayInit.
            Case glng_R23_AUTOPAY_SUBMISSION
                'now called automated payment file
                If BuildRecordset("qryReportPaymethodMain", blnSinglePrinter) Then
                    If mrstReportData.RecordCount = 1 Then
                        Dim rprPayMethodMainTot As New rptpaymethodmain2
                        mobjReport = rprPayMethodMainTot
                        AutoPayInit2(rprPayMethodMainTot)

                    Else
                        Dim rprpaymethodmain As New rptpaymethodmain
                        mobjReport = rprpaymethodmain

                        AutoPayInit(rprpaymethodmain)
                    End If
                    blnSuccess = True

                End If

            ' The BACS file listing builds two recordsets in turn, shows a dialog, may write one
            ' or more BACS files through PrepareBacsFile and only then creates the listing report.
            ' When either query returns nothing, or the user aborts in the dialog, blnSuccess
            ' stays False and no listing is created.
            Case glng_R24_BACS_FILE_LISTING
                Dim rprBACSList As rptbacslist
                Dim rprBACSList2 As rptbacslist2

                objBAccounts = New clsBankAccounts
                If gobjVELRERIX.TorteTecSelectEntity("BankAccount", gobjGlobalData.CurrentCompany.FKBankAccount, objBAccounts) = True Then
                    objLUBanks = New clsLUBanks
                    If gobjVELRERIX.TorteTecSelectEntity("LUBank", objBAccounts.Item(1).FKLUBank, objLUBanks) = True Then

                    End If
                End If

                ' The deductions query runs first; its sub-report recordset is kept in
                ' rstStartEndDates and mrstSubReportData is cleared so the detail query that
                ' follows starts without it. blnSinglePrinter is forced True before the detail
                ' query.
                If BuildRecordset("qryReportBACSListDeductions", blnSinglePrinter) = True Then
                    rstStartEndDates = mrstSubReportData
                    mrstSubReportData = Nothing
                    blnSinglePrinter = True

                    If BuildRecordset("qryReportBACSList", blnSinglePrinter) = True Then
                        ' AbortBacs is cleared before either dialog is shown, so a True value
                        ' afterwards can only come from the dialog and stops all file writing and
                        ' the listing.
                        gobjGlobalData.AbortBacs = False

                        ' A global report shows the file-format dialog and records whether one
                        ' combined-format file per company is wanted; a single-company run opens
                        ' frmBACS in BACS mode instead.
                        If gObjReportValues.GlobalReport = True Then
                            frmBACSFileFormat = New frmBACSFileFormat
                            With frmBACSFileFormat
                                .ShowDialog()
                                blnCreateTALMEVIKGlobalBACSFile = .CreateTALMEVIKGlobalBACSFile
                            End With
                        Else
                            frmBACS = New frmBACS
                            With frmBACS
                                .BacsMode = True
                                .ShowDialog()
                            End With
                        End If

                        If gobjGlobalData.AbortBacs = False Then
                            'populate filename
                            If gObjReportValues.GlobalReport = True And blnCreateTALMEVIKGlobalBACSFile = True Then
                                ' In the global-file case one file is written per company. The
                                ' loop acts only when lngPKCompany differs from the previous row,
                                ' so each company's rows must be contiguous in the recordset; a
                                ' company whose rows are split would trigger a second file.
                                ' lngCurrentCompanyCode starts at -1 so the first row always
                                ' counts as a change.
                                strHoldCompanyName = ""
                                lngCurrentCompanyCode = -1
                                rstReportData = mrstReportData.Clone(LockTypeEnum.adLockUnspecified)
                                If rstReportData.EOF = False Then
                                    rstReportData.MoveFirst()
                                    strHoldCompanyName = rstReportData.Fields("strCompanyName").Value
                                    While rstReportData.EOF = False
                                        ' The company name and key are taken from the first row of
                                        ' each new company; the period text is rebuilt from
                                        ' scratch for each one.
                                        If rstReportData.Fields("lngPKCompany").Value <> lngCurrentCompanyCode Then
                                            strPeriodStartEnd = ""
                                            strPeriod = ""
                                            strHoldCompanyName = rstReportData.Fields("strCompanyName").Value
                                            lngCurrentCompanyCode = rstReportData.Fields("lngPKCompany").Value
                                            ' PKCompanyForBACSList is set to the company now being
                                            ' processed before PrepareBacsFile runs, so anything
                                            ' that reads it during that call sees the current
                                            ' company.
                                            gobjGlobalData.PKCompanyForBACSList = lngCurrentCompanyCode

                                            ' The period text is a single number when start and
                                            ' end match and "start to end" otherwise, and the
                                            ' first letter of PayFrequency is put in front. With
                                            ' PayFrequency "Monthly", start 3 and end 5 it becomes
                                            ' "M3 to 5"; with both at 4 it becomes "M4". An empty
                                            ' PayFrequency makes Substring raise an error that the
                                            ' handler does not recognise, so it is re-raised.
                                            If gObjReportValues.TaxPeriodStart = gObjReportValues.TaxPeriodEnd Then
                                                strPeriodStartEnd = CStr(gObjReportValues.TaxPeriodStart)
                                            Else
                                                strPeriodStartEnd = CStr(gObjReportValues.TaxPeriodStart) & " to " & CStr(gObjReportValues.TaxPeriodEnd)
                                            End If
                                            strPeriodStartEnd = gObjReportValues.PayFrequency.Substring(0, 1) & strPeriodStartEnd
                                            strFileNameDate = Format(Today(), "ddMMyy")
                                            ' The file name joins the company name with every "/"
                                            ' removed, the period text and today's date as ddMMyy,
                                            ' ending in .csv. For a company called "A/B Ltd" and
                                            ' the period above the name starts "AB Ltd M3 to 5 "
                                            ' and continues with the six date digits and ".csv".
                                            ' Removing "/" matters because Windows does not allow
                                            ' that character in a file name.
                                            gobjGlobalData.FileName = strHoldCompanyName.Replace("/", "") & " " & strPeriodStartEnd & " " & strFileNameDate & ".csv"
                                            ' Each company's PrepareBacsFile call overwrites
                                            ' blnSuccess, so after the loop it reflects the last
                                            ' company written. The format is fixed to the
                                            ' qgTALMEVIK layout and the deductions recordset from
                                            ' the first query is passed for every company.
                                            blnSuccess = PrepareBacsFile(modEnums.qgBACSFormatEnum.qgTALMEVIK, rstStartEndDates)
                                        End If
                                        rstReportData.MoveNext()
                                    End While
                                End If
                            Else
                                ' Outside the per-company case exactly one file is written, in the
                                ' format held in mlngBACSFormat, with the same deductions
                                ' recordset.
                                blnSuccess = PrepareBacsFile(mlngBACSFormat, rstStartEndDates)
                            End If
                            ' The listing report is created when the file step succeeded, and for
                            ' every global report regardless of the file result. FontSize 6
                            ' selects the compact rptbacslist2 layout with BacsList2Init; any
                            ' other size uses rptbacslist with BacsListInit. Both set blnSuccess
                            ' True even for a global run whose files failed.
                            If blnSuccess = True Or gObjReportValues.GlobalReport = True Then
                                If gObjReportValues.FontSize = 6 Then
                                    rprBACSList2 = New rptbacslist2
                                    mobjReport = rprBACSList2
                                    SetGroupBy("qryReportBACSList", mobjReport.DataDefinition.Groups)
                                    BacsList2Init(rprBACSList2)
                                    blnSuccess = True
                                Else
                                    rprBACSList = New rptbacslist
                                    mobjReport = rprBACSList
                                    SetGroupBy("qryReportBACSList", mobjReport.DataDefinition.Groups)
                                    BacsListInit(rprBACSList)
                                    blnSuccess = True
                                End If
                            End If
                        End If
                        ' frmBACS is closed and released only on the single-company path, whether
                        ' or not the user aborted; the global path showed frmBACSFileFormat
                        ' instead.
                        If gObjReportValues.GlobalReport = False Then
                            frmBACS.Close()
                            frmBACS = Nothing
                        End If
                    Else
                        'no details records
                    End If
                Else
                    'no deduction records
                End If

            ' The BOBS list uses the standard section pairs 2/10, 3/9 and 4/8 and groups after
            ' suppression, with no init routine.
            Case glng_R25_BOBS_LIST
                If BuildRecordset("qryReportBOBSList", blnSinglePrinter) Then
                    Dim rprBOBSList As New rptbobslist
                    mobjReport = rprBOBSList
                    If gObjReportValues.GroupByLvl1 = "Company" Then
                        mobjReport.ReportDefinition.Sections(2).SectionFormat.EnableSuppress = True
                        mobjReport.ReportDefinition.Sections(10).SectionFormat.EnableSuppress = True
                    End If
                    If gObjReportValues.GroupByLvl2 = "Company" Then
                        mobjReport.ReportDefinition.Sections(3).SectionFormat.EnableSuppress = True
                        mobjReport.ReportDefinition.Sections(9).SectionFormat.EnableSuppress = True
                    End If
                    If gObjReportValues.GroupByLvl3 = "Company" Then
                        mobjReport.ReportDefinition.Sections(4).SectionFormat.EnableSuppress = True
                        mobjReport.ReportDefinition.Sections(8).SectionFormat.EnableSuppress = True
                    End If
                    SetGroupBy("qryReportBOBSList", mobjReport.DataDefinition.Groups)
                    blnSuccess = True
                End If
            ' SortByStaffName on the current company chooses between the by-name and
            ' by-staff-number layouts. Both use the same section pairs and each runs its own init
            ' routine before the shared SetGroupBy call at the end of the branch.
            Case glng_R26_COIN_ANALYSIS
                If BuildRecordset("qryReportCoinAnalysis", blnSinglePrinter) Then
                    If gobjGlobalData.CurrentCompany.SortByStaffName = True Then
                        Dim rprCoinAnalysisByName As New rptcoinanalysisbyname
                        mobjReport = rprCoinAnalysisByName
                        If gObjReportValues.GroupByLvl1 = "Company" Then
                            mobjReport.ReportDefinition.Sections(2).SectionFormat.EnableSuppress = True
                            mobjReport.ReportDefinition.Sections(10).SectionFormat.EnableSuppress = True
                        End If
                        If gObjReportValues.GroupByLvl2 = "Company" Then
                            mobjReport.ReportDefinition.Sections(3).SectionFormat.EnableSuppress = True
                            mobjReport.ReportDefinition.Sections(9).SectionFormat.EnableSuppress = True
                        End If
                        If gObjReportValues.GroupByLvl3 = "Company" Then
                            mobjReport.ReportDefinition.Sections(4).SectionFormat.EnableSuppress = True
                            mobjReport.ReportDefinition.Sections(8).SectionFormat.EnableSuppress = True
                        End If
                        CoinAnalysisNameInit(DirectCast(mobjReport, rptcoinanalysisbyname))
                    Else
                        Dim rprCoinAnalysisByStaffNo As New rptcoinanalysisbystaffno
                        mobjReport = rprCoinAnalysisByStaffNo
                        If gObjReportValues.GroupByLvl1 = "Company" Then
                            mobjReport.ReportDefinition.Sections(2).SectionFormat.EnableSuppress = True
                            mobjReport.ReportDefinition.Sections(10).SectionFormat.EnableSuppress = True
                        End If
                        If gObjReportValues.GroupByLvl2 = "Company" Then
                            mobjReport.ReportDefinition.Sections(3).SectionFormat.EnableSuppress = True
                            mobjReport.ReportDefinition.Sections(9).SectionFormat.EnableSuppress = True
                        End If
                        If gObjReportValues.GroupByLvl3 = "Company" Then
                            mobjReport.ReportDefinition.Sections(4).SectionFormat.EnableSuppress = True
                            mobjReport.ReportDefinition.Sections(8).SectionFormat.EnableSuppress = True
                        End If
                        CoinAnalysisStaffInit(DirectCast(mobjReport, rptcoinanalysisbystaffno))
                    End If

                    SetGroupBy("qryReportCoinAnalysis", mobjReport.DataDefinition.Groups)
                    blnSuccess = True
                End If
            ' FontSize 6 picks the compact rptpayrollsummary2 layout, any other size
            ' rptpayrollsummary. Both layouts carry more leading sections, giving the pairs 4/14,
            ' 5/13 and 6/12, and both group before running their init routine.
            Case glng_R27_PAYROLL_SUMMARY
                If BuildRecordset("qryReportPayrollSummary", blnSinglePrinter) Then
                    If gObjReportValues.FontSize = 6 Then
                        Dim rprPayrollSummary2 As New rptpayrollsummary2
                        mobjReport = rprPayrollSummary2
                        If gObjReportValues.GroupByLvl1 = "Company" Then
                            mobjReport.ReportDefinition.Sections(4).SectionFormat.EnableSuppress = True
                            mobjReport.ReportDefinition.Sections(14).SectionFormat.EnableSuppress = True
                        End If
                        If gObjReportValues.GroupByLvl2 = "Company" Then
                            mobjReport.ReportDefinition.Sections(5).SectionFormat.EnableSuppress = True
                            mobjReport.ReportDefinition.Sections(13).SectionFormat.EnableSuppress = True
                        End If
                        If gObjReportValues.GroupByLvl3 = "Company" Then
                            mobjReport.ReportDefinition.Sections(6).SectionFormat.EnableSuppress = True
                            mobjReport.ReportDefinition.Sections(12).SectionFormat.EnableSuppress = True
                        End If
                        SetGroupBy("qryReportPayrollSummary", mobjReport.DataDefinition.Groups)
                        PayrollSummary2Init(rprPayrollSummary2)
                        blnSuccess = True
                    Else
                        Dim rprPayrollSummary As New rptpayrollsummary
                        mobjReport = rprPayrollSummary

                        If gObjReportValues.GroupByLvl1 = "Company" Then
                            mobjReport.ReportDefinition.Sections(4).SectionFormat.EnableSuppress = True
                            mobjReport.ReportDefinition.Sections(14).SectionFormat.EnableSuppress = True
                        End If
                        If gObjReportValues.GroupByLvl2 = "Company" Then
                            mobjReport.ReportDefinition.Sections(5).SectionFormat.EnableSuppress = True
                            mobjReport.ReportDefinition.Sections(13).SectionFormat.EnableSuppress = True
                        End If
                        If gObjReportValues.GroupByLvl3 = "Company" Then
                            mobjReport.ReportDefinition.Sections(6).SectionFormat.EnableSuppress = True
                            mobjReport.ReportDefinition.Sections(12).SectionFormat.EnableSuppress = True
                        End If

                        SetGroupBy("qryReportPayrollSummary", mobjReport.DataDefinition.Groups)
                        PayrollSummaryInit(rprPayrollSummary)
                        blnSuccess = True
                    End If
                End If
            ' Only the first sub-report is adjusted. Without pay-period details its section 6 is
            ' hidden; in totals-only mode sections 0 and 7 are hidden and the formula
            ' blnTotalsOnly is set to the text that CStr(True) produces, "True", so formulas
            ' inside the sub-report can test it. No SetGroupBy is applied to this report.
            Case glng_R28_PAYMENTS_AND_DEDUCTIONS_ANALYSIS
                If BuildRecordset("qryReportPaymentDeductionAnalysis", blnSinglePrinter) Then
                    Dim rprPayDeductAnal As New rptpaymentdeductionanalysis
                    mobjReport = rprPayDeductAnal
                    If gObjReportValues.PayPeriodDetails = False Then
                        mobjReport.Subreports(0).ReportDefinition.Sections(6).SectionFormat.EnableSuppress = True
                    End If
                    If gObjReportValues.TotalsOnly = True Then
                        mobjReport.Subreports(0).ReportDefinition.Sections(0).SectionFormat.EnableSuppress = True
                        mobjReport.Subreports(0).DataDefinition.FormulaFields.Item("blnTotalsOnly").Text = CStr(True)
                        mobjReport.Subreports(0).ReportDefinition.Sections(7).SectionFormat.EnableSuppress = True
                    End If
                    blnSuccess = True
                End If
            ' The first query's rows are handed to PopulateTempGLCode, which fills a temporary
            ' table of GL codes; the GL-code query is then built in single-printer mode.
            ' GroupByLvl1 picks one of four layouts, and any other value leaves blnSuccess False
            ' and mobjReport unchanged.
            Case glng_R29_COMPANY_TOTALS
                If BuildRecordset("qryReportCompanyTotals", blnSinglePrinter) Then
                    'populate temp tbl with GL Codes entered in Other tab
                    PopulateTempGLCode(mrstReportData)
                    blnSinglePrinter = True
                    If BuildRecordset("qryReportCompanyTotalsGLCode", blnSinglePrinter) Then
                        Select Case gObjReportValues.GroupByLvl1
                            Case "Company"
                                Dim rprCompanyTotals As New rptcompanytotals
                                mobjReport = rprCompanyTotals
                                blnSuccess = True
                            Case "Department"
                                Dim rprCompanyTotalsDepartment As New rptcompanytotalsdepartment
                                mobjReport = rprCompanyTotalsDepartment
                                blnSuccess = True
                            Case "Division"
                                Dim rprCompanyTotalsDivision As New rptcompanytotalsdivision
                                mobjReport = rprCompanyTotalsDivision
                                blnSuccess = True
                            Case "Location"
                                Dim rprCompanyTotalsLocation As New rptcompanytotalslocation
                                mobjReport = rprCompanyTotalsLocation
                                blnSuccess = True
                        End Select
                    End If
                End If
            ' The P14/P60 report needs both a tax district name and a tax reference on the current
            ' company. If the district lookup fails or either text is empty, a message is shown,
            ' the company form is opened and the report is refused. FBIType is reset to qgFBINone
            ' before the checks.
            Case glng_R31_P14_P60S
                colForm = Application.OpenForms
                ' The company tree is reached through the open forms: frmMain, then its
                ' fraTreeView container, then tvwCompany. frmMain must be open and the tree must
                ' have a selected node, otherwise this line or the next raises an error that the
                ' handler re-raises.
                tvwCompany = colForm.Item("frmMain").Controls("fraTreeView").Controls("tvwCompany")
                strSelectedNodeName = tvwCompany.SelectedNode.Name
                gobjGlobalData.FBIType = qgFBIType.qgFBINone
                Dim objTaxDists As New clsTaxDistricts
                Dim blnStartEndReportCompleteDataAvail As Boolean

                If gobjVELRERIX.TorteTecSelectEntity("TaxDistrict", gobjGlobalData.CurrentCompany.FKTaxDistrict, objTaxDists) = True Then
                    If Len(objTaxDists.Item(1).TaxDistrict) = 0 Or Len(gobjGlobalData.CurrentCompany.TaxRef) = 0 Then
                        blnStartEndReportCompleteDataAvail = False
                    Else
                        blnStartEndReportCompleteDataAvail = True
                    End If
                Else
                    blnStartEndReportCompleteDataAvail = False
                End If
                ' Every path through the DummyReport tests ends in the same build: the
                ' qryReportP14P60 recordset, rptp14p60, SetGroupBy and then p14p60init.
                If blnStartEndReportCompleteDataAvail = True Then
                    If gObjReportValues.DummyReport = True Then 'from end of year labels button p60s
                        If BuildRecordset("qryReportP14P60", blnSinglePrinter) Then
                            Dim rprP14P60 As New rptp14p60
                            mobjReport = rprP14P60
                            SetGroupBy("qryReportP14P60", mobjReport.DataDefinition.Groups)
                            p14p60init(DirectCast(mobjReport, rptp14p60))
                            blnSuccess = True
                        End If
                        'starts here
                    Else
                        If gObjReportValues.DummyReport = True Then 'from end of year labels button p60s
                            If BuildRecordset("qryReportP14P60", blnSinglePrinter) Then
                                Dim rprP14P60 As New rptp14p60
                                mobjReport = rprP14P60
                                SetGroupBy("qryReportP14P60", mobjReport.DataDefinition.Groups)
                                p14p60init(DirectCast(mobjReport, rptp14p60))
                                blnSuccess = True
                            End If
                        Else
                            If BuildRecordset("qryReportP14P60", blnSinglePrinter) Then
                                Dim rprP14P60 As New rptp14p60
                                mobjReport = rprP14P60
                                SetGroupBy("qryReportP14P60", mobjReport.DataDefinition.Groups)
                                p14p60init(DirectCast(mobjReport, rptp14p60))
                                blnSuccess = True
                            End If
                        End If
                    End If
                Else
                    strMsg = "You must enter a Tax District and Tax Reference to run this report."
                    DisplayValidationMessage(strMsg)
                    ' CompanyTab is set to 1 only around the LoadCompanyFrm call and put back to 0
                    ' afterwards, so the value is seen by that call and not by later openings of
                    ' the company form.
                    gobjGlobalData.CompanyTab = 1
                    LoadCompanyFrm()
                    blnSuccess = False
                    gobjGlobalData.CompanyTab = 0
                End If

            ' The P35 branch looks at the selected tree node's name. A name starting with the
            ' qgP14Employee prefix (three characters) is treated as an employee node; one starting
            ' with qgP14Level (five characters) is a level node whose Tag is decoded into the six
            ' level variables; any other node falls to the last build. A non-employee node name
            ' shorter than five characters makes Substring raise an error that is re-raised.
            Case glng_R32_P35_CONT_SHEET
                colForm = Application.OpenForms
                tvwCompany = colForm.Item("frmMain").Controls("fraTreeView").Controls("tvwCompany")
                strSelectedNodeName = tvwCompany.SelectedNode.Name
                If strSelectedNodeName.Substring(0, 3) = qgP14Employee Then
                    If BuildRecordset("qryReportP35", blnSinglePrinter) Then
                        Dim rprP35 As New rptp35
                        mobjReport = rprP35
                        SetGroupBy("qryReportP35", mobjReport.DataDefinition.Groups)
                        P35init(rprP35)
                        blnSuccess = True
                    End If
                Else
                    If strSelectedNodeName.Substring(0, 5) = qgP14Level Then
                        colForm = Application.OpenForms
                        objTreeView = colForm.Item("frmMain").Controls("fraTreeView").Controls("tvwCompany")
                        objTreeNode = objTreeView.SelectedNode
                        Call ExtractLevelsFromTag(objTreeNode.Tag, _
                           qgintLevelFilter1, qglngLevel1Value, qgintLevelFilter2, qglngLevel2Value, qgintLevelFilter3, qglngLevel3Value)
                        If BuildRecordset("qryReportP35", blnSinglePrinter) Then
                            Dim rprP35 As New rptp35
                            mobjReport = rprP35
                            SetGroupBy("qryReportP35", mobjReport.DataDefinition.Groups)
                            P35init(rprP35)
                            blnSuccess = True
                        End If
                    Else
                        If BuildRecordset("qryReportP35", blnSinglePrinter) Then
                            Dim rprP35 As New rptp35
                            mobjReport = rprP35
                            SetGroupBy("qryReportP35", mobjReport.DataDefinition.Groups)
                            P35init(rprP35)
                            blnSuccess = True
                        End If
                    End If
                End If

            ' The sentinel date compared with DOB is the value that means no date of birth was
            ' entered. The check applies only when GlobalReport is False; global runs go straight
            ' to the recordset.
            Case glng_R33_P45
                If gobjGlobalData.CurrentEmployee.DOB = #1/1/1800# And gObjReportValues.GlobalReport = False Then
                    DisplayWarningMessage("Date of birth must be entered to print a P45 Part 1.")
                Else
                    If BuildRecordset("qryReportP45", blnSinglePrinter) Then

                        ' ReportP45 picks the alignment layout: the development, bureau,
                        ' nanny-tax, other and qg1112Printerforbureau values each have their own
                        ' class and init routine, and any other value falls back to rptP45 with
                        ' P45init. Every path calls SetGroupBy before its init routine, and
                        ' blnSuccess is set once after the chain.
                        If gobjGlobalData.ReportP45 = qgReportAlignment.qgDevPrinter Then
                            Dim rprp45 As New rptP45
                            mobjReport = rprp45
                            SetGroupBy("qryReportP45", mobjReport.DataDefinition.Groups)
                            P45init(DirectCast(mobjReport, rptP45))
                        Else
                            If gobjGlobalData.ReportP45 = qgReportAlignment.qgBureauPrinter Then
                                Dim rprp45b As New rptP45b
                                mobjReport = rprp45b
                                SetGroupBy("qryReportP45", mobjReport.DataDefinition.Groups)
                                P45initb(DirectCast(mobjReport, rptP45b))
                            Else
                                If gobjGlobalData.ReportP45 = qgReportAlignment.qgNannyTaxPrinter Then
                                    Dim rprp45c As New rptP45c
                                    mobjReport = rprp45c
                                    SetGroupBy("qryReportP45", mobjReport.DataDefinition.Groups)
                                    P45initC(DirectCast(mobjReport, rptP45c))
                                Else
                                    If gobjGlobalData.ReportP45 = qgReportAlignment.qgOtherPrinter Then
                                        Dim rprp45d As New rptP45d
                                        mobjReport = rprp45d
                                        SetGroupBy("qryReportP45", mobjReport.DataDefinition.Groups)
                                        P45initD(DirectCast(mobjReport, rptP45d))
                                    Else
                                        If gobjGlobalData.ReportP45 = qgReportAlignment.qg1112Printerforbureau Then
                                            Dim rprp45e As New rptP45e
                                            mobjReport = rprp45e
                                            SetGroupBy("qryReportP45", mobjReport.DataDefinition.Groups)
                                            P45inite(DirectCast(mobjReport, rptP45e))
                                        Else
                                            Dim rprp45 As New rptP45
                                            mobjReport = rprp45
                                            SetGroupBy("qryReportP45", mobjReport.DataDefinition.Groups)
                                            P45init(DirectCast(mobjReport, rptP45))
                                        End If
                                    End If
                                End If
                            End If
                        End If

                        blnSuccess = True
                    End If
                End If

            ' Payroll status always goes to preview in single-printer mode; SelectionCode is
            ' rebuilt from the current selection and FKSection set from the user's current section
            ' before the recordset is built.
            Case glng_R34_PAYROLL_STATUS
                gObjReportValues.PrintPreview = True
                'hit report again
                blnSinglePrinter = True
                gObjReportValues.SelectionCode = BuildReportSelectionCode()
                gObjReportValues.FKSection = gobjGlobalData.CurrentUser.FKCurrentSection
                If BuildRecordset("qryReportPayrollStatus", blnSinglePrinter) Then
                    Dim rprpayrollstatus As New rptpayrollstatus
                    mobjReport = rprpayrollstatus
                    blnSuccess = True
                End If

            ' PrintSecurityPayslipBoxes chooses between the boxed and boxless security payslip
            ' layouts; SetGroupBy runs after whichever init routine was used, unlike most payslip
            ' branches.
            Case glng_R35_SECURITY_PAYSLIPS
                If BuildRecordset("qryReportSecurityPayslip", blnSinglePrinter) Then
                    If gobjGlobalData.CurrentCompany.PrintSecurityPayslipBoxes = True Then
                        Dim rprSecurityPayslip As New rptsecuritypayslip
                        mobjReport = rprSecurityPayslip
                        SecurityPayslipInit(DirectCast(mobjReport, rptsecuritypayslip))
                    Else
                        Dim rprBoxlessSecPayslip As New rptboxlesssecuritypayslip
                        mobjReport = rprBoxlessSecPayslip
                        BoxlessSecPayslipInit(DirectCast(mobjReport, rptboxlesssecuritypayslip))
                    End If
                    SetGroupBy("qryReportSecurityPayslip", mobjReport.DataDefinition.Groups)
                    blnSuccess = True
                End If
            ' The fax-pay and tele-pay lists share the qryReportPaymethodMain query and the
            ' rptpaymethodmain layout with the automated payment report and differ only in their
            ' init routine.
            Case glng_R36_FAXPAY_LIST
                If BuildRecordset("qryReportPaymethodMain", blnSinglePrinter) Then
                    Dim rprFaxMain As New rptpaymethodmain
                    mobjReport = rprFaxMain
                    FaxPayInit(rprFaxMain)
                    blnSuccess = True
                End If
            Case glng_R37_TELEPAY_LIST
                If BuildRecordset("qryReportPaymethodMain", blnSinglePrinter) Then
                    Dim rprTeleMain As New rptpaymethodmain
                    mobjReport = rprTeleMain
                    TelePayInit(rprTeleMain)
                    blnSuccess = True
                End If

            ' The address payslip groups by its query before AddressPayslipInit; the self-seal and
            ' machine-seal cases further down reuse the same query with their own layouts.
            Case glng_R38_ADDRESS_PAYSLIPS
                If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                    MsgBox("build recordset ")
                End If
                If BuildRecordset("qryReportAddressPayslip", blnSinglePrinter) Then
                    If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                        MsgBox("create instance of payslip ")
                    End If

                    Dim rprAddressPayslip As New rptaddresspayslip
                    mobjReport = rprAddressPayslip

                    If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                        MsgBox("SetGroupBy ")
                    End If

                    SetGroupBy("qryReportAddressPayslip", mobjReport.DataDefinition.Groups)
                    If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                        MsgBox("AddressPayslipInit ")
                    End If
                    AddressPayslipInit(DirectCast(mobjReport, rptaddresspayslip))
                    blnSuccess = True
                End If
            Case glng_R39_PRESSURE_SEAL_PAYSLIPS
                If BuildRecordset("qryReportPressureSealPayslip", blnSinglePrinter) Then
                    Dim rprPressureSealPayslip As New rptpressuresealpayslip
                    mobjReport = rprPressureSealPayslip

                    SetGroupBy("qryReportPressureSealPayslip", mobjReport.DataDefinition.Groups)
                    PressureSealPayslipInit(DirectCast(mobjReport, rptpressuresealpayslip))
                    blnSuccess = True
                End If

            Case glng_R40_PENSIONS_SCHEME_TYPES
                If BuildRecordset("qryReportPensions", blnSinglePrinter) Then
                    Dim rprPension As New rptpension
                    mobjReport = rprPension
                    blnSuccess = True
                End If

            ' The P45 check, the rates report and the funding deductions report build no recordset
            ' in this function, so they always set blnSuccess and depend on their init routine
            ' alone.
            Case glng_R41_P45_CALCULATION_AUDIT_REPORT
                Dim rprP45Check As New rptp45check
                mobjReport = rprP45Check
                P45Checkinit(rprP45Check)
                blnSuccess = True

            Case glng_R43_RATES
                Dim rprRates As New rptrates
                mobjReport = rprRates
                RatesInit(rprRates)
                blnSuccess = True

            ' The pay rates layout pairs sections 2/12, 3/11 and 4/10, then groups and runs
            ' PayratesInit.
            Case glng_R44_PAY_RATES
                If BuildRecordset("qryReportPayRates", blnSinglePrinter) Then
                    Dim rprPayRatesGroupBy As New rptpayratesgroupby
                    mobjReport = rprPayRatesGroupBy

                    If gObjReportValues.GroupByLvl1 = "Company" Then
                        mobjReport.ReportDefinition.Sections(2).SectionFormat.EnableSuppress = True
                        mobjReport.ReportDefinition.Sections(12).SectionFormat.EnableSuppress = True
                    End If
                    If gObjReportValues.GroupByLvl2 = "Company" Then
                        mobjReport.ReportDefinition.Sections(3).SectionFormat.EnableSuppress = True
                        mobjReport.ReportDefinition.Sections(11).SectionFormat.EnableSuppress = True
                    End If
                    If gObjReportValues.GroupByLvl3 = "Company" Then
                        mobjReport.ReportDefinition.Sections(4).SectionFormat.EnableSuppress = True
                        mobjReport.ReportDefinition.Sections(10).SectionFormat.EnableSuppress = True
                    End If
                    SetGroupBy("qryReportPayRates", mobjReport.DataDefinition.Groups)
                    PayratesInit(DirectCast(mobjReport, rptpayratesgroupby))
                    blnSuccess = True
                End If

            Case glng_R45_PAYFLOW
                If BuildRecordset("qryReportPayflow", blnSinglePrinter) Then
                    Dim rprPayflow As New rptpayflow
                    mobjReport = rprPayflow
                    blnSuccess = True
                End If

            Case glng_R46_DETAILED_DEC_BALANCE
                If BuildRecordset("qryReportDetailedDecBalance", blnSinglePrinter) Then
                    Dim rprdetaileddecbalance As New rptdetaileddecbalance
                    mobjReport = rprdetaileddecbalance
                    blnSuccess = True
                End If

            Case glng_R47_DEC_BALANCE_SUMMARY
                If BuildRecordset("qryReportDecBalanceSummary", blnSinglePrinter) Then
                    Dim rprdecbalancesummary As New rptdecbalancesummary
                    mobjReport = rprdecbalancesummary
                    blnSuccess = True
                End If

            ' User privileges are always previewed in single-printer mode, with no grouping or
            ' init step.
            Case glng_R48_USER_PRIVILEGES
                gObjReportValues.PrintPreview = True
                'hit report again
                blnSinglePrinter = True
                If BuildRecordset("qryReportUserPrivileges", blnSinglePrinter) Then
                    Dim rprUserPrivileges As New rptuserprivileges
                    mobjReport = rprUserPrivileges
                    blnSuccess = True
                End If

            ' FontSize 6 picks rptpaymentsummarygroupby2, any other size rptpaymentsummarygroupby;
            ' both use the standard pairs 2/10, 3/9 and 4/8 and neither runs an init routine.
            Case glng_R49_PAYMENT_SUMMARY
                If BuildRecordset("qryReportPaymentSummary", blnSinglePrinter) Then
                    If gObjReportValues.FontSize = 6 Then
                        Dim rprPaymentSummaryGBrp2 As New rptpaymentsummarygroupby2
                        mobjReport = rprPaymentSummaryGBrp2
                        If gObjReportValues.GroupByLvl1 = "Company" Then
                            mobjReport.ReportDefinition.Sections(2).SectionFormat.EnableSuppress = True
                            mobjReport.ReportDefinition.Sections(10).SectionFormat.EnableSuppress = True
                        End If
                        If gObjReportValues.GroupByLvl2 = "Company" Then
                            mobjReport.ReportDefinition.Sections(3).SectionFormat.EnableSuppress = True
                            mobjReport.ReportDefinition.Sections(9).SectionFormat.EnableSuppress = True
                        End If
                        If gObjReportValues.GroupByLvl3 = "Company" Then
                            mobjReport.ReportDefinition.Sections(4).SectionFormat.EnableSuppress = True
                            mobjReport.ReportDefinition.Sections(8).SectionFormat.EnableSuppress = True
                        End If
                        SetGroupBy("qryReportPaymentSummary", mobjReport.DataDefinition.Groups)

                        blnSuccess = True
                    Else
                        Dim rprPaymentSummaryGBrp As New rptpaymentsummarygroupby
                        mobjReport = rprPaymentSummaryGBrp
                        If gObjReportValues.GroupByLvl1 = "Company" Then
                            mobjReport.ReportDefinition.Sections(2).SectionFormat.EnableSuppress = True
                            mobjReport.ReportDefinition.Sections(10).SectionFormat.EnableSuppress = True
                        End If
                        If gObjReportValues.GroupByLvl2 = "Company" Then
                            mobjReport.ReportDefinition.Sections(3).SectionFormat.EnableSuppress = True
                            mobjReport.ReportDefinition.Sections(9).SectionFormat.EnableSuppress = True
                        End If
                        If gObjReportValues.GroupByLvl3 = "Company" Then
                            mobjReport.ReportDefinition.Sections(4).SectionFormat.EnableSuppress = True
                            mobjReport.ReportDefinition.Sections(8).SectionFormat.EnableSuppress = True
                        End If
                        SetGroupBy("qryReportPaymentSummary", mobjReport.DataDefinition.Groups)

                        blnSuccess = True
                    End If

                End If
            ' The anomalies report forces preview and single-printer mode and rebuilds
            ' SelectionCode before its query, like the payroll status report.
            Case glng_R50_ANOMALIES
                gObjReportValues.PrintPreview = True
                'hit report again
                blnSinglePrinter = True
                gObjReportValues.SelectionCode = BuildReportSelectionCode()
                If BuildRecordset("qryReportAnomalies", blnSinglePrinter) Then
                    Dim rprAnomalies As New rptanomalies
                    mobjReport = rprAnomalies
                    AnomaliesInit(rprAnomalies)
                    blnSuccess = True
                End If

            ' The holiday layout uses the standard pairs and runs HolidayInit after grouping.
            Case glng_R51_HOLIDAY
                If BuildRecordset("qryReportHoliday", blnSinglePrinter) Then
                    Dim rprHolidayGroupby As New rptholidaygroupby
                    mobjReport = rprHolidayGroupby
                    If gObjReportValues.GroupByLvl1 = "Company" Then
                        mobjReport.ReportDefinition.Sections(2).SectionFormat.EnableSuppress = True
                        mobjReport.ReportDefinition.Sections(10).SectionFormat.EnableSuppress = True
                    End If
                    If gObjReportValues.GroupByLvl2 = "Company" Then
                        mobjReport.ReportDefinition.Sections(3).SectionFormat.EnableSuppress = True
                        mobjReport.ReportDefinition.Sections(9).SectionFormat.EnableSuppress = True
                    End If
                    If gObjReportValues.GroupByLvl3 = "Company" Then
                        mobjReport.ReportDefinition.Sections(4).SectionFormat.EnableSuppress = True
                        mobjReport.ReportDefinition.Sections(8).SectionFormat.EnableSuppress = True
                    End If
                    SetGroupBy("qryReportHoliday", mobjReport.DataDefinition.Groups)
                    ModInitReport.HolidayInit(DirectCast(mobjReport, rptholidaygroupby))
                    blnSuccess = True
                End If

            ' The temporary bulk payment, holiday maintenance, tax code uplift, import anomaly and
            ' bulk add/deduct reports all force preview and single-printer mode before their
            ' query.
            Case glng_R52_TEMP_BULK_PAYMENT
                gObjReportValues.PrintPreview = True
                'hit report again
                blnSinglePrinter = True
                If BuildRecordset("qryReportTempBulkPayment", blnSinglePrinter) Then
                    Dim rprtempbulkpayment As New rpttempbulkpayment
                    mobjReport = rprtempbulkpayment
                    TempbulkpaymentInit(rprtempbulkpayment)
                    blnSuccess = True
                End If

            Case glng_R53_TEMP_HOLIDAY_MAINTENANCE
                gObjReportValues.PrintPreview = True
                'hit report again
                blnSinglePrinter = True
                If BuildRecordset("qryReportTempHolMaint", blnSinglePrinter) Then
                    Dim rprtempholmaint As New rpttempholmaint
                    mobjReport = rprtempholmaint
                    tempholmaintInit(rprtempholmaint)
                    blnSuccess = True
                End If

            ' This payslip layout uses the same qryReportPayslip query as the standard payslip but
            ' runs only its own init routine, with no SetGroupBy.
            Case glng_R54_PAYSLIPS_CYNETEC
                Dim rprPayslipCynetec As rptpayslipCynetec
                If BuildRecordset("qryReportPayslip", blnSinglePrinter) Then
                    rprPayslipCynetec = New rptpayslipCynetec
                    mobjReport = rprPayslipCynetec
                    PayslipCynetecInit(rprPayslipCynetec)
                    blnSuccess = True
                End If

            Case glng_R55_TEMP_TAX_CODE_UPLIFT
                gObjReportValues.PrintPreview = True
                'hit report again
                blnSinglePrinter = True
                If BuildRecordset("qryReportTempTaxCodeUplift", blnSinglePrinter) Then
                    Dim rprtemptaxcodeuplift As New rpttemptaxcodeuplift
                    mobjReport = rprtemptaxcodeuplift
                    blnSuccess = True
                End If

            ' The AEO reports build their recordset and create the layout with no further setup.
            Case glng_R57_DETAILED_AEO

                If BuildRecordset("qryReportDetailedAEO", blnSinglePrinter) Then
                    Dim rprdetailedaeo As New rptdetailedaeo
                    mobjReport = rprdetailedaeo
                    blnSuccess = True
                End If

            Case glng_R58_AEO_SUMMARY
                If BuildRecordset("qryReportAEOSummary", blnSinglePrinter) Then
                    Dim rpraeosummary As New rptaeosummary
                    mobjReport = rpraeosummary
                    blnSuccess = True
                End If

            ' A CSV employee import forces single-printer mode. FontSize 6 picks rptaudit2 with
            ' AuditInit2, any other size rptaudit with AuditInit.
            Case glng_R59_AUDIT
                If gObjReportValues.CSVEmpImport Then blnSinglePrinter = True
                If BuildRecordset("qryReportAudit", blnSinglePrinter) Then
                    If gObjReportValues.FontSize = 6 Then
                        Dim rptaudit2 As New rptaudit2
                        mobjReport = rptaudit2
                        AuditInit2(DirectCast(mobjReport, rptaudit2))
                    Else
                        Dim rptaudit As New rptaudit
                        mobjReport = rptaudit

                        AuditInit(DirectCast(mobjReport, rptaudit))
                    End If
                    blnSuccess = True
                End If

            ' FontSize 6 picks rptpensiondetails2 with pendetail2, any other size
            ' rptpensiondetails with pendetail; both group before their init routine.
            Case glng_R60_PENSION_DETAILS
                If BuildRecordset("qryReportPensionDetails", blnSinglePrinter) Then
                    If gObjReportValues.FontSize = 6 Then
                        Dim rprpendetail2 As New rptpensiondetails2
                        mobjReport = rprpendetail2
                        SetGroupBy("qryReportPensionDetails", mobjReport.DataDefinition.Groups)
                        pendetail2(DirectCast(mobjReport, rptpensiondetails2))
                        blnSuccess = True
                    Else
                        Dim rprpendetail As New rptpensiondetails
                        mobjReport = rprpendetail

                        SetGroupBy("qryReportPensionDetails", mobjReport.DataDefinition.Groups)
                        pendetail(DirectCast(mobjReport, rptpensiondetails))
                        blnSuccess = True
                    End If
                End If
            Case glng_R61_PENSION_SUMMARY
                If BuildRecordset("qryReportPensionSummary", blnSinglePrinter) Then
                    Dim rprPenSum As New rptpensionsummary
                    mobjReport = rprPenSum

                    SetGroupBy("qryReportPensionSummary", mobjReport.DataDefinition.Groups)
                    pensum(DirectCast(mobjReport, rptpensionsummary))
                    blnSuccess = True
                End If

            Case glng_R62_IMPORT_ANOMALY
                gObjReportValues.PrintPreview = True
                'hit report again
                blnSinglePrinter = True
                If BuildRecordset("qryReportImportAnomaly", blnSinglePrinter) Then
                    Dim rprImportAnomaly As New rptimportanomaly
                    mobjReport = rprImportAnomaly
                    ImportAnomalyInit(rprImportAnomaly)
                    blnSuccess = True
                End If

            Case glng_R63_BATCH
                gObjReportValues.PrintPreview = True
                'hit report again
                blnSinglePrinter = True
                gObjReportValues.SelectionCode = BuildReportSelectionCode()
                If BuildRecordset("qryReportBatch", blnSinglePrinter) Then
                    Dim rprbatch As New rptbatch
                    mobjReport = rprbatch

                    BatchInit(DirectCast(mobjReport, rptbatch))
                    blnSuccess = True
                End If

            ' For each grouping level set to "Company" the header and footer are hidden and the
            ' footer's page break is turned off; for any other grouping the footer breaks the page
            ' only when the company has PageThrowSections set, and otherwise keeps its designed
            ' setting. The pairs are 3/13, 4/12 and 5/11. Here PayslipSum runs before SetGroupBy.
            Case glng_R64_PAYSLIP_SUMMARY
                If BuildRecordset("qryReportPayslipSummary", blnSinglePrinter) Then
                    Dim rprPayslipSum As New rptpayslipsummary
                    mobjReport = rprPayslipSum
                    If gObjReportValues.GroupByLvl1 = "Company" Then
                        mobjReport.ReportDefinition.Sections(3).SectionFormat.EnableSuppress = True
                        mobjReport.ReportDefinition.Sections(13).SectionFormat.EnableSuppress = True
                        mobjReport.ReportDefinition.Sections(13).SectionFormat.EnableNewPageAfter = False
                    Else
                        If gobjGlobalData.CurrentCompany.PageThrowSections = True Then
                            mobjReport.ReportDefinition.Sections(13).SectionFormat.EnableNewPageAfter = True
                        End If
                    End If
                    If gObjReportValues.GroupByLvl2 = "Company" Then
                        mobjReport.ReportDefinition.Sections(4).SectionFormat.EnableSuppress = True
                        mobjReport.ReportDefinition.Sections(12).SectionFormat.EnableSuppress = True
                        mobjReport.ReportDefinition.Sections(12).SectionFormat.EnableNewPageAfter = False
                    Else
                        If gobjGlobalData.CurrentCompany.PageThrowSections = True Then
                            mobjReport.ReportDefinition.Sections(12).SectionFormat.EnableNewPageAfter = True
                        End If
                    End If
                    If gObjReportValues.GroupByLvl3 = "Company" Then
                        mobjReport.ReportDefinition.Sections(5).SectionFormat.EnableSuppress = True
                        mobjReport.ReportDefinition.Sections(11).SectionFormat.EnableSuppress = True
                        mobjReport.ReportDefinition.Sections(11).SectionFormat.EnableNewPageAfter = False
                    Else
                        If gobjGlobalData.CurrentCompany.PageThrowSections = True Then
                            mobjReport.ReportDefinition.Sections(11).SectionFormat.EnableNewPageAfter = True
                        End If
                    End If

                    PayslipSum(DirectCast(mobjReport, rptpayslipsummary))
                    SetGroupBy("qryReportPayslipSummary", mobjReport.DataDefinition.Groups)

                    blnSuccess = True
                End If
                'linkedsubs MenuitemPayslipSumDepartment_Click etc
            Case glng_R65_PAYSLIP_SUMMARY_DIV_DEPT_LOC
                ' This uses the payslip summary query but picks a department, division or location
                ' totals layout from GroupByLvl1; "Company" or any other value leaves blnSuccess
                ' False and no layout is created.
                If BuildRecordset("qryReportPayslipSummary", blnSinglePrinter) Then
                    Select Case gObjReportValues.GroupByLvl1
                        Case "Department"
                            Dim rprPayslipSumDept As New rptpayslipsummarydepttotals
                            mobjReport = rprPayslipSumDept

                            PayslipSumDept(DirectCast(mobjReport, rptpayslipsummarydepttotals))
                            blnSuccess = True
                        Case "Division"
                            Dim rprPayslipSumDiv As New rptpayslipsummarydivtotals
                            mobjReport = rprPayslipSumDiv

                            PayslipSumDiv(DirectCast(mobjReport, rptpayslipsummarydivtotals))
                            blnSuccess = True
                        Case "Location"
                            Dim rprPayslipSumLoc As New rptpayslipsummaryloctotals
                            mobjReport = rprPayslipSumLoc
                            PayslipSumLoc(DirectCast(mobjReport, rptpayslipsummaryloctotals))
                            blnSuccess = True
                    End Select
                End If
            ' Like company totals, the first query feeds PopulateTempGLCode and the GL-code query
            ' is then built in single-printer mode before the export layout is suppressed and
            ' grouped with the standard pairs.
            Case glng_R66_GL_EXPORT
                If BuildRecordset("qryReportGLExport", blnSinglePrinter) Then
                    Dim lngOldStartDate As Long = gObjReportValues.TaxPeriodStart
                    Dim lngOldEndDate As Long = gObjReportValues.TaxPeriodEnd
                    'populate temp tbl with GL Codes entered in Other tab
                    PopulateTempGLCode(mrstReportData)
                    blnSinglePrinter = True
                    If BuildRecordset("qryReportCompanyTotalsGLCode", blnSinglePrinter) Then


                        Dim rprGLExport As New rptglexport
                        mobjReport = rprGLExport
                        If gObjReportValues.GroupByLvl1 = "Company" Then
                            mobjReport.ReportDefinition.Sections(2).SectionFormat.EnableSuppress = True
                            mobjReport.ReportDefinition.Sections(10).SectionFormat.EnableSuppress = True
                        End If
                        If gObjReportValues.GroupByLvl2 = "Company" Then
                            mobjReport.ReportDefinition.Sections(3).SectionFormat.EnableSuppress = True
                            mobjReport.ReportDefinition.Sections(9).SectionFormat.EnableSuppress = True
                        End If
                        If gObjReportValues.GroupByLvl3 = "Company" Then
                            mobjReport.ReportDefinition.Sections(4).SectionFormat.EnableSuppress = True
                            mobjReport.ReportDefinition.Sections(8).SectionFormat.EnableSuppress = True
                        End If
                        SetGroupBy("qryReportGLExport", mobjReport.DataDefinition.Groups)
                        blnSuccess = True
                    End If
                End If
            ' frmBACS is shown in non-BACS mode, then closed and released before PrepareBacsFile
            ' writes a file from the current sub-report recordset; the file step's return value
            ' does not change blnSuccess.
            Case glng_R67_AUTOMATED_PAYMENT_LIST
                If BuildRecordset("qryReportAutomatedPaymentList", blnSinglePrinter) Then
                    frmBACS = New frmBACS
                    With frmBACS
                        .BacsMode = False
                        .ShowDialog()
                        .Close()
                    End With
                    frmBACS = Nothing
                    PrepareBacsFile(mlngBACSFormat, mrstSubReportData)

                    Dim rprautomatedpaymentlist As New rptautomatedpaymentlist
                    mobjReport = rprautomatedpaymentlist
                    SetGroupBy("qryReportAutomatedPaymentList", mobjReport.DataDefinition.Groups)
                    blnSuccess = True
                End If

            Case glng_R68_AUTOPAY_LIST
                If BuildRecordset("qryReportAutoPayList", blnSinglePrinter) Then

                    Dim rprAutoPayList As New rptautopaylist
                    mobjReport = rprAutoPayList
                    blnSuccess = True
                End If

            ' FontSize 6 uses rptemployeelistgroupby with EmployeeListInit and any other size
            ' rptemployeelistgroupby2 with EmployeeList2Init. Level one set to "Company" hides
            ' nothing in either layout; levels two and three hide the pairs 5/11 and 6/10.
            Case glng_R69_EMPLOYEE_LIST
                If BuildRecordset("qryReportEmployeeList", blnSinglePrinter) Then
                    If gObjReportValues.FontSize = 6 Then
                        Dim rprempListgb2 As New rptemployeelistgroupby
                        mobjReport = rprempListgb2
                        If gObjReportValues.GroupByLvl1 = "Company" Then
                            'need company totals but do not have a det sec to attach grp hdr and ftr
                        End If
                        If gObjReportValues.GroupByLvl2 = "Company" Then
                            mobjReport.ReportDefinition.Sections(5).SectionFormat.EnableSuppress = True
                            mobjReport.ReportDefinition.Sections(11).SectionFormat.EnableSuppress = True
                        End If
                        If gObjReportValues.GroupByLvl3 = "Company" Then
                            mobjReport.ReportDefinition.Sections(6).SectionFormat.EnableSuppress = True
                            mobjReport.ReportDefinition.Sections(10).SectionFormat.EnableSuppress = True
                        End If

                        SetGroupBy("qryReportEmployeeList", mobjReport.DataDefinition.Groups)
                        EmployeeListInit(DirectCast(mobjReport, rptemployeelistgroupby))
                        blnSuccess = True
                    Else
                        Dim rprempListgb As New rptemployeelistgroupby2
                        mobjReport = rprempListgb
                        If gObjReportValues.GroupByLvl1 = "Company" Then
                            'need company totals but do not have a det sec to attach grp hdr and ftr
                        End If
                        If gObjReportValues.GroupByLvl2 = "Company" Then
                            mobjReport.ReportDefinition.Sections(5).SectionFormat.EnableSuppress = True
                            mobjReport.ReportDefinition.Sections(11).SectionFormat.EnableSuppress = True
                        End If
                        If gObjReportValues.GroupByLvl3 = "Company" Then
                            mobjReport.ReportDefinition.Sections(6).SectionFormat.EnableSuppress = True
                            mobjReport.ReportDefinition.Sections(10).SectionFormat.EnableSuppress = True
                        End If

                        SetGroupBy("qryReportEmployeeList", mobjReport.DataDefinition.Groups)
                        EmployeeList2Init(DirectCast(mobjReport, rptemployeelistgroupby2))
                        blnSuccess = True
                    End If
                End If

            ' blnSuccess is cleared and all contacts are loaded; only when the company has a
            ' bureau contact key does the loop look for a contact flagged Bureau. The first
            ' flagged contact sets mblnBureauDetails even if BuildRecordset then fails, in which
            ' case the loop goes on to the next flagged contact, and it stops after the first
            ' successful build.
            Case glng_R70_BACS_AUTH
                blnSuccess = False
                objContacts = New clsContacts
                If gobjVELRERIX.TorteTecSelectEntities("Contact", clsQTACBL.TorteTecFieldSelectionEnum.AllFields, objContacts) Then
                    'find bureau
                    'does company have bureau selected
                    'if selected loops though contacts to find bureau contact

                    If gobjGlobalData.CurrentCompany.FKContactBureau > 0 Then
                        For Each objContact In objContacts.CollectionObj
                            If objContact.Bureau = True Then
                                mblnBureauDetails = True
                                If BuildRecordset("qryReportBACSAuth", blnSinglePrinter) Then

                                    Dim rprBacsAuth As New rptbacsauth
                                    mobjReport = rprBacsAuth

                                    BacsAuth(rprBacsAuth)
                                    blnSuccess = True
                                    Exit For
                                End If
                            End If
                        Next
                    Else
                        mblnBureauDetails = False
                    End If
                End If
                ' The warning and company form appear when no flagged contact was found, when the
                ' company has no bureau key, or when the contact load failed, since
                ' mblnBureauDetails was cleared at the start.
                If mblnBureauDetails = False Then
                    DisplayWarningMessage("There is no Bureau Contact selected for this company.")
                    frmCompany.Show()
                End If

            ' FontSize 6 picks rptholidaycredits2, any other size rptholidaycredits; both hide the
            ' pairs 3/11, 4/10 and 5/9 and group before their init routine.
            Case glng_R71_HOLIDAY_CREDITS
                If BuildRecordset("qryReportHolidayCredits", blnSinglePrinter) Then
                    If gObjReportValues.FontSize = 6 Then
                        Dim rprHolidayCredits2 As New rptholidaycredits2
                        mobjReport = rprHolidayCredits2
                        If gObjReportValues.GroupByLvl1 = "Company" Then
                            mobjReport.ReportDefinition.Sections(3).SectionFormat.EnableSuppress = True
                            mobjReport.ReportDefinition.Sections(11).SectionFormat.EnableSuppress = True
                        End If
                        If gObjReportValues.GroupByLvl2 = "Company" Then
                            mobjReport.ReportDefinition.Sections(4).SectionFormat.EnableSuppress = True
                            mobjReport.ReportDefinition.Sections(10).SectionFormat.EnableSuppress = True
                        End If
                        If gObjReportValues.GroupByLvl3 = "Company" Then
                            mobjReport.ReportDefinition.Sections(5).SectionFormat.EnableSuppress = True
                            mobjReport.ReportDefinition.Sections(9).SectionFormat.EnableSuppress = True
                        End If
                        SetGroupBy("qryReportHolidayCredits", mobjReport.DataDefinition.Groups)
                        HolidayCredits2Init(DirectCast(mobjReport, rptholidaycredits2))
                        blnSuccess = True
                    Else
                        Dim rprHolidayCredits As New rptholidaycredits
                        mobjReport = rprHolidayCredits

                        If gObjReportValues.GroupByLvl1 = "Company" Then
                            mobjReport.ReportDefinition.Sections(3).SectionFormat.EnableSuppress = True
                            mobjReport.ReportDefinition.Sections(11).SectionFormat.EnableSuppress = True
                        End If
                        If gObjReportValues.GroupByLvl2 = "Company" Then
                            mobjReport.ReportDefinition.Sections(4).SectionFormat.EnableSuppress = True
                            mobjReport.ReportDefinition.Sections(10).SectionFormat.EnableSuppress = True
                        End If
                        If gObjReportValues.GroupByLvl3 = "Company" Then
                            mobjReport.ReportDefinition.Sections(5).SectionFormat.EnableSuppress = True
                            mobjReport.ReportDefinition.Sections(9).SectionFormat.EnableSuppress = True
                        End If

                        SetGroupBy("qryReportHolidayCredits", mobjReport.DataDefinition.Groups)
                        HolidayCreditsInit(DirectCast(mobjReport, rptholidaycredits))
                        blnSuccess = True
                    End If
                End If

            Case glng_R72_AVERAGE_HOURS
                If BuildRecordset("qryReportAverageHours", blnSinglePrinter) Then
                    Dim rpraverHours As New rptaveragehours
                    mobjReport = rpraverHours

                    SetGroupBy("qryReportAverageHours", mobjReport.DataDefinition.Groups)
                    AverageHoursInit(DirectCast(mobjReport, rptaveragehours))
                    blnSuccess = True
                End If
            Case glng_R73_DEPT_COSTING_SUMMARY
                If BuildRecordset("qryReportDeptCostingSummary", blnSinglePrinter) Then
                    Dim rprDepCostSummary As New rptdeptcostingsummary
                    mobjReport = rprDepCostSummary
                    SetGroupBy("qryReportDeptCostingSummary", mobjReport.DataDefinition.Groups)
                    deptCostSummaryInit(DirectCast(mobjReport, rptdeptcostingsummary))

                    blnSuccess = True
                End If
            Case glng_R74_DEPT_COSTING_TOTALS
                If BuildRecordset("qryReportDeptCostingTotals", blnSinglePrinter) Then
                    Dim rprDepCostTotals As New rptdeptcostingtotals
                    mobjReport = rprDepCostTotals
                    blnSuccess = True
                End If

            Case glng_R75_EMPLOYEE_COST
                If BuildRecordset("qryReportEmployeeCost", blnSinglePrinter) Then
                    Dim rprempcost As New rptemployeecost
                    mobjReport = rprempcost

                    SetGroupBy("qryReportEmployeeCost", mobjReport.DataDefinition.Groups)
                    EmployeeCostInit(DirectCast(mobjReport, rptemployeecost))
                    blnSuccess = True
                End If
            Case glng_R76_EMPLOYEE_NOTES
                If BuildRecordset("qryReportEmployeeNotes", blnSinglePrinter) Then
                    Dim rprEmpNotes As New rptemployeenotes
                    mobjReport = rprEmpNotes

                    SetGroupBy("qryReportEmployeeNotes", mobjReport.DataDefinition.Groups)
                    EmployeeNotesInit(DirectCast(mobjReport, rptemployeenotes))
                    blnSuccess = True
                End If

            Case glng_R77_PAYROLL_LABELS_38MM
                If BuildRecordset("qryReportPayrollLabels", blnSinglePrinter) Then
                    Dim rprPayrollLabels38mm As New rptpayrolllabels38mm
                    mobjReport = rprPayrollLabels38mm

                    SetGroupBy("qryReportPayrollLabels", mobjReport.DataDefinition.Groups)
                    Labels38mmInit(DirectCast(mobjReport, rptpayrolllabels38mm))
                    blnSuccess = True
                End If

            ' The P35 summary uses the same node-name tests as the P35 branch: employee prefix
            ' first, then level prefix with Tag decoding, then any other node; every path runs the
            ' same query, layout and P35Summaryinit.
            Case glng_R78_P35_SUMMARY
                'drill down from p35 report replaces GoTo report
                colForm = Application.OpenForms
                tvwCompany = colForm.Item("frmMain").Controls("fraTreeView").Controls("tvwCompany")
                strSelectedNodeName = tvwCompany.SelectedNode.Name
                If strSelectedNodeName.Substring(0, 3) = qgP14Employee Then
                    If BuildRecordset("qryReportP35Summary", blnSinglePrinter) Then
                        Dim rprP35Summary As New rptp35summary
                        mobjReport = rprP35Summary

                        P35Summaryinit(DirectCast(mobjReport, rptp35summary))
                        blnSuccess = True
                    End If
                Else
                    If strSelectedNodeName.Substring(0, 5) = qgP14Level Then
                        colForm = Application.OpenForms
                        objTreeView = colForm.Item("frmMain").Controls("fraTreeView").Controls("tvwCompany")
                        objTreeNode = objTreeView.SelectedNode
                        Call ExtractLevelsFromTag(objTreeNode.Tag, _
                           qgintLevelFilter1, qglngLevel1Value, qgintLevelFilter2, qglngLevel2Value, qgintLevelFilter3, qglngLevel3Value)
                        If BuildRecordset("qryReportP35Summary", blnSinglePrinter) Then
                            Dim rprP35Summary As New rptp35summary
                            mobjReport = rprP35Summary
                            P35Summaryinit(DirectCast(mobjReport, rptp35summary))
                            blnSuccess = True
                        End If
                    Else

                        If BuildRecordset("qryReportP35Summary", blnSinglePrinter) Then
                            Dim rprP35Summary As New rptp35summary
                            mobjReport = rprP35Summary
                            P35Summaryinit(DirectCast(mobjReport, rptp35summary))
                            blnSuccess = True
                        End If
                    End If
                End If
            Case glng_R79_EMPLOYEE_ABSENCE
                If BuildRecordset("qryReportEmployeeAbsenceByDate", blnSinglePrinter) Then
                    Dim rprEmprAbsencebyD As New rptemployeeabsencebydate
                    mobjReport = rprEmprAbsencebyD
                    SetGroupBy("qryReportEmployeeAbsenceByDate", mobjReport.DataDefinition.Groups)
                    blnSuccess = True
                End If


            ' This report type returns False with no report and no message; the empty cases for
            ' qgreportTypeOccHoursCostDetails, 98 and qgReportTypeMonLedger do the same, since
            ' blnSuccess starts False.
            Case qgReports.qgreportTypeEmprAbsencebyA
                blnSuccess = False

            ' The statutory year-to-date layout pairs level one with 2/10, level two with 3/11 and
            ' level three with 4/12, so its footer indexes rise with the level instead of falling.
            Case glng_R81_STATUTORY_YEAR_TO_DATE
                If BuildRecordset("qryReportStatutoryYearToDate", blnSinglePrinter) Then
                    Dim rprEmpSYTD As New rptstatutoryyeartodate
                    mobjReport = rprEmpSYTD
                    If gObjReportValues.GroupByLvl1 = "Company" Then
                        mobjReport.ReportDefinition.Sections(2).SectionFormat.EnableSuppress = True
                        mobjReport.ReportDefinition.Sections(10).SectionFormat.EnableSuppress = True
                    End If
                    If gObjReportValues.GroupByLvl2 = "Company" Then
                        mobjReport.ReportDefinition.Sections(3).SectionFormat.EnableSuppress = True
                        mobjReport.ReportDefinition.Sections(11).SectionFormat.EnableSuppress = True
                    End If
                    If gObjReportValues.GroupByLvl3 = "Company" Then
                        mobjReport.ReportDefinition.Sections(4).SectionFormat.EnableSuppress = True
                        mobjReport.ReportDefinition.Sections(12).SectionFormat.EnableSuppress = True
                    End If

                    SetGroupBy("qryReportStatutoryYearToDate", mobjReport.DataDefinition.Groups)
                    blnSuccess = True
                End If

            ' When QuarterlyTaxReportFirst is set the report name is changed to the quarterly
            ' title before the recordset is built, so anything that reads ReportName during the
            ' build or the init sees the new title.
            Case glng_R82_IR_REMITTANCE
                If gObjReportValues.QuarterlyTaxReportFirst = True Then gObjReportValues.ReportName = "Quarterly Tax Report"
                If BuildRecordset("qryReportIRRemittance", blnSinglePrinter) Then
                    Dim rprIRRem As New rptirremittance
                    mobjReport = rprIRRem

                    IRRemInit(rprIRRem)
                    blnSuccess = True
                End If

            ' ReportOPHZ1 set to qgBureau picks the "a" layout with ophz1aInit and qgCET picks the
            ' plain layout with ophz1Init; both group before the init routine.
            Case glng_R83_PRESSURE_SEAL_PAYSLIP_OPHZ1
                If BuildRecordset("qryReportPressureSealPayslipOPHZ1", blnSinglePrinter) Then
                    If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                        MsgBox("create instance of payslip ")
                    End If
                    If gobjGlobalData.ReportOPHZ1 = qgOPHZ1.qgBureau Then
                        Dim rprPressureSealPayslipOPHZ1a As New rptpressuresealpayslipophz1a
                        mobjReport = rprPressureSealPayslipOPHZ1a
                        If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                            MsgBox("group by ")
                        End If
                        SetGroupBy("qryReportPressureSealPayslipOPHZ1", mobjReport.DataDefinition.Groups)
                        If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                            MsgBox("init ")
                        End If
                        ophz1aInit(DirectCast(mobjReport, rptpressuresealpayslipophz1a))
                    Else
                        If gobjGlobalData.ReportOPHZ1 = qgOPHZ1.qgCET Then
                            Dim rprPressureSealPayslipOPHZ1 As New rptpressuresealpayslipophz1
                            mobjReport = rprPressureSealPayslipOPHZ1
                            If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                                MsgBox("group by ")
                            End If
                            SetGroupBy("qryReportPressureSealPayslipOPHZ1", mobjReport.DataDefinition.Groups)
                            If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                                MsgBox("init ")
                            End If
                            ophz1Init(DirectCast(mobjReport, rptpressuresealpayslipophz1))
                        End If
                    End If
                    blnSuccess = True
                End If

            Case glng_R84_EMPLOYEE_ABSENCE_BY_TYPE
                If BuildRecordset("qryEmployeeAbsenceByType", blnSinglePrinter) Then
                    Dim rprEmployeeAbsencebyType As New rptemployeeabsencebytype
                    mobjReport = rprEmployeeAbsencebyType
                    SetGroupBy("qryEmployeeAbsenceByType", mobjReport.DataDefinition.Groups)
                    blnSuccess = True
                End If

            ' The absence-by-pay-period report uses SetAbsenceGroupBy instead of SetGroupBy, after
            ' hiding the pairs 2/12, 3/11 and 4/10.
            Case glng_R85_ABSENCE_BY_PAY_PERIOD
                If BuildRecordset("qryAbsenceByPayPeriod", blnSinglePrinter) Then
                    Dim rprAbsencebyPayPeriod As New rptabsencebypayperiod
                    mobjReport = rprAbsencebyPayPeriod
                    If gObjReportValues.GroupByLvl1 = "Company" Then
                        mobjReport.ReportDefinition.Sections(2).SectionFormat.EnableSuppress = True
                        mobjReport.ReportDefinition.Sections(12).SectionFormat.EnableSuppress = True
                    End If
                    If gObjReportValues.GroupByLvl2 = "Company" Then
                        mobjReport.ReportDefinition.Sections(3).SectionFormat.EnableSuppress = True
                        mobjReport.ReportDefinition.Sections(11).SectionFormat.EnableSuppress = True
                    End If
                    If gObjReportValues.GroupByLvl3 = "Company" Then
                        mobjReport.ReportDefinition.Sections(4).SectionFormat.EnableSuppress = True
                        mobjReport.ReportDefinition.Sections(10).SectionFormat.EnableSuppress = True
                    End If
                    SetAbsenceGroupBy("qryAbsenceByPayPeriod", mobjReport.DataDefinition.Groups)
                    blnSuccess = True
                End If

            ' FontSize 6 picks rptpensionsummaryoriginal2 with pensumorig2, any other size
            ' rptpensionsummaryoriginal with pensumorig; both group first.
            Case glng_R86_PENSION_SUMMARY_ORIGINAL
                If BuildRecordset("qryReportPensionSummaryOriginal", blnSinglePrinter) Then
                    If gObjReportValues.FontSize = 6 Then
                        Dim rprPensionSummaryOriginal2 As New rptpensionsummaryoriginal2
                        mobjReport = rprPensionSummaryOriginal2

                        SetGroupBy("qryReportPensionSummaryOriginal", mobjReport.DataDefinition.Groups)
                        pensumorig2(DirectCast(mobjReport, rptpensionsummaryoriginal2))

                        blnSuccess = True
                    Else
                        Dim rptpensionsummaryorig As New rptpensionsummaryoriginal
                        mobjReport = rptpensionsummaryorig

                        SetGroupBy("qryReportPensionSummaryOriginal", mobjReport.DataDefinition.Groups)
                        pensumorig(DirectCast(mobjReport, rptpensionsummaryoriginal))

                        blnSuccess = True
                    End If
                End If
            ' GroupByLvl1 picks one of four new company-totals layouts, each with its own init
            ' routine and no SetGroupBy; any other value leaves blnSuccess False.
            Case glng_R87_COMPANY_TOTALS_NEW
                If BuildRecordset("qryReportCompanyTotals", blnSinglePrinter) Then
                    Select Case gObjReportValues.GroupByLvl1
                        Case "Company"
                            Dim rprCompanyTotalsnew As New rptcompanytotalsnew
                            mobjReport = rprCompanyTotalsnew
                            CompanyTotalsNewInit(DirectCast(mobjReport, rptcompanytotalsnew))
                            blnSuccess = True
                        Case "Department"
                            Dim rprCompanyTotalsDepartmentNEw As New rptcompanytotalsdepartmentnew
                            mobjReport = rprCompanyTotalsDepartmentNEw
                            CompanyTotalsNewDeptInit(DirectCast(mobjReport, rptcompanytotalsdepartmentnew))
                            blnSuccess = True
                        Case "Division"
                            Dim rprCompanyTotalsDivisionNEw As New rptcompanytotalsdivisionnew
                            mobjReport = rprCompanyTotalsDivisionNEw
                            CompanyTotalsNewDivInit(DirectCast(mobjReport, rptcompanytotalsdivisionnew))
                            blnSuccess = True
                        Case "Location"
                            Dim rprCompanyTotalsLocationNEw As New rptcompanytotalslocationnew
                            mobjReport = rprCompanyTotalsLocationNEw
                            CompanyTotalsNewLocInit(DirectCast(mobjReport, rptcompanytotalslocationnew))
                            blnSuccess = True
                    End Select
                End If

            Case glng_R88_DETAILED_HOLIDAY_CREDITS
                If BuildRecordset("qryReportDetailedHolidayCredits", blnSinglePrinter) Then
                    Dim rprDetailedHolidayCredit As New rptdetailedholidaycredit
                    mobjReport = rprDetailedHolidayCredit

                    SetGroupBy("qryReportDetailedHolidayCredits", mobjReport.DataDefinition.Groups)
                    blnSuccess = True
                End If

            ' End-of-year validation is always previewed in single-printer mode, then grouped
            ' before EOYValidationInit.
            Case glng_R89_EOY_VALIDATION
                blnSinglePrinter = True
                gObjReportValues.PrintPreview = True

                If BuildRecordset("qryReportEOYValidation", blnSinglePrinter) Then
                    Dim rpteoyvalidation As New rpteoyvalidation
                    mobjReport = rpteoyvalidation

                    SetGroupBy("qryReportEOYValidation", mobjReport.DataDefinition.Groups)
                    EOYValidationInit(DirectCast(mobjReport, rpteoyvalidation))
                    blnSuccess = True
                End If

            Case glng_R90_EMPLOYEE_ADDRESS_LIST
                If BuildRecordset("qryReportEmployeeAddressList", blnSinglePrinter) Then
                    Dim rprEmployeeAddressList As New rptemployeeaddresslist
                    mobjReport = rprEmployeeAddressList
                    If gObjReportValues.GroupByLvl1 = "Company" Then
                        mobjReport.ReportDefinition.Sections(2).SectionFormat.EnableSuppress = True
                        mobjReport.ReportDefinition.Sections(10).SectionFormat.EnableSuppress = True
                    End If
                    If gObjReportValues.GroupByLvl2 = "Company" Then
                        mobjReport.ReportDefinition.Sections(3).SectionFormat.EnableSuppress = True
                        mobjReport.ReportDefinition.Sections(9).SectionFormat.EnableSuppress = True
                    End If
                    If gObjReportValues.GroupByLvl3 = "Company" Then
                        mobjReport.ReportDefinition.Sections(4).SectionFormat.EnableSuppress = True
                        mobjReport.ReportDefinition.Sections(8).SectionFormat.EnableSuppress = True
                    End If
                    SetGroupBy("qryReportEmployeeAddressList", mobjReport.DataDefinition.Groups)
                    blnSuccess = True
                End If
            ' The P60 requires a tax reference on the current company. Dummy runs from the labels
            ' button and global runs build the report directly; otherwise EOYValidationReport must
            ' return True first, scoped by the selected node: the employee, the decoded level
            ' filters, or the whole company. A False validation leaves blnSuccess False.
            Case glng_R91_P60

                colForm = Application.OpenForms
                tvwCompany = colForm.Item("frmMain").Controls("fraTreeView").Controls("tvwCompany")
                strSelectedNodeName = tvwCompany.SelectedNode.Name

                gobjGlobalData.FBIType = qgFBIType.qgFBINone
                ' rprP60 is created before the checks and becomes mobjReport only when a build
                ' succeeds, so a refused or failed run leaves mobjReport as it was.
                Dim rprP60 As New rptp60

                If Len(gobjGlobalData.CurrentCompany.TaxRef) = 0 Then
                    strMsg = "You must enter a Tax Reference to run this report."
                    DisplayValidationMessage(strMsg)
                    gobjGlobalData.CompanyTab = 1
                    LoadCompanyFrm()
                    blnSuccess = False
                    gobjGlobalData.CompanyTab = 0
                Else
                    If gObjReportValues.DummyReport = True Then 'from end of year labels button p60s
                        If BuildRecordset("qryReportP60", blnSinglePrinter) Then
                            mobjReport = rprP60
                            SetGroupBy("qryReportP60", mobjReport.DataDefinition.Groups)
                            p60init(DirectCast(mobjReport, rptp60))
                            blnSuccess = True
                        End If
                    Else
                        If gObjReportValues.GlobalReport = True Then
                            If BuildRecordset("qryReportP60", blnSinglePrinter) Then
                                mobjReport = rprP60
                                SetGroupBy("qryReportP60", mobjReport.DataDefinition.Groups)
                                p60init(DirectCast(mobjReport, rptp60))
                                blnSuccess = True
                            End If
                        Else
                            If strSelectedNodeName.Substring(0, 3) = qgP14Employee Then
                                ' The arguments are the company key, True, the current employee
                                ' key, zeros for the six level arguments and the one after them,
                                ' then False.
                                If EOYValidationReport(gobjGlobalData.CurrentCompany.PKCompany, True, gobjGlobalData.CurrentEmployee.PKEmployee, 0, 0, 0, 0, 0, 0, 0, False) = True Then
                                    If BuildRecordset("qryReportP60", blnSinglePrinter) Then
                                        mobjReport = rprP60
                                        SetGroupBy("qryReportP60", mobjReport.DataDefinition.Groups)
                                        p60init(DirectCast(mobjReport, rptp60))
                                        blnSuccess = True
                                    End If
                                End If
                            Else
                                If strSelectedNodeName.Substring(0, 5) = qgP14Level Then
                                    colForm = Application.OpenForms
                                    objTreeView = colForm.Item("frmMain").Controls("fraTreeView").Controls("tvwCompany")
                                    objTreeNode = objTreeView.SelectedNode
                                    Call ExtractLevelsFromTag(objTreeNode.Tag, _
                                       qgintLevelFilter1, qglngLevel1Value, qgintLevelFilter2, qglngLevel2Value, qgintLevelFilter3, qglngLevel3Value)
                                    ' For a level node the decoded filters and values take the
                                    ' place of the zeros; the current employee key is still
                                    ' passed.
                                    If EOYValidationReport(gobjGlobalData.CurrentCompany.PKCompany, True, gobjGlobalData.CurrentEmployee.PKEmployee, qgintLevelFilter1, qglngLevel1Value, qgintLevelFilter2, qglngLevel2Value, qgintLevelFilter3, qglngLevel3Value, 0, False) = True Then
                                        If BuildRecordset("qryReportP60", blnSinglePrinter) Then
                                            mobjReport = rprP60
                                            SetGroupBy("qryReportP60", mobjReport.DataDefinition.Groups)
                                            p60init(DirectCast(mobjReport, rptp60))
                                            blnSuccess = True
                                        End If
                                    End If
                                Else
                                    ' For any other node the employee key and every level argument
                                    ' are zero, so validation covers the whole company.
                                    If EOYValidationReport(gobjGlobalData.CurrentCompany.PKCompany, True, 0, 0, 0, 0, 0, 0, 0, 0, False) = True Then
                                        If BuildRecordset("qryReportP60", blnSinglePrinter) Then
                                            mobjReport = rprP60
                                            SetGroupBy("qryReportP60", mobjReport.DataDefinition.Groups)
                                            p60init(DirectCast(mobjReport, rptp60))
                                            blnSuccess = True
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If

            Case glng_R92_SAGE_SECURITY_PAYSLIP
                If BuildRecordset("qryReportSageSecurityPayslip", blnSinglePrinter) Then
                    Dim rprSageSecurityPayslip As New rptsagesecuritypayslip
                    mobjReport = rprSageSecurityPayslip
                    SetGroupBy("qryReportSageSecurityPayslip", mobjReport.DataDefinition.Groups)
                    SageSecurityInit(rprSageSecurityPayslip)
                    blnSuccess = True
                End If

            Case glng_R93_SAGE_SECURITY_ADDRESS_PAYSLIP
                If BuildRecordset("qryReportSageSecurityAddressPayslip", blnSinglePrinter) Then
                    Dim rprSageSecurityAddressPayslip As New rptsagesecurityaddresspayslip
                    mobjReport = rprSageSecurityAddressPayslip
                    SetGroupBy("qryReportSageSecurityAddressPayslip", mobjReport.DataDefinition.Groups)
                    SageAddressInit(rprSageSecurityAddressPayslip)
                    blnSuccess = True
                End If
            Case glng_R94_DEPARTMENT_COST_TOTAL
                If BuildRecordset("qryReportDepartmentCostTotal", blnSinglePrinter) Then
                    Dim rprDepartmentCostTotal As New rptdepartmentcosttotal
                    mobjReport = rprDepartmentCostTotal
                    blnSuccess = True
                End If

            Case qgReports.qgreportTypeOccHoursCostDetails

            ' FontSize 6 picks rptemployeedetailslist2, any other size rptemployeedetailslist;
            ' both hide the pairs 3/9, 4/8 and 5/7 and group with no init routine.
            Case glng_R96_EMPLOYEE_DETAILS_LIST
                If BuildRecordset("qryReportEmployeeDetailsList", blnSinglePrinter) Then
                    If gObjReportValues.FontSize = 6 Then
                        Dim rprEmployeeDetailList2 As New rptemployeedetailslist2
                        mobjReport = rprEmployeeDetailList2
                        If gObjReportValues.GroupByLvl1 = "Company" Then
                            mobjReport.ReportDefinition.Sections(3).SectionFormat.EnableSuppress = True
                            mobjReport.ReportDefinition.Sections(9).SectionFormat.EnableSuppress = True
                        End If
                        If gObjReportValues.GroupByLvl2 = "Company" Then
                            mobjReport.ReportDefinition.Sections(4).SectionFormat.EnableSuppress = True
                            mobjReport.ReportDefinition.Sections(8).SectionFormat.EnableSuppress = True
                        End If
                        If gObjReportValues.GroupByLvl3 = "Company" Then
                            mobjReport.ReportDefinition.Sections(5).SectionFormat.EnableSuppress = True
                            mobjReport.ReportDefinition.Sections(7).SectionFormat.EnableSuppress = True
                        End If
                        SetGroupBy("qryReportEmployeeDetailsList", mobjReport.DataDefinition.Groups)
                        blnSuccess = True
                    Else
                        Dim rprEmployeeDetailList As New rptemployeedetailslist

                        mobjReport = rprEmployeeDetailList
                        If gObjReportValues.GroupByLvl1 = "Company" Then
                            mobjReport.ReportDefinition.Sections(3).SectionFormat.EnableSuppress = True
                            mobjReport.ReportDefinition.Sections(9).SectionFormat.EnableSuppress = True
                        End If
                        If gObjReportValues.GroupByLvl2 = "Company" Then
                            mobjReport.ReportDefinition.Sections(4).SectionFormat.EnableSuppress = True
                            mobjReport.ReportDefinition.Sections(8).SectionFormat.EnableSuppress = True
                        End If
                        If gObjReportValues.GroupByLvl3 = "Company" Then
                            mobjReport.ReportDefinition.Sections(5).SectionFormat.EnableSuppress = True
                            mobjReport.ReportDefinition.Sections(7).SectionFormat.EnableSuppress = True
                        End If
                        SetGroupBy("qryReportEmployeeDetailsList", mobjReport.DataDefinition.Groups)
                        blnSuccess = True
                    End If
                End If

            ' FontSize 6 picks the compact holiday credits summary, any other size the standard
            ' one; both hide 3/11, 4/10 and 5/9 and group before their init routine.
            Case glng_R97_HOLIDAY_CREDITS_SUMMARY
                If BuildRecordset("qryReportHolidayCreditsSummary", blnSinglePrinter) Then
                    If gObjReportValues.FontSize = 6 Then
                        Dim rprHolidayCreditssummary2 As New rptholidaycreditssummary2
                        mobjReport = rprHolidayCreditssummary2
                        If gObjReportValues.GroupByLvl1 = "Company" Then
                            mobjReport.ReportDefinition.Sections(3).SectionFormat.EnableSuppress = True
                            mobjReport.ReportDefinition.Sections(11).SectionFormat.EnableSuppress = True
                        End If
                        If gObjReportValues.GroupByLvl2 = "Company" Then
                            mobjReport.ReportDefinition.Sections(4).SectionFormat.EnableSuppress = True
                            mobjReport.ReportDefinition.Sections(10).SectionFormat.EnableSuppress = True
                        End If
                        If gObjReportValues.GroupByLvl3 = "Company" Then
                            mobjReport.ReportDefinition.Sections(5).SectionFormat.EnableSuppress = True
                            mobjReport.ReportDefinition.Sections(9).SectionFormat.EnableSuppress = True
                        End If
                        SetGroupBy("qryReportHolidayCreditsSummary", mobjReport.DataDefinition.Groups)
                        HolidayCreditsSummary2Init(rprHolidayCreditssummary2)
                        blnSuccess = True
                    Else
                        Dim rprHolidayCreditssummary As New rptholidaycreditssummary
                        mobjReport = rprHolidayCreditssummary
                        If gObjReportValues.GroupByLvl1 = "Company" Then
                            mobjReport.ReportDefinition.Sections(3).SectionFormat.EnableSuppress = True
                            mobjReport.ReportDefinition.Sections(11).SectionFormat.EnableSuppress = True
                        End If
                        If gObjReportValues.GroupByLvl2 = "Company" Then
                            mobjReport.ReportDefinition.Sections(4).SectionFormat.EnableSuppress = True
                            mobjReport.ReportDefinition.Sections(10).SectionFormat.EnableSuppress = True
                        End If
                        If gObjReportValues.GroupByLvl3 = "Company" Then
                            mobjReport.ReportDefinition.Sections(5).SectionFormat.EnableSuppress = True
                            mobjReport.ReportDefinition.Sections(9).SectionFormat.EnableSuppress = True
                        End If
                        SetGroupBy("qryReportHolidayCreditsSummary", mobjReport.DataDefinition.Groups)
                        HolidayCreditsSummaryInit(rprHolidayCreditssummary)
                        blnSuccess = True
                    End If
                End If

            Case 98

            Case glng_R99_NEW_EMPLOYEES
                If BuildRecordset("qryReportNewEmployees", blnSinglePrinter) Then
                    Dim rprNewEmployees As New rptnewemployees
                    mobjReport = rprNewEmployees
                    SetGroupBy("qryReportNewEmployees", mobjReport.DataDefinition.Groups)
                    blnSuccess = True
                End If

            Case glng_R100_PAY_HISTORY
                If BuildRecordset("qryReportPayHistory", blnSinglePrinter) Then
                    Dim rprPayHistory As New rptpayhistory
                    mobjReport = rprPayHistory
                    SetGroupBy("qryReportPayHistory", mobjReport.DataDefinition.Groups)
                    blnSuccess = True
                End If

            ' SetPopularPayPeriodForReport runs after the recordset is built and before the layout
            ' is created; the pairs here are 2/14, 3/13 and 4/12.
            Case glng_R101_TAX_YTD
                If BuildRecordset("qryReportTaxYTD", blnSinglePrinter) Then
                    SetPopularPayPeriodForReport()

                    Dim rprTaxYTD As New rpttaxytd
                    mobjReport = rprTaxYTD
                    If gObjReportValues.GroupByLvl1 = "Company" Then
                        mobjReport.ReportDefinition.Sections(2).SectionFormat.EnableSuppress = True
                        mobjReport.ReportDefinition.Sections(14).SectionFormat.EnableSuppress = True
                    End If
                    If gObjReportValues.GroupByLvl2 = "Company" Then
                        mobjReport.ReportDefinition.Sections(3).SectionFormat.EnableSuppress = True
                        mobjReport.ReportDefinition.Sections(13).SectionFormat.EnableSuppress = True
                    End If
                    If gObjReportValues.GroupByLvl3 = "Company" Then
                        mobjReport.ReportDefinition.Sections(4).SectionFormat.EnableSuppress = True
                        mobjReport.ReportDefinition.Sections(12).SectionFormat.EnableSuppress = True
                    End If

                    SetGroupBy("qryReportTaxYTD", mobjReport.DataDefinition.Groups)
                    blnSuccess = True
                End If

            ' NIYTDInit runs right after the layout is created and before section suppression and
            ' SetGroupBy, unlike the tax year-to-date branch, which has no init routine.
            Case glng_R102_NI_YTD
                If BuildRecordset("qryReportNIYTD", blnSinglePrinter) Then
                    SetPopularPayPeriodForReport()

                    Dim rprNIYTD As New rptniytd
                    mobjReport = rprNIYTD
                    NIYTDInit(rprNIYTD)
                    If gObjReportValues.GroupByLvl1 = "Company" Then
                        mobjReport.ReportDefinition.Sections(2).SectionFormat.EnableSuppress = True
                        mobjReport.ReportDefinition.Sections(14).SectionFormat.EnableSuppress = True
                    End If
                    If gObjReportValues.GroupByLvl2 = "Company" Then
                        mobjReport.ReportDefinition.Sections(3).SectionFormat.EnableSuppress = True
                        mobjReport.ReportDefinition.Sections(13).SectionFormat.EnableSuppress = True
                    End If
                    If gObjReportValues.GroupByLvl3 = "Company" Then
                        mobjReport.ReportDefinition.Sections(4).SectionFormat.EnableSuppress = True
                        mobjReport.ReportDefinition.Sections(12).SectionFormat.EnableSuppress = True
                    End If

                    SetGroupBy("qryReportNIYTD", mobjReport.DataDefinition.Groups)
                    blnSuccess = True
                End If
            Case qgReports.qgReportTypeMonLedger

            ' The WFTC/student loan year-to-date layout follows the same steps as the tax one,
            ' with the pairs 2/12, 3/11 and 4/10.
            Case glng_R104_WFTC_SLOAN_YTD
                If BuildRecordset("qryReportWFTCSLoanYTD", blnSinglePrinter) Then
                    SetPopularPayPeriodForReport()

                    Dim rprWFTCSLoanYTD As New rptwftcsloanytd
                    mobjReport = rprWFTCSLoanYTD
                    If gObjReportValues.GroupByLvl1 = "Company" Then
                        mobjReport.ReportDefinition.Sections(2).SectionFormat.EnableSuppress = True
                        mobjReport.ReportDefinition.Sections(12).SectionFormat.EnableSuppress = True
                    End If
                    If gObjReportValues.GroupByLvl2 = "Company" Then
                        mobjReport.ReportDefinition.Sections(3).SectionFormat.EnableSuppress = True
                        mobjReport.ReportDefinition.Sections(11).SectionFormat.EnableSuppress = True
                    End If
                    If gObjReportValues.GroupByLvl3 = "Company" Then
                        mobjReport.ReportDefinition.Sections(4).SectionFormat.EnableSuppress = True
                        mobjReport.ReportDefinition.Sections(10).SectionFormat.EnableSuppress = True
                    End If

                    SetGroupBy("qryReportWFTCSLoanYTD", mobjReport.DataDefinition.Groups)
                    blnSuccess = True
                End If

            Case glng_R105_PAYMENTS_LIST
                If BuildRecordset("qryReportPaymentsList", blnSinglePrinter) Then
                    Dim rprPaymentsList As New rptpaymentslist
                    mobjReport = rprPaymentsList

                    blnSuccess = True
                End If

            Case glng_R106_COMPANY_LIST
                If BuildRecordset("qryReportCompanyList", blnSinglePrinter) Then
                    Dim rprCompanyList As New rptcompanylist
                    mobjReport = rprCompanyList
                    blnSuccess = True
                End If

            ' NewMailerPayslip chooses between rptmailerpayslip2 and rptmailerpayslip; each groups
            ' first and then runs its own init routine.
            Case glng_R107_MAILER_PAYSLIP
                If BuildRecordset("qryReportMailerPayslip", blnSinglePrinter) Then
                    If gobjGlobalData.NewMailerPayslip Then
                        Dim rprmailerpayslip2 As New rptmailerpayslip2
                        mobjReport = rprmailerpayslip2
                        SetGroupBy("qryReportMailerPayslip", mobjReport.DataDefinition.Groups)
                        MailerPayslip2Init(rprmailerpayslip2)
                    Else
                        Dim rprmailerpayslip As New rptmailerpayslip
                        mobjReport = rprmailerpayslip
                        SetGroupBy("qryReportMailerPayslip", mobjReport.DataDefinition.Groups)
                        MailerPayslipInit(rprmailerpayslip)
                    End If
                    blnSuccess = True
                End If

            ' The IR BACS case builds a file from the report data in single-printer mode and
            ' always returns False, so no report is shown or printed by the caller from this
            ' branch.
            Case glng_R108_IR_BACS
                blnSinglePrinter = True
                If BuildRecordset("qryReportIRBACS", blnSinglePrinter) Then
                    BuildIRFile(mrstReportData)

                End If
                blnSuccess = False

            ' The FBI P35 report forces single-printer mode and creates its layout with no further
            ' setup.
            Case glng_R109_FBI_P35
                blnSinglePrinter = True
                If BuildRecordset("qryReportFBIP35", blnSinglePrinter) Then
                    Dim rprFBIP35 As New rptfbip35
                    mobjReport = rprFBIP35
                    blnSuccess = True
                End If

            Case glng_R110_EOY_STATUS
                If BuildRecordset("qryReportEOYStatus", blnSinglePrinter) Then
                    Dim rprEOYStats As New rpteoystatus
                    mobjReport = rprEOYStats

                    EOYStatusInit(DirectCast(mobjReport, rpteoystatus))
                    blnSuccess = True
                End If

            Case glng_R111_P38A_DETAILS
                If BuildRecordset("qryReportP38ADetails", blnSinglePrinter) Then
                    Dim rprP38A As New rptp38adetails
                    mobjReport = rprP38A
                    blnSuccess = True
                End If

            Case glng_R112_P38A_STATUS
                If BuildRecordset("qryReportP38AStatus", blnSinglePrinter) Then
                    Dim rprP38AStatus As New rptp38astatus
                    mobjReport = rprP38AStatus
                    blnSuccess = True
                End If

            Case glng_R113_EMPLOYEE_EMAIL
                If BuildRecordset("qryReportEmployeeEmail", blnSinglePrinter) Then
                    Dim rprEmployeeEmail As New rptemployeeemail
                    mobjReport = rprEmployeeEmail
                    SetGroupBy("qryReportEmployeeEmail", mobjReport.DataDefinition.Groups)
                    blnSuccess = True
                End If

            ' When start and end tax periods are equal the single-period layout
            ' rptjsaEmailPayslip2 is used, otherwise rptjsaEmailPayslip; neither is grouped here.
            Case glng_R114_MULTI_PERIOD_PAYLSIP
                If BuildRecordset("qryReportJSAPayslip", blnSinglePrinter) Then
                    If gObjReportValues.TaxPeriodEnd = gObjReportValues.TaxPeriodStart Then
                        Dim rprjsaEmailPayslip2 As New rptjsaEmailPayslip2
                        mobjReport = rprjsaEmailPayslip2
                        jsaEmailPayslipInit2(rprjsaEmailPayslip2)
                        blnSuccess = True
                    Else
                        Dim rprjsaEmailPayslip As New rptjsaEmailPayslip
                        mobjReport = rprjsaEmailPayslip
                        jsaEmailPayslipInit(rprjsaEmailPayslip)
                        blnSuccess = True
                    End If
                End If

            Case glng_R115_STATUS_P45_PART_1 '3 version 9
                If BuildRecordset("qryReportStatusP451", blnSinglePrinter) Then
                    Dim rprStatusP451 As New rptstatusp451
                    mobjReport = rprStatusP451
                    StatusP451Init(rprStatusP451)

                    blnSuccess = True
                End If

            Case glng_R116_STATUS_P45_PART_3 '3 version 9
                If BuildRecordset("qryReportStatusP453", blnSinglePrinter) Then
                    Dim rprStatusP453 As New rptstatusp453
                    mobjReport = rprStatusP453
                    statusP453Init(rprStatusP453)

                    blnSuccess = True
                End If

            Case glng_R117_STATUS_P46    '3 version 9
                If BuildRecordset("qryReportStatusP46", blnSinglePrinter) Then
                    Dim rprStatusP46 As New rptstatusp46
                    mobjReport = rprStatusP46
                    StatusP46Init(rprStatusP46)

                    blnSuccess = True
                End If

            Case glng_R118_USER_DEFINED_LABELS   '3 version 9
                If BuildRecordset("qryReportUserDefined", blnSinglePrinter) Then
                    Dim rprUserDefined As New rptuserdefined
                    mobjReport = rprUserDefined

                    blnSuccess = True
                End If

            Case glng_R119_STATUS_WNU   '3 version 9
                If BuildRecordset("qryReportStatusWNU", blnSinglePrinter) Then
                    Dim rprStatusWNU As New rptstatuswnu
                    mobjReport = rprStatusWNU
                    StatusWNUInit(rprStatusWNU)

                    blnSuccess = True
                End If


            ' SinglePayslipPerPage sets the page break after section 9 explicitly both ways, so
            ' the layout's designed value never decides it.
            Case glng_R120_JSA_MONTHLY
                If BuildRecordset("qryReportJSAMonthly", blnSinglePrinter) Then
                    Dim rprJSAMonthlyEmail As New rptjsamonthlyEmail
                    mobjReport = rprJSAMonthlyEmail
                    JSAMonthlyinitEmail(DirectCast(mobjReport, rptjsamonthlyEmail))
                    'seemed to be bug in detailed when printing from pdf, put back to default when 
                    If gobjGlobalData.CurrentCompany.SinglePayslipPerPage = True Then
                        mobjReport.ReportDefinition.Sections(9).SectionFormat.EnableNewPageAfter = True
                    Else
                        mobjReport.ReportDefinition.Sections(9).SectionFormat.EnableNewPageAfter = False
                    End If
                    blnSuccess = True
                End If

            ' The company import audit uses the same query and CSV rule as the audit report but
            ' always the standard rptaudit layout, whatever the font size.
            Case glng_R121_AUDIT_COMPANY_IMPORT
                If gObjReportValues.CSVEmpImport Then blnSinglePrinter = True
                If BuildRecordset("qryReportAudit", blnSinglePrinter) Then
                    Dim rptaudit2 As New rptaudit
                    mobjReport = rptaudit2

                    AuditInit(DirectCast(mobjReport, rptaudit))
                    blnSuccess = True
                End If


            ' SelfSeal2 chooses between rptSelfSeal2 and rptselfseal; both use the address payslip
            ' query and group before their init routine.
            Case glng_R123_SELF_SEAL_PAYSLIP_MAILER_QC21
                If BuildRecordset("qryReportAddressPayslip", blnSinglePrinter) Then
                    If gobjGlobalData.SelfSeal2 = True Then
                        Dim rprselfseal2 As New rptSelfSeal2
                        mobjReport = rprselfseal2
                        SetGroupBy("qryReportAddressPayslip", mobjReport.DataDefinition.Groups)
                        SelfsealInit2(DirectCast(mobjReport, rptSelfSeal2))
                    Else
                        Dim rprselfseal As New rptselfseal
                        mobjReport = rprselfseal
                        SetGroupBy("qryReportAddressPayslip", mobjReport.DataDefinition.Groups)
                        SelfsealInit(DirectCast(mobjReport, rptselfseal))
                    End If
                    blnSuccess = True
                End If

            Case glng_R124_P38A_DECLARATION
                If BuildRecordset("qryReportP38ADeclaration", blnSinglePrinter) Then
                    Dim rprP38aDecl As New rptp38adeclaration

                    mobjReport = rprP38aDecl
                    P38DeclarInit(DirectCast(mobjReport, rptp38adeclaration))

                    blnSuccess = True
                End If

            Case glng_R125_FBI_RESPONSE
                If BuildRecordset("qryReportFBIResponse", blnSinglePrinter) Then
                    Dim rprFBIResponse As New rptfbiresponse
                    mobjReport = rprFBIResponse

                    fbiresponseInit(DirectCast(mobjReport, rptfbiresponse))
                    blnSuccess = True
                End If

            Case glng_R127_CIS_MONTHLY_RETURN
                If BuildRecordset("qryReportCISMonthlyReturn", blnSinglePrinter) Then
                    Dim rprDeclare As New rptcisdeclarations
                    mobjReport = rprDeclare
                    CisdeclareInit(DirectCast(mobjReport, rptcisdeclarations))
                    blnSuccess = True
                End If
            Case glng_R128_CIS_VERIFICATION
                If BuildRecordset("qryReportCISVerification", blnSinglePrinter) Then
                    Dim rprCISVerification As New rptcisverification
                    mobjReport = rprCISVerification
                    blnSuccess = True
                End If

            Case glng_R129_STATUS_MONTHLY_RETURN
                If BuildRecordset("qryReportStatusMonthlyReturn", blnSinglePrinter) Then
                    Dim rprStatusMR As New rptstatusmonthlyreturn
                    mobjReport = rprStatusMR
                    blnSuccess = True
                End If
            Case glng_R130_STATUS_VERIFICATION
                If BuildRecordset("qryReportStatusVerification", blnSinglePrinter) Then
                    Dim rprStatusVeri As New rptstatusverification

                    mobjReport = rprStatusVeri
                    StatusCisVeriInit(DirectCast(mobjReport, rptstatusverification))
                    blnSuccess = True
                End If
            Case glng_R131_JOB_COSTING
                If BuildRecordset("qryReportJobCosting", blnSinglePrinter) Then
                    Dim rprJobCosting As New rptjobcosting
                    mobjReport = rprJobCosting
                    blnSuccess = True
                End If
            Case glng_R132_CIS_DECLARATIONS
                If BuildRecordset("qryReportCISDeclarations", blnSinglePrinter) Then
                    Dim rprDeclarations As New rptcismonthlyreturn
                    mobjReport = rprDeclarations
                    CisMonthlyReturnInit(DirectCast(mobjReport, rptcismonthlyreturn))
                    blnSuccess = True
                End If
            Case glng_R133_CIS_DED_STAT
                If BuildRecordset("qryReportCISDedStat", blnSinglePrinter) Then
                    Dim rprCisDedStat As New rptcisdedstat
                    mobjReport = rprCisDedStat
                    CisDedStatInit(rprCisDedStat)

                    blnSuccess = True
                End If
            Case glng_R134_CERIDIAN_PAYSLIP
                If BuildRecordset("qryReportCeridianPayslip", blnSinglePrinter) Then
                    Dim rprRornCeridianful As New rptceridianpayslip
                    mobjReport = rprRornCeridianful
                    SetGroupBy("qryReportCeridianPayslip", mobjReport.DataDefinition.Groups)
                    CeridianInit(DirectCast(mobjReport, rptceridianpayslip))
                    blnSuccess = True
                End If
            ' A Costings value of 1 on the first company extension record sets PayAndBill True and
            ' any other value False; a failed fetch leaves PayAndBill as it was. PayAndBill is
            ' settled before PayslipChequeinit runs.
            Case glng_R135_PAYSLIP_CHEQUE
                If BuildRecordset("qryReportPayslipCheque2", blnSinglePrinter) Then
                    objCompanyExts = New clsCompanyExtensions
                    If gobjVELRERIX.TorteTecSelectEntityByFK("CompanyExtension", "Company", gobjGlobalData.CurrentCompany.PKCompany, objCompanyExts, "") Then
                        If objCompanyExts.Item(1).Costings = 1 Then
                            gObjReportValues.PayAndBill = True
                        Else
                            gObjReportValues.PayAndBill = False
                        End If
                    End If
                    Dim rprPayslipCheque As New rptpayslipcheque
                    mobjReport = rprPayslipCheque
                    SetGroupBy("qryReportPayslipCheque2", mobjReport.DataDefinition.Groups)
                    PayslipChequeinit(rprPayslipCheque)
                    blnSuccess = True
                End If
            ' The retention reports reuse the holiday credits queries with their own layouts;
            ' FontSize 6 picks the compact one, and the pairs are 3/11, 4/10 and 5/9.
            Case glng_R136_RETENTION
                If BuildRecordset("qryReportHolidayCredits", blnSinglePrinter) Then
                    If gObjReportValues.FontSize = 6 Then
                        Dim rprRetentiongb2 As New rptretention2
                        mobjReport = rprRetentiongb2
                        If gObjReportValues.GroupByLvl1 = "Company" Then
                            mobjReport.ReportDefinition.Sections(3).SectionFormat.EnableSuppress = True
                            mobjReport.ReportDefinition.Sections(11).SectionFormat.EnableSuppress = True
                        End If
                        If gObjReportValues.GroupByLvl2 = "Company" Then
                            mobjReport.ReportDefinition.Sections(4).SectionFormat.EnableSuppress = True
                            mobjReport.ReportDefinition.Sections(10).SectionFormat.EnableSuppress = True
                        End If
                        If gObjReportValues.GroupByLvl3 = "Company" Then
                            mobjReport.ReportDefinition.Sections(5).SectionFormat.EnableSuppress = True
                            mobjReport.ReportDefinition.Sections(9).SectionFormat.EnableSuppress = True
                        End If
                        SetGroupBy("qryReportHolidayCredits", mobjReport.DataDefinition.Groups)
                        Retention2Init(DirectCast(mobjReport, rptretention2))
                        blnSuccess = True
                    Else
                        Dim rprRetentiongb As New rptretention
                        mobjReport = rprRetentiongb
                        If gObjReportValues.GroupByLvl1 = "Company" Then
                            mobjReport.ReportDefinition.Sections(3).SectionFormat.EnableSuppress = True
                            mobjReport.ReportDefinition.Sections(11).SectionFormat.EnableSuppress = True
                        End If
                        If gObjReportValues.GroupByLvl2 = "Company" Then
                            mobjReport.ReportDefinition.Sections(4).SectionFormat.EnableSuppress = True
                            mobjReport.ReportDefinition.Sections(10).SectionFormat.EnableSuppress = True
                        End If
                        If gObjReportValues.GroupByLvl3 = "Company" Then
                            mobjReport.ReportDefinition.Sections(5).SectionFormat.EnableSuppress = True
                            mobjReport.ReportDefinition.Sections(9).SectionFormat.EnableSuppress = True
                        End If

                        SetGroupBy("qryReportHolidayCredits", mobjReport.DataDefinition.Groups)
                        RetentionInit(DirectCast(mobjReport, rptretention))
                        blnSuccess = True
                    End If
                End If

            Case glng_R137_RETENTION_SUMMARY
                If BuildRecordset("qryReportHolidayCreditsSummary", blnSinglePrinter) Then
                    If gObjReportValues.FontSize = 6 Then
                        Dim rprRetentionsumm2 As New rptretentionsummary2
                        mobjReport = rprRetentionsumm2
                        If gObjReportValues.GroupByLvl1 = "Company" Then
                            mobjReport.ReportDefinition.Sections(3).SectionFormat.EnableSuppress = True
                            mobjReport.ReportDefinition.Sections(11).SectionFormat.EnableSuppress = True
                        End If
                        If gObjReportValues.GroupByLvl2 = "Company" Then
                            mobjReport.ReportDefinition.Sections(4).SectionFormat.EnableSuppress = True
                            mobjReport.ReportDefinition.Sections(10).SectionFormat.EnableSuppress = True
                        End If
                        If gObjReportValues.GroupByLvl3 = "Company" Then
                            mobjReport.ReportDefinition.Sections(5).SectionFormat.EnableSuppress = True
                            mobjReport.ReportDefinition.Sections(9).SectionFormat.EnableSuppress = True
                        End If
                        SetGroupBy("qryReportHolidayCreditsSummary", mobjReport.DataDefinition.Groups)
                        RetentionSum2Init(rprRetentionsumm2)
                        blnSuccess = True
                    Else
                        Dim rprRetentionsumm As New rptretentionsummary
                        mobjReport = rprRetentionsumm
                        If gObjReportValues.GroupByLvl1 = "Company" Then
                            mobjReport.ReportDefinition.Sections(3).SectionFormat.EnableSuppress = True
                            mobjReport.ReportDefinition.Sections(11).SectionFormat.EnableSuppress = True
                        End If
                        If gObjReportValues.GroupByLvl2 = "Company" Then
                            mobjReport.ReportDefinition.Sections(4).SectionFormat.EnableSuppress = True
                            mobjReport.ReportDefinition.Sections(10).SectionFormat.EnableSuppress = True
                        End If
                        If gObjReportValues.GroupByLvl3 = "Company" Then
                            mobjReport.ReportDefinition.Sections(5).SectionFormat.EnableSuppress = True
                            mobjReport.ReportDefinition.Sections(9).SectionFormat.EnableSuppress = True
                        End If
                        SetGroupBy("qryReportHolidayCreditsSummary", mobjReport.DataDefinition.Groups)
                        RetentionSumInit(rprRetentionsumm)
                        blnSuccess = True
                    End If
                End If

            ' The retention detail reuses the detailed holiday credits query with its own layout
            ' and only groups it.
            Case glng_R138_RETENTION_DETAIL

                If BuildRecordset("qryReportDetailedHolidayCredits", blnSinglePrinter) Then

                    Dim rprRetentiondet As New rptretentiondetail
                    mobjReport = rprRetentiondet

                    SetGroupBy("qryReportDetailedHolidayCredits", mobjReport.DataDefinition.Groups)
                    blnSuccess = True
                End If
            ' Here the init routine runs before SetGroupBy, the reverse of most payslip branches.
            Case glng_R139_UMBRELLA_PAYLSIP
                If BuildRecordset("qryReportMacProPayslip", blnSinglePrinter) Then
                    Dim rprmacpropayslip As New rptpayslipmacpro
                    mobjReport = rprmacpropayslip
                    PayslipMacProInit(rprmacpropayslip)

                    SetGroupBy("qryReportMacProPayslip", mobjReport.DataDefinition.Groups)
                    blnSuccess = True
                End If
            Case glng_R140_TAX_CODE_EXCEPTIONS
                If BuildRecordset("qryReportTaxException", blnSinglePrinter) Then
                    Dim rprTaxException As New rpttaxexception
                    mobjReport = rprTaxException

                    TaxExceptionInit(DirectCast(mobjReport, rpttaxexception))
                    blnSuccess = True
                End If
            Case glng_R141_SALARY_CODE_EXCEPTIONS
                If BuildRecordset("qryReportSalaryException", blnSinglePrinter) Then
                    Dim rprSalaryException As New rptsalaryexception
                    mobjReport = rprSalaryException

                    SalaryExceptionInit(DirectCast(mobjReport, rptsalaryexception))
                    blnSuccess = True
                End If


            Case glng_R142_NI_CODE_EXCEPTIONS
                If BuildRecordset("qryReportNIException", blnSinglePrinter) Then
                    Dim rprNIException As New rptniexception
                    mobjReport = rprNIException

                    NiExceptionInit(DirectCast(mobjReport, rptniexception))
                    blnSuccess = True
                End If

            Case glng_R143_PAY_CODE_EXCEPTIONS
                If BuildRecordset("qryReportPayException", blnSinglePrinter) Then
                    Dim rprPayException As New rptpayexception
                    mobjReport = rprPayException

                    PayExceptionInit(DirectCast(mobjReport, rptpayexception))
                    blnSuccess = True
                End If

            Case glng_R144_FUNDING_DEDUCTIONS_PAYMENTS
                Dim rprFundDedPay As New rptfunddedpay
                mobjReport = rprFundDedPay

                FundDedPayInit(DirectCast(mobjReport, rptfunddedpay))
                blnSuccess = True

            Case glng_R145_P46
                If BuildRecordset("qryReportP46", blnSinglePrinter) Then
                    Dim rprP46 As New rptp46
                    mobjReport = rprP46

                    blnSuccess = True
                End If

            Case glng_R146_GLOBAL_COMPANY_LIST
                If BuildRecordset("qryReportGlobalCompanyList", blnSinglePrinter) Then
                    Dim rprglobalCompanyList As New rptglobalcompanylist
                    mobjReport = rprglobalCompanyList

                    blnSuccess = True
                End If
            Case glng_R147_GL_CODE
                If BuildRecordset("qryReportGLCode", blnSinglePrinter) Then
                    Dim rprGLCode As New rptglcode
                    mobjReport = rprGLCode
                    blnSuccess = True
                End If

            ' The bulk employee add/deduct report forces preview and single-printer mode before
            ' its query and then runs empBulkAddDed.
            Case glng_R148_BULK_EMP_ADD_DED
                gObjReportValues.PrintPreview = True
                'hit report again
                blnSinglePrinter = True
                If BuildRecordset("qryReportTempBulkEmpAddDed", blnSinglePrinter) Then
                    Dim rprTempBulkEmpAddDed As New rpttempbulkempaddded
                    mobjReport = rprTempBulkEmpAddDed
                    empBulkAddDed(rprTempBulkEmpAddDed)
                    blnSuccess = True
                End If
            Case glng_R149_PAYSLIP_CL_95
                If BuildRecordset("qryReportPayslipCL95", blnSinglePrinter) Then
                    Dim rprPayslipCL95 As New rptpayslipcl95
                    mobjReport = rprPayslipCL95
                    SetGroupBy("qryReportPayslipCL95", mobjReport.DataDefinition.Groups)
                    PayslipCL95(DirectCast(mobjReport, rptpayslipcl95))

                    blnSuccess = True
                End If
            ' Report number 150 and the leaver record card build the same record card as the
            ' employee record card report but skip EmployeeRecordCardInit.
            Case 150 'rec showing as well

                If BuildRecordset("qryReportEmployeeRecordCard", blnSinglePrinter) Then
                    Dim rprEmployeeRecordCard As New rptemployeerecordcard
                    mobjReport = rprEmployeeRecordCard
                    SetGroupBy("qryReportEmployeeRecordCard", mobjReport.DataDefinition.Groups)
                    blnSuccess = True

                End If
            Case glng_R151_LEAVER_EMPLOYEE_RECORD_CARD
                If BuildRecordset("qryReportEmployeeRecordCard", blnSinglePrinter) Then
                    Dim rprEmployeeRecordCard As New rptemployeerecordcard
                    mobjReport = rprEmployeeRecordCard
                    SetGroupBy("qryReportEmployeeRecordCard", mobjReport.DataDefinition.Groups)
                    blnSuccess = True

                End If
            ' The message receipt reports share two layouts: the unmatched-company and
            ' notifications cases use rptmessagenotifications, and the remaining receipt cases all
            ' use rptmessagenotificationupdate with the same query; within this function they
            ' differ only by ReportId.
            Case glng_R152_MESSAGE_RECEIPT_UNMATCHED_COMPANY
                If BuildRecordset("qryReportMessageNotifications", blnSinglePrinter) Then
                    Dim rprMessageNotifications As New rptmessagenotifications
                    mobjReport = rprMessageNotifications
                    blnSuccess = True

                End If
            Case glng_R153_MESSAGE_RECEIPT_UNMATCHED_EMPLOYEE
                If BuildRecordset("qryReportMessageNotificationUpdate", blnSinglePrinter) Then
                    Dim rprMessageNotificationsTax As New rptmessagenotificationupdate
                    mobjReport = rprMessageNotificationsTax
                    blnSuccess = True

                End If
            Case glng_R154_MESSAGE_RECEIPT_P6
                If BuildRecordset("qryReportMessageNotificationUpdate", blnSinglePrinter) Then
                    Dim rprMessageNotificationsLeavers As New rptmessagenotificationupdate
                    mobjReport = rprMessageNotificationsLeavers
                    blnSuccess = True

                End If
            Case glng_R155_MESSAGE_RECEIPT_P9
                If BuildRecordset("qryReportMessageNotificationUpdate", blnSinglePrinter) Then
                    Dim rprMessageNotificationsErs As New rptmessagenotificationupdate
                    mobjReport = rprMessageNotificationsErs
                    blnSuccess = True

                End If
            Case qgReports.qgReportTypeMessageNotificationTaxAndJobs  '19/12/17
                If BuildRecordset("qryReportMessageNotificationUpdate", blnSinglePrinter) Then
                    Dim rprMessageNotificationsTaxAndJobs As New rptmessagenotificationupdate
                    mobjReport = rprMessageNotificationsTaxAndJobs
                    blnSuccess = True

                End If
            Case glng_R156_MESSAGE_RECEIPT_SL1
                If BuildRecordset("qryReportMessageNotificationUpdate", blnSinglePrinter) Then
                    Dim rprMessageNotificationsPensionScheme As New rptmessagenotificationupdate
                    mobjReport = rprMessageNotificationsPensionScheme
                    blnSuccess = True

                End If
            Case glng_R157_MESSAGE_RECEIPT_SL2
                If BuildRecordset("qryReportMessageNotificationUpdate", blnSinglePrinter) Then
                    Dim rprMessageNotificationsAllRounder As New rptmessagenotificationupdate
                    mobjReport = rprMessageNotificationsAllRounder
                    blnSuccess = True

                End If
            Case glng_R158_MESSAGE_RECEIPT_NOTIFICATIONS
                If BuildRecordset("qryReportMessageNotifications", blnSinglePrinter) Then
                    Dim rprMessages As New rptmessagenotifications
                    mobjReport = rprMessages
                    blnSuccess = True

                End If
            Case glng_R159_CYPHER_SEAL_PAYSLIP
                If BuildRecordset("qryReportCypherSealPayslip", blnSinglePrinter) Then
                    Dim rprCypherSeal As New rptcyphersealpayslip
                    mobjReport = rprCypherSeal
                    SetGroupBy("qryReportCypherSealPayslip", mobjReport.DataDefinition.Groups)
                    cypherinit(DirectCast(mobjReport, rptcyphersealpayslip))
                    blnSuccess = True
                End If
            Case glng_R160_PAYSLIP_NO_EMAIL
                If BuildRecordset("qryReportPayslipNotEmailed", blnSinglePrinter) Then
                    Dim rprPayslipNoEmail As New rptpayslipnoemail
                    mobjReport = rprPayslipNoEmail
                    PayslipNoEmailInit(rprPayslipNoEmail)
                    blnSuccess = True
                End If
            ' The hand-seal P60 requires a tax reference; both DummyReport paths perform the same
            ' build and run HandSealInit after grouping.
            Case glng_R161_P60_HAND_SEAL
                Dim rprHandseal As New rpthandsealps60
                colForm = Application.OpenForms
                tvwCompany = colForm.Item("frmMain").Controls("fraTreeView").Controls("tvwCompany")
                strSelectedNodeName = tvwCompany.SelectedNode.Name
                gobjGlobalData.FBIType = qgFBIType.qgFBINone

                If Len(gobjGlobalData.CurrentCompany.TaxRef) = 0 Then
                    strMsg = "You must enter a Tax Reference to run this report."
                    DisplayValidationMessage(strMsg)
                    gobjGlobalData.CompanyTab = 1
                    LoadCompanyFrm()
                    blnSuccess = False
                    gobjGlobalData.CompanyTab = 0
                Else

                    If gObjReportValues.DummyReport = True Then 'from end of year 
                        If BuildRecordset("qryReportHandSealPS60", blnSinglePrinter) Then
                            mobjReport = rprHandseal
                            SetGroupBy("qryReportHandSealPS60", mobjReport.DataDefinition.Groups)
                            HandSealInit(DirectCast(mobjReport, rpthandsealps60))
                            blnSuccess = True
                        End If
                    Else
                        If BuildRecordset("qryReportHandSealPS60", blnSinglePrinter) Then
                            mobjReport = rprHandseal
                            SetGroupBy("qryReportHandSealPS60", mobjReport.DataDefinition.Groups)
                            HandSealInit(DirectCast(mobjReport, rpthandsealps60))
                            blnSuccess = True
                        End If
                    End If

                End If
            ' The pressure-seal P60 requires a tax reference; the dummy path groups the layout
            ' without PS66init, while the normal path runs PS66init after grouping.
            Case glng_R162_P60_PRESSURE_SEAL
                colForm = Application.OpenForms
                tvwCompany = colForm.Item("frmMain").Controls("fraTreeView").Controls("tvwCompany")
                strSelectedNodeName = tvwCompany.SelectedNode.Name
                gobjGlobalData.FBIType = qgFBIType.qgFBINone
                If Len(gobjGlobalData.CurrentCompany.TaxRef) = 0 Then
                    strMsg = "You must enter a Tax Reference to run this report."
                    DisplayValidationMessage(strMsg)
                    gobjGlobalData.CompanyTab = 1
                    LoadCompanyFrm()
                    blnSuccess = False
                    gobjGlobalData.CompanyTab = 0
                Else
                    If gObjReportValues.DummyReport = True Then
                        If BuildRecordset("qryReportPS66", blnSinglePrinter) Then
                            Dim rptP66 As New rptps66
                            mobjReport = rptP66
                            SetGroupBy("qryReportPS66", mobjReport.DataDefinition.Groups)
                            blnSuccess = True

                        End If
                    Else

                        If BuildRecordset("qryReportPS66", blnSinglePrinter) Then
                            Dim rprPs66 As New rptps66
                            mobjReport = rprPs66
                            SetGroupBy("qryReportPS66", mobjReport.DataDefinition.Groups)
                            PS66init(DirectCast(mobjReport, rptps66))
                            blnSuccess = True

                        End If
                    End If
                End If

            Case glng_R163_P45_PLAIN_PAPER
                If BuildRecordset("qryReportP45PlainPaper", blnSinglePrinter) Then
                    Dim rprP45PlainPaper As New rptp45plainpaper
                    mobjReport = rprP45PlainPaper
                    blnSuccess = True

                End If
            Case glng_R164_P46_EX_PAT
                If BuildRecordset("qryReportP46ExPat", blnSinglePrinter) Then
                    Dim rprP46Expat As New rptp46expat
                    mobjReport = rprP46Expat
                    blnSuccess = True
                End If
            Case glng_R165_P46_EX_PAT_STATUS '3 version 9
                If BuildRecordset("qryReportStatusP46ExPat", blnSinglePrinter) Then
                    Dim rprStatusP46Expat As New rptstatusp46expat
                    mobjReport = rprStatusP46Expat
                    StatusP46ExPatInit(rprStatusP46Expat)

                    blnSuccess = True
                End If
            Case glng_R166_NI_NUMBER_EXCEPTION
                If BuildRecordset("qryReportNINumberException", blnSinglePrinter) Then
                    Dim rprNiNumEx As New rptninumberexception
                    mobjReport = rprNiNumEx

                    NIDOBInit(DirectCast(mobjReport, rptninumberexception))
                    blnSuccess = True
                End If

            Case glng_R168_START_DOC_NOT_RECEIVED
                If BuildRecordset("qryReportStartDocNotReceived", blnSinglePrinter) Then
                    Dim rptstartdoc As New rptstartdocsnotreceived
                    mobjReport = rptstartdoc
                    blnSuccess = True
                End If

            Case glng_R169_P46_PENSION_STATUS 'changed from P46 for 2012 release
                If BuildRecordset("qryReportStatusP6Pension", blnSinglePrinter) Then
                    Dim rprStatusP46Pension As New rptstatusp46pension
                    mobjReport = rprStatusP46Pension


                    StatusP46PensionInit(DirectCast(mobjReport, rptstatusp46pension))
                    blnSuccess = True
                End If


            ' mblnErLiability is True while the recordset is built and is cleared only after the
            ' report has been set up; when BuildRecordset returns False it stays True.
            Case glng_R170_EMPLOYER_LIABILITY
                mblnErLiability = True
                If BuildRecordset("qryReportEmployerLiability", blnSinglePrinter) Then
                    Dim rprErLiability As New rptEmployerLiability
                    mobjReport = rprErLiability

                    ERLiabilityInit(DirectCast(mobjReport, rptEmployerLiability))
                    blnSuccess = True
                    mblnErLiability = False
                End If
            Case glng_R171_MACHINE_SEAL
                If BuildRecordset("qryReportAddressPayslip", blnSinglePrinter) Then
                    Dim rprMachSeal As New rptMachineSeal
                    mobjReport = rprMachSeal
                    SetGroupBy("qryReportAddressPayslip", mobjReport.DataDefinition.Groups)
                    MachineSealInit(DirectCast(mobjReport, rptMachineSeal))
                    blnSuccess = True
                End If

            Case glng_R173_PDV_CHANGES
                blnSinglePrinter = True 'used to be false - was not showing preview screen
                If BuildRecordset("qryReportPDVChanges", blnSinglePrinter) Then
                    Dim rptPDVChanges As New rptPDVChanges
                    mobjReport = rptPDVChanges

                    PDVChangesInit(DirectCast(mobjReport, rptPDVChanges))
                    blnSuccess = True

                End If
            ' The payments export reuses the IR remittance query: ReportId is switched to
            ' glng_R82_IR_REMITTANCE and GlobalReport set True, and both changes remain after the
            ' branch, so the printer-table lookup below uses the R82 number. TaxPeriodStart is
            ' overwritten with the export start before BuildHMRCPaymentsExport runs. Only
            ' HMRCPaymentsExport is reset afterwards.
            Case glng_R190_HMRC_PAYMENTS_EXPORT
                gObjReportValues.ReportId = glng_R82_IR_REMITTANCE
                gObjReportValues.GlobalReport = True
                gObjReportValues.HMRCPaymentsExport = True
                If BuildRecordset("qryReportIRRemittance", blnSinglePrinter) Then
                    gObjReportValues.TaxPeriodStart = gObjReportValues.HMRCPaymentsExportStart
                    Dim blnPopulatePaidToHMRCAutomatically As Boolean = gObjReportValues.HMRCPaymentsExportPopulatePaidToHMRCAutomatically

                    BuildHMRCPaymentsExport(blnPopulatePaidToHMRCAutomatically)

                    ' The branch returns False even after a successful export and marks the run as
                    ' cancelled, so no report follows the export.
                    blnSuccess = False
                    mblnReportCancelled = True
                End If
                gObjReportValues.HMRCPaymentsExport = False

            ' An unknown ReportId shows a message and returns False, leaving mobjReport unchanged.
            Case Else

                MsgBox("Report does not exist.", MsgBoxStyle.Exclamation, My.Application.Info.Title)
        End Select

        If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
            MsgBox("end of select ")
        End If

        ' The printer block runs whenever mobjReport holds a report object; it tests mobjReport,
        ' not blnSuccess. ResetPrinterName starts False and is set True only when the engine does
        ' not keep the configured printer name.
        If Not mobjReport Is Nothing Then
            gobjGlobalData.ResetPrinterName = False
            objReports = New clsReports
            If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                MsgBox("instance of report collection")
            End If
            ' With WinDefPrinter on, a non-empty CrystalPrinter is applied together with the paper
            ' size, bin and duplex stored in gobjGlobalData; a CrystalPrinter of Nothing applies
            ' all four settings from the Windows default printer. An empty but non-Nothing
            ' CrystalPrinter changes nothing, so the report keeps its designed print options.
            If gobjGlobalData.CurrentConfiguration.WinDefPrinter = True Then
                If Not gobjGlobalData.CrystalPrinter Is Nothing Then
                    If gobjGlobalData.CrystalPrinter.Length > 0 Then
                        If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                            MsgBox("From crystal printer obj. set WIn deafault printer ")
                        End If

                        mobjReport.PrintOptions.PrinterName = gobjGlobalData.CrystalPrinter

                        ' The engine's PrinterName is read back after the assignment; if it
                        ' differs from CrystalPrinter, the name is stored as
                        ' OriginalDefaultPrinter, ResetPrinterName is set and CrystalPrinter is
                        ' made the Windows default printer.
                        If gobjGlobalData.CrystalPrinter <> mobjReport.PrintOptions.PrinterName Then
                            gobjGlobalData.OriginalDefaultPrinter = gobjGlobalData.CrystalPrinter
                            gobjGlobalData.ResetPrinterName = True
                            SetWinDefaultPrinter(gobjGlobalData.CrystalPrinter, False)
                        End If
                        If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                            MsgBox("From crystal printer obj. set paper size ")
                        End If
                        ' The loop scans the paper sizes of the printer objPD is bound to, the
                        ' Windows default, and assigns the RawKind that equals
                        ' gobjGlobalData.PaperSize. With a stored value of 9 the size is applied
                        ' only when that printer lists a size whose RawKind is 9; when nothing
                        ' matches the report keeps its own paper size.
                        For intPrinter = 0 To objPD.PrinterSettings.PaperSizes.Count - 1
                            If gobjGlobalData.PaperSize = objPD.PrinterSettings.PaperSizes(intPrinter).RawKind Then
                                mobjReport.PrintOptions.PaperSize = objPD.PrinterSettings.PaperSizes(intPrinter).RawKind
                            End If
                        Next
                        If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                            MsgBox("From crystal printer obj. set paper bin ")
                        End If
                        ' When no paper bin is stored, the default printer's default paper source
                        ' is used instead.
                        If gobjGlobalData.PaperBin Is Nothing Then
                            mobjReport.PrintOptions.PaperSource = objPD.DefaultPageSettings.PaperSource.RawKind
                        Else
                            mobjReport.PrintOptions.PaperSource = gobjGlobalData.PaperBin
                        End If
                        If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                            MsgBox("From crystal printer obj. set duplex ")
                        End If
                        mobjReport.PrintOptions.PrinterDuplex = gobjGlobalData.Duplex
                    End If
                Else

                    If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                        MsgBox("setting to Win default printer. set printer")
                    End If
                    ' With no configured printer at all, name, paper size, paper source and duplex
                    ' are all copied from the Windows default printer's settings.
                    mobjReport.PrintOptions.PrinterName = objPD.PrinterSettings.PrinterName

                    If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                        MsgBox("setting to Win default printer.set Papersize")
                    End If

                    mobjReport.PrintOptions.PaperSize = objPD.DefaultPageSettings.PaperSize.RawKind
                    If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                        MsgBox("setting to Win default printer.set PaperSource")
                    End If
                    mobjReport.PrintOptions.PaperSource = objPD.DefaultPageSettings.PaperSource.RawKind
                    If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                        MsgBox("setting to Win default printer.set Duplex")
                    End If
                    mobjReport.PrintOptions.PrinterDuplex = objPD.DefaultPageSettings.PrinterSettings.Duplex
                End If
            Else
                If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                    MsgBox("report ID" & gObjReportValues.ReportId)
                End If
                ' With WinDefPrinter off, the Report row whose ReportNumber equals ReportId is
                ' fetched, and the current user's saved printer, duplex, paper source and paper
                ' size for that report are requested. When the row is missing, strPrinter stays
                ' empty and the blank/null path below runs.
                If gobjVELRERIX.TorteTecSelectEntityBylng("Report", "ReportNumber", gObjReportValues.ReportId, objReports) = True Then
                    ReturnSavedPrinterValues(gobjGlobalData.CurrentUser.PKUser, objReports.Item(1).PKReport, strPrinter, intDuplexAttrib, intPaperSourceAttrib, intPaperSizeAttrib)
                End If
                If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                    MsgBox("reports" & strPrinter)
                End If
                ' A saved printer name of "null" is treated like an empty one and sends the run to
                ' the blank/null path.
                If strPrinter.Length > 0 And strPrinter <> "null" Then
                    If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                        MsgBox("From Table. Find Printer")
                    End If
                    ' The saved printer must still be among the installed printers; blnExists
                    ' starts False, so a name that is no longer installed is replaced with the
                    ' Windows default printer's name.
                    For Each strKey In (System.Drawing.Printing.PrinterSettings.InstalledPrinters)
                        If strKey = strPrinter Then
                            blnExists = True
                        End If
                    Next
                    If blnExists = False Then
                        If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                            MsgBox("From Table. set Printer")
                        End If
                        strPrinter = objPD.PrinterSettings.PrinterName
                    End If
                    If strPrinter <> objPD.PrinterSettings.PrinterName Then
                        If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                            MsgBox("From Table. set Default Printer")
                        End If
                        ' The Windows default printer is changed to the saved printer only when
                        ' lngMajorMinorVersion is 99; in other versions only the report's
                        ' PrinterName is set.
                        If lngMajorMinorVersion = 99 Then
                            SetWinDefaultPrinter(strPrinter, False)
                        End If
                    End If
                    mobjReport.PrintOptions.PrinterName = strPrinter

                    If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                        MsgBox("From Table. set paper sizes ")
                    End If
                    ' The same RawKind matching as above, but against the saved
                    ' intPaperSizeAttrib; a saved size the printer does not list leaves the
                    ' report's size unchanged.
                    For intPrinter = 0 To objPD.PrinterSettings.PaperSizes.Count - 1
                        If intPaperSizeAttrib = objPD.PrinterSettings.PaperSizes(intPrinter).RawKind Then
                            mobjReport.PrintOptions.PaperSize = objPD.PrinterSettings.PaperSizes(intPrinter).RawKind
                        End If
                    Next
                    If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                        MsgBox("From Table. set paper bin " & intPaperSourceAttrib)
                    End If
                    ' strDebug marks the option being set. If the PaperSource assignment raises
                    ' "Specified method is not supported.", the handler sees "papersource" and
                    ' applies the default printer's paper source before resuming.
                    strDebug = "papersource"
                    ' A saved source or duplex of -1 means nothing was stored for it, so the
                    ' report's own value is kept.
                    If intPaperSourceAttrib > -1 Then
                        mobjReport.PrintOptions.PaperSource = intPaperSourceAttrib
                    End If

                    strDebug = "duplex"
                    If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                        MsgBox("From Table. set duplex ")
                    End If
                    If intDuplexAttrib > -1 Then
                        mobjReport.PrintOptions.PrinterDuplex = intDuplexAttrib

                    End If
                    ' For printer names in which IndexOf finds the tested text at a position above
                    ' zero, a duplex or paper source still at -1 is set to 1.
                    If strPrinter.IndexOf("PDF Pro") > 0 Then
                        If mobjReport.PrintOptions.PrinterDuplex = -1 Then
                            mobjReport.PrintOptions.PrinterDuplex = 1
                        End If
                        If mobjReport.PrintOptions.PaperSource = -1 Then
                            mobjReport.PrintOptions.PaperSource = 1
                        End If
                        If mobjReport.PrintOptions.PrinterDuplex = -1 Then
                            mobjReport.PrintOptions.PrinterDuplex = 1
                        End If
                    End If
                Else        'null or blank
                    ' Without a saved printer, a non-empty CrystalPrinter is used with the stored
                    ' paper size, bin and duplex; the Windows default printer is switched to it
                    ' only in version 99 and only when it differs from the current default.
                    If Not gobjGlobalData.CrystalPrinter Is Nothing Then
                        If gobjGlobalData.CrystalPrinter.Length > 0 Then
                            If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                                MsgBox("From crystal printer obj. set WIn deafault printer ")
                            End If
                            If gobjGlobalData.CrystalPrinter <> objPD.PrinterSettings.PrinterName And lngMajorMinorVersion = 99 Then
                                SetWinDefaultPrinter(gobjGlobalData.CrystalPrinter, False)
                            End If
                            mobjReport.PrintOptions.PrinterName = gobjGlobalData.CrystalPrinter
                            If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                                MsgBox("From crystal printer obj. set paper size ")
                            End If
                            For intPrinter = 0 To objPD.PrinterSettings.PaperSizes.Count - 1
                                If gobjGlobalData.PaperSize = objPD.PrinterSettings.PaperSizes(intPrinter).RawKind Then
                                    mobjReport.PrintOptions.PaperSize = objPD.PrinterSettings.PaperSizes(intPrinter).RawKind
                                End If
                            Next
                            If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                                MsgBox("From crystal printer obj. set paper bin ")
                            End If
                            mobjReport.PrintOptions.PaperSource = gobjGlobalData.PaperBin
                            If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                                MsgBox("From crystal printer obj. set duplex ")
                            End If
                            mobjReport.PrintOptions.PrinterDuplex = gobjGlobalData.Duplex
                        End If
                        If strPrinter.IndexOf("PDF Pro") > 0 Then
                            If mobjReport.PrintOptions.PrinterDuplex = -1 Then
                                mobjReport.PrintOptions.PrinterDuplex = 1
                            End If
                            If mobjReport.PrintOptions.PaperSource = -1 Then
                                mobjReport.PrintOptions.PaperSource = 1
                            End If
                            If mobjReport.PrintOptions.PrinterDuplex = -1 Then
                                mobjReport.PrintOptions.PrinterDuplex = 1
                            End If
                        End If
                    Else    'No values in printing table (0 records)
                        ' With no saved printer and no CrystalPrinter, the Windows default
                        ' printer's name and default page settings are copied one by one; strDebug
                        ' is set to a message before each step so the dev-message boxes show which
                        ' assignment is about to run.
                        If objPD.PrinterSettings.PrinterName.Length > 0 Then

                            strDebug = "Error Setting Printer Name " & objPD.PrinterSettings.PrinterName
                            If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                                MsgBox(strDebug)
                            End If
                            mobjReport.PrintOptions.PrinterName = objPD.PrinterSettings.PrinterName
                            strDebug = "Error Setting Printer Paper Size " & CStr(objPD.DefaultPageSettings.PaperSize.RawKind)
                            If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                                MsgBox(strDebug)
                            End If
                            mobjReport.PrintOptions.PaperSize = objPD.DefaultPageSettings.PaperSize.RawKind
                            strDebug = "Error Setting Printer Paper Source " & CStr(objPD.DefaultPageSettings.PaperSource.RawKind)
                            If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                                MsgBox(strDebug)
                            End If
                            mobjReport.PrintOptions.PaperSource = objPD.DefaultPageSettings.PaperSource.RawKind
                            strDebug = "Error Setting Printer Duplex " & CStr(objPD.DefaultPageSettings.PrinterSettings.Duplex)
                            If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                                MsgBox(strDebug)
                            End If
                            mobjReport.PrintOptions.PrinterDuplex = objPD.DefaultPageSettings.PrinterSettings.Duplex
                            If strPrinter.IndexOf("PDF Pro") > 0 Then
                                If mobjReport.PrintOptions.PrinterDuplex = -1 Then
                                    mobjReport.PrintOptions.PrinterDuplex = 1
                                End If
                                If mobjReport.PrintOptions.PaperSource = -1 Then
                                    mobjReport.PrintOptions.PaperSource = 1
                                End If
                                If mobjReport.PrintOptions.PrinterDuplex = -1 Then
                                    mobjReport.PrintOptions.PrinterDuplex = 1
                                End If
                            End If
                        Else
                            ' An empty default printer name means Windows has no default printer:
                            ' a warning is shown and blnSuccess is cleared, which also skips the
                            ' sub-report step.
                            Call DisplayWarningMessage("You have no default printer set up.")
                            blnSuccess = False
                        End If
                    End If
                End If
            End If
        End If

        ' For the security payslip reports R35 and R92 in versions other than 99, the Windows
        ' default printer is set to strPrinter and the saved paper size is applied again.
        ' strPrinter holds a saved-table value only when WinDefPrinter is off; on the
        ' WinDefPrinter path it is still the empty string here.
        If lngMajorMinorVersion <> 99 And (gObjReportValues.ReportId = glng_R35_SECURITY_PAYSLIPS Or gObjReportValues.ReportId = glng_R92_SAGE_SECURITY_PAYSLIP) Then
            SetWinDefaultPrinter(strPrinter, False)
            For intPrinter = 0 To objPD.PrinterSettings.PaperSizes.Count - 1
                If intPaperSizeAttrib = objPD.PrinterSettings.PaperSizes(intPrinter).RawKind Then
                    mobjReport.PrintOptions.PaperSize = objPD.PrinterSettings.PaperSizes(intPrinter).RawKind
                End If
            Next
        End If

        If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
            MsgBox("subreports")
        End If
        ' Only a successful report reaches SetSubReports; a False return cancels the report only
        ' when AbortForEmptySubReport agrees, so a report with an empty sub-report can still be
        ' shown.
        If blnSuccess Then
            'SetSubReports makes data available
            If Not SetSubReports(mobjReport) Then
                'remember, setsubreports performs setdata.
                'if setsubreports returns false no data was returned and this has been verified
                'no error opening databse connection etc
                If AbortForEmptySubReport() Then
                    blnSuccess = False
                End If
            End If
        End If
        If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
            If Not mobjReport Is Nothing Then
                ' PaperOrientation 2 is the landscape value of Crystal's PaperOrientation
                ' enumeration; these message boxes only report the final orientation and paper
                ' size when the dev-message folder exists.
                If mobjReport.PrintOptions.PaperOrientation = 2 Then
                    MsgBox("paper size constant = " & CStr(mobjReport.PrintOptions.PaperSize))
                End If
            End If
        End If
        If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
            If Not mobjReport Is Nothing Then
                If mobjReport.PrintOptions.PaperOrientation = 2 Then
                    MsgBox("Landscape orientation")
                Else
                    MsgBox("Potrait orientation")
                End If
            End If
        End If
        ' The result is assigned and Exit Function leaves before the handler label, so the handler
        ' runs only after an error.
        PrepareReport = blnSuccess
        Exit Function

L8:

        ' The handler continues at the statement after the one that failed for a fixed set of
        ' errors, so a failed print-option assignment leaves that option as it was and the rest of
        ' the setup goes on.
        If Err.Description = "Specified method is not supported." Then
            If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                MsgBox("caught error")
            End If
            ' Only the paper-source step gets a fallback value; for any other step with this
            ' message the assignment is skipped. strDebug keeps "papersource" until it is set to
            ' "duplex", so the fallback also covers errors raised between those two points.
            If strDebug = "papersource" Then
                mobjReport.PrintOptions.PaperSource = objPD.DefaultPageSettings.PaperSource.RawKind
            End If
            Resume Next

        End If
        ' Error 13 is the Visual Basic type-mismatch error; it is skipped in the same way, leaving
        ' the failed assignment undone.
        If Err.Number = 13 Then
            Resume Next
        End If
        ' The upper-cased message is kept in strCrystalPrinter so the text searches that follow
        ' match regardless of case.
        strCrystalPrinter = UCase(Err.Description)

        ' Memory access errors reported by the engine are skipped, and the message is shown only
        ' when the dev-message folder exists.
        If strCrystalPrinter.IndexOf(UCase("Attempted to read or write protected memory")) > 0 Then
            If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                MsgBox(Err.Description)
            End If
            Resume Next
        End If

        ' Invalid printer errors and any message mentioning the Crystal Reports engine namespace
        ' are skipped, so a printer the engine rejects leaves the report's previous printer
        ' settings in place.
        If strCrystalPrinter.IndexOf(UCase("Invalid printer specified")) > 0 Or Err.Description.IndexOf("CrystalDecisions.CrystalReports.Engine") > 0 Then
            If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                MsgBox(Err.Description)
            End If
            Resume Next

        End If
        ' Index-out-of-range errors, such as a Sections index that a layout does not have, are
        ' skipped the same way, so the suppression step for that section is lost but the report is
        ' still prepared.
        If Err.Description = "Index was outside the bounds of the array." Then
            If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                MsgBox(Err.Description)
            End If
            Resume Next
        End If
        ' Any other error is re-raised to the caller with its number and message; when the source
        ' is this application's own assembly it is replaced with "modReports." so the caller can
        ' tell which module raised it.
        If Err.Source = My.Application.Info.AssemblyName Then Err.Source = "modReports."
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function
End Module
