' Prepares and runs one report from the payroll screens, then optionally submits RTI documents for
' the employees it covered. RunReportDll reads the selected company-tree node in frmMain and the
' tax year combo in frmMDI, and writes them into the global data object. A Select Case on the
' report id fills a fresh clsReportValues with the company, employee and level filters for that
' report, and may stop the run after a validation message. When the run goes ahead, values are
' copied from gObjReportValues and gobjGlobalData onto an EvlaLio.modMain instance, RunReport is
' called, and gObjReportValues is put back. For some statutory-pay ids, employee keys from the
' returned dataset are fetched in batches of 500 and sent as FPS and possibly EPD submissions.
' Normal exits reset the thread culture to en-GB before returning.
Partial Module modReports
    ''' <summary>
    ''' Returns False when there is no main form, when a case blocks the run, when the report was
    ''' cancelled, when the case 186 preparation fails, or when an error reaches LabelError.
    ''' Otherwise it returns RunReport's result, which the RTI steps can replace. rdsDatset receives
    ''' the dataset the run leaves on the per-run values. When objSelection is given, its pay
    ''' frequency key and start pay period replace the tree node's pay details, and the report is
    ''' treated as company-wide.
    ''' </summary>
    Public Function RunReportDll(ByVal vlngReportId As Long, ByRef rdsDatset As DataSet, ByVal vblnGlobalReport As Boolean, Optional ByVal objSelection As GalneRen.Payroll.clsSelectionActivity = Nothing) As Boolean

        Dim vlngPKReport As Long
        Dim vblnMenuReport As Boolean
        Dim vblnRightDefined As Boolean
        Dim vblnFunctionLeft As Boolean
        Dim vblnFunctionLevel As Boolean
        Dim vblnLevelRight As Boolean
        Dim vstrAllCare As String
        Dim vstrDeptCare As String
        Dim vstrDivCare As String
        Dim vstrLocCare As String
        Dim vstrTeamCare As String
        Dim vstrUnitCare As String
        ' These six level variables are filled by modMain.ExtractLevelsFromTag from the selected
        ' node's tag in the Level branches of the Select Case.
        Dim vudtCompanyLevels As qgDisplayLevelsEnum             'Levels package is licensed for
        Dim vintDepartmentLevels As Integer
        Dim vudtDivisionLevels As qgDisplayLevelsEnum
        Dim vintLocationLevels As Integer
        Dim vudtTeamLevels As qgDisplayLevelsEnum
        Dim vintUnitLevels As Integer
        Dim vblnResult As Boolean
        Dim vblnGo As Boolean
        Dim vrowReport As DataRow
        Dim vtblReports As DataTable
        Dim vintRecordCount As Integer
        Dim vlngRecordsProcessed As Long
        ' The same variable is passed to the FPS call and then to the EPD call in the RTI step.
        Dim vlngPKRTISubmission As Long
        Dim vblnSubmitRTI As Boolean
        Dim vblnSubmitEPD As Boolean
        Dim vstrTreeViewKey As String
        Dim vstrNodeTag As String
        Dim vstrNodeName As String
        Dim vblnValid As Boolean
        Dim vblnEmployer As Boolean
        Dim vblnEmployee As Boolean
        Dim vblnLevels As Boolean
        Dim vstrMessage As String
        ' Despite its name, this holds the previous gobjGlobalData.HideErrorMsg value while cases
        ' 186 and 199 run their silent preparation, so that value can be restored afterwards.
        Dim vblnOldDummyReport As Boolean

        Dim vblnActivate As Boolean
        Dim vblnOrigShowEmpFlags As Boolean
        Dim vblnOrigSuppressPayslipIfOnlyPay As Boolean
        Dim strCurrentCompanyLevel As String
        Dim MyForms As FormCollection
        Dim objFrmMain As frmMain
        Dim objFrmMDI As frmMDI
        Dim vblnShowWaiting As Boolean
        ' Receives ReportValues and GlobalData before its RunReport performs the actual run.
        Dim objReportValues As New EvlaLio.modMain
        Dim currentNodeKey As String = ""
        ' Starts from the program-wide gobjGlobalData; the fields set on it below reach the run as
        ' GlobalData.
        Dim objDestination As clsGlobalData = gobjGlobalData


        ' Per-run values built by the Select Case. They are handed to the run as ReportValues, and
        ' their dsDatset and RTIActionAfterPayslip are read after it.
        Dim objReportValues2 As New clsReportValues

        ' Starts True so that report ids without validation go ahead; only the payslip tax
        ' reference check and case 197 set it False.
        vblnGo = True
        ' TopNode takes the first three characters of the node key (for example "Com" or "Emp"),
        ' and Node takes the first five (for example "Level"). Node stays "" for keys shorter than
        ' five characters.
        Dim TopNode As String = ""
        Dim Node As String = ""
        Dim obj As GalneRen.Payroll.clsSelection

        ' Any runtime error below, including one from a missing selected node or a short node key,
        ' jumps to LabelError.
        On Error GoTo LabelError

        ' Cleared here and tested together with vblnGo before the run, so a cancellation from an
        ' earlier run cannot block this one.
        mblnReportCancelled = False

        MyForms = Application.OpenForms
        ' FormCollection returns Nothing for a form name that is not open, so the check below
        ' handles a closed main form.
        objFrmMain = DirectCast(MyForms("frmMain"), frmMain)

        If objFrmMain Is Nothing Then
            ' If you do not have a main form you are never going to get any reports as everything needs to be done through the gui and there are no other forms.

            Exit Function
        Else
            ' If no tree node is selected, this access raises an error and control goes to
            ' LabelError.
            currentNodeKey = objFrmMain.tvwCompany.SelectedNode.Name
        End If


        ' Created on demand because the With block and the copies after the Select Case read from
        ' it.
        If gObjReportValues Is Nothing Then
            gObjReportValues = New clsReportValues
        End If

        ' Several cases below set GlobalReport to True whatever the caller passed here.
        If vblnGlobalReport = True Then
            gObjReportValues.GlobalReport = True
        Else
            gObjReportValues.GlobalReport = False
        End If

        'Get the selected section description
        objFrmMDI = DirectCast(MyForms("frmMDI"), frmMDI)






        ' These node values are written again in the no-selection branch and blanked in the
        ' selection branch.
        objDestination.TreeViewKey = currentNodeKey
        objDestination.NodeTag = CStr(objFrmMain.tvwCompany.SelectedNode.Tag)
        objDestination.NodeName = objFrmMain.tvwCompany.SelectedNode.Name


        ' Assumes combo text of the form start year, separator, end year: the first four
        ' characters give the start year and the last four give the end year.
        objDestination.TaxYearStart = modGeneric.LeftString(objFrmMDI.cboTaxYear.Text, 4)
        objDestination.TaxYearEnd = modGeneric.RightString(objFrmMDI.cboTaxYear.Text, 4)

        If objSelection Is Nothing Then
            objDestination.TreeViewKey = currentNodeKey
            objDestination.NodeTag = CStr(objFrmMain.tvwCompany.SelectedNode.Tag)
            objDestination.NodeName = objFrmMain.tvwCompany.SelectedNode.Name
            ' Pay details are only available when a pay is open on the main form.
            If Not (objFrmMain.Pay Is Nothing) Then
                objDestination.PkPayFreq = GetPayFrequencyPrimaryKey()
                objDestination.PayslipMessage = objFrmMain.Pay.PayslipMessage
                objDestination.PayWM = objFrmMain.Pay.PayWM
            End If
            ' A node key shorter than three characters makes Substring raise an error, which goes
            ' to LabelError.
            TopNode = currentNodeKey.Substring(0, 3)

            ' Guards Substring(0, 5), which would raise an error on a shorter key.
            If currentNodeKey.Length >= 5 Then
                Node = currentNodeKey.Substring(0, 5)
            End If
        Else

            ' Only the selection's pay frequency key and start pay period reach the run; the
            ' selection object itself is not passed on.
            objDestination.PkPayFreq = objSelection.ingFKLUPayFrequency
            objDestination.PayWM = objSelection.intStartPayPeriod

            ' Forcing "Com" sends every case down its company branch, and Node stays "" so no
            ' Level branch is taken.
            TopNode = "Com"
            objDestination.TreeViewKey = ""
            objDestination.NodeTag = ""
            objDestination.NodeName = ""
            objReportValues2.SelectionActivity = True
        End If
        ' With evaluates gObjReportValues once, so dotted members keep referring to this object
        ' even after cases 186 and 199 assign a new object to gObjReportValues.
        With gObjReportValues

            ' For report ids not listed here, vblnGo stays True and objReportValues2 gets no
            ' company or employee id unless the export block after the Select Case supplies one.
            Select Case vlngReportId

                Case 31, 91, 172, 174   'Payslips / Payslip V4 Payslip Dot Matrix / Employer / FPS
                    objReportValues2.CompanyId = gobjGlobalData.CurrentCompany.PKCompany 'dont set company id for selection as this loops the companies in the class.

                    ' A company with no tax reference cannot run these reports. The company form
                    ' is opened on tab 1, CompanyTab is reset to 0 once LoadCompanyFrm returns,
                    ' and vblnGo is set False so nothing runs.
                    If Len(gobjGlobalData.CurrentCompany.TaxRef) = 0 Then
                        vstrMessage = "You must enter a Tax Reference to run this report."
                        Call modGeneric.DisplayValidationMessage(vstrMessage)
                        gobjGlobalData.CompanyTab = 1
                        Call LoadCompanyFrm()
                        vblnGo = False
                        gobjGlobalData.CompanyTab = 0
                    Else
                        With gObjReportValues
                            ' Every branch here sets vblnGo True; the branches differ only in
                            ' which extra values they set.
                            If .DummyReport Then
                                'Do nothing
                                vblnGo = True
                            Else
                                If .GlobalReport Then
                                    vblnGo = True
                                ElseIf TopNode = "Emp" Then
                                    ' For an employee node, both ids are set so the run is limited
                                    ' to the current employee.
                                    objReportValues2.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
                                    objReportValues2.EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee
                                    vblnGo = True
                                ElseIf Node = "Level" Then
                                    'Set Department / Division / Location etc variables
                                    Call PopDeptDivLocForRptVal(gObjReportValues)
                                    'Extract the level
                                    Call modMain.ExtractLevelsFromTag(CStr(objFrmMain.tvwCompany.SelectedNode.Tag), vudtCompanyLevels, vintDepartmentLevels, vudtDivisionLevels, vintLocationLevels, vudtTeamLevels, vintUnitLevels)
                                    vblnGo = True
                                Else
                                    vblnGo = True
                                End If
                            End If
                        End With
                    End If

                ' The Level branch sets no CompanyId. The department, division and location keys
                ' that PopDeptDivLocForRptVal puts on gObjReportValues reach the run through the
                ' copy after the Select Case.
                Case 33, 163 ' PRINT EMPLOYER DECLARATION FORM NO TAX DED

                    If TopNode = "Com" Then
                        objReportValues2.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
                    ElseIf TopNode = "Emp" Then
                        objReportValues2.EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee
                    ElseIf Node = "Level" Then
                        'Set Department / Division / Location etc variables
                        Call PopDeptDivLocForRptVal(gObjReportValues)
                        'Extract the level
                        Call modMain.ExtractLevelsFromTag(CStr(objFrmMain.tvwCompany.SelectedNode.Tag), vudtCompanyLevels, vintDepartmentLevels, vudtDivisionLevels, vintLocationLevels, vudtTeamLevels, vintUnitLevels)
                    End If


                Case 175, 176, 177, 184, 185, 195, 207  'SSP, SMP, SPP, Spine Point report, CSV, Multiples

                    If TopNode = "Com" Then
                        objReportValues2.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
                    ElseIf TopNode = "Emp" Then
                        objReportValues2.EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee
                    End If
                    objReportValues2.CompanyId = gobjGlobalData.CurrentCompany.PKCompany


                Case 181, 189 'ssp global,spp global

                    ' The global flag set here reaches the run because
                    ' objReportValues2.GlobalReport is copied from gObjReportValues after the
                    ' Select Case.
                    .GlobalReport = True
                    objReportValues2.CompanyId = gobjGlobalData.CurrentCompany.PKCompany

                ' The global and multi-company flags are set on both objects. The program-wide
                ' copy is what the later copy reads for GlobalReport.
                Case 182, 183, 214

                    'Set global and multi-company flags
                    .GlobalReport = True
                    .MultiCompany = True
                    objReportValues2.GlobalReport = True
                    objReportValues2.MultiCompany = True

                    objReportValues2.CompanyId = gobjGlobalData.CurrentCompany.PKCompany

                    If TopNode = "Emp" Then
                        objReportValues2.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
                        objReportValues2.EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee
                    ElseIf Node = "Level" Then
                        'Set Department / Division / Location etc variables
                        Call PopDeptDivLocForRptVal(gObjReportValues)
                        'Extract the level
                        Call modMain.ExtractLevelsFromTag(CStr(objFrmMain.tvwCompany.SelectedNode.Tag), vudtCompanyLevels, vintDepartmentLevels, vudtDivisionLevels, vintLocationLevels, vudtTeamLevels, vintUnitLevels)
                    End If

                ' Runs report 82 silently through InitReport to collect the period, due date and
                ' preview settings. Error messages and report display are suppressed during that
                ' call and restored on both outcomes.
                Case 186

                    Dim dlgInitialRun = New clsReportValues
                    With dlgInitialRun
                        .GlobalIRRem = True
                        .GlobalReport = True
                        .TaxYear = modGeneric.LeftString(objFrmMDI.cboTaxYear.Text, 4)
                        .QuarterlyTaxReportFirst = True
                        .ReportId = 82
                        gobjGlobalData.HideReports = True
                        .RunSilently = True
                    End With
                    vblnOldDummyReport = gobjGlobalData.HideErrorMsg
                    gobjGlobalData.HideErrorMsg = True

                    ' If the preparation fails, the function exits and returns False without
                    ' running the report or resetting the culture.
                    If Not InitReport(dlgInitialRun, Nothing) Then
                        gobjGlobalData.HideErrorMsg = vblnOldDummyReport
                        gobjGlobalData.HideReports = False
                        Exit Function
                    Else
                        gobjGlobalData.HideErrorMsg = vblnOldDummyReport
                        dlgInitialRun.RunSilently = False
                        gobjGlobalData.HideReports = False
                        ' From here on, gObjReportValues is the preparation object, so the copies
                        ' after the Select Case read from it. The saved and restored value around
                        ' RunReport is also this object.
                        gObjReportValues = dlgInitialRun
                    End If
                    objReportValues2.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
                    If TopNode = "Emp" Then
                        objReportValues2.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
                        objReportValues2.EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee
                    End If
                    ' The preparation results are copied onto the per-run values. The TaxYear set
                    ' here is later overwritten by gobjGlobalData.TaxYear.
                    objReportValues2.TaxPeriodEnd = dlgInitialRun.TaxPeriodEnd
                    objReportValues2.TaxPeriodStart = dlgInitialRun.TaxPeriodStart
                    objReportValues2.DueDate = dlgInitialRun.DueDate
                    objReportValues2.PrintPreview = dlgInitialRun.PrintPreview
                    objReportValues2.MultipleCompanies = dlgInitialRun.MultipleCompanies
                    objReportValues2.TaxYear = dlgInitialRun.TaxYear
                    objReportValues2.OverrideDate = dlgInitialRun.OverrideDate
                ' Same silent preparation as case 186, but with only GlobalReport and TaxYear set.
                ' The run goes on after InitReport whatever it returns, and HideReports is not
                ' changed.
                Case 199

                    Dim IOverChancery = New clsReportValues
                    With IOverChancery

                        .GlobalReport = True
                        .TaxYear = modGeneric.LeftString(objFrmMDI.cboTaxYear.Text, 4)

                    End With
                    vblnOldDummyReport = gobjGlobalData.HideErrorMsg
                    gobjGlobalData.HideErrorMsg = True
                    InitReport(IOverChancery, Nothing)
                    gobjGlobalData.HideErrorMsg = vblnOldDummyReport
                    ' As in case 186, later copies from gObjReportValues now read from this
                    ' preparation object.
                    gObjReportValues = IOverChancery
                    objReportValues2.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
                    If TopNode = "Emp" Then
                        objReportValues2.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
                        objReportValues2.EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee
                    End If

                    objReportValues2.TaxPeriodEnd = IOverChancery.TaxPeriodEnd
                    objReportValues2.TaxPeriodStart = IOverChancery.TaxPeriodStart
                    objReportValues2.DueDate = IOverChancery.DueDate
                    objReportValues2.PrintPreview = IOverChancery.PrintPreview
                    objReportValues2.MultipleCompanies = IOverChancery.MultipleCompanies
                    objReportValues2.TaxYear = IOverChancery.TaxYear
                    objReportValues2.OverrideDate = IOverChancery.OverrideDate

                Case 187, 194
                    objReportValues2.CompanyId = gobjGlobalData.CurrentCompany.PKCompany

                Case 191

                    objReportValues2.CompanyId = gobjGlobalData.CurrentCompany.PKCompany

                Case 192

                    objReportValues2.CompanyId = gobjGlobalData.CurrentCompany.PKCompany

                ' The average weekly earnings figures are read from gObjReportValues, so they must
                ' be set there before this call. Any node other than an employee shows a message
                ' and stops the run.
                Case 197 'Print SMP Rates - Average Weekly Earnings
                    'Build temp table for report
                    If TopNode = "Emp" Then
                        objReportValues2.EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee

                        objReportValues2.WeeklySMPCurrentTaxYear = gObjReportValues.WeeklySMPCurrentTaxYear
                        objReportValues2.WeeklySMPPreviousTaxYear = gObjReportValues.WeeklySMPPreviousTaxYear
                        objReportValues2.WeeksInPreviousTaxYear = gObjReportValues.WeeksInPreviousTaxYear
                        objReportValues2.AverageWeeklyEarnings = gObjReportValues.AverageWeeklyEarnings
                        objReportValues2.QualifyingWeek = gObjReportValues.QualifyingWeek
                        objReportValues2.AWECreated = gObjReportValues.AWECreated
                        objReportValues2.FKEmployeeSMP = gObjReportValues.FKEmployeeSMP
                        objReportValues2.Divisor = gObjReportValues.Divisor
                    Else
                        vstrMessage = "You must select an employee."
                        Call DisplayValidationMessage(vstrMessage)
                        vblnGo = False
                    End If

                ' This GlobalReport copy is repeated for every report after the Select Case.
                Case 198
                    objReportValues2.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
                    objReportValues2.GlobalReport = gObjReportValues.GlobalReport

                Case 200
                    objReportValues2.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
                    objReportValues2.GlobalReport = gObjReportValues.GlobalReport

                Case 201
                    objReportValues2.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
                    objReportValues2.GlobalReport = gObjReportValues.GlobalReport

                Case 203

                    ' Checking the key length first means a short key never reaches the Node
                    ' comparison. CompanyId is the current company on all three paths.
                    If currentNodeKey.Length < 5 Then
                        objReportValues2.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
                    ElseIf Node = "Level" Then
                        objReportValues2.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
                        'Set Department / Division / Location etc variables
                        Call PopDeptDivLocForRptVal(gObjReportValues)
                        'Extract the level
                        Call modMain.ExtractLevelsFromTag(CStr(objFrmMain.tvwCompany.SelectedNode.Tag), vudtCompanyLevels, vintDepartmentLevels, vudtDivisionLevels, vintLocationLevels, vudtTeamLevels, vintUnitLevels)
                    Else
                        objReportValues2.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
                    End If
                    ' The department, division and location keys come from the With object. After
                    ' the Level branch they are the values PopDeptDivLocForRptVal just set;
                    ' otherwise they are whatever gObjReportValues already held.
                    Call PopulateCompanyAECategory(objReportValues2.CompanyId, #1/1/1800#, .PKDepartment, .PKDivision, .PKLocation)

                ' Company node sets CompanyId, employee node sets EmployeeId, and a Level node
                ' fills the level keys on gObjReportValues without setting either id. Cases 204 to
                ' 212 below follow the same pattern.
                Case 204 'print statutory sick/maternity pay history letter

                    If TopNode = "Com" Then
                        objReportValues2.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
                    ElseIf TopNode = "Emp" Then
                        objReportValues2.EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee
                    ElseIf Node = "Level" Then
                        'Set Department / Division / Location etc variables
                        Call PopDeptDivLocForRptVal(gObjReportValues)
                        'Extract the level
                        Call modMain.ExtractLevelsFromTag(CStr(objFrmMain.tvwCompany.SelectedNode.Tag), vudtCompanyLevels, vintDepartmentLevels, vudtDivisionLevels, vintLocationLevels, vudtTeamLevels, vintUnitLevels)
                    End If

                Case 205 'print statutory parental leave history letter

                    If TopNode = "Com" Then
                        objReportValues2.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
                    ElseIf TopNode = "Emp" Then
                        objReportValues2.EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee
                    ElseIf Node = "Level" Then
                        'Set Department / Division / Location etc variables
                        Call PopDeptDivLocForRptVal(gObjReportValues)
                        'Extract the level
                        Call modMain.ExtractLevelsFromTag(CStr(objFrmMain.tvwCompany.SelectedNode.Tag), vudtCompanyLevels, vintDepartmentLevels, vudtDivisionLevels, vintLocationLevels, vudtTeamLevels, vintUnitLevels)
                    End If


                Case 206 'parental leave history report

                    If TopNode = "Com" Then
                        objReportValues2.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
                    ElseIf TopNode = "Emp" Then
                        objReportValues2.EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee
                    ElseIf Node = "Level" Then
                        'Set Department / Division / Location etc variables
                        Call PopDeptDivLocForRptVal(gObjReportValues)
                        'Extract the level
                        Call modMain.ExtractLevelsFromTag(CStr(objFrmMain.tvwCompany.SelectedNode.Tag), vudtCompanyLevels, vintDepartmentLevels, vudtDivisionLevels, vintLocationLevels, vudtTeamLevels, vintUnitLevels)
                    End If


                Case 208 'print employee payment history letter

                    If TopNode = "Com" Then
                        objReportValues2.CompanyId = gobjGlobalData.CurrentCompany.PKCompany

                    ElseIf TopNode = "Emp" Then
                        objReportValues2.EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee
                    ElseIf Node = "Level" Then
                        'Set Department / Division / Location etc variables
                        Call PopDeptDivLocForRptVal(gObjReportValues)
                        'Extract the level
                        Call modMain.ExtractLevelsFromTag(CStr(objFrmMain.tvwCompany.SelectedNode.Tag), vudtCompanyLevels, vintDepartmentLevels, vudtDivisionLevels, vintLocationLevels, vudtTeamLevels, vintUnitLevels)

                    End If

                Case 209 'print employee leaver payment history letter

                    If TopNode = "Com" Then
                        objReportValues2.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
                    ElseIf TopNode = "Emp" Then
                        objReportValues2.EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee
                    ElseIf Node = "Level" Then
                        'Set Department / Division / Location etc variables
                        Call PopDeptDivLocForRptVal(gObjReportValues)
                        'Extract the level
                        Call modMain.ExtractLevelsFromTag(CStr(objFrmMain.tvwCompany.SelectedNode.Tag), vudtCompanyLevels, vintDepartmentLevels, vudtDivisionLevels, vintLocationLevels, vudtTeamLevels, vintUnitLevels)
                    End If
                Case 210 'print student loan history report

                    If TopNode = "Com" Then
                        objReportValues2.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
                    ElseIf TopNode = "Emp" Then
                        objReportValues2.EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee
                    ElseIf Node = "Level" Then
                        'Set Department / Division / Location etc variables
                        Call PopDeptDivLocForRptVal(gObjReportValues)
                        'Extract the level
                        Call modMain.ExtractLevelsFromTag(CStr(objFrmMain.tvwCompany.SelectedNode.Tag), vudtCompanyLevels, vintDepartmentLevels, vudtDivisionLevels, vintLocationLevels, vudtTeamLevels, vintUnitLevels)
                    End If


                Case 211 'print student loan history report

                    If TopNode = "Com" Then
                        objReportValues2.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
                    ElseIf TopNode = "Emp" Then
                        objReportValues2.EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee
                    ElseIf Node = "Level" Then
                        'Set Department / Division / Location etc variables
                        Call PopDeptDivLocForRptVal(gObjReportValues)
                        'Extract the level
                        Call modMain.ExtractLevelsFromTag(CStr(objFrmMain.tvwCompany.SelectedNode.Tag), vudtCompanyLevels, vintDepartmentLevels, vudtDivisionLevels, vintLocationLevels, vudtTeamLevels, vintUnitLevels)
                    End If
                Case 212 'print Student loan top up letter 

                    If TopNode = "Com" Then
                        objReportValues2.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
                    ElseIf TopNode = "Emp" Then
                        objReportValues2.EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee
                    ElseIf Node = "Level" Then
                        'Set Department / Division / Location etc variables
                        Call PopDeptDivLocForRptVal(gObjReportValues)
                        'Extract the level
                        Call modMain.ExtractLevelsFromTag(CStr(objFrmMain.tvwCompany.SelectedNode.Tag), vudtCompanyLevels, vintDepartmentLevels, vudtDivisionLevels, vintLocationLevels, vudtTeamLevels, vintUnitLevels)
                    End If
                ' Unlike the surrounding cases, an employee node here still sets only CompanyId,
                ' so the run covers the company. The company's AE category is then populated as in
                ' case 203.
                Case 213 'print ASHE salary report


                    If TopNode = "Com" Then
                        objReportValues2.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
                    ElseIf TopNode = "Emp" Then
                        objReportValues2.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
                    ElseIf Node = "Level" Then
                        'Set Department / Division / Location etc variables
                        Call PopDeptDivLocForRptVal(gObjReportValues)
                        'Extract the level
                        Call modMain.ExtractLevelsFromTag(CStr(objFrmMain.tvwCompany.SelectedNode.Tag), vudtCompanyLevels, vintDepartmentLevels, vudtDivisionLevels, vintLocationLevels, vudtTeamLevels, vintUnitLevels)
                        objReportValues2.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
                    Else
                        objReportValues2.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
                    End If
                    Call PopulateCompanyAECategory(objReportValues2.CompanyId, #1/1/1800#, .PKDepartment, .PKDivision, .PKLocation)

                Case 216
                    objReportValues2.CompanyId = gobjGlobalData.CurrentCompany.PKCompany

                Case 219
                    If TopNode = "Emp" Then
                        objReportValues2.EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee
                    End If
                    objReportValues2.CompanyId = gobjGlobalData.CurrentCompany.PKCompany

                ' Both ids are set whatever node is selected.
                Case 220
                    objReportValues2.EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee
                    objReportValues2.CompanyId = gobjGlobalData.CurrentCompany.PKCompany

                Case 221
                    objReportValues2.CompanyId = gobjGlobalData.CurrentCompany.PKCompany

            End Select
        End With


        ' The run happens only if no case blocked it and no cancellation is pending.
        If vblnGo = True And mblnReportCancelled = False Then
            vblnGo = True

            With objReportValues
                ' Everything copied from gObjReportValues here comes from the preparation object
                ' when case 186 or 199 replaced it.
                objReportValues2.GlobalReport = gObjReportValues.GlobalReport

                objReportValues2.PayslipMessage = gObjReportValues.PayslipMessage
                objReportValues2.eDocPrinterPDFPro = gObjReportValues.eDocPrinterPDFPro
                objReportValues2.PrintPreview = gObjReportValues.PrintPreview

                objReportValues2.PKDepartment = gObjReportValues.PKDepartment
                objReportValues2.PKDivision = gObjReportValues.PKDivision
                objReportValues2.PKLocation = gObjReportValues.PKLocation
                ' CInt raises an overflow error, handled at LabelError, for ids beyond the Integer
                ' range.
                objReportValues2.ReportId = CInt(vlngReportId)


                objReportValues2.FKSection = gobjGlobalData.CurrentCompany.FKSection
                ' This overwrites any TaxYear set by cases 186 and 199.
                objReportValues2.TaxYear = gobjGlobalData.TaxYear
                objReportValues2.ExportPDF = gObjReportValues.ExportPDF
                objReportValues2.ExportPDFPath = gObjReportValues.ExportPDFPath
                objReportValues2.PKInvoice = gObjReportValues.PKInvoice
                ' For PDF export or automated runs, the caller's values win, including CompanyId
                ' and EmployeeId, which replace whatever the Select Case set.
                If gObjReportValues.ExportPDF = True Or gObjReportValues.AutomatedReports = True Then
                    objReportValues2.AutomatedReports = gObjReportValues.AutomatedReports
                    objReportValues2.PayFrequency = gObjReportValues.PayFrequency
                    objReportValues2.TaxPeriodStart = gObjReportValues.TaxPeriodStart
                    objReportValues2.TaxPeriodEnd = gObjReportValues.TaxPeriodEnd
                    objReportValues2.CompanyName = gObjReportValues.CompanyName
                    objReportValues2.EmployeeId = gObjReportValues.EmployeeId
                    objReportValues2.IncLeavers = gObjReportValues.IncLeavers
                    objReportValues2.ExcludeAlreadyEmailed = gObjReportValues.ExcludeAlreadyEmailed
                    objReportValues2.CompanyId = gObjReportValues.CompanyId
                End If


                ' Every run through this method is flagged as SSRS.
                objReportValues2.SSRS = True
                ' ReportValues and GlobalData must both be assigned before RunReport, which reads
                ' them.
                .ReportValues = objReportValues2


                ' The current session state is copied field by field onto the global data object
                ' handed to the run.
                objDestination.Bureau = gobjGlobalData.Bureau
                objDestination.Specialist = gobjGlobalData.Specialist
                objDestination.CurrentEmployee = gobjGlobalData.CurrentEmployee
                objDestination.CurrentCompany = gobjGlobalData.CurrentCompany
                objDestination.CurrentConfiguration = gobjGlobalData.CurrentConfiguration
                objDestination.CurrentUserCompany = gobjGlobalData.CurrentUserCompany
                objDestination.CurrentUser = gobjGlobalData.CurrentUser
                objDestination.CurrentVariant = gobjGlobalData.CurrentVariant
                objDestination.DuplicateP14P60 = gobjGlobalData.DuplicateP14P60
                objDestination.AutomatedReports = gobjGlobalData.AutomatedReports
                objDestination.CrystalPrinter = gobjGlobalData.CrystalPrinter
                objDestination.PaperSize = gobjGlobalData.PaperSize
                objDestination.PaperBin = gobjGlobalData.PaperBin
                objDestination.Duplex = gobjGlobalData.Duplex
                objDestination.Defaultprinter = gobjGlobalData.Defaultprinter
                objDestination.CurrentUser = gobjGlobalData.CurrentUser
                objDestination.STGreaterThanPT = gobjGlobalData.STGreaterThanPT
                objDestination.TaxYear = gobjGlobalData.TaxYear
                objDestination.PayslipNameFormat = gobjGlobalData.PayslipNameFormat

                .GlobalData = objDestination

                ' The report run's result is what this function returns unless the RTI step below
                ' replaces it.
                ' RunReport makes these values the program's gObjReportValues; the caller's are put back after.
                Dim objSavedReportValues As clsReportValues = gObjReportValues
                vblnGo = .RunReport()
                gObjReportValues = objSavedReportValues
                gObjReportValues.PayFrequency = .mObjReportValues.PayFrequency

            End With
            ' Leaves PrintPreview True on the program-wide values after every run, whatever the
            ' run used.
            gObjReportValues.PrintPreview = True

            ' The run decides whether the test service is used: test mode selects the fixed test
            ' transaction-engine address, and otherwise the configured live RTI address is used.
            gobjGlobalData.FBITest = objDestination.FBITest

            If gobjGlobalData.FBITest = True Then
                gobjGlobalData.TestWebsite = "https://test-transaction-engine.tax.service.gov.uk/submission"
            Else
                gobjGlobalData.TestWebsite = gobjGlobalData.RTILiveURL
            End If

            ' The results frame on the main form is shown only when the run asks for it.
            If objDestination.ResultsVisible Then
                frmMain.fraResults.Visible = True
            End If
            ' In Visual Basic, comparing a string to Nothing with = is also True for an empty
            ' string, so this only passes for a non-empty message. The inner test also requires an
            ' open pay.
            If Not gobjGlobalData.PayslipMessage = Nothing Then
                If gobjGlobalData.PayslipMessage.Length > 0 AndAlso objFrmMain.Pay IsNot Nothing Then
                    objFrmMain.Pay.PayslipMessage = gobjGlobalData.PayslipMessage

                End If
            End If

            ' A positive section key from the run switches the current section to it.
            If objDestination.PKSection > 0 Then
                Call SetNewCurrentSection(objDestination.PKSection)
            End If

            ' The dataset is returned even when RunReport reported failure.
            rdsDatset = objReportValues2.dsDatset


            ' RTI submission needs RTI enabled for the configuration and the company, submission
            ' rights for the user, and an after-payslip action of 1 or 2 set on the per-run
            ' values.
            If gobjGlobalData.CurrentConfiguration.RTIEnabled = True And gobjGlobalData.CurrentCompany.RTIEnabled = True And gobjGlobalData.CurrentUser.FBIAllowed = True And (objReportValues2.RTIActionAfterPayslip = 1 Or objReportValues2.RTIActionAfterPayslip = 2) Then
                ' These ids (175, 176, 177, 184 and 195) all come from the Select Case branch that
                ' sets the current company as CompanyId.
                If objReportValues2.ReportId = 177 Or objReportValues2.ReportId = 176 Or objReportValues2.ReportId = 175 Or objReportValues2.ReportId = 184 Or objReportValues2.ReportId = 195 Then
                    Dim selectString As String = ""
                    Dim cSelected As New VELRERIX.clsEmployees
                    Dim UserEmployeesString As String = ""
                    Dim CurrentEmployeesString As String
                    Dim AllEmployeesProcessEPaid As New VELRERIX.clsEmployees
                    Dim CurrentEmployeeString As String
                    Dim AllEmployeesString As String = ","
                    ' The first table of the returned dataset supplies one lngPKEmployee per row;
                    ' the same employee can appear on several rows.
                    Dim dtUserEmployees As DataTable = rdsDatset.Tables(0)

                    Dim originalRTIStatus As String

                    'this bit of code checks for any data types in the EPD (175) report that have caused the dataset to increase
                    'by checking the number of employees that have actually been paid.
                    'If the number of people paid vs the number of rows in the EPD report are different then generate only
                    'the employees that have actually been paid


                    CurrentEmployeesString = ""

                    For Each rUserEmployees As DataRow In dtUserEmployees.Rows
                        ' Each key is given a trailing comma; for example, employee 42 becomes
                        ' "42,".
                        CurrentEmployeesString = CStr(rUserEmployees("lngPKEmployee") & ",")
                        ' A non-zero action counts as True. Once an employee resets it to 0, the
                        ' remaining rows skip this lookup, and no FPS is sent because only actions
                        ' 1 and 2 are submitted.
                        If objReportValues2.RTIActionAfterPayslip Then
                            CurrentEmployeeString = CurrentEmployeesString
                            CurrentEmployeeString = CurrentEmployeeString.Replace(",", "")
                            AllEmployeesProcessEPaid = New VELRERIX.clsEmployees
                            If gobjVELRERIX.TorteTecSelectEntity("Employee", CLng(CurrentEmployeeString), AllEmployeesProcessEPaid) Then
                                ' The employee is looked up by key, and Item(1) is the first entry
                                ' of the collection. Any last pay status other than 0 or 3 turns
                                ' RTI submission off for the whole run.
                                If Not AllEmployeesProcessEPaid.Item(1).LastPayStatus = 0 And Not AllEmployeesProcessEPaid.Item(1).LastPayStatus = 3 Then
                                    objReportValues2.RTIActionAfterPayslip = 0
                                End If
                            End If
                        End If

                        ' AllEmployeesString starts with a comma, so the search for ",42," cannot
                        ' match a longer key such as "142,". Each employee is counted once,
                        ' however many rows it has.
                        If Not AllEmployeesString.Contains("," & CurrentEmployeesString) Then
                            AllEmployeesString = AllEmployeesString & CurrentEmployeesString
                            UserEmployeesString = UserEmployeesString & CurrentEmployeesString
                            vintRecordCount = vintRecordCount + 1
                        End If
                        ' After each 500 distinct keys, the trailing comma is dropped and that
                        ' batch is fetched into cSelected. A failed fetch stops the RTI step by
                        ' setting the action to 0 and vblnGo to False.
                        If vintRecordCount = 500 Then
                            selectString = UserEmployeesString.Substring(0, UserEmployeesString.Length - 1)
                            If Not gobjVELRERIX.TorteTecSelectEmployeesFromInClause(selectString, cSelected) Then
                                vblnGo = False
                                objReportValues2.RTIActionAfterPayslip = 0
                            Else
                            End If
                            vintRecordCount = 0
                            UserEmployeesString = ""

                        End If

                    Next rUserEmployees

                    ' Fetches the last partial batch. For example, 1,203 distinct employees give
                    ' two full batches in the loop and 203 keys here; an exact multiple of 500
                    ' leaves nothing for this step. vblnGo takes this fetch's result.
                    If UserEmployeesString.Length > 0 Then
                        If UserEmployeesString.EndsWith(",") Then
                            UserEmployeesString = UserEmployeesString.Substring(0, UserEmployeesString.Length - 1)
                        End If
                        vblnGo = gobjVELRERIX.TorteTecSelectEmployeesFromInClause(UserEmployeesString, cSelected)
                    End If
                    'end of code for increased rows
                    If cSelected.Count > 0 Then
                        objDestination.PkPayFreq = GetPayFrequencyPKFromDescription(gObjReportValues.PayFrequency)
                        ' Global reports never submit RTI documents.
                        If Not gObjReportValues.GlobalReport Then
                            If objReportValues2.RTIActionAfterPayslip = 2 Then
                                'the rti action after payslip has not been turned off for an employee so everything else stays the same

                                vblnGo = CallSubmitRTIDocument(qgRTISubmissionTypeEnum.qgRTI_FPS, gobjGlobalData.CurrentCompany, objDestination.PkPayFreq, objReportValues2.TaxPeriodStart, objReportValues2.TaxPeriodEnd, False, False, cSelected, vlngPKRTISubmission, True)
                                ' An EPD is sent only after a successful FPS and only for
                                ' employment allowance settings 1 or 3. Its result is not stored,
                                ' so the return value reflects the FPS.
                                If vblnGo = True Then
                                    'may need to update epd
                                    If gobjGlobalData.CurrentCompany.EmploymentAllowance = 1 Or gobjGlobalData.CurrentCompany.EmploymentAllowance = 3 Then

                                        SubmitRTIDocument(qgRTISubmissionTypeEnum.qgRTI_EPD, gobjGlobalData.CurrentCompany, objDestination.PkPayFreq, objReportValues2.TaxPeriodStart, objReportValues2.TaxPeriodEnd, False, False, cSelected, vlngPKRTISubmission, True, False, False, False, -1)
                                    End If
                                End If

                            ElseIf objReportValues2.RTIActionAfterPayslip = 1 Then
                                'the rti action after payslip has now been turned off, and needs to be for the employee/s and the next time the rti process is run it will need to 'Queue' only
                                vblnGo = CallSubmitRTIDocument(qgRTISubmissionTypeEnum.qgRTI_FPS, gobjGlobalData.CurrentCompany, objDestination.PkPayFreq, objReportValues2.TaxPeriodStart, objReportValues2.TaxPeriodEnd, False, False, cSelected, vlngPKRTISubmission, False)
                                ' Same EPD follow-up as action 2; the two actions differ only in
                                ' the final argument passed to CallSubmitRTIDocument.
                                If vblnGo = True Then
                                    'may need to update epd
                                    If gobjGlobalData.CurrentCompany.EmploymentAllowance = 1 Or gobjGlobalData.CurrentCompany.EmploymentAllowance = 3 Then

                                        SubmitRTIDocument(qgRTISubmissionTypeEnum.qgRTI_EPD, gobjGlobalData.CurrentCompany, objDestination.PkPayFreq, objReportValues2.TaxPeriodStart, objReportValues2.TaxPeriodEnd, False, False, cSelected, vlngPKRTISubmission, True, False, False, False, -1)
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            ' Called after every run that went ahead, whatever RunReport or the RTI step returned.
            PrintAnomalyReportForDeceased()

        Else
            vblnGo = False
        End If

        ' Clearing these locals does not clear gobjGlobalData or gObjReportValues, which keep the
        ' values written above.
        objReportValues = Nothing
        objDestination = Nothing
        objReportValues2 = Nothing
        ' The current thread is reset to en-GB with dd/MM/yyyy dates. This happens only on these
        ' normal paths; the early exits and the error path return without it.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-GB")
        Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.DateSeparator = "/"
        Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.LongDatePattern = "dd/MM/yyyy"
        Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        Return vblnGo

' After the message is shown, control reaches End Function without a Return, so an error makes the
' function return False.
LabelError:

        With Err
            ' The comparison ignores case, and errors from NORSAVEL are relabelled with this
            ' method's name so the message shows where they arose.
            If UCase$(.Source) = "NORSAVEL" Then

                .Source = "modReports.RunReportDll"

            End If

            Call modGeneric.DisplayErrorMessage(Err)

        End With

    End Function

End Module
