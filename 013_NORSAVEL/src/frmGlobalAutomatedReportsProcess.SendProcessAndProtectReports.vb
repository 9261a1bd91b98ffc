' Runs automated payroll reports for a company and delivers them to employees. SendEmployeeReport
' picks the employee set from the main form's company tree selection or the grid row's company.
' For each employee it builds the email text and calls ProcessReport to render that employee's
' file. It then password-protects the file with ProtectPDF and, unless exporting, validates and
' sends the email. ProcessReport fills the shared gObjReportValues object from the grid row, the
' period combos and the pay frequency radio buttons, then either builds a spreadsheet or runs one
' of two report paths, and clears that shared object when done. Progress and failures go to the
' grid row's status cell and to a message list passed by reference.
Imports BRASAVEL
Imports GalneRen.Payroll
Imports VELRERIX
Imports DORVAVO
Imports NORMEVEX.Email
Imports TelreNia1718.Classes

Partial Friend Class frmGlobalAutomatedReportsProcess
    Inherits System.Windows.Forms.Form

#Region "Generate Login Codes Tab"

#Region "Process Reports Button"

    ''' <summary>
    ''' Returns True when the last pass of the per-employee loop found every employee processed; P45
    ''' reports are judged instead by whether at least one email went out. vdgvR supplies the
    ''' company, report number, name, action and engine cells. rstrAttachmentLocation is the
    ''' per-employee file path that ProcessReport fills and SendEmail attaches. rlsBLLError collects
    ''' messages for the caller. Exceptions are shown to the user and not rethrown, so the result
    ''' keeps whatever value it had at that point.
    ''' </summary>
    Private Function SendEmployeeReport(ByVal vintLastCoPK As Integer, ByVal vdgvR As DataGridViewRow, ByRef rstrAttachmentLocation As String, ByRef rlsBLLError As List(Of BRASAVEL.clsBLLMessage), ByVal vblnExport As Boolean) As Boolean
        'Tries to email every employee at a company
        Dim blnReturn As Boolean = True
        Dim objEmail As New NORMEVEX.Email.clsEmail
        Dim lngDeptPK As Integer
        Dim lngDivPK As Integer
        Dim lngLocPK As Integer
        Dim lngPayslipType As Integer
        Dim lngSentEmailCounter As Integer
        Dim objBLLMessage As New BRASAVEL.clsBLLMessage
        Dim objEmailMessage As BRASAVEL.clsEmailMessage
        Dim objSelection As clsSelectionEmailReport
        Dim objBLLEmployee As New BRASAVEL.clsEmployee
        Dim dstEmployees As New DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeDataTable
        Dim objForms As FormCollection
        Dim frmMainFrm As frmMain
        Dim objBLLReport As BRASAVEL.clsReport
        Dim objEmployeeRow As DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeRow
        Dim objBLLValidate As New BRASAVEL.clsValidate
        Dim strEmailSubject As String = ""
        Dim strEmailBody As String = ""
        Dim trvNode As TreeNode
        Dim objBLLCompany As BRASAVEL.clsCompany
        Dim blnResult As Boolean
        Dim _lngCounter As Integer
        Dim _blnSuccessfullyEmailed As Boolean
        Dim enmLevel1 As modEnums.qgDisplayLevelsEnum
        Dim intLevel1PK As Integer
        Dim enmLevel2 As modEnums.qgDisplayLevelsEnum
        Dim intLevel2PK As Integer
        Dim enmLevel3 As modEnums.qgDisplayLevelsEnum
        Dim intLevel3PK As Integer
        Dim _strLevelAllowed As String

        objSelection = New GalneRen.Payroll.clsSelectionEmailReport
        objEmailMessage = New BRASAVEL.clsEmailMessage
        objBLLCompany = New BRASAVEL.clsCompany
        objBLLReport = New BRASAVEL.clsReport
        ' _lngCounter counts employees whose report was produced, and is compared with the
        ' employee row count to build the result.
        _lngCounter = 0

        Try
            UpdateDGVRStatus(vdgvR, "Processing Report...")


            ' With exactly one company selected, the main form's company tree selection narrows
            ' the employees; with several selected, the whole company is used. The main form must
            ' be open under the name frmMain with a selected node, otherwise the resulting
            ' exception lands in the Catch below and the loop never runs.
            If lstCompanies.SelectedItems.Count = 1 Then
                'If only single company selected then check for any deptdivloc selection
                objForms = System.Windows.Forms.Application.OpenForms
                frmMainFrm = DirectCast(objForms("frmMain"), frmMain)

                trvNode = frmMainFrm.tvwCompany.SelectedNode

                ' The selected node's Tag is split into three level types and keys, and the raw
                ' Tag is also passed on to ReturnDeptDivLocPK.
                blnReturn = ExtractLevelsFromTag(trvNode.Tag, enmLevel1, intLevel1PK, enmLevel2, intLevel2PK, enmLevel3, intLevel3PK)
                _strLevelAllowed = trvNode.Tag

                ' Department is tried before location, and location before division; if none
                ' resolves to a positive key, the grid row's company is used. For example, keys
                ' giving division 4 and location 9 load only the location's employees.
                ReturnDeptDivLocPK(enmLevel1, enmLevel2, enmLevel3, lngDeptPK, lngDivPK, lngLocPK, _strLevelAllowed)

                If lngDeptPK > 0 Then
                    objBLLEmployee.GetRowsByFKDepartment(lngDeptPK, dstEmployees)
                ElseIf lngLocPK > 0 Then
                    objBLLEmployee.GetRowsByFKLocation(lngLocPK, dstEmployees)
                ElseIf lngDivPK > 0 Then
                    objBLLEmployee.GetRowsByFKDivision(lngDivPK, dstEmployees)
                Else
                    objBLLEmployee.GetRowsByFKCompany(vdgvR.Cells("lngFKCompany").Value, dstEmployees)
                End If

            Else
                'Brings back all employees not just with the PK.
                objBLLEmployee.GetRowsByFKCompany(vdgvR.Cells("lngFKCompany").Value, dstEmployees)
            End If

            'Exclude Company ONLY reports from email
            If objBLLReport.IsCompanyOnlyReport(vdgvR.Cells("lngReportNumber").Value) = False Then
                ' Each employee is handled on its own: a failure for one adds a message and the
                ' loop moves on. GetPayslipType and the email text lookup run again on every pass
                ' with the same grid values.
                For Each objEmployeeRow In dstEmployees.Rows

                    'Get the type of print to get ie what print style youd like to use
                    GetPayslipType(vdgvR.Cells("lngReportNumber").Value, vdgvR.Cells("lngFKCompany").Value, vdgvR.Cells("lngEnumAction").Value, lngPayslipType)

                    'Send an email to the employee
                    objSelection.strUserDisplayName = gobjGlobalData.CurrentUser.DisplayName
                    objSelection.intStartPeriod = cboStart.Text
                    objSelection.intFKCompany = vdgvR.Cells("lngFKCompany").Value
                    objSelection.strReportName = vdgvR.Cells("strReportName").Value
                    objSelection.intPKEmployee = objEmployeeRow.lngPKEmployee
                    ' The selection object carries the values that ProcessEmailPlaceholders
                    ' applies to the subject and body; cboStart.Text is converted implicitly to
                    ' the period number.
                    objSelection.enmPayFrequency = DerivePayFrequency()

                    ' The subject and body are looked up for the grid row's company on every pass,
                    ' before this employee's placeholders are applied.
                    objEmailMessage.GetEmailMessageByFeatureAndRecipient(Enums.Recipient.Employee,
                                                                         Enums.EmailFunction.GlobalAutomatedReports,
                                                                         vdgvR.Cells("lngFKCompany").Value,
                                                                         strEmailSubject, strEmailBody)

                    'Process the email placeholders
                    objEmail.ProcessEmailPlaceholders(False, objSelection, strEmailSubject, strEmailBody)

                    'ProcessReport Specific Employee Pay Cycle
                    _blnSuccessfullyEmailed = ProcessReport(lngPayslipType, False, True, vdgvR.Cells("lngFKCompany").Value, objEmployeeRow.lngPKEmployee, vdgvR.Cells("lngEnumReportEngine").Value, rstrAttachmentLocation)
                    ' ProcessReport, called just above, gets the payslip type as its report id and
                    ' export set to True, and writes the output path into rstrAttachmentLocation.
                    ' Only when it succeeds is the file protected, the email considered and the
                    ' counter advanced.
                    If _blnSuccessfullyEmailed Then

                        'Protect pdf
                        ProtectPDF(False, rstrAttachmentLocation, objEmployeeRow.lngPKEmployee)

                        ' In export mode the file is produced and counted, but no email is sent
                        ' and the result is set to False for this pass. ProtectPDF was given
                        ' False, so the employee's own password is used and the file stays
                        ' unprotected when that password is blank.
                        If vblnExport = False Then
                            'Send the email to the employee if check against subject body successful
                            blnResult = CheckEmailSubjectAndMessageIsValid(strEmailSubject, strEmailBody, objBLLCompany.GetCompanyName(vdgvR.Cells("lngFKCompany").Value), rlsBLLError)
                            ' A failed subject and body check skips the send for this employee
                            ' without setting the result to False here.
                            If blnResult Then
                                blnResult = objBLLValidate.ValidEmail(objEmployeeRow.strEmailAddress)

                                If blnResult = True Then

                                    ' After sending, the attachment path is cleared and a new
                                    ' email object is created, so the next employee starts with
                                    ' neither. lngSentEmailCounter is what the P45 check after the
                                    ' Try relies on.
                                    objEmail.SendEmail(vdgvR.Cells("lngFKCompany").Value, strEmailSubject, strEmailBody, objEmployeeRow.strEmailAddress, rlsBLLError, rstrAttachmentLocation)
                                    rstrAttachmentLocation = ""


                                    lngSentEmailCounter += 1
                                    objEmail = New NORMEVEX.Email.clsEmail

                                Else

                                    ' An invalid address leaves the produced file unsent and marks
                                    ' the result False, though the check at the end of this pass
                                    ' can overwrite it.
                                    objBLLMessage.MessageDescription = "Invalid Employee Email Address"
                                    objBLLMessage.MessageType = BRASAVEL.clsEnum.enmMessageType.Error
                                    rlsBLLError.Add(objBLLMessage)
                                    blnReturn = False

                                End If

                            End If


                        Else
                            blnReturn = False
                        End If

                        _lngCounter = _lngCounter + 1

                    End If

                    ' This runs on every pass, so the result is set by the last employee's pass.
                    ' With 3 employees all succeeding, pass 1 adds "Processed 1 of 3" with False,
                    ' pass 2 adds "Processed 2 of 3", and pass 3 reaches 3 and adds "Successfully
                    ' Sent" with True. Reports whose name contains p45 in any case skip the
                    ' progress message and keep the value from the branches above.
                    If _lngCounter <> dstEmployees.Rows.Count Then
                        ' Check to make sure this report doesnt contain "P45" in the name 
                        If vdgvR.Cells("strReportName").Value.ToString().ToLower().Contains("p45") = False Then
                            objBLLMessage.MessageDescription = "Processed " & _lngCounter & " of " & dstEmployees.Rows.Count
                            objBLLMessage.MessageType = BRASAVEL.clsEnum.enmMessageType.Information
                            rlsBLLError.Add(objBLLMessage)
                            blnReturn = False
                        End If
                    Else
                        objBLLMessage.MessageDescription = "Successfully Sent "
                        objBLLMessage.MessageType = BRASAVEL.clsEnum.enmMessageType.Information
                        rlsBLLError.Add(objBLLMessage)
                        blnReturn = True
                    End If

                Next
            Else

                ' Company-only reports are never run per employee, so no file is produced and the
                ' function returns False.
                objBLLMessage.MessageDescription = "Report is company only. Cannot email to employee."
                objBLLMessage.MessageType = BRASAVEL.clsEnum.enmMessageType.Error
                rlsBLLError.Add(objBLLMessage)
                blnReturn = False

            End If


        Catch ex As Exception
            ' Errors are shown to the user rather than thrown; the P45 check below still runs
            ' afterwards.
            gobjMessage.DisplayExceptionError(ex)
        End Try

        'Set the report as completed even though some emails might have failed.
        If vdgvR.Cells("strReportName").Value.ToString().ToLower().Contains("p45") Then

            ' For reports whose name contains p45, the earlier result is replaced: one sent email
            ' is enough for True, and none gives a failure message. Sending only happens when not
            ' exporting, so an export-mode P45 run always ends False here.
            If lngSentEmailCounter > 0 Then

                blnReturn = True

            Else

                objBLLMessage.MessageDescription = "Failed to Run Report"
                objBLLMessage.MessageType = BRASAVEL.clsEnum.enmMessageType.Error
                rlsBLLError.Add(objBLLMessage)
                blnReturn = False

            End If

        End If

        Return blnReturn
    End Function

    ''' <summary>
    ''' Processes the required report
    ''' </summary>
    ''' <param name="vlngReportId"></param>
    ''' <param name="vblnYTD"></param>
    ''' <returns></returns>
    Private Function ProcessReport(
                            ByVal vlngReportId As Integer, ByVal vblnYTD As Boolean,
                            ByVal vblnExport As Boolean, ByVal vlngPKCompany As Integer,
                            ByVal vlngPKEmployee As Integer,
                            ByVal vlngenmReportEngine As Integer,
                            ByRef rstrPDFExportLocation As String) As Boolean
        'vlngPKEmployee is passed to email the report off to them directly
        Dim blnReturn As Boolean = True
        ' Builds the shared gObjReportValues for one report run and produces the output file,
        ' returning True on success. vblnYTD starts the tax period at 1, and vlngPKEmployee above
        ' zero sets the employee id. rstrPDFExportLocation receives the full output path for the
        ' caller to protect and attach. A missing company row returns False; exceptions are
        ' displayed and leave the result as last set.
        Try
            Dim blnPrintPreview As Boolean
            Dim strPayFrequency As String
            Dim objLUPayFrequencys As VELRERIX.clsLUPayFrequencys
            Dim objRptDeptDivLocs As VELRERIX.clsReportDeptDivLocs
            Dim objReports As VELRERIX.clsReports
            Dim objCompanyRow As DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow
            Dim objEmployeeRow As DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeRow
            Dim dstReports As New DataSet
            Dim strPDFExportDirectory As String = ""
            Dim strPDFExportFileName As String = ""
            Dim strPayFrequencyAbv As String = ""
            Dim strReportName As String = ""
            Dim strEmployeeNumber As String = ""
            Dim strStaffNumber As String = ""
            Dim objBLLCompany As New BRASAVEL.clsCompany
            Dim dstCompany As New DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable
            Dim lngCount As Integer
            Dim objBLLEmployee As New BRASAVEL.clsEmployee
            Dim dstEmployees As New DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeDataTable
            Dim objLUPayFrequency As VELRERIX.clsLUPayFrequency
            Dim objRptDeptDivLoc As VELRERIX.clsReportDeptDivLoc
            Dim strCompanyPK As String
            Dim intEmployeePK As Integer
            Dim intEmployeeNumber As Integer
            Dim intStaffNumber As Integer

            ' Cleared so a value from an earlier run does not carry into this one.
            gobjGlobalData.NoDataForReport = False

            If objBLLCompany.GetCompanyRow(vlngPKCompany, dstCompany) Then

                objCompanyRow = dstCompany.Rows(0)
                ' A new global report value object is created for each run and set back to Nothing
                ' at the end, so code reading it between these points sees only this run's
                ' settings.
                gObjReportValues = New clsReportValues
                With gObjReportValues
                    .Export = vblnExport
                    .ExportPDF = vblnExport
                    .AutomatedReports = True
                    .ReportId = vlngReportId
                    .CompanyId = vlngPKCompany

                    ' The employee id is only set for a positive key; otherwise it keeps whatever
                    ' default a new clsReportValues has.
                    If vlngPKEmployee > 0 Then .EmployeeId = vlngPKEmployee
                    .CompanyName = objCompanyRow.strCompanyName
                    ' blnPrintPreview is never assigned in this method, so it holds the Boolean
                    ' default False.
                    .PrintPreview = blnPrintPreview
                    .ExcludeAlreadyEmailed = False

                    .IncAlreadyPrinted = True

                    'If process Reports button has been pressed then run the report using the new DLL
                    If vlngenmReportEngine = 0 And vlngReportId <> 195 Then
                        ' A selection code is only built for engine 0 with a report id other than
                        ' 195. In other cases the object keeps its default selection code, which
                        ' the "09" test further down reads.
                        .SelectionCode = BuildReportSelectionCode()
                    End If

                    ' All three grouping levels default to Company and are replaced only by a
                    ' stored setting for this report whose company matches vlngPKCompany; when
                    ' several match, the last one read wins.
                    objRptDeptDivLocs = New VELRERIX.clsReportDeptDivLocs
                    'Set Department, Division and Location here (mod without all reports in Company, Department, Divison or Location commboboxes)

                    .GroupByLvl1 = "Company"
                    .GroupByLvl2 = "Company"
                    .GroupByLvl3 = "Company"

                    If gobjVELRERIX.TorteTecSelectEntityByFK("ReportDeptDivLoc", "Report", vlngReportId, objRptDeptDivLocs) Then

                        For Each objRptDeptDivLoc In objRptDeptDivLocs.CollectionObj
                            'Check if Company selected at Company selection stage equals that selected at company tree node selection.
                            'If 2 different companys are selected this record isnt relevant
                            If objRptDeptDivLoc.FKCompany = vlngPKCompany Then

                                .GroupByLvl1 = objRptDeptDivLoc.LevelCbo1
                                .GroupByLvl2 = objRptDeptDivLoc.LevelCbo2
                                .GroupByLvl3 = objRptDeptDivLoc.LevelCbo3

                            End If

                        Next

                    End If

                    'Set Pay frequency for report
                    DerivePayFrequency(strPayFrequency)

                    ' DerivePayFrequency just above fills strPayFrequency with the label, such as
                    ' Weekly or 2-weekly, that goes into the report values.
                    If .ReportId <> 133 Then .PayFrequency = strPayFrequency 'L2P is called tax Free Childcare and doesnt neee a pay period.

                    ' A year-to-date run always starts at period 1 while the end still comes from
                    ' cboEnd, so an end period of 6 covers periods 1 to 6; otherwise the run
                    ' covers cboStart to cboEnd.
                    If vblnYTD Then
                        .TaxPeriodStart = 1
                    Else
                        .TaxPeriodStart = cboStart.Text
                    End If

                    .TaxPeriodEnd = cboEnd.Text

                    ' Leavers are included for every report except id 172.
                    If vlngReportId = 172 Then
                        .IncLeavers = False
                    Else
                        .IncLeavers = True
                    End If

                End With

                PopDeptDivLocForRptVal(gObjReportValues)


                'Set up multiple companies for reports
                If InStr(gObjReportValues.SelectionCode, "09") > 0 Then

                    'Ie if access all companies selected then multiple companies printed at same time
                    'Get the HMRC report code information
                    objReports = New VELRERIX.clsReports

                    ' When the selection code contains "09", the grouping is read again from the
                    ' first stored setting for this report and company, overriding the loop above.
                    ' Level values 0 to 3 map to Company, Department, Division and Location; any
                    ' other value leaves that level as it was.
                    If gobjVELRERIX.TorteTecSelectEntityBylng("Report", "ReportNumber", gObjReportValues.ReportId, objReports) Then

                        objRptDeptDivLocs = New VELRERIX.clsReportDeptDivLocs

                        If gobjVELRERIX.TorteTecSelectReportDeptDivLocByReportCompany(vlngPKCompany, objReports.Item(1).PKReport, objRptDeptDivLocs) Then

                            'Check what Dept Div Loc is set up against the report and set the values  accordingly
                            'If multiple Locations, Divisions, whatever are available to the user then this needs to be accommodated
                            'for here
                            Select Case objRptDeptDivLocs.Item(1).LevelCbo1
                                Case 0 : gObjReportValues.GroupByLvl1 = "Company"
                                Case 1 : gObjReportValues.GroupByLvl1 = "Department"
                                Case 2 : gObjReportValues.GroupByLvl1 = "Division"
                                Case 3 : gObjReportValues.GroupByLvl1 = "Location"
                            End Select

                            Select Case objRptDeptDivLocs.Item(1).LevelCbo2
                                Case 0 : gObjReportValues.GroupByLvl2 = "Company"
                                Case 1 : gObjReportValues.GroupByLvl2 = "Department"
                                Case 2 : gObjReportValues.GroupByLvl2 = "Division"
                                Case 3 : gObjReportValues.GroupByLvl2 = "Location"
                            End Select

                            Select Case objRptDeptDivLocs.Item(1).LevelCbo3
                                Case 0 : gObjReportValues.GroupByLvl3 = "Company"
                                Case 1 : gObjReportValues.GroupByLvl3 = "Department"
                                Case 2 : gObjReportValues.GroupByLvl3 = "Division"
                                Case 3 : gObjReportValues.GroupByLvl3 = "Location"
                            End Select

                        End If

                    End If

                End If

                'HMRC has been selected, change it temporarily to run for previous weeks/months if required instead of hmrc weeks if clicked manually
                If vlngReportId = 82 Then


                    ' Report 82 is run for this company alone: MultipleCompanies gets the single
                    ' company key as a string, and SetUpBacsArray is called with a count of 1.
                    lngCount = 1

                    strCompanyPK = vlngPKCompany

                    gObjReportValues.MultipleCompanies = strCompanyPK

                    SetUpBacsArray(lngCount, strCompanyPK)

                End If

                ReturnPayFreqAbriviationFromEnum(DerivePayFrequency(), strPayFrequencyAbv)

                ' The output folder is built from the application directory, company name, pay
                ' frequency abbreviation and start period. For company name Alpha, abbreviation M
                ' and start period 3, it is <app dir>\PDF\Alpha\M3\. CheckAndCreateFolder below
                ' makes sure it exists before anything is written.
                strPDFExportDirectory = My.Application.Info.DirectoryPath & "\PDF\" & objCompanyRow.strCompanyName & "\" & strPayFrequencyAbv & cboStart.Text & "\"

                GetReportName(gObjReportValues.ReportId, strReportName)

                ' Employee and staff numbers are looked up for the file name, together with
                ' company, report, pay frequency and period range.
                BRASAVEL.clsEmployee.GetEmployeeNameandStaffNumber(vlngPKEmployee, strEmployeeNumber, strStaffNumber)

                'Get the PDF filename for export
                strPDFExportFileName = BRASAVEL.Classes.Functions.clsReport.GetPDFFileName(objCompanyRow.lngPKCompany,
                                                                                       objCompanyRow.strClientNumber,
                                                                                       objCompanyRow.strCompanyName,
                                                                                       vlngPKEmployee,
                                                                                       strEmployeeNumber,
                                                                                       strStaffNumber,
                                                                                       gObjReportValues.ReportId,
                                                                                       DerivePayFrequency(),
                                                                                       gObjReportValues.TaxPeriodStart,
                                                                                       gObjReportValues.TaxPeriodEnd)

                'Create a new folder for the pdf file if doesnt exist
                CheckAndCreateFolder(strPDFExportDirectory)

                ' The caller's path and the path the report writes to are the same string, so the
                ' file the caller protects and attaches is the one produced here.
                rstrPDFExportLocation = strPDFExportDirectory & strPDFExportFileName
                gObjReportValues.ExportPDFPath = strPDFExportDirectory & strPDFExportFileName

                gObjReportValues.AutomatedReports = True

                ' Every report except id 24 is marked global.
                If gObjReportValues.ReportId <> 24 Then gObjReportValues.GlobalReport = True

                ' Report 218 produces a spreadsheet through BuildPaySpreadsheet instead of a
                ' report engine. The caller is handed the .csv path, while BuildPaySpreadsheet
                ' gets the directory and the file name with .pdf removed, so a name ending Rpt.pdf
                ' becomes Rpt.csv for the caller. The result stays True because the spreadsheet
                ' call's outcome is not captured.
                If vlngReportId = 218 Then

                    'Replace pdf with csv and export
                    rstrPDFExportLocation = strPDFExportDirectory & strPDFExportFileName.Replace(".pdf", ".csv")
                    strPDFExportFileName = strPDFExportFileName.Replace(".pdf", "")

                    BuildPaySpreadsheet(strPDFExportDirectory, strPDFExportFileName, vlngPKCompany, objCompanyRow.strCompanyName)

                Else

                    ' Engine 1 or report 195 goes through RunReportDll, with the global
                    ' AutomatedReports flag set only for that call. Every other case uses
                    ' InitReport with the shared report values. Either way, that call's result is
                    ' what the caller receives.
                    If vlngenmReportEngine = 1 Or vlngReportId = 195 Then
                        'USED FOR AUTOMATED REPORTS
                        gobjGlobalData.AutomatedReports = True
                        blnReturn = RunReportDll(vlngReportId, dstReports, False)
                        gobjGlobalData.AutomatedReports = False
                    Else
                        'USED FOR AUTOMATED REPORTS
                        blnReturn = InitReport(gObjReportValues)
                    End If
                End If

            Else

                blnReturn = False


            End If

            ' Shared state is cleared after a normal run so the next call starts fresh; if an
            ' exception occurs, these lines are skipped.
            mblnPayslipReport = False
            gObjReportValues = Nothing

        Catch ex As Exception

            gobjMessage.DisplayExceptionError(ex)

        End Try

        Return blnReturn

    End Function


    'Protect pdf with company password or employee password
    Private Function ProtectPDF(ByVal vblnCompanyPassword As Boolean, ByVal vstrPDFLocation As String, ByVal vlngPK As Integer) As Boolean
        ' Applies a password to an existing PDF in place. vlngPK is a company key when
        ' vblnCompanyPassword is True and an employee key otherwise, and that record's stored
        ' email password is used. A missing record or a blank password leaves the file
        ' unprotected. The method still returns True, and any exception is passed up to the
        ' caller.
        Dim blnReturn As Boolean = True

        Try

            Dim objCompanyRow As DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow
            Dim objEmployeeRow As DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeRow
            Dim objBLLCompany As New BRASAVEL.clsCompany
            Dim dstCompany As New DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable
            Dim objEmail As NORMEVEX.Email.clsEmail
            Dim objBLLEmployee As New BRASAVEL.clsEmployee
            Dim dstEmployees As New DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeDataTable

            objEmail = New NORMEVEX.Email.clsEmail

            If vblnCompanyPassword Then

                'Password protect the pdf
                objBLLCompany.GetCompanyRow(vlngPK, dstCompany)

                If dstCompany.Rows.Count > 0 Then

                    objCompanyRow = dstCompany.Rows(0)

                    'password protect pdf if blank password is not entered
                    If objCompanyRow.strEmailPassword <> "" Then
                        'Protect the PDF if required. Just send it off as an email if there is no password
                        objEmail.PasswordProtectPDF(vstrPDFLocation, objCompanyRow.strEmailPassword)

                    End If

                End If

            Else

                'Password protect the pdf
                objBLLEmployee.GetEmployeeRow(vlngPK, dstEmployees)

                If dstEmployees.Rows.Count > 0 Then

                    objEmployeeRow = dstEmployees.Rows(0)

                    'password protect pdf if blank password is not entered
                    If objEmployeeRow.strEmailPassword <> "" Then
                        'Protect the PDF if required. Just send it off as an email if there is no password
                        objEmail.PasswordProtectPDF(vstrPDFLocation, objEmployeeRow.strEmailPassword)

                    End If

                End If

            End If

        Catch ex As Exception
            Throw ex
        End Try

        Return blnReturn

    End Function

    ''' <summary>
    ''' Turns a CSV file into a password-protected XLSX beside it, with the path made by replacing
    ''' .csv with .xlsx, so \PDF\Alpha\pay.csv becomes \PDF\Alpha\pay.xlsx. As in ProtectPDF, the
    ''' flag decides whether vlngPK is a company or an employee key. Only when that record exists
    ''' with a non-blank password is the conversion run and rstrXLSXLocation set; otherwise the
    ''' caller's variable is left as it was. Exceptions propagate and the result is always True.
    ''' </summary>
    Private Function ConvertAndProtectCSV(ByVal vblnCompanyPassword As Boolean, ByVal vstrCSVLocation As String, ByRef rstrXLSXLocation As String, ByVal vlngPK As Integer) As Boolean
        Dim blnReturn As Boolean = True
        Dim strXLSXLocation As String = ""

        Try

            Dim objCompanyRow As DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow
            Dim objEmployeeRow As DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeRow
            Dim objBLLCompany As New BRASAVEL.clsCompany
            Dim dstCompany As New DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable
            Dim objEmail As NORMEVEX.Email.clsEmail
            Dim objBLLEmployee As New BRASAVEL.clsEmployee
            Dim dstEmployees As New DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeDataTable

            objEmail = New NORMEVEX.Email.clsEmail

            strXLSXLocation = vstrCSVLocation.Replace(".csv", ".xlsx")

            If vblnCompanyPassword Then

                'Password protect the file
                objBLLCompany.GetCompanyRow(vlngPK, dstCompany)

                If dstCompany.Rows.Count > 0 Then

                    objCompanyRow = dstCompany.Rows(0)

                    'password protect the file if blank password is not entered
                    If objCompanyRow.strEmailPassword <> "" Then

                        BRASAVEL.clsExport.ConvertCSVToXLSX(vstrCSVLocation, strXLSXLocation, objCompanyRow.strEmailPassword)

                        rstrXLSXLocation = strXLSXLocation

                    End If

                End If

            Else

                'Password protect the file
                objBLLEmployee.GetEmployeeRow(vlngPK, dstEmployees)

                If dstEmployees.Rows.Count > 0 Then

                    objEmployeeRow = dstEmployees.Rows(0)

                    'password protect the file if blank password is not entered
                    If objEmployeeRow.strEmailPassword <> "" Then
                        BRASAVEL.clsExport.ConvertCSVToXLSX(vstrCSVLocation, strXLSXLocation, objEmployeeRow.strEmailPassword)

                        rstrXLSXLocation = strXLSXLocation

                    End If

                End If

            End If

        Catch ex As Exception
            Throw ex
        End Try

        Return blnReturn

    End Function

    ''' <summary>
    ''' Writes the text into the row's strStatus cell so the grid shows progress, which requires a
    ''' column with that name. Always returns True; errors propagate.
    ''' </summary>
    Private Function UpdateDGVRStatus(ByVal vdgvR As DataGridViewRow, ByVal vstrStatus As String) As Boolean
        Dim blnReturn As Boolean = True

        Try
            vdgvR.Cells("strStatus").Value = vstrStatus
        Catch ex As Exception
            Throw ex
        End Try

        Return blnReturn

    End Function

#End Region

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' NavigateWizard gets 1 for the Next button and 2 for the Back button.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click

        NavigateWizard(1)

    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click

        NavigateWizard(2)

    End Sub

    ''' <summary>
    ''' Reads the radio buttons in the order weekly, two-weekly, four-weekly, and falls back to
    ''' monthly when none of those is checked. The enum value is returned and the matching label
    ''' goes to the optional ByRef argument, so callers can take either one. Each call re-reads the
    ''' radios, and ProcessReport and SendEmployeeReport call it several times per run.
    ''' </summary>
    Private Function DerivePayFrequency(Optional ByRef rstrPayFrequency As String = "") As Integer

        Try

            If radWeekly.Checked = True Then
                DerivePayFrequency = Enums.PayFrequency.PayFrequencyWeekly
                rstrPayFrequency = "Weekly"
            ElseIf radTwoWeekly.Checked = True Then
                DerivePayFrequency = Enums.PayFrequency.PayFrequency2Weekly
                rstrPayFrequency = "2-weekly"
            ElseIf radFourWeekly.Checked = True Then
                DerivePayFrequency = Enums.PayFrequency.PayFrequency4Weekly
                rstrPayFrequency = "4-weekly"
            Else
                DerivePayFrequency = Enums.PayFrequency.PayFrequencyMonthly
                rstrPayFrequency = "Monthly"
            End If

        Catch ex As Exception

            gobjMessage.DisplayExceptionError(ex)

        End Try

    End Function

    ''' <summary>
    ''' The Process Reports button only hands off to ProcessAutomatedReports.
    ''' </summary>
    Private Sub btnProcessReports_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcessReports.Click

        ProcessAutomatedReports()

    End Sub

#End Region

End Class
