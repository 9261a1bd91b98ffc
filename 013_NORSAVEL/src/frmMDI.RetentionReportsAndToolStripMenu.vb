' Menu actions for the MDI parent form: launching payslip and retention reports, opening modal
' dialogs, setting an employee's calculation type, and passing employee operations to the open
' frmMain. The report methods read the name of the node selected in frmMain's tvwCompany tree to
' decide the report's scope. They fill a clsReportValues and hand it to InitReport, or start the
' report by number through RunReportDll. gobjGlobalData holds the current company, employee and
' user, and handlers read and sometimes change it. Some functions re-raise errors with Source set
' to their own name; the other handlers rename a NORSAVEL source and show the error through
' DisplayErrorMessage.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports ADODB
Partial Friend Class frmMDI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Picks the company's payslip report and starts it. When vblnGlobalReport is True the report
    ''' is not narrowed. Otherwise the prefix of the selected tree node's name sets the scope: "Com"
    ''' means the current company, "Emp" means the current employee plus their company, and "Level"
    ''' fills the department, division or location filter through PopDeptDivLocForRptVal. Returns
    ''' True when the report has been started; any error is raised again to the caller.
    ''' </summary>
    Function DefaultPayslipReport(ByVal vblnGlobalReport As Boolean) As Boolean
		Dim g As Boolean
		Dim tvw As New TreeView
		Dim cld As New DataSet

		On Error GoTo Error_Handler
		
		' The tree is found by control name on the open frmMain, so that form must already be open
		' and a node must be selected.
		tvw = Application.OpenForms("frmMain").Controls("fraTreeView").Controls("tvwCompany")
		
		Dim vstrNodeName As String
        Dim frpv As clsReportValues
		vstrNodeName = tvw.SelectedNode.Name
		
		
		frpv = New clsReportValues
		
		With frpv
			If vblnGlobalReport Then
				.GlobalReport = True
			Else
				' The "Com" and "Emp" tests look at three characters and the "Level" test at five;
				' the first match sets the scope.
				If vstrNodeName.Substring(0, 3) = "Com" Then
					.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
				ElseIf vstrNodeName.Substring(0, 3) = "Emp" Then
					.EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee
					.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
				ElseIf vstrNodeName.Substring(0, 5) = "Level" Then
					PopDeptDivLocForRptVal(frpv)
				End If
			End If
			
            ' Indexes 0 and 7 both select report 15 and differ only in the EmployeePayAdvice flag.
            ' That flag is saved to the company record through TorteTecUpdateEntity before the report
            ' starts. Indexes not listed here leave ReportId as it was.
            Select Case ReturnPayslipIndex(gobjGlobalData.CurrentCompany.FKPayslipReport)
                Case 0
                    gobjGlobalData.CurrentCompany.EmployeePayAdvice = False
                    .ReportId = 15
                    g = gobjVELRERIX.TorteTecUpdateEntity("Company", gobjGlobalData.CurrentCompany)
                Case 1
                    .ReportId = 38
                Case 3
                    .ReportId = 39
                Case 4
                    .ReportId = 83
                Case 5
                    .ReportId = 176
                Case 2
                    .ReportId = 177
                Case 7
                    gobjGlobalData.CurrentCompany.EmployeePayAdvice = True
                    .ReportId = 15
                    g = gobjVELRERIX.TorteTecUpdateEntity("Company", gobjGlobalData.CurrentCompany)
                Case 8
                    .ReportId = 107
                Case 13
                    .ReportId = 120
                Case 12
                    .ReportId = 114
                Case 9
                    .ReportId = 123
                Case 10
                    .ReportId = 134
                Case 11
                    .ReportId = 135
                Case 14
                    .ReportId = 139
                Case 15
                    .ReportId = 149
                Case 16
                    .ReportId = 159
                Case 17
                    .ReportId = 167
                Case 19
                    .ReportId = 171
                Case 20
                    .ReportId = 184
                Case 22
                    .ReportId = 185
            End Select

            ' Report numbers 176, 177, 184 and 185 run through RunReportDll with the empty cld
            ' DataSet and receive only the number, not frpv. All others go to InitReport with the
            ' scope filled in above. For example, index 2 gives 177 and goes to RunReportDll,
            ' while index 4 gives 83 and goes to InitReport.
            If .ReportId = 175 Then
                RunReportDll(175, cld, False, Nothing)
            ElseIf .ReportId = 176 Then
                RunReportDll(176, cld, False, Nothing)
            ElseIf .ReportId = 177 Then
                RunReportDll(177, cld, False, Nothing)
            ElseIf .ReportId = 184 Then
                RunReportDll(184, cld, False, Nothing)
            ElseIf .ReportId = 185 Then
                RunReportDll(185, cld, False, Nothing)
            Else
                InitReport(frpv, Nothing)
            End If
        End With

        ' Return True leaves before Error_Handler, so the handler runs only when an error jumps to
        ' it.
        frpv = Nothing

        Return True

Error_Handler:
        With Err
            ' Only a Source equal to this assembly's name is replaced with the method name, so
            ' errors that come from other components keep their original source when raised again.
            If .Source = My.Application.Info.AssemblyName Then .Source = "frmMDI.DefaultPayslipReport"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Opens frmCSVEmployeeImport for a company export by setting EmployeeImport to False before
    ''' the modal dialog opens. Returns True once the dialog has closed.
    ''' </summary>
    Function CompanyCSVExport() As Boolean

        On Error GoTo Error_Handler

        Dim facsv As New frmCSVEmployeeImport
        With facsv
            .EmployeeImport = False
            .ShowDialog()
        End With
        ' ShowDialog blocks until the user closes the dialog, so Close runs afterwards on a form
        ' that is already hidden.
        facsv.Close()
        facsv = Nothing

        CompanyCSVExport = True
        Exit Function '- jump over the error handling routine

Error_Handler:
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "frmMDI.CompanyCSVExport"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Shows frmFBILogon in submission-status query mode, then deletes the numbered request XML
    ''' files from the application's XML folder.
    ''' </summary>
    Function QuerySubmissionStatus() As Boolean

        On Error GoTo Error_Handler

        Dim iCount As Integer
        Dim frm As New frmFBILogon
        With frm
            .QuerySubmissionStatus = True
            .ShowDialog()
        End With

        ' Deletes request0.xml, request1.xml and so on in order, and stops at the first number
        ' with no file. If request0 to request2 exist and request3 does not, three files are
        ' deleted and the loop ends at 3. There is never more than 10001 attempts.
        For iCount = 0 To 10000
            If System.IO.File.Exists(My.Application.Info.DirectoryPath & "/XML/request" & iCount & ".xml") Then
                System.IO.File.Delete(My.Application.Info.DirectoryPath & "/XML/request" & iCount & ".xml")
            Else
                Exit For
            End If
        Next
        frm = Nothing

        QuerySubmissionStatus = True
        Exit Function '- jump over the error handling routine

Error_Handler:
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "frmMDI.QuerySubmissionStatus"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Shows frmP38A as a modal dialog and returns True when it closes.
    ''' </summary>
    Function mnuP38A() As Boolean

        On Error GoTo Error_Handler

        Dim frm As New frmP38A '- the p38A form
        With frm
            .ShowDialog()
        End With
        frm = Nothing

        mnuP38A = True
        Exit Function '- jump over the error handling routine

Error_Handler:
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "frmMDI.mnuP38A"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Shows the schedule submission form modally. Errors are shown to the user and not raised
    ''' again.
    ''' </summary>
    Function mnuScheduleSubmission() As Boolean

        On Error GoTo Error_Handler
        
        Dim frm As New frmSubmission
        ' - the Schedule submission form
        With frm
            .ShowDialog()
        End With
        frm = Nothing

        Exit Function

Error_Handler:
        ' The comparison is made in upper case, so a source of "Norsavel" in any case is renamed
        ' to this method.
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuScheduleSubmission"

      
        DisplayErrorMessage(Err)

    End Function

    ''' <summary>
    ''' Shows frmViewFBIResponses modally; any error goes straight to DisplayErrorMessage.
    ''' </summary>
    Function ViewFBIResponses() As Boolean

        On Error GoTo Error_Handler

        Dim frm As New frmViewFBIResponses
        With frm
            .ShowDialog()
        End With
        frm = Nothing

        Exit Function

Error_Handler:
        If UCase(Err.Source) = "NORSAVEL" Then

        End If

        DisplayErrorMessage(Err)

    End Function

    ''' <summary>
    ''' Stores the calculation type chosen in this form's cboCalcType on the current employee, then
    ''' updates the calculation controls on frmMain.
    ''' </summary>
    Function PopulateControlsForCalcType() As Boolean

        On Error GoTo Error_Handler
        
        Dim vbsalary As Double
        Dim selectedItem As DataItem
        Dim fra As frmMain
        fra = Application.OpenForms("frmMain")
        With fra
            ' The type is read from the combo only when CalcChangeTxtBox is set. If nothing is
            ' selected, an unset type of -1 defaults to 0. Otherwise the ID of the DataItem held
            ' in the selected combo entry is used.
            If gobjGlobalData.CalcChangeTxtBox Then
                If cboCalcType.SelectedIndex = -1 Then
                    If gobjGlobalData.CurrentEmployee.CalculationType = -1 Then
                        gobjGlobalData.CurrentEmployee.CalculationType = 0 'calculationtypeenum.qgCalculationTypeEnumGrosstoNet
                    End If
                Else
                    selectedItem = cboCalcType.Items(cboCalcType.SelectedIndex)
                    gobjGlobalData.CurrentEmployee.CalculationType = selectedItem.ID
                End If
            End If
            ' These message boxes appear only when a "QTAC DEV MSG" folder exists next to the
            ' executable.
            If IO.Directory.Exists(My.Application.Info.DirectoryPath & "\QTAC DEV MSG") Then
                MsgBox("Calc type set to " & gobjGlobalData.CurrentEmployee.CalculationType)
            End If
            ' If the current user is not in QPay mode, frmMain only rebuilds its calculation
            ' controls. In QPay mode the controls are updated only while fraCalculations is
            ' visible.
            If gobjGlobalData.CurrentUser.QPayMode = False Then
                If IO.Directory.Exists(My.Application.Info.DirectoryPath & "\QTAC DEV MSG") Then
                    MsgBox("Assistant mode. set populate calc controls")
                End If
                .PopulateCalculationControls()
            Else
                If .fraCalculations.Visible = True Then
                    ' For net-to-gross, the amount in the basic pay box becomes the target net pay
                    ' and basic pay is reset to zero. For example, a basic pay of 1500 becomes a
                    ' target net pay of "1500.00" and a basic pay of "0.00". The amount is read
                    ' before PopulateCalculationControls runs, so that call cannot change the
                    ' value that is carried across.
                    If UCase$(cboCalcType.Text) = "NET TO GROSS" Then
                        vbsalary = FormatString(.txtBasicPay.Text, "################0.00")
                        .PopulateCalculationControls()
                        .txtTargetNetPay.Text = FormatString(vbsalary, "################0.00")
                        .txtBasicPay.Text = FormatString("0.00", "################0.00")
                    Else
                        ' For every other calculation type, the controls are rebuilt and a
                        ' gross-to-net calculation is run.
                        .PopulateCalculationControls()
                        .PopulateGrossToNet()
                    End If
                End If
            End If
            ' Marks frmMain as changed, whichever branch ran, including when no controls were
            ' updated.
            .Dirty = True

        End With

        Exit Function

Error_Handler:
        If UCase$(Err.Source) = "NORSAVEL" Then

            Err.Source = "frmMDI.PopulateControlsForCalcType"
        End If

        DisplayErrorMessage(Err)

    End Function

    ''' <summary>
    ''' Runs retention report 136 for the current company. When a "Level" node is selected, the
    ''' report is narrowed to that department, division or location.
    ''' </summary>
    Private Sub mnuBureauReportsRetention()
        Dim tvw As New TreeView

        On Error GoTo Error_Handler

     
        Dim frpv As New clsReportValues
        tvw = Application.OpenForms("frmMain").Controls("fraTreeView").Controls("tvwCompany")
        Dim vstrNodeName As String
        vstrNodeName = tvw.SelectedNode.Name
        With frpv
            .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            .ReportId = 136
            ' The length test makes sure the name has at least five characters before the
            ' five-character prefix is taken.
            If vstrNodeName.Length > 4 Then
                Select Case vstrNodeName.Substring(0, 5)
                    Case "Level"
                        PopDeptDivLocForRptVal(frpv)
                End Select
            End If
        End With

        InitReport(frpv, Nothing)
        frpv = Nothing

        Exit Sub

Error_Handler:
        If UCase$(Err.Source) = "NORSAVEL" Then

            Err.Source = "frmMDI.mnuBureauReportsRetention"
        End If

        DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Runs retention summary report 137 with the same scope rules as mnuBureauReportsRetention:
    ''' the current company, narrowed by a selected "Level" node.
    ''' </summary>
    Private Sub mnuBureauReportsRetentionSummary()
        Dim tvw As New TreeView

        On Error GoTo Error_Handler

        Dim frpv As New clsReportValues
        tvw = Application.OpenForms("frmMain").Controls("fraTreeView").Controls("tvwCompany")
       
        Dim vstrNodeName As String
        vstrNodeName = tvw.SelectedNode.Name
        With frpv
            .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            .ReportId = 137
            If vstrNodeName.Length > 4 Then
                Select Case vstrNodeName.Substring(0, 5)
                    Case "Level"
                        PopDeptDivLocForRptVal(frpv)
                End Select
            End If
        End With

        InitReport(frpv, Nothing)
        frpv = Nothing

        Exit Sub

Error_Handler:
        If UCase$(Err.Source) = "NORSAVEL" Then

            Err.Source = "frmMDI.mnuBureauReportsRetentionSummary"
        End If

        DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Runs detailed retention report 138. CompanyId is always set first, and the selected node's
    ''' prefix may then add an employee or a department, division or location filter.
    ''' </summary>
    Private Sub mnuBureauReportsDetailedRetention()
        Dim tvw As New TreeView

        On Error GoTo Error_Handler

        tvw = Application.OpenForms("frmMain").Controls("fraTreeView").Controls("tvwCompany")
        Dim vstrNodeName As String
        vstrNodeName = tvw.SelectedNode.Name
        Dim frpv As New clsReportValues
        With frpv
            .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            .ReportId = 138
            If vstrNodeName.Substring(0, 3) = "Com" Then
                frpv.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            ElseIf vstrNodeName.Substring(0, 3) = "Emp" Then
                ' CompanyId was already set above, so an employee-scoped report carries both the
                ' employee and the company.
                frpv.EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee
            ElseIf vstrNodeName.Substring(0, 5) = "Level" Then
                PopDeptDivLocForRptVal(frpv)
            End If
        End With

        InitReport(frpv, Nothing)

        frpv = Nothing

        Exit Sub

Error_Handler:
        If UCase(Err.Source) = "NORSAVEL" Then

            Err.Source = "frmMDI.mnuBureauReportsDetailedRetention"
        End If

        DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Starts MigrateToSQLServer.exe from the application folder if it is there; if not, shows a
    ''' warning naming the missing path.
    ''' </summary>
    Function DataConversionToSQLServer() As Boolean
        Dim File As String
        On Error GoTo Error_Handler
        ' VB.Dir returns an empty string when no file matches the path, which is how a missing
        ' executable is detected.
        If VB.Dir(My.Application.Info.DirectoryPath & "\MigrateToSQLServer.exe") = "" Then
            File = My.Application.Info.DirectoryPath & "\MigrateToSQLServer.exe has not been found"
            DisplayWarningMessage(File)
        Else
            Dim hWndOfMe As Integer
            hWndOfMe = Me.Handle.ToInt32
            Dim sOperation As String
            Dim sFile As String
            Dim sParams As String
            Dim sDirectory As String
            sOperation = "open"
            sFile = My.Application.Info.DirectoryPath & "\MigrateToSQLServer.exe"
            sParams = vbNullString
            sDirectory = ""
            ' Opens the executable through the shell's "open" verb with no parameters and this
            ' form's window handle as owner. The executable runs on its own, so this function does
            ' not wait for it.
            ShellExecute(hWndOfMe, sOperation, sFile, sParams, sDirectory, 0)
        End If

        Exit Function
Error_Handler:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.DataConversionToSQLServer"
        End If
        ' Unlike the menu handlers, this function raises the error again to its caller instead of
        ' showing it.
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function
    Function HardwareReport() As Boolean

    End Function

    ''' <summary>
    ''' Shows frmPayandBill modally and sends any error to DisplayErrorMessage.
    ''' </summary>
    Private Sub mnuPayandBill()
      
        On Error GoTo Error_Handler

        Dim frm As New frmPayandBill
        With frm
            .ShowDialog()
        End With
        frm = Nothing


        Exit Sub

Error_Handler:
        If UCase$(Err.Source) = "NORSAVEL" Then
        End If

        DisplayErrorMessage(Err)

    End Sub

    Private Sub mnuManualInvoice()
        On Error GoTo Error_Handler

        Exit Sub

Error_Handler:
        If UCase$(Err.Source) = "NORSAVEL" Then

            Err.Source = "frmMDI.mnuManualInvoice"
        End If

        DisplayErrorMessage(Err)

    End Sub


    ''' <summary>
    ''' Asks the open frmMain to load the selected employee.
    ''' </summary>
    Private Sub LoadEmployeeToolStripMenuItem_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles LoadEmployeeToolStripMenuItem.Click
        Dim fra As frmMain
        
        On Error GoTo Error_Handler

        fra = Application.OpenForms("frmMain")
        fra.LoadEmployee()

        fra = Nothing

        Exit Sub

Error_Handler:
        If UCase$(Err.Source) = "NORSAVEL" Then

            Err.Source = "frmMDI.mnuPopupEmployeeLoad_Click"
        End If

        DisplayErrorMessage(Err)

    End Sub
    Private Sub _mnuFile_4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

    End Sub

    Private Sub TestToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim vfrmMainTest As New frmMain
        vfrmMainTest.Show()

    End Sub

    ''' <summary>
    ''' Sets up the global gObjReportValues for report 5 on the current company, then opens
    ''' frmPaySpreadsheet with a comparison caption.
    ''' </summary>
    Private Sub CompareGrossNetPayToolStripMenuItem_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles CompareGrossNetPayToolStripMenuItem.Click
        On Error GoTo Error_Handler

        ' A new global object is created before the dialog opens, so it holds report 5 and the
        ' current company for the whole time the dialog is open.
        gObjReportValues = New clsReportValues
        gObjReportValues.ReportId = 5
        gObjReportValues.CompanyId = gobjGlobalData.CurrentCompany.PKCompany

        Dim frm As New frmPaySpreadsheet
        With frm
            .Text = "Compare Gross and Net Pay"
            .ShowDialog()
        End With
        frm = Nothing

        Exit Sub

Error_Handler:
        If UCase(Err.Source) = "NORSAVEL" Then

            Err.Source = "frmMDI.mnuProReportsCompareGrossNetPay_Click"
        End If

        DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' Closes the current employee's pay period through frmMain, passing True.
    ''' </summary>
    Private Sub ClosePayPeriodToolStripMenuItem_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles ClosePayPeriodToolStripMenuItem.Click
        Dim fra As frmMain

        On Error GoTo Error_Handler

        fra = Application.OpenForms("frmMain")
        fra.CloseEmployeePayPeriod(True)

        fra = Nothing

        Exit Sub

Error_Handler:
        If UCase$(Err.Source) = "NORSAVEL" Then

            Err.Source = "frmMDI.ClosePayPeriodToolStripMenuItem_Click"
        End If

        DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Opens employee maintenance in update mode.
    ''' </summary>
    Private Sub EmployeeMaintenanceToolStripMenuItem_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles EmployeeMaintenanceToolStripMenuItem.Click
        
        On Error GoTo Error_Handler

        EmployeeMaintenance(qgModificationModeEnum.qgModificationModeUpdate)
            

        Exit Sub

Error_Handler:
        If UCase$(Err.Source) = "NORSAVEL" Then

            Err.Source = "frmMDI.EmployeeMaintenanceToolStripMenuItem_Click"
        End If

        DisplayErrorMessage(Err)


    End Sub

    Private Sub DeleteEmployeeToolStripMenuItem_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles DeleteEmployeeToolStripMenuItem.Click

        On Error GoTo Error_Handler
        ' Deletes only when the user's rights for the current company allow it; otherwise it tells
        ' the user.
        If gobjGlobalData.CurrentUserCompany.EmployeeDelete Then
            DeleteEmployee()
        Else
            DisplayInformationMessage("You do not have rights to delete employees.")
        End If
        Exit Sub

Error_Handler:
        If UCase$(Err.Source) = "NORSAVEL" Then

            Err.Source = "frmMDI.DeleteEmployeeToolStripMenuItem_Click"
        End If

        DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' This handler has no error trap. It opens and pays the employee only when frmMain reports
    ''' that an employee operation is allowed.
    ''' </summary>
    Private Sub OpenAndPayEmployeeToolStripMenuItem_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles OpenAndPayEmployeeToolStripMenuItem.Click

        Dim fra As frmMain
        fra = Application.OpenForms("frmMain")
        If fra.EmployeeOperationAllowed Then

            fra.OpenandPayEmployee()

        Else
            DisplayInformationMessage("An employee must be selected from the list before they can be openend and paid.")
        End If

        fra = Nothing

    End Sub

    ''' <summary>
    ''' Switches the application into QPay mode.
    ''' </summary>
    Private Sub optQPay_Click1(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optQPay.Click
        On Error GoTo Error_Handler

        QPayMode()

        Exit Sub


Error_Handler:
        If UCase$(Err.Source) = "NORSAVEL" Then


            Err.Source = "frmMDI.optQPay_Click"
        End If

        DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' Switches the application into CyneTec mode.
    ''' </summary>
    Private Sub optCyneTec_Click1(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optCyneTec.Click
        On Error GoTo Error_Handler

        CyneTecMode()

        Exit Sub


Error_Handler:
        If UCase$(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.optCyneTec_Click"
        End If

        DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' One handler serves every tax-year menu item. The clicked item's text, with slashes changed
    ''' to hyphens, goes into cboTaxYear; for example, "2009/10" becomes "2009-10". cboTaxYearClick
    ''' then acts on that year.
    ''' </summary>
    Private Sub mnuCalculatorOptionsTaxyear2010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCalculatorOptionsTaxyear2010.Click, mnuCalculatorOptionsTaxyear2009.Click, mnuCalculatorOptionsTaxyear2008.Click, mnuCalculatorOptionsTaxyear2007.Click, mnuCalculatorOptionsTaxyear2006.Click, mnuCalculatorOptionsTaxyear2005.Click, mnuCalculatorOptionsTaxyear2004.Click
        On Error GoTo Error_Handler

        Dim vstrYear As String = sender.ToString().Replace("/", "-")

        cboTaxYear.Text = vstrYear
        cboTaxYearClick()

        Exit Sub


Error_Handler:
        If UCase$(Err.Source) = "NORSAVEL" Then

            Err.Source = "frmMDI.mnuCalculatorOptionsTaxyear2006_Click"
        End If

        DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' Opens user management only when the user can view at least one company; otherwise it
    ''' explains that a company must be defined first.
    ''' </summary>
    Private Sub mnuAdminUsermanagementClick()
        Dim frm As frmUserManagement
        Dim blnOK As Boolean

        On Error GoTo Error_Handler
        Dim clsCoys As New VELRERIX.clsCompanys
        ' ReturnCompaniesUserCanView fills clsCoys, and the count check below relies on that list.
        blnOK = ReturnCompaniesUserCanView(clsCoys)
        If clsCoys.Count > 0 Then
            frm = New frmUserManagement

            With frm

                .ShowDialog()

            End With
            frm = Nothing
        Else
            DisplayInformationMessage("No Companies have been defined" & vbCrLf & vbCrLf &
            "User Management can only be entered once a Company has been defined")

        End If
        clsCoys = Nothing

        Exit Sub

Error_Handler:
        If UCase(Err.Source) = "NORSAVEL" Then

            Err.Source = "frmMDI.mnuAdminUsermanagement_lick"
        End If

        DisplayErrorMessage(Err)

    End Sub


    ''' <summary>
    ''' Asks frmMain to make a second payment for the current employee.
    ''' </summary>
    Private Sub SecondPaymentToolStripMenuItem_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles SecondPaymentToolStripMenuItem.Click
        Dim fra As frmMain

        On Error GoTo Error_Handler

        fra = Application.OpenForms("frmMain")
        fra.PerformSecondPayment()

        fra = Nothing

        Exit Sub

Error_Handler:
        If UCase(Err.Source) = "NORSAVEL" Then

            Err.Source = "frmMDI.mnuPopupEmployeeOpenandPay_Click"
        End If

        DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' In QPay mode, opens a payslip form for this employee without blocking. Otherwise, frmMain
    ''' loads the selected employee and prints its assistant reports with True.
    ''' </summary>
    Private Sub PayslipsToolStripMenuItem_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles PayslipsToolStripMenuItem.Click
        Dim fra As frmMain

        On Error GoTo Error_Handler

        ' The mode is taken from the current employee here, not from the current user as in
        ' PopulateControlsForCalcType.
        If gobjGlobalData.CurrentEmployee.QPayMode Then

            With New frmPayslip
                .GlobalReport = False
                .Show()
            End With

        Else
            fra = Application.OpenForms("frmMain")

            If fra.EmployeeOperationAllowed Then

                fra.LoadEmployee()
                fra.PrintAssistantReports(True)
            Else
                DisplayInformationMessage("An employee must be selected from the list before their details can be loaded")
            End If
        End If

        fra = Nothing

        Exit Sub

Error_Handler:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuPopupEmployeePrintPayslips_Click"
        End If

        DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Prints the calculation audit report. In QPay mode it is employee report 13. Otherwise
    ''' frmMain's assistant reports are printed with False once an employee is loaded.
    ''' </summary>
    Private Sub CalculationAuditReportToolStripMenuItem_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles CalculationAuditReportToolStripMenuItem.Click
        Dim vblnOK As Boolean
        Dim fra As frmMain

        On Error GoTo Error_Handler

        If gobjGlobalData.CurrentEmployee.QPayMode Then

            ' The Boolean returned by OutputEmployeeReport is stored but never checked.
            vblnOK = OutputEmployeeReport(13)

        Else
            fra = Application.OpenForms("frmMain")

            If fra.EmployeeOperationAllowed Then

                fra.LoadEmployee()
                fra.PrintAssistantReports(False)
            Else
                DisplayInformationMessage("An employee must be selected from the list before their details can be loaded")
            End If
        End If

        fra = Nothing

        Exit Sub

Error_Handler:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuPopupEmployeePrintCalculationAuditReport_Click"
        End If

        DisplayErrorMessage(Err)


    End Sub
End Class
