' Handles the Employee, FBI and Help menus of the frmMDI window. Two Click handlers,
' mnuEmployeeMaintenance_Click and mnuFBI_Click, turn the clicked item's index into a call to one
' private routine. The employee routines fetch the open frmMain through Application.OpenForms and
' check that an employee is chosen, either with EmployeeOperationAllowed or from the tree node's
' prefix, before they call frmMain or a module routine. They read and write shared state in
' gobjGlobalData, chiefly CurrentEmployee, CurrentCompany, CurrentUser, FBIType and CompanyTab.
' The help and global routines open modal dialogs, build report requests, or start Notepad, local
' executables or web pages. Nearly every routine ends in the same PROC_ERR block, which passes Err
' to DisplayErrorMessage.
Option Strict Off
Option Explicit On

Imports VELRERIX.clsQTACBL.enmEmployeeTypeSelection
Imports VELRERIX
Partial Friend Class frmMDI
    Inherits System.Windows.Forms.Form

    '=========================================================================================
    '=========================================================================================
    'PRIVATE ROUTINES
    '=========================================================================================
    '=========================================================================================
    Private Sub mnuEmployeeBackprocessClick()
        '=========================================================================================
        '   Version 11g  New menu item
        '   Version 11f     Session ID handled by BLL
        '        08 Oct 11  Restricted to employees who aren't already Leavers
        '        02 Sep 09  USEPAYROLLLEFTSTATUS
        '   Version 9.00
        '        09 May 06  Recoded
        '        07 Nov 05  Recoded
        '   Version 8.17
        '        13 Jul 05  Add support for DIAMOND version.
        '        02 Sep 03    Load to backprocess selected employee
        '=========================================================================================
        Const strMODULE As String = "clsEmployeeBreakdown.mnuEmployeeBackprocess_Click: "

        ' This collection is filled by SelectLUPayrollStatusRecords and then searched by status
        ' description, so the fill has to run before the two IdentifyLUPayrollStatusRecord calls
        ' below.
        Dim colLUPayrollStatuss As New clsLUPayrollStatuss
        Dim lngLast, lngClosed As Integer

        On Error GoTo PROC_ERR

        Dim frmMain As frmMain
        '--------------------------------------------------------------------
        frmMain = Application.OpenForms("frmMain")
        ' The tree node's Name begins with a three-letter type prefix, and "Com" marks a company
        ' node, so any other prefix counts as an employee. If frmMain is not open, or no node is
        ' selected, the member access raises an error that goes to PROC_ERR.
        If LeftString(frmMain.tvwCompany.SelectedNode.Name, 3) = "Com" Then
            DisplayInformationMessage("An employee must be selected to back process.")
        Else
            SelectLUPayrollStatusRecords(colLUPayrollStatuss)
            IdentifyLUPayrollStatusRecord("Left", colLUPayrollStatuss, lngClosed)
            IdentifyLUPayrollStatusRecord("Due to Leave", colLUPayrollStatuss, lngLast)
            ' Only a status equal to the id found for the "Left" description blocks back
            ' processing. Any other status, for example the one looked up as "Due to Leave", goes
            ' on to BackProcess.
            If gobjGlobalData.CurrentEmployee.FKLUPayrollStatus = lngClosed Then
                DisplayInformationMessage("Employee is set as leaver and can not be back processed.")
            Else
                BackProcess(False)
            End If
        End If
        frmMain = Nothing
        Exit Sub

PROC_ERR:
        ' Errors whose source is the NORSAVEL project are relabelled with this routine's name
        ' before display. Errors raised under another source keep it. The same pattern closes the
        ' other routines here.
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuEmployeeBackprocess_Click"
        End If
        Call DisplayErrorMessage(Err)
    End Sub


    Private Sub SubcontractorDetailsForm()

        Const strMODULE As String = "frmMDI.SubcontractorDetailsForm: "

        On Error GoTo PROC_ERR

        ' A new instance is built on every call and shown modally, so this routine does not return
        ' until the dialog is closed. The reference is then cleared.
        Dim frmCISSubcontractorDetails As New frmCISSubcontractorDetails

        With frmCISSubcontractorDetails
            .ShowDialog()
        End With

        frmCISSubcontractorDetails = Nothing
        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.SubcontractorDetailsForm"
        End If
        Call DisplayErrorMessage(Err)
    End Sub

    Private Sub mnuEmployeeBFClick()
        '=========================================================================================
        '   Version 11q    ShowDialog
        '   Version 11f.   SessionID set by BLL
        '          25 Sep 12  QPayMode added to call
        '        09 May 09 Now opens employee BF screen from Employee Maintenance dialog
        '   Version 8.17
        '        13 Jul 05  Add support for DIAMOND version.
        '=========================================================================================
        Const strMODULE As String = "frmMDI.mnuEmployeeBF_Click: "

        Dim blnCanShowBF As Boolean

        Dim colEmployees As New clsEmployeesForCompanys

        On Error GoTo PROC_ERR

        ' Asks for the employee list of the current employee's company, under the signed-on user's
        ' QPayMode, and places the rows in colEmployees. Every call passes the same run of literal
        ' arguments after colEmployees.
        blnCanShowBF = gobjVELRERIX.TorteTecSelectEmployeesForCompany( _
            gobjGlobalData.CurrentEmployee.FKCompany, _
            gobjGlobalData.CurrentUser.QPayMode, _
            colEmployees, _
            0, _
            2, True, -1, -1, "", _
            0, -1, 0, -1, 0, -1, 0, 0, 0)

        ' The decision rests on how many rows TorteTecSelectEmployeesForCompany put into
        ' colEmployees, not on its Boolean return. Zero rows means the BF screen is not opened.
        If colEmployees.Count > 0 Then
            Call EmployeeBF()
        Else
            DisplayInformationMessage("There must be at least 1 employee to add BF figures.")
        End If
        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuEmployeeBF_Click"
        End If
        Call DisplayErrorMessage(Err)
    End Sub

    Private Sub mnuEmployeeCloseClick()
        '=========================================================================================
        '   Version 12b - Closing pay periods of multiple employees
        '=========================================================================================
        Const strMODULE As String = "mnuEmployeeClose_Click: "

        On Error GoTo PROC_ERR
        Dim frmMain As frmMain

        ' Application.OpenForms is searched by form name. If frmMain is not open, the lookup
        ' yields Nothing, and the member call below raises an error that PROC_ERR reports.
        frmMain = Application.OpenForms("frmMain")
        With frmMain
            ' frmMain decides whether an employee operation is allowed. Only then is the pay
            ' period closed, with True passed to CloseEmployeePayPeriod. Otherwise only the
            ' message shows.
            If .EmployeeOperationAllowed() Then
                .CloseEmployeePayPeriod(True)
            Else
                DisplayInformationMessage("An employee must be selected from the list before the pay period can be closed")
            End If
        End With
        frmMain = Nothing
        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuEmployeeClose_Click"
        End If
        Call DisplayErrorMessage(Err)
    End Sub

    Private Sub mnuEmployeeDeleteClick()
        '=========================================================================================
        '   Version 11f  SessionID handled by BLL
        '   Version 9.00
        '        09 May 06  Removed call to frmMain & remapped menu handelling
        '=========================================================================================
        Const strMODULE As String = "mnuEmployeeDelete_Click: "

        On Error GoTo PROC_ERR

        ' This routine checks no selection itself. Any check is left to DeleteEmployee, and errors
        ' raised under the NORSAVEL source are reported with this routine's label.
        Call DeleteEmployee()

        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuEmployeeDelete_Click"
        End If
        Call DisplayErrorMessage(Err)
    End Sub

    Private Sub mnuEmployeeDuplicateClick()
        '=========================================================================================
        '=========================================================================================
        ' version 11k
        'Duplicate employee from employeebreakdown
        '=========================================================================================

        Const strMODULE As String = "frmMDI.mnuEmployeeDuplicateClick: "

        On Error GoTo PROC_ERR

        Dim frmMain As frmMain
        Dim lngEmployeeId As Long
        Dim colEmployes As clsEmployees
        Dim blnRetVal As Boolean

        frmMain = Application.OpenForms("frmMain")
        blnRetVal = True

        ' The selected node text carries a three-letter prefix followed by the key. For example,
        ' "Emp42" passes the test and CLng(Substring(3)) gives 42. Text shorter than three
        ' characters, or a non-numeric remainder, raises an error handled in PROC_ERR.
        If frmMain.SelectedTreeViewNode.Substring(0, 3) = "Emp" Then
            lngEmployeeId = CLng(frmMain.SelectedTreeViewNode.Substring(3))
            colEmployes = New clsEmployees
            blnRetVal = gobjVELRERIX.TorteTecSelectEntity("Employee", lngEmployeeId, colEmployes)

            ' CurrentEmployee is replaced only when the lookup returned at least one row, and the
            ' collection is indexed from 1. The Boolean from TorteTecSelectEntity plays no part in
            ' this decision.
            If colEmployes.Count > 0 Then
                gobjGlobalData.CurrentEmployee = colEmployes.Item(1)
            End If
        End If

        ' When the node is not an employee node, or the lookup found no row, the CurrentEmployee
        ' already held in global data is the one that gets duplicated.
        With gobjGlobalData.CurrentEmployee
            Call DuplicateEmployee(.PKEmployee)
        End With

        ' The tree is rebuilt for the current company after the duplicate is made, so the tree
        ' shows the employee list as it stands after duplication.
        frmMain.PopulateTreeView(gobjGlobalData.CurrentCompany.CompanyName)

        frmMain = Nothing

        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuEmployeeDuplicateClick"
        End If
        Call DisplayErrorMessage(Err)
    End Sub

    Private Sub mnuEmployeeLoadClick()
        '=========================================================================================
        '   Version 11f  SessionID sign on not needed
        '   Version 9.00
        '        13 Apr 06  Recoded to new EmployeePayPeriod structure
        '        09 May 06  Removed call to frmMain
        '   Version 8.17
        '        13 Jul 05  Add support for DIAMOND version.
        '=========================================================================================
        Const strMODULE As String = "mnuEmployeeLoad_Click: "

        On Error GoTo PROC_ERR
        Dim frmMain As frmMain

        frmMain = Application.OpenForms("frmMain")
        With frmMain
            ' Two checks must both pass: frmMain allows the operation, and the current employee
            ' has a positive key. A key of 0 or -1 gets the same message as having no selection at
            ' all.
            If .EmployeeOperationAllowed() Then
                'If employee already has pay period loaded or Loads Employee
                If gobjGlobalData.CurrentEmployee.PKEmployee > 0 Then
                    .LoadEmployee()
                Else
                    DisplayInformationMessage("An employee must be selected from the list before their details can be loaded")
                End If
            Else
                DisplayInformationMessage("An employee must be selected from the list before their details can be loaded")
            End If
        End With
        frmMain = Nothing
        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuEmployeeLoad_Click"
        End If
        Call DisplayErrorMessage(Err)
    End Sub

    Private Sub mnuEmployeeMaintenanceClick()
        '=========================================================================================
        '     Version 11m Show Employee Maintenance Screen without considering if an employee is
        '    currently highlighted on the treeview / if any pay period has been opened
        '   Version 8.17
        '        13 Jul 05  Modified to call EmployeeMaintennance module
        '                             to support TALMEVIK or DIAMOND versions.
        '=========================================================================================

        Const strMODULE As String = "mnuEmployeeMaintaince_Click: "

        Dim frmMain As frmMain

        frmMain = Application.OpenForms("frmMain")

        ' The dialog opens in update mode when frmMain allows employee operations, or when the
        ' current employee's key is -1, even if nothing is highlighted. This routine has no On
        ' Error handler, so its errors rise to mnuEmployeeMaintenance_Click and are labelled with
        ' that handler's name.
        If frmMain.EmployeeOperationAllowed() Or gobjGlobalData.CurrentEmployee.PKEmployee = -1 Then
            EmployeeMaintenance(qgModificationModeEnum.qgModificationModeUpdate)
        Else
            DisplayInformationMessage("An employee must be selected from the list before their details can be changed.")
        End If

        frmMain = Nothing

    End Sub


    Private Sub mnuEmployeeOpenandpayClick()
        '=========================================================================================
        '   Version 11f    SessionID sign on not needed
        '   Version 9.00
        '        13 Apr 06  Recoded for new EmployeePayPeriod structure.
        '        09 May 06  Removed call to frmMain & remapped menu handling
        '   Version 8.17
        '        13 Jul 05  Add support for DIAMOND version.
        '=========================================================================================


        Const strMODULE As String = "mnuEmployeeOpenandpay_Click: "

        On Error GoTo PROC_ERR
        Dim frmMain As frmMain

        frmMain = Application.OpenForms("frmMain")
        With frmMain
            ' OpenandPayEmployee runs only after frmMain confirms an employee operation is
            ' allowed. Otherwise only the message is shown.
            If .EmployeeOperationAllowed() Then
                .OpenandPayEmployee()
            Else
                DisplayInformationMessage("An employee must be selected from the list before they can be Opened and Paid")
            End If
        End With
        frmMain = Nothing
        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuEmployeeOpenandpay_Click"
        End If
        Call DisplayErrorMessage(Err)
    End Sub

    Private Sub mnuEmployeeSecondaryPaymentClick()
        '=========================================================================================
        '   Version 11f    SessionID set by BLL
        '          28 May 06 Changed to call PerformSecondaryPayment
        '=========================================================================================
        Const strMODULE As String = "mnuEmployeeSecondaryPayment_Click: "

        On Error GoTo PROC_ERR
        Dim frmMain As frmMain

        frmMain = Application.OpenForms("frmMain")
        ' Load, Open and Pay, and Close check the selection first, but this routine calls
        ' PerformSecondPayment directly. Any check on the selection is up to frmMain.
        frmMain.PerformSecondPayment()

        frmMain = Nothing

        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuEmployeeSecondaryPayment_Click"
        End If
        Call DisplayErrorMessage(Err)
    End Sub

    Public Sub mnuEmployeeMaintenance_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEmployeeMaintenance.Click
        ' GetIndex returns the position of the clicked item within the mnuEmployeeMaintenance menu
        ' array, and that index picks the routine in the Select Case below.
        Dim index As Short = Me.mnuEmployeeMaintenance.GetIndex(eventSender)
        'This code is used for responding to MenuSelect events on the
        '                frmMDI.Menu Manager
        '
        'Check "Utility Functions" in the VBSetup
        '              Template to create this procedure.

        On Error GoTo PROC_ERR


        ' Indices 4, 6 and 12 are NON PRINT entries and do nothing, as does any index outside 1 to
        ' 14. An error from a called routine that has no handler of its own, such as
        ' mnuEmployeeMaintenanceClick, lands in this handler's PROC_ERR.
        Select Case index
            Case 1
                mnuEmployeeMaintenanceClick()
            Case 2
                mnuEmployeeBFClick()
            Case 3
                SubcontractorDetailsForm()
            Case 4 'NON PRINT
            Case 5
                mnuAbsenceRecordingClick()
            Case 6 'NON PRINT
            Case 7
                mnuEmployeeLoadClick()
            Case 8
                mnuEmployeeOpenandpayClick()
            Case 9
                mnuEmployeeCloseClick()
            Case 10
                mnuEmployeeBackprocessClick()
            Case 11
                mnuEmployeeSecondaryPaymentClick()
            Case 12 'NON PRINT
            Case 13
                mnuEmployeeDeleteClick()
            Case 14
                mnuEmployeeDuplicateClick()
        End Select
        Exit Sub
PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuEmployeeMaintenance_Click"
        End If
        Call DisplayErrorMessage(Err)
    End Sub


    Private Sub mnuFBIEOYValidationClick()
        '=========================================================================================
        '   Version 11f    SessionID now set by BLL
        '        10 Mar 08 Revised to create Full and Complete FBI when printing EOY validation
        '   Version 9.00
        '        05 May 06  Recoded for new DIAMOND version.
        '=========================================================================================

        Const strMODULE As String = "mnuFBIEOYValidation_Click: "

        On Error GoTo PROC_ERR
        Dim objPrevCursor As System.Windows.Forms.Cursor
        Dim lngEOYFileId As Long

        ' The current cursor is saved so it can be put back once EOYValidationReport returns. The
        ' wait cursor shows while the report runs.
        objPrevCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        ' FBIType is written to the shared global data before the report call and keeps this value
        ' afterwards, so later code that reads FBIType sees full-and-complete.
        gobjGlobalData.FBIType = qgFBIType.qgFBIFullandComplete
        ' The current company's key comes first. lngEOYFileId starts at 0 and is not read again in
        ' this routine after the call.
        Call EOYValidationReport(gobjGlobalData.CurrentCompany.PKCompany, True, 0, 0, 0, 0, 0, 0, 0, lngEOYFileId, False)

        System.Windows.Forms.Cursor.Current = objPrevCursor
        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuFBIEOYValidation_Click"
        End If
        Call DisplayErrorMessage(Err)
    End Sub

    Private Sub mnuFBIProcessEOYClick()
        '=========================================================================================
        '   Version 11f   SessionId now set by BLL
        '        17 Oct 08 Company tab switched to Identification so that Sender ID is
        '           checked / entered first.
        '        24 Apr 08 Warning added if company doesn't have
        '           Sender ID and Authentication value set up
        '   Version 9.00
        '        31 May 06  Recoded for new FBI process & FBILogon
        '=========================================================================================

        Const strMODULE As String = "mnuFBIProcessEOY_Click: "

        On Error GoTo PROC_ERR
        Dim frmCompany As frmCompany
        Dim frmFBILogon As frmFBILogon
        ' The tests run in order. A SenderId of Nothing is treated as no company being defined. An
        ' empty SenderId, or an AuthenicationValue that is blank after Trim, opens the company
        ' dialog. Only when both are present does the logon form open. For example, an
        ' AuthenicationValue of three spaces trims to "" and takes the second path.
        If gobjGlobalData.CurrentCompany.SenderId Is Nothing Then
            DisplayWarningMessage("No companies have been defined.")
        ElseIf gobjGlobalData.CurrentCompany.SenderId = "" Or gobjGlobalData.CurrentCompany.AuthenicationValue.Trim = "" Then

            DisplayWarningMessage(gobjGlobalData.CurrentCompany.CompanyName & " File by Internet (FBI) User ID and Password are missing.")
            gobjGlobalData.CompanyTab = 10 'ENUM of FBI Tab
            ' The company dialog is created only after CompanyTab has been written to global data.
            ' It is shown modally with this form as its owner.
            frmCompany = New frmCompany
            frmCompany.ShowDialog(Me)
            frmCompany = Nothing

        Else
            ' My.Forms gives the project's default instance of frmFBILogon, so the same form
            ' object is reused across calls. QuerySubmissionStatus is set to False before the
            ' dialog is shown, and BringToFront runs only after the modal dialog returns.
            frmFBILogon = My.Forms.frmFBILogon
            With frmFBILogon
                .QuerySubmissionStatus = False
                .ShowDialog()
                .BringToFront()
            End With
            frmFBILogon = Nothing
        End If
        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuFBIProcessEOY_Click"
        End If
        Call DisplayErrorMessage(Err)
    End Sub

    Private Sub mnuFBISetupClick()
        '=========================================================================================
        '=========================================================================================
        Const strMODULE As String = "frmMDI.mnuFBISetup_Click: "

        On Error GoTo PROC_ERR

        Dim frmFBI As New frmFBI

        ' Like the other dialog routines here, a fresh frmFBI is shown modally and then released.
        With frmFBI
            .ShowDialog()
        End With

        frmFBI = Nothing
        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuFBISetup_Click"
        End If
        Call DisplayErrorMessage(Err)
    End Sub


    Public Sub mnuEmployeeP45PlainPaper_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEmployeeP45PlainPaper.Click
        Dim objReportDataSet As New DataSet
        '=========================================================================================
        'The following reports SHOULD require an employee to be loaded
        '=========================================================================================
        On Error GoTo PROC_ERR

        Dim strMessage As String


        ' AnyLeaversInSel decides whether the report runs at all. When it does, RunReportDll gets
        ' a new, empty DataSet and Nothing as its last argument.
        If AnyLeaversInSel() Then
            RunReportDll(163, objReportDataSet, False, Nothing)
        Else
            strMessage = "Report could not be run because there are no Leavers in your selection"
            Call DisplayInformationMessage(strMessage)
        End If


        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuEmployeeP45PlainPaper_Click"
        End If
        Call DisplayErrorMessage(Err)
    End Sub


    Private Sub mnuHelpAbout()
        '=========================================================================================
        '   Version 9.00
        '        17 Feb 06  Add online help
        '=========================================================================================
        Const strMODULE As String = "frmMDI.mnuHelpAbout_Click: "

        On Error GoTo PROC_ERR

        ' A new About dialog is built and shown modally on each call, and the reference is dropped
        ' once it closes.
        Dim frmAbout As New frmAbout

        With frmAbout
            .ShowDialog()
        End With

        frmAbout = Nothing
        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
        End If
        Call DisplayErrorMessage(Err)
    End Sub

    Private Sub mnuHelpRates()
        '=========================================================================================
        '   Version 9.00
        '        17 Feb 06  Add online help
        '=========================================================================================
        Const strMODULE As String = "mnuHelpRates_Clickl: "

        On Error GoTo PROC_ERR

        Dim frmTaxRates As New frmTaxRates
        Dim intTaxYear As Integer

        With frmTaxRates
            ' LeftString takes the first four characters of the global TaxYear. Under Option
            ' Strict Off the result is converted to Integer implicitly, so text that does not
            ' start with a number raises a conversion error handled in PROC_ERR.
            intTaxYear = LeftString(gobjGlobalData.TaxYear, 4)
            .TaxYear = intTaxYear
            .ShowDialog()
        End With

        frmTaxRates = Nothing
        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
        End If
        Call DisplayErrorMessage(Err)
    End Sub
    Private Sub ViewBulletin()
        Dim Major As Integer
        Dim strCommand As String
        Dim strVersionMajorMinusTax As String
        Dim strvariant As String = ""
        On Error GoTo PROC_ERR
        Dim Minor As Long = 0
        ' EXEMajorMinorVersion receives Major and Minor and returns the version text that leads
        ' the argument string built below.
        strVersionMajorMinusTax = EXEMajorMinorVersion(Major, Minor)
        ' The bulletin is offered only when this executable sits in the application folder. If it
        ' is absent, the routine ends without any message.
        If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\VersionResponder1718.exe ") Then
            ' VariantType 0, 1 and 2 select the variant name passed in the arguments. Any other
            ' value leaves strvariant empty.
            If gobjGlobalData.CurrentVariant.VariantType = 0 Then
                strvariant = "TALMEVIK"
            ElseIf gobjGlobalData.CurrentVariant.VariantType = 1 Then
                strvariant = "DIAMOND"
            ElseIf gobjGlobalData.CurrentVariant.VariantType = 2 Then
                strvariant = "GALRALIA"
            End If
            ' The arguments form one comma-separated string: version text, the fixed 1718, the
            ' variant name, BULLETIN, then the current user's key. For example, version text V, a
            ' VariantType of 5 and user key 7 give "V,1718,,BULLETIN,7".
            strCommand = strVersionMajorMinusTax & ",1718," & strvariant & ",BULLETIN," & gobjGlobalData.CurrentUser.PKUser
            Shell(My.Application.Info.DirectoryPath & "\VersionResponder1718.exe " & strCommand, AppWinStyle.NormalFocus)
        End If
        Exit Sub
PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.ViewBulletin"
        End If
        Call DisplayErrorMessage(Err)
    End Sub

    Private Sub mnuHelpReleaseNotes()
        Dim strMessage As String

        On Error GoTo PROC_ERR

        ' Shell starts Notepad on ReadMe.txt in the application folder and returns the new
        ' process's id. The warning shows only when that id is 0.
        If Shell("notepad.exe " & My.Application.Info.DirectoryPath & "\ReadMe.txt", AppWinStyle.NormalFocus) = 0 Then
            strMessage = "ReadMe.txt could not be opened"
            DisplayWarningMessage(strMessage)
        End If

        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuHelpReleaseNotes"
        End If
        Call DisplayErrorMessage(Err)
    End Sub

    Private Sub mnuHelpOnlineSupport()
        '=========================================================================================
        '   Version 11f   StartPage call dropped so as to keep to a consistent location
        '=========================================================================================
        On Error GoTo PROC_ERR
        Dim hWndvar As IntPtr
        Dim openFileVar, openFileNameVar, argFileVar, argDirVar As String

        ' A support executable in the application folder is preferred. Only when it is absent is
        ' the remote-support page opened through ShellExecute, with the "open" verb and this
        ' form's window handle.
        If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\TALMEVIKTeamViewer.exe") Then
            Process.Start(My.Application.Info.DirectoryPath & "\TALMEVIKTeamViewer.exe")
        Else
            hWndvar = Me.Handle
            openFileVar = "open"
            openFileNameVar = "http://www.vendor.example/remotesupport/"
            argFileVar = Nothing
            argDirVar = ""
            ShellExecute(hWndvar.ToInt32(), openFileVar, openFileNameVar, argFileVar, argDirVar, 0)
        End If
        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuHelpOnlineSupport"
        End If
        Call DisplayErrorMessage(Err)
    End Sub

    Private Sub mnuHelpSupport()
        '=========================================================================================
        '   Version 11f   StartPage call dropped so as to keep to a consistent location
        '=========================================================================================
        On Error GoTo PROC_ERR
        Dim hWndvar As IntPtr = Me.Handle
        Dim openFileVar As String = "open"
        Dim openFileNameVar As String = "http://www.vendor.example/support.aspx"
        Dim argFileVar As String = Nothing
        Dim argDirVar As String = ""

        ' The "open" verb hands the address to the system's default handler for it. This form's
        ' handle is passed as the owner window.
        ShellExecute(hWndvar.ToInt32(), openFileVar, openFileNameVar, argFileVar, argDirVar, 0)
        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuHelpSupport"
        End If
        Call DisplayErrorMessage(Err)
    End Sub


    Private Sub mnuHelpTaxPeriods()
        '=========================================================================================
        '   Version 9.00
        '        10 Mar 06  Set dates according to selected year
        '        17 Feb 06  Add online help
        '========================================================================================
        Const strMODULE As String = "mnuHelpTaxPeriods_Click: "

        On Error GoTo PROC_ERR

        Dim frmTaxPeriods As New frmTaxPeriods

        With frmTaxPeriods
            ' The start year comes from the first four characters of the tax year combo's text and
            ' the end year from its last four. For a nine-character text shaped like AAAA/BBBB,
            ' these are AAAA and BBBB.
            .CalculationStartYear = LeftString(cboTaxYear.Text, 4)
            .CalculationEndYear = RightString(cboTaxYear.Text, 4)
            .ShowDialog()
        End With

        frmTaxPeriods = Nothing
        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuHelpTaxPeriods"
        End If
        Call DisplayErrorMessage(Err)
    End Sub

    Private Sub mnuHelpTopics()
        Dim strMessage As String = ""
        '=========================================================================================
        On Error GoTo PROC_ERR
        Dim hWndvar As IntPtr = Me.Handle
        Dim openFileVar As String = "open"
        Dim openFileNameVar As String = "http://www.vendor.example/knowledge-base/"
        Dim argFileVar As String = Nothing
        Dim argDirVar As String = ""
        ' This uses the same ShellExecute call as mnuHelpSupport, only with the knowledge-base
        ' address.
        ShellExecute(hWndvar.ToInt32(), openFileVar, openFileNameVar, argFileVar, argDirVar, 0)
        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuHelpTopics"
        End If
        Call DisplayErrorMessage(Err)
    End Sub
    '=========================================================================================
    '=========================================================================================
    'PUBLIC ROUTINES
    '=========================================================================================
    '=========================================================================================
    Public Sub ShowHtmlHelp(ByVal tHelpFile As String, ByVal tHelpPage As String)
        '=========================================================================================
        '   Version 8.18
        '          Feb 06  Created to eliminate HTML help Error facility
        '=========================================================================================
        Const strMODULE As String = "frmMDI:ShowHTMLHelp: "

        ' With Resume Next, any error raised by HtmlHelpTopic is passed over silently. The caller
        ' gets no message and no sign that the help failed to open.
        On Error Resume Next
        HtmlHelpTopic(0, tHelpFile, 0, tHelpPage)
    End Sub

    Private Sub mnuGlobalCompanyListClick()
        On Error GoTo PROC_ERR
        Dim objReportValues As New clsReportValues

        ' A global report request is built: GlobalReport is set, the report is chosen by ReportId,
        ' and TaxYear takes the first four characters of the tax year combo. InitReport then
        ' receives the request with Nothing as its second argument.
        With objReportValues
            .GlobalReport = True
            .ReportId = 146
            .TaxYear = LeftString(cboTaxYear.Text, 4)
        End With
        Call InitReport(objReportValues, Nothing)
        objReportValues = Nothing
        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuGlobalEmployeeList_Click"
        End If
        Call DisplayErrorMessage(Err)
    End Sub

    Private Sub mnuGlobalEmployeeDetailsSpreadsheetClick()

        Const strMODULE As String = "frmMDI.mnuGlobalEmployeeDetailsSpreadsheetClick: "

        On Error GoTo PROC_ERR

        Dim frmEmployeeDetailsSpreadsheet As New frmEmployeeDetailsSpreadsheet

        ' A fresh spreadsheet form is shown modally on each call and released once it closes.
        With frmEmployeeDetailsSpreadsheet
            .ShowDialog()
        End With

        frmEmployeeDetailsSpreadsheet = Nothing
        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuGlobalEmployeeDetailsSpreadsheetClick"
        End If
        Call DisplayErrorMessage(Err)
    End Sub

    Private Sub mnuGlobalEmployeeListClick()
        On Error GoTo PROC_ERR
        Dim objReportValues As New clsReportValues

        ' This builds the same kind of global request as mnuGlobalCompanyListClick, with a
        ' different ReportId and the same four-character tax year.
        With objReportValues
            .GlobalReport = True
            .ReportId = 69
            .TaxYear = LeftString(cboTaxYear.Text, 4)
        End With
        Call InitReport(objReportValues, Nothing)
        objReportValues = Nothing
        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuGlobalEmployeeList_Click"
        End If
        Call DisplayErrorMessage(Err)
    End Sub
    Private Sub mnuGlobalEmpYTDExportClick()

        On Error GoTo PROC_ERR
        On Error GoTo PROC_ERR
        ' With New creates the form only for the length of this block. ImportExportOption is set
        ' before ShowDialog, so the option is already in place when the modal dialog starts.
        With New frmCompanyUpdate()
            .ImportExportOption = qgImportExportOption.qgEmployeeYTDExport
            .ShowDialog()
        End With

        Exit Sub
PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuGlobalEmpYTDExport_Click"
        End If
        Call DisplayErrorMessage(Err)
    End Sub

    Public Sub mnuFBI_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFBI.Click
        ' GetIndex gives the position of the clicked item within the mnuFBI menu array, and the
        ' Select Case below routes on it.
        Dim index As Short = Me.mnuFBI.GetIndex(eventSender)
        '=========================================================================================
        '   Version 11f  SessionID handled by BLL
        '        09 May 06  Remapped menu handling
        '=========================================================================================
        'This code is used for responding to MenuSelect events on the
        '                frmMDI.Menu Manager
        '
        'Check "Utility Functions" in the VBSetup
        '              Template to create this procedure.

        On Error GoTo PROC_ERR
        Dim blnPreviewOnly As Boolean

        ' Indices 2, 8 and 9 are marked non print and do nothing, as does any index outside 1 to
        ' 12. Each other index calls exactly one routine.
        Select Case index
            Case 1
                mnuFBISetupClick()
            Case 2   'NON PRINT
            Case 3
                mnuFBIEOYTotals()
            Case 4
                mnuFBIEOYValidationClick()
            Case 5
                mnuP38A()
            Case 6
                mnuFBIProcessEOYClick()
            Case 7
                mnuScheduleSubmission()
            Case 8 'Non print
            Case 9 'Non print
            Case 10
                QuerySubmissionStatus()
            Case 11
                ViewFBIResponses()
            Case 12
                ' PrintP35Report receives the current company's key together with blnPreviewOnly,
                ' which is set to False here.
                blnPreviewOnly = False
                PrintP35Report(gobjGlobalData.CurrentCompany.PKCompany, blnPreviewOnly)
        End Select
        Exit Sub
PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuBatchMaintenance_Click"
        End If
        Call DisplayErrorMessage(Err)
    End Sub

End Class
