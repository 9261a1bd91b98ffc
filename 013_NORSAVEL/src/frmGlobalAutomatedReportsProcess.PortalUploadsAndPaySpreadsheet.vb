' Uploads payroll reports to a portal for rows of a report grid, and builds the column titles for
' a pay spreadsheet. Each DataGridViewRow carries the report number, company PK and report engine
' in named cells, and its status cell is rewritten through UpdateDGVRStatus as each step finishes.
' Company-level rows run one report to a PDF and upload it. Employee-level rows fetch an employee
' set with GetEmployeesForProcessing and hand each employee to the P45, P60 or PDF upload routine.
' Errors from the portal calls collect in the ByRef message list passed down the chain.
' BuildPaySpreadsheet calls BuildTitles and then BuildPayFile, passing the header strings and
' collections between them.
Imports NORMEVEX
Imports BRASAVEL
Imports DORVAVO
Imports DORVAVO.Datasets.Standard
Imports DORVAVO.Datasets.Extended
Imports TelreNia1718
Imports GalneRen
Imports GalneRen.Reports.clsReports
Imports SolviDex

Partial Friend Class frmGlobalAutomatedReportsProcess
    Inherits System.Windows.Forms.Form


#Region "Portal"

    ''' <summary>
    ''' Runs one company-level report to a PDF, protects it, and uploads it as a single portal
    ''' Report. Returns False when the report fails to run, the company row cannot be read, the
    ''' upload fails or an exception is thrown; otherwise True.
    ''' </summary>
    Private Function PortalCompanyReport(ByVal vintLastCoPK As Integer, ByVal vdgvR As DataGridViewRow, _
                                         ByRef rlsBLLError As List(Of clsBLLMessage)) As Boolean

        '# Variables #######################
        Dim blnResult As Boolean = True

        '# Objects #########################
        Dim drCompany As dstCompany.tblCompanyRow
        Dim dtCompany As dstCompany.tblCompanyDataTable
        ' Nothing else in this method assigns this value, so the GetPayslipType call is where it
        ' is filled, and that call has to come before ProcessReport uses it.
        Dim intReportNumber As Integer

        Dim objMessage As New clsBLLMessage
        Dim objBLLCompany As BRASAVEL.clsCompany
        Dim objPLLEmail As New NORMEVEX.Email.clsEmail
        Dim objPLLReports As New GalneRen.Payroll.clsSelectionEmailReport
        Dim objPortalReport As CyteFen.clsPortalReport
        Dim objPortalData As BRASAVEL.Classes.WebAPI.Standard.Report
        Dim lstPortalData As List(Of BRASAVEL.Classes.WebAPI.Standard.Report)

        '# Main ############################

        '? Values
        Dim strSelection As String
        Dim strEOFPeriod As String
        Dim strPDFReportLocation As String

        '? Convention
        strSelection = ""
        strEOFPeriod = ""
        ' ProcessReport receives this and the PDF path is then read by ProtectPDF and
        ' CovertFileToBytes, so ProcessReport is expected to fill it.
        strPDFReportLocation = ""

        objPortalReport = New CyteFen.clsPortalReport()
        objBLLCompany = New BRASAVEL.clsCompany()
        dtCompany = New dstCompany.tblCompanyDataTable()
        objPortalData = New BRASAVEL.Classes.WebAPI.Standard.Report()
        lstPortalData = New List(Of BRASAVEL.Classes.WebAPI.Standard.Report)

        ' Any exception, including a failed CInt on a grid cell or on the tax period combos, sets
        ' the result to False and is only displayed, not added to rlsBLLError.
        Try

            '# Link generation #############################################

            ' Set the correct report for the report called
            ' -------------------------------------------
            ' Get report enum PKs where needed for PDFs
            ' Call relevant procedure for latest CoPK.

            Call GetPayslipType(CInt(vdgvR.Cells("lngReportNumber").Value), CInt(vdgvR.Cells("lngFKCompany").Value), CType(vdgvR.Cells("lngEnumAction").Value, GalneRen.Reports.Enums.ReportAction), intReportNumber)

            ' Check for company change
            ' ------------------------
            Call CheckForCompanyChange(vintLastCoPK, vdgvR, rlsBLLError)
            ' The status is set after the company change check, so the row shows "Running
            ' Report..." while ProcessReport runs.
            Call UpdateDGVRStatus(vdgvR, "Running Report...")

            ' An employee argument of 0 runs the report for the whole company, whereas
            ' UploadPDFReportToPortal passes the employee's PK in the same position.
            If ProcessReport(intReportNumber, False, True, CInt(vdgvR.Cells("lngFKCompany").Value), 0, CInt(vdgvR.Cells("lngEnumReportEngine").Value), strPDFReportLocation) Then

                ' Add password protection to pdf
                Call ProtectPDF(True, strPDFReportLocation, CInt(vdgvR.Cells("lngFKCompany").Value))

                ' Get current company's details
                ' -----------------------------
                If objBLLCompany.GetCompanyRow(CInt(vdgvR.Cells("lngFKCompany").Value), dtCompany) Then

                    ' Move record from datatable to datarow
                    ' It is expected that 1 row will be returned.
                    drCompany = dtCompany.Rows(0)

                    ' Employee, department, location and division are all 0 here, and
                    ' lngenmReportType is 2, against 3 for the per-employee upload.
                    objPortalData.lngReportID = intReportNumber
                    objPortalData.lngWFKEmployee = 0
                    ' CInt on the combo text throws for blank or non-numeric text, which the Catch
                    ' turns into a False result.
                    objPortalData.lngStartTaxWM = CInt(Me.cboStart.Text)
                    objPortalData.lngenmReportType = 2
                    ' The bytes are read after ProtectPDF has run, so the uploaded file is the
                    ' protected PDF.
                    objPortalData.bytReport = GalneRen.Generic.clsIO.CovertFileToBytes(strPDFReportLocation)
                    ' The company key sent to the portal comes from the company row's
                    ' lngWPKCompany, not from the grid's lngFKCompany.
                    objPortalData.lngWFKCompany = drCompany.lngWPKCompany
                    objPortalData.lngenmPayFrequency = Me.DerivePayFrequency("")
                    objPortalData.lngEndTaxWM = CInt(Me.cboEnd.Text)
                    objPortalData.lngWFKDepartment = 0
                    objPortalData.lngWFKLocation = 0
                    objPortalData.lngWFKDivision = 0
                    ' The tax year is fixed at 1718 and is not read from the grid row or the
                    ' combos; the per-employee upload does not set this field or the upload date
                    ' at all.
                    objPortalData.lngTaxYear = CInt("1718")
                    objPortalData.dtmUploadDate = DateTime.Now
                    ' The list holds exactly one Report, since each call builds and adds a single
                    ' object.
                    lstPortalData.Add(objPortalData)

                    ' Link has been successfully created.
                    If objPortalReport.CreatePortalReport(lstPortalData, gobjGlobalData.CurrentUser.PKUser, rlsBLLError) Then
                        Call UpdateDGVRStatus(vdgvR, "Successfully Sent")
                    Else
                        ' On a failed upload the row's status is left unchanged here, still
                        ' showing "Running Report...".
                        blnResult = False
                    End If

                Else
                    blnResult = False
                    ' Reached only when GetCompanyRow returns False.
                    Call UpdateDGVRStatus(vdgvR, "Failed to submit report")
                End If

            Else
                ' The report did not run; no status or message is set here.
                blnResult = False
            End If

        Catch ex As Exception
            blnResult = False
            gobjMessage.DisplayExceptionError(ex)
        End Try

        ' blnResult starts as True, so it stays True only if every branch above succeeded.
        PortalCompanyReport = blnResult


    End Function

    ''' <summary>
    ''' Runs an employee-level report for each selected employee. Report 163 goes to the P45 upload
    ''' for leavers only, report 172 goes to the P60 upload, and other reports become a PDF upload. It
    ''' always returns True; outcomes show in the row status and rlsBLLError.
    ''' </summary>
    Private Function PortalEmployeeReport(ByVal vintLastCoPK As Integer, ByVal vdgvR As DataGridViewRow, _
                                          ByRef rlsBLLError As List(Of clsBLLMessage)) As Boolean

        '# Variables #######################
        Dim blnResult As Boolean = True
        Dim intReportNumber As Integer

        '# Objects #########################

        Dim objMessage, objErrors As clsBLLMessage
        Dim objPLLEmail As New NORMEVEX.Email.clsEmail
        objMessage = New clsBLLMessage
        Dim objBLLEmployee As New BRASAVEL.clsEmployee
        Dim dtEmployee As New dstEmployee.tblEmployeeDataTable
        Dim objValidate As New BRASAVEL.clsValidate
        Dim objPLLReports As GalneRen.Payroll.clsSelectionEmailReport

        '# VARIABLES #######################
        Dim strSelection As String = ""
        Dim strPeriod As String = ""
        Dim drEmployee As dstEmployee.tblEmployeeRow


        '# MAIN #############################

        '? Link Generation ####################################################

        objPLLReports = New GalneRen.Payroll.clsSelectionEmailReport
        objErrors = New BRASAVEL.clsBLLMessage

        ' An exception ends the loop, so employees after the failing one are not processed; the
        ' exception is only displayed and the function still returns True.
        Try

            ' The report number is read straight from the row here, whereas the company path
            ' passes it through GetPayslipType first.
            intReportNumber = CInt(vdgvR.Cells("lngReportNumber").Value)

            'Update status of report
            Call UpdateDGVRStatus(vdgvR, "Processing Report...")

            ' When no employees can be fetched, no upload runs and the row keeps "Processing
            ' Report...".
            If Me.GetEmployeesForProcessing(vdgvR, dtEmployee) Then

                ' Every upload call writes to the same grid row, so its final status reflects the
                ' last employee that set one. For example, with three employees on report 163
                ' where only the first is a leaver, the row shows the first leaver's outcome.
                For Each drEmployee In dtEmployee.Rows

                    ' Only run P45 for leavers.
                    If IsP45PlainPaperReport(intReportNumber) Then

                        ' Non-leavers are skipped without any status change or message.
                        If objBLLEmployee.IsEmployeeLeaver(drEmployee) Then
                            Call UploadP45ToPortal(vdgvR, drEmployee, rlsBLLError)
                        End If

                    Else

                        If IsP60ElectronicReport(intReportNumber) Then

                            Call UploadP60ToPortal(vdgvR, drEmployee, rlsBLLError)

                        Else

                            ' Any report number other than 163 or 172 goes to the generic PDF
                            ' upload, one run of the report per employee.
                            Call UploadPDFReportToPortal(intReportNumber, vdgvR, drEmployee, rlsBLLError)

                        End If

                    End If

                Next

            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        PortalEmployeeReport = blnResult

    End Function

    ''' <summary>
    ''' Fills rdtEmployee with the employees to report on and returns the result of the employee
    ''' query. Non-specialist users get the level selected in the main form's company tree, and
    ''' specialists get the whole company from the grid row.
    ''' </summary>
    Private Function GetEmployeesForProcessing(ByVal vdgvR As DataGridViewRow, _
                                               ByRef rdtEmployee As dstEmployee.tblEmployeeDataTable) As Boolean

        Dim rintDFKCompany As Integer
        Dim renmLevel As modEnums.qgDisplayLevelsEnum
        Dim renmDivLevel As modEnums.qgDisplayLevelsEnum
        Dim rlngFKDivision As Integer
        Dim renmLocLevel As modEnums.qgDisplayLevelsEnum
        Dim rlngFKLocation As Integer
        Dim rblnResult As Boolean = True
        Dim objCompuTree As System.Windows.Forms.TreeNode
        Dim objFrmMain As frmMain
        Dim objFormCollection As FormCollection
        Dim lngDepartment, lngDivision, lngLocation As Integer
        Dim strTarget As String
        Dim objBLL As New BRASAVEL.clsEmployee

        If gobjGlobalData.Specialist = False Then

            ' frmMain is looked up by name among the open forms; if it is not open, or no tree
            ' node is selected, a NullReferenceException is thrown to the caller's Try.
            objFormCollection = Application.OpenForms
            objFrmMain = objFormCollection("frmMain")

            objCompuTree = objFrmMain.tvwCompany.SelectedNode

            ' This result is not checked before the query below, which replaces rblnResult.
            rblnResult = ExtractLevelsFromTag(objCompuTree.Tag, renmLevel, rintDFKCompany, renmDivLevel, rlngFKDivision, renmLocLevel, rlngFKLocation)

            ' Originally incorrectly just used the company pk
            ' Now reads the currently selected level in the treeview and uses this when populating the email list.

            ' Set the Dept/div/loc values based on on the selected level in the treeview
            strTarget = CType(objCompuTree.Tag, String)
            ' Fills the department, division and location PKs from the levels and the node's tag
            ' text; a value that is not above 0 counts as not selected.
            Call ReturnDeptDivLocPK(renmLevel, renmDivLevel, renmLocLevel, lngDepartment, lngDivision, lngLocation, strTarget)

            '# Population ################
            ' Get employee datarows according to selection
            If lngDepartment > 0 Then
                ' Department is checked first, then location, then division, then company. For
                ' example, a tag giving division 12 and location 5 selects by location 5.
                rblnResult = objBLL.GetRowsByFKDepartment(lngDepartment, rdtEmployee)
            Else
                If lngLocation > 0 Then
                    rblnResult = objBLL.GetRowsByFKLocation(lngLocation, rdtEmployee)
                Else
                    If lngDivision > 0 Then
                        rblnResult = objBLL.GetRowsByFKDivision(lngDivision, rdtEmployee)
                    Else
                        ' The company fallback uses the grid row's company PK, not rintDFKCompany
                        ' from the tag.
                        rblnResult = objBLL.GetRowsByFKCompany(CInt(vdgvR.Cells("lngFKCompany").Value), rdtEmployee)
                    End If

                End If
            End If

            ' Covers specialists
        Else
            ' Specialists always get every employee of the row's company.
            rblnResult = objBLL.GetRowsByFKCompany(CInt(vdgvR.Cells("lngFKCompany").Value), rdtEmployee)
        End If

        GetEmployeesForProcessing = rblnResult

    End Function

    ''' <summary>
    ''' Sends one employee's P45 to the portal when the company has portal synchronisation set to 1,
    ''' writing the outcome to the row status. It returns True on every path, so callers see results
    ''' only in the status and rlsMessage.
    ''' </summary>
    Private Function UploadP45ToPortal(ByVal vdgvR As DataGridViewRow, _
                                        ByVal drEmployee As dstEmployee.tblEmployeeRow, _
                                        ByRef rlsMessage As List(Of clsBLLMessage)) As Boolean

        '# Variables ############################
        Dim blnResult As Boolean = True

        '# Objects ##############################
        Dim objBLL As New CyteFen.clsPortalReport
        Dim drCompany As dstCompany.tblCompanyRow
        Dim dtCompany As dstCompany.tblCompanyDataTable
        Dim objCompany As New BRASAVEL.clsCompany
        Dim lstP45Data As List(Of Integer)


        '# Main #################################

        dtCompany = New dstCompany.tblCompanyDataTable

        ' Get current company's details
        ' -----------------------------
        If objCompany.GetCompanyRow(CInt(vdgvR.Cells("lngFKCompany").Value), dtCompany) Then

            ' Move record from datatable to datarow
            ' It is expected that 1 row will be returned.
            drCompany = dtCompany.Rows(0)

            ' Only achieve if portal synchronisation is enabled
            If drCompany.lngenmPortalSynchronisation = 1 Then

                lstP45Data = New List(Of Integer)
                ' The portal is given the employee's lngWPKEmployee, not lngPKEmployee.
                lstP45Data.Add(drEmployee.lngWPKEmployee)
                ' The message count is taken before the call so a failure can show the message the
                ' call added. For example, 2 messages before and 3 after shows the one at index 2;
                ' a Nothing list counts as 0.
                Dim intMessageCount As Integer = If(rlsMessage Is Nothing, 0, rlsMessage.Count)

                If objBLL.CreateP45Report(lstP45Data, gobjGlobalData.CurrentUser.PKUser, rlsMessage) Then
                    Call UpdateDGVRStatus(vdgvR, "Successfully Sent")
                Else
                    ' If the call added no message, the generic failure text is shown instead.
                    If rlsMessage IsNot Nothing AndAlso rlsMessage.Count > intMessageCount Then
                        Call UpdateDGVRStatus(vdgvR, rlsMessage(rlsMessage.Count - 1).MessageDescription)
                    Else
                        Call UpdateDGVRStatus(vdgvR, "Failed to submit report")
                    End If
                End If

            Else

                ' Any value other than 1 in lngenmPortalSynchronisation blocks the upload.
                Call UpdateDGVRStatus(vdgvR, "Synchronisation not enabled for company")
            End If

        Else
            ' Reached only when GetCompanyRow returns False.
            Call UpdateDGVRStatus(vdgvR, "Error retrieving company")
        End If

        UploadP45ToPortal = blnResult

    End Function

    ''' <summary>
    ''' Sends one employee's P60 to the portal when the company has portal synchronisation set to 1.
    ''' It returns True on every path.
    ''' </summary>
    Private Function UploadP60ToPortal(ByVal vdgvR As DataGridViewRow, _
                                       ByVal drEmployee As dstEmployee.tblEmployeeRow, _
                                       ByRef rlsMessage As List(Of clsBLLMessage)) As Boolean

        '# Variables ############################
        Dim blnResult As Boolean = True

        '# Objects ##############################
        Dim objBLL As New CyteFen.clsPortalReport
        Dim drCompany As dstCompany.tblCompanyRow
        Dim dtCompany As dstCompany.tblCompanyDataTable
        Dim objCompany As New BRASAVEL.clsCompany
        Dim lstP60Data As List(Of Integer)


        '# Main #################################

        dtCompany = New dstCompany.tblCompanyDataTable

        ' Get current company's details
        ' -----------------------------
        If objCompany.GetCompanyRow(CInt(vdgvR.Cells("lngFKCompany").Value), dtCompany) Then

            ' Move record from datatable to datarow
            ' It is expected that 1 row will be returned.
            drCompany = dtCompany.Rows(0)

            ' Only achieve if portal synchronisation is enabled
            If drCompany.lngenmPortalSynchronisation = 1 Then

                lstP60Data = New List(Of Integer)
                lstP60Data.Add(drEmployee.lngWPKEmployee)

                ' Unlike the P45 call, this call also takes the company's lngWPKCompany. On
                ' failure no status is set here, so the row keeps its earlier text.
                If objBLL.CreateP60Report(drCompany.lngWPKCompany, lstP60Data, gobjGlobalData.CurrentUser.PKUser, rlsMessage) Then
                    Call UpdateDGVRStatus(vdgvR, "Successfully Sent")
                End If

            Else
                ' Any value other than 1 in lngenmPortalSynchronisation blocks the upload.
                Call UpdateDGVRStatus(vdgvR, "Synchronisation not enabled for company")
            End If

        Else
            Call UpdateDGVRStatus(vdgvR, "Error retrieving company")
        End If

        UploadP60ToPortal = blnResult

    End Function

    ''' <summary>
    ''' Runs the report for one employee to a PDF, protects it, and uploads it as a type 3 portal
    ''' Report when the company has portal synchronisation set to 1. Returns False only when the
    ''' report fails to run; in that case it adds an error to rlsBLLError, which must not be
    ''' Nothing, and sets no row status.
    ''' </summary>
    Private Function UploadPDFReportToPortal(ByVal lngReportNumber As Integer, _
                                            ByVal vdgvR As DataGridViewRow, _
                                            ByVal drEmployee As dstEmployee.tblEmployeeRow, _
                                            ByRef rlsBLLError As List(Of clsBLLMessage)) As Boolean


        '# VARIABLES #######################
        Dim blnResult As Boolean = True
        Dim strPDFReportLocation As String = ""

        '# OBJECTS ##########################
        Dim drCompany As dstCompany.tblCompanyRow
        Dim drReports As dstxPortalReport.tblPortalReportRow
        Dim dtCompany As dstCompany.tblCompanyDataTable
        Dim dtReports As dstxPortalReport.tblPortalReportDataTable
        Dim objMessage As clsBLLMessage
        Dim objBLLCompany As BRASAVEL.clsCompany
        Dim objErrors As List(Of clsBLLMessage)
        Dim objBLLMessage As clsBLLMessage
        Dim objPortalReport As CyteFen.clsPortalReport
        Dim objPortalData As BRASAVEL.Classes.WebAPI.Standard.Report
        Dim lstPortalData As List(Of BRASAVEL.Classes.WebAPI.Standard.Report)
        Dim objPortalSelect As GalneRen.Reports.clsPortalReport

        dtReports = New dstxPortalReport.tblPortalReportDataTable()
        drReports = dtReports.NewRow()
        objPortalReport = New CyteFen.clsPortalReport()
        objPortalSelect = New GalneRen.Reports.clsPortalReport()
        objBLLCompany = New BRASAVEL.clsCompany()
        dtCompany = New dstCompany.tblCompanyDataTable
        objMessage = New clsBLLMessage
        objErrors = New List(Of clsBLLMessage)
        objBLLMessage = New clsBLLMessage
        ' A new Report object and list are built on each call, so each employee is uploaded in its
        ' own request.
        objPortalData = New BRASAVEL.Classes.WebAPI.Standard.Report()
        lstPortalData = New List(Of BRASAVEL.Classes.WebAPI.Standard.Report)

        '# MAIN #############################

        ' Process report returning PDF file to folder
        ' -------------------------------------------

        If ProcessReport(lngReportNumber, False, True, CInt(vdgvR.Cells("lngFKCompany").Value), drEmployee.lngPKEmployee, CInt(vdgvR.Cells("lngEnumReportEngine").Value), strPDFReportLocation) Then

            ' Add password protection to pdf
            Call ProtectPDF(False, strPDFReportLocation, drEmployee.lngPKEmployee)

            ' Get current company's details
            ' If company record retrieved ok...
            If objBLLCompany.GetCompanyRow(CInt(vdgvR.Cells("lngFKCompany").Value), dtCompany) Then

                ' Move record from datatable to datarow
                ' It is expected that 1 row will be returned.
                drCompany = dtCompany.Rows(0)

                ' Only achieve if portal synchronisation is enabled
                If drCompany.lngenmPortalSynchronisation = 1 Then

                    objPortalData.lngReportID = lngReportNumber
                    ' The portal employee key is lngWPKEmployee, not the lngPKEmployee used to run
                    ' the report.
                    objPortalData.lngWFKEmployee = CType(drEmployee.lngWPKEmployee, Integer)
                    objPortalData.lngStartTaxWM = CInt(cboStart.Text)
                    objPortalData.lngEndTaxWM = CInt(cboEnd.Text)
                    ' Report type 3 marks the per-employee upload, against 2 in the company
                    ' upload.
                    objPortalData.lngenmReportType = 3
                    ' The bytes are read after ProtectPDF has run, so the protected file is
                    ' uploaded.
                    objPortalData.bytReport = GalneRen.Generic.clsIO.CovertFileToBytes(strPDFReportLocation)
                    objPortalData.lngenmPayFrequency = Me.DerivePayFrequency("")
                    objPortalData.lngWFKDepartment = 0
                    objPortalData.lngWFKLocation = 0
                    objPortalData.lngWFKDivision = 0
                    objPortalData.lngWFKCompany = drCompany.lngWPKCompany
                    lstPortalData.Add(objPortalData)

                    ' Link has been successfully created.
                    If objPortalReport.CreatePortalReport(lstPortalData, gobjGlobalData.CurrentUser.PKUser, rlsBLLError) Then
                        Call UpdateDGVRStatus(vdgvR, "Successfully Sent")
                    Else
                        ' A failed upload still returns True; any detail is left to what the call
                        ' put in rlsBLLError.
                        Call UpdateDGVRStatus(vdgvR, "Failed to submit report")
                    End If

                Else

                    ' The PDF has already been produced and protected by the time this check
                    ' fails.
                    Call UpdateDGVRStatus(vdgvR, "Synchronisation not enabled for company")

                End If

            Else
                Call UpdateDGVRStatus(vdgvR, "Error retrieving company")
            End If

        Else
            ' A fresh message object is built on each call, so repeated failures add separate
            ' entries.
            objBLLMessage.MessageDescription = "Failed to Run Report"
            objBLLMessage.MessageType = BRASAVEL.clsEnum.enmMessageType.Error
            rlsBLLError.Add(objBLLMessage)

            blnResult = False
        End If

        UploadPDFReportToPortal = blnResult


    End Function

    ''' <summary>
    ''' No return type is declared, so the Boolean comes back as Object and the callers' If
    ''' statements convert it.
    ''' </summary>
    Private Function IsP45PlainPaperReport(ByVal intReportNumber As Integer)
        ' Returns true if the report number given is the p45 plain paper report
        ' ---------------------------------------------------------------------
        Dim blnResult As Boolean = True

        ' The starting True is always replaced by this comparison.
        If intReportNumber = 163 Then
            blnResult = True
        Else
            blnResult = False
        End If

        IsP45PlainPaperReport = blnResult
    End Function

    ''' <summary>
    ''' No return type is declared, so the Boolean comes back as Object and the callers' If
    ''' statements convert it.
    ''' </summary>
    Private Function IsP60ElectronicReport(ByVal intReportNumber As Integer)
        ' Returns true if the report number given is the p60 electronic report
        ' ---------------------------------------------------------------------
        Dim blnResult As Boolean = True

        ' The starting True is always replaced by this comparison.
        If intReportNumber = 172 Then
            blnResult = True
        Else
            blnResult = False
        End If

        IsP60ElectronicReport = blnResult
    End Function

#End Region


#Region "Details - SECTION"

    ''' <summary>
    ''' Refills lstCompanies with the companies available to the current user in the selected
    ''' section.
    ''' </summary>
    Private Sub cboSection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSection.SelectedIndexChanged

        ' Repopulate company list when section changed
        Dim objLstBox As clsListBox = New clsListBox()
        Try
            ' The event can fire while the combo is being filled during loading; until
            ' mblnPopulated is set, the list is left alone.
            If Me.mblnPopulated Then
                objLstBox.lstControl = Me.lstCompanies
                ' SelectedValue is passed as it stands, with the list box wrapper passed both as
                ' the target and as an argument.
                objLstBox.PopulateCompaniesByUserAndSection(objLstBox, Me.cboSection.SelectedValue, gobjGlobalData.CurrentUser.PKUser)

            Else
                ' Waiting for form to finish loading...

            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

#End Region

#Region "Passwords"
    Private Function CheckAndSetPasswordsForCompany() As Boolean

        CheckAndSetPasswordsForCompany = True

        Dim intLastCompanyPK As Integer
        Dim objBLLCompany As New BRASAVEL.clsCompany
        Dim dtCompanys As New dstCompany.tblCompanyDataTable
        Dim strSelectedCoPk As String = ""

        intLastCompanyPK = 0

        Try

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try


    End Function

#End Region


#Region "Filters and sorts"

    Private Function PrepareReportValues() As Boolean
        ' Cycles through the sorts populated in the grid column and passes the relevant values to the report value class
        ' ------------------------------------------------------------------------------------------------------------
        Dim blnResult As Boolean
        Dim strCodes As String
        Dim strCode As String

        Try

            ' SelectionCode is a comma-separated list of codes, handled one code per loop pass.
            strCodes = gObjReportValues.SelectionCode

            ' The loop ends only when strCodes becomes empty, so it depends on GetNextStr taking
            ' the next code off strCodes on each call. For example, "03,04" gives "03" and then
            ' "04".
            Do Until Len(strCodes) = 0

                strCode = GetNextStr(strCodes, ",")
                PopRptValByCode(strCode)

            Loop

            ' For reports 82 and 129, codes 03 and 04 are applied even when the selection omits
            ' them; repeating a code only reassigns the same values.
            If gObjReportValues.ReportId = 82 Or gObjReportValues.ReportId = 129 Then
                PopRptValByCode("03")
                PopRptValByCode("04")
            End If

            ' Population of the rest of the variables are done elsewhere.
            blnResult = True

        Catch ex As Exception
            ' On an exception blnResult keeps its default of False.
            gobjMessage.DisplayExceptionError(ex)
        End Try

        PrepareReportValues = blnResult


    End Function

    Private Function PopRptValByCode(ByVal vstrCode As String) As Boolean
        ' Gets the info for the passed code and stores it in the correct variable
        ' -----------------------------------------------------------------------

        Dim blnResult As Boolean
        Dim strValue As String = ""
        Dim objRDDL As VELRERIX.clsReportDeptDivLocs
        Dim objRptBll As VELRERIX.clsReports
        Dim objItem As DataItem
        Dim intSectionId As Integer
        Dim intSelected As Integer
        Dim objLocation As VELRERIX.clsReportDeptDivLoc

        Try

            ' Pay frequency and tax period are the only codes that set a value here; the other
            ' listed codes match but change nothing.
            Select Case vstrCode

                Case "01" ' Department
                Case "02" ' Division
                Case "03", "36", "109" ' Pay Frequency
                    gObjReportValues.PayFrequency = strValue
                Case "04", "59" ' Tax period
                    ' Only non-blank combo text is copied, so a blank combo leaves the earlier
                    ' value in gObjReportValues.
                    If cboStart.Text <> "" Then gObjReportValues.TaxPeriodStart = Me.cboStart.Text
                    If cboEnd.Text <> "" Then gObjReportValues.TaxPeriodEnd = Me.cboEnd.Text

                Case "05" ' Employment Status
                Case "06" ' Employee Classfication 1
                Case "07" ' Employee Classfication 2
                Case "08" ' Employee Classfication 3
                Case "67" ' Employee Classfication 4
                Case "60" ' Employee Classfication 5
                Case "50" ' Employee Classfication 6

            End Select

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns True only when both BuildTitles and BuildPayFile succeed; any other outcome leaves
    ''' the default False.
    ''' </summary>
    Public Function BuildPaySpreadsheet(ByVal strFilePath As String, ByVal strFileName As String, _
                                     ByVal lngPKCompany As Integer, ByVal strCompanyName As String) As Boolean

        Dim colAdditions As VELRERIX.clsAdditionDeductions
        Dim colCompanys As VELRERIX.clsCompanys
        Dim colDeductions As VELRERIX.clsAdditionDeductions
        Dim colPensionFunds As VELRERIX.clsPensionFunds
        Dim objDataItem As DataItem
        Dim intI As Integer
        Dim lngRowI As Long
        Dim objCompany As VELRERIX.clsCompany

        Dim strExtension As String = ""

        Dim blnIncludeHoursOnPaySpreadsheet As Boolean = False

        Dim strAddition As String = ""
        Dim strDeduction As String = ""
        Dim strPension As String = ""

        Try

            ' BuildTitles replaces these with new collections through its ByRef parameters.
            colAdditions = New VELRERIX.clsAdditionDeductions()
            colDeductions = New VELRERIX.clsAdditionDeductions()
            colPensionFunds = New VELRERIX.clsPensionFunds()

            ' A "TALMEVIK DEV MSG" folder beside the executable turns on modal progress boxes that
            ' block until dismissed.
            If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                MsgBox("Before Build Titles")
            End If

            ' blnIncludeHoursOnPaySpreadsheet is still False here, so no "(HOURS)" columns are
            ' added on this path.
            If BuildTitles(strAddition, strDeduction, strPension, colAdditions, colDeductions, colPensionFunds, lngPKCompany, blnIncludeHoursOnPaySpreadsheet) Then

                If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                    MsgBox("Before build pay file")
                End If

                If BuildPayFile(strAddition, strDeduction, strPension, colAdditions, colDeductions, colPensionFunds, lngPKCompany, strCompanyName, strExtension, blnIncludeHoursOnPaySpreadsheet, strFilePath, strFileName) Then
                    BuildPaySpreadsheet = True

                Else
                    ' Inner Pay File Error Caught
                End If

                ' Inner Build Titles Error caught
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Function

    ''' <summary>
    ''' Appends comma-led column titles for the company's additions, deductions and pension funds to
    ''' the ByRef strings, without clearing them first, so callers pass empty strings. It refills
    ''' the three collections for BuildPayFile and returns False only on an exception.
    ''' </summary>
    Public Function BuildTitles(ByRef rstrAdditions As String, _
                                 ByRef rstrDeductions As String, ByRef rstrPensions As String, _
                                 ByRef rcolAdditions As VELRERIX.clsAdditionDeductions, _
                                 ByRef rcolDeductions As VELRERIX.clsAdditionDeductions, _
                                 ByRef rcolPensionfunds As VELRERIX.clsPensionFunds, _
                                 ByVal vlngPKCompany As Integer, _
                                 ByVal vblnIncludeHoursOnPaySpreadsheet As Boolean) As Boolean


        BuildTitles = True

        Dim intI As Integer
        Dim objDataItem As VELRERIX.clsAdditionDeduction
        Dim objPensionFund As VELRERIX.clsPensionFund

        Try


            ' Get Additions Deductions and retirements for a company

            rcolAdditions = New VELRERIX.clsAdditionDeductions()
            ' Each collection is recreated before gobjVELRERIX fills it for the company.
            gobjVELRERIX.TorteTecSelectAdditionsForCompany(vlngPKCompany, rcolAdditions)
            rcolDeductions = New VELRERIX.clsAdditionDeductions()
            gobjVELRERIX.TorteTecSelectDeductionsForCompany(vlngPKCompany, rcolDeductions)
            rcolPensionfunds = New VELRERIX.clsPensionFunds()
            gobjVELRERIX.TorteTecSelectPensionFundsForCompany(vlngPKCompany, rcolPensionfunds)

            For Each objDataItem In rcolAdditions.CollectionObj
                ' Commas are removed from names so a title cannot split into extra columns; for
                ' example, "Car, fuel" becomes ",Car fuel".
                rstrAdditions &= "," & Replace(objDataItem.Description, ",", "")

                ' A gross-up addition gets a second column. For example, "Bonus" gives
                ' ",Bonus,Bonus (Gross)".
                If objDataItem.GrossUp Then
                    rstrAdditions &= "," & Replace(objDataItem.Description & " (Gross)", ",", "")
                End If

                If vblnIncludeHoursOnPaySpreadsheet Then
                    ' An "(HOURS)" column follows an addition only when hours are requested and
                    ' its OptionalRate is above 0; the title keeps a leading space after the
                    ' comma.
                    If CType(objDataItem, VELRERIX.clsAdditionDeduction).OptionalRate > CType(0, Decimal) Then
                        rstrAdditions &= ", (HOURS)"
                    End If
                End If
            Next

            For Each objDataItem In rcolDeductions.CollectionObj
                rstrDeductions &= "," & Replace(objDataItem.Description, ",", "")
            Next

            ' Each fund gives three columns. For example, "Fund A" gives ",Fund A EE,Fund A AVC
            ' EE,Fund A ER".
            For Each objPensionFund In rcolPensionfunds.CollectionObj
                rstrPensions &= "," & Replace(objPensionFund.PensionFundName, ",", "") & " EE"
                rstrPensions &= "," & Replace(objPensionFund.PensionFundName, ",", "") & " AVC EE"
                rstrPensions &= "," & Replace(objPensionFund.PensionFundName, ",", "") & " ER"
            Next


        Catch ex As Exception
            ' The strings may already hold part of the titles when an exception is caught here.
            BuildTitles = False
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Function

#End Region


End Class
