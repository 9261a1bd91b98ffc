' These menu handlers connect the calculator and company menus of the MDI parent form to the open
' calculator form, to modal dialogs and to data-layer calls. Calculator items either write a
' frequency into cboPayFrequency, switch the calculation mode, or find the form named "frmMain"
' among the application's open forms and delegate to it. Company items mostly check that the user
' can view at least one company before opening a dialog seeded with the current company's key or
' -1. Afterwards they refresh the company combo and tree view on frmMain. The global
' PayAllCompanies flag is raised only around the pay-selection and RTI dialogs, and most handlers
' relabel project-sourced errors with their own name before DisplayErrorMessage shows them.
Option Strict Off
Option Explicit On

Imports NORSAVEL.modPayrollCalculations
Imports NORSAVEL.modDeclarations
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System.ServiceProcess
Imports Microsoft.Win32
Imports System.IO
Imports NORSAVEL.modBusinessLayerUpdate

Partial Friend Class frmMDI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Chooses half-yearly pay by writing the literal text into cboPayFrequency. The monthly,
    ''' quarterly and weekly items below follow the same pattern with their own literal.
    ''' </summary>
    Public Sub mnuCalculatorOptionsPayfrequencyHalfYearly_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalculatorOptionsPayfrequencyHalfYearly.Click
        ' Any error while setting the text jumps to PROC_ERR, which reports it and resumes at
        ' PROC_EXIT, so the click never passes an exception out of the handler.
        On Error GoTo PROC_ERR

        cboPayFrequency.Text = "Half-Yearly"

PROC_EXIT:
        Exit Sub

PROC_ERR:
        ' The project name is compared upper-cased, so its case does not matter. Only errors
        ' raised by this project get this routine's name as their source; errors from other
        ' components keep the source they were raised with.
        If VB.UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuCalculatorOptionsPayfrequencyHalfYearly_Click"
        DisplayErrorMessage(Err)
        ' Resume clears the pending error and leaves through the normal exit label.
        Resume PROC_EXIT

    End Sub

    Public Sub mnuCalculatorOptionsPayfrequencyMonthly_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalculatorOptionsPayfrequencyMonthly.Click
        On Error GoTo PROC_ERR

        ' The text must match the spelling used for the monthly choice, because only the combo's
        ' Text property is changed.
        cboPayFrequency.Text = "Monthly"

PROC_EXIT:
        Exit Sub

PROC_ERR:
        If VB.UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuCalculatorOptionsPayfrequencyMonthly_Click"
        DisplayErrorMessage(Err)
        Resume PROC_EXIT

    End Sub

    Public Sub mnuCalculatorOptionsPayfrequencyQuarterly_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalculatorOptionsPayfrequencyQuarterly.Click
        On Error GoTo PROC_ERR

        cboPayFrequency.Text = "Quarterly"

PROC_EXIT:
        Exit Sub

PROC_ERR:
        If VB.UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuCalculatorOptionsPayfrequencyQuarterly_Click"
        DisplayErrorMessage(Err)
        Resume PROC_EXIT

    End Sub

    Public Sub mnuCalculatorOptionsPayfrequencyWeekly_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalculatorOptionsPayfrequencyWeekly.Click
        On Error GoTo PROC_ERR

        cboPayFrequency.Text = "Weekly"

PROC_EXIT:
        Exit Sub

PROC_ERR:
        If VB.UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuCalculatorOptionsPayfrequencyWeekly_Click"
        DisplayErrorMessage(Err)
        Resume PROC_EXIT

    End Sub

    ''' <summary>
    ''' The option button is checked before QPayMode runs. This handler sets no error trap, so an
    ''' error raised in QPayMode goes to the caller.
    ''' </summary>
    Public Sub mnuCalculatorQpay_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalculatorQpay.Click

        optQPay.Checked = True
        QPayMode()

    End Sub

    Public Sub mnuCalculatorCynetec_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalculatorCynetec.Click
        On Error GoTo PROC_ERR
        On Error GoTo PROC_ERR

        ' Mirrors the QPay item for CyneTec mode, but any error raised here is reported by this
        ' handler.
        optCyneTec.Checked = True
        Call CyneTecMode()

PROC_EXIT:
        Exit Sub

PROC_ERR:
        If VB.UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuCalculatorCynetec_Click"
        DisplayErrorMessage(Err)
        Resume PROC_EXIT

    End Sub

    Public Sub mnuCalculatorReset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalculatorReset.Click
        On Error GoTo PROC_ERR
        Dim frmCalculator As frmMain

        ' The calculator is found by form name in Application.OpenForms. If no form of that name
        ' is open, Item returns Nothing, and the call on the next line raises an error that
        ' PROC_ERR reports.
        frmCalculator = System.Windows.Forms.Application.OpenForms.Item("frmMain")
        frmCalculator.Reset_Renamed()
        ' Only the local reference is released; the calculator form stays open.
        frmCalculator = Nothing

PROC_EXIT:
        Exit Sub

PROC_ERR:
        If VB.UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuCalculatorReset_Click"
        DisplayErrorMessage(Err)
        Resume PROC_EXIT

    End Sub

    Public Sub mnuCalculatorSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalculatorSave.Click
        On Error GoTo PROC_ERR
        Dim frmCalculator As frmMain

        ' This uses the same by-name lookup as reset, then hands the save to the calculator form.
        frmCalculator = System.Windows.Forms.Application.OpenForms.Item("frmMain")

        frmCalculator.SaveCalculation()
        frmCalculator = Nothing

PROC_EXIT:
        Exit Sub

PROC_ERR:
        If VB.UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuCalculatorSave_Click"
        DisplayErrorMessage(Err)
        Resume PROC_EXIT

    End Sub

    Private Sub mnuCompanyAdditionsandDeductions()
        On Error GoTo PROC_ERR
        Dim rsCompanies As New ADODB.Recordset
        Dim blnCompaniesOK As Boolean

        ' ReturnCompaniesUserCanViewFaster fills rsCompanies. The choice below rests on the
        ' recordset's RecordCount, not on the Boolean it returns.
        blnCompaniesOK = ReturnCompaniesUserCanViewFaster(rsCompanies, False)
        If rsCompanies.RecordCount > 0 Then
            With New frmAdditionsDeductions
                ' The dialog starts on the current company when one is selected. Otherwise -1 is
                ' passed as the starting key.
                If Not gobjGlobalData.CurrentCompany Is Nothing Then
                    .StartPKCompany = gobjGlobalData.CurrentCompany.PKCompany
                Else
                    .StartPKCompany = -1
                End If
                ' ShowDialog blocks until the user closes the dialog, so the recordset is released
                ' only afterwards.
                .ShowDialog()
            End With
        Else
            DisplayInformationMessage("No Companies have been defined" & vbNewLine & vbNewLine & "Additions and Deductions can only be entered once a Company has been defined")
        End If
        rsCompanies = Nothing

PROC_EXIT:
        Exit Sub

PROC_ERR:
        If VB.UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuCompanyAdditionsandDeductions"
        DisplayErrorMessage(Err)
        Resume PROC_EXIT

    End Sub

    Private Sub MnuCompanyBulkHolidayMaintenance_Click()

    End Sub

    Private Sub mnuCompanyBulkPayAmendments_Click()
        On Error GoTo PROC_ERR
        ' The bulk pay dialog is shown modally, and Close is called on it once it returns.
        With New frmBulkPay
            .ShowDialog()
            .Close()
        End With

PROC_EXIT:
        Exit Sub

PROC_ERR:
        If VB.UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuCompanyBulkPayAmendments_Click"
        DisplayErrorMessage(Err)
        Resume PROC_EXIT

    End Sub

    Private Sub mnuCompanyDivDepLoc()
        Dim rsTemp As New ADODB.Recordset
        Dim blnCompaniesOK As Boolean
        Dim objCompany As VELRERIX.clsCompanys
        Dim frmDvDpLc As frmDivDepLoc
        Dim frmMain As frmMain
        Dim frmOpenForms As FormCollection
        On Error GoTo PROC_ERR

        ' The same company check as additions and deductions is used here. frmMain is looked up
        ' before the check, because it is needed for the refresh after the dialog.
        blnCompaniesOK = ReturnCompaniesUserCanViewFaster(rsTemp, False)
        frmOpenForms = System.Windows.Forms.Application.OpenForms
        frmMain = frmOpenForms.Item("frmMain")
        If rsTemp.RecordCount > 0 Then
            With New frmDivDepLoc
                If Not gobjGlobalData.CurrentCompany Is Nothing Then
                    .StartPKCompany = gobjGlobalData.CurrentCompany.PKCompany
                Else
                    .StartPKCompany = -1
                End If
                .ShowDialog()
                'Repopulate so that only live companies are shown on return
                If .UpdateTreeView Then
                    'This updates the tree view when user returns company not closed so that they cant see if closed.
                    With frmMain
                        PopulateCompanyComboFaster(.cboCompany, rsTemp)
                    End With
                    frmMain.PopulateTreeView(gobjGlobalData.CurrentCompany.CompanyName)
                End If
            End With
        Else
            DisplayInformationMessage("No Companies have been defined" & vbNewLine & vbNewLine & "Division, Department, Location and GL Codes can only be entered once a Company has been defined")
        End If
        objCompany = Nothing
        frmMain = Nothing

PROC_EXIT:
        Exit Sub

PROC_ERR:
        If VB.UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuCompanyDivDepLoc"
        DisplayErrorMessage(Err)
        Resume PROC_EXIT

    End Sub

    Public Sub mnuPaySelectedCompanies()
        'Allows users to select companies and pay them. Uses form frmPaySelection
        On Error GoTo PROC_ERR

        Dim frmMain As frmMain
        Dim frmOpenForms As FormCollection
        Dim frmSelect As frmPaySelection

        frmOpenForms = System.Windows.Forms.Application.OpenForms
        frmMain = frmOpenForms.Item("frmMain")

        ' Show the Pay Selected Companies form
        frmSelect = New frmPaySelection
        ' The flag is raised before the selection dialog opens and lowered once it returns, so it
        ' is True only while the dialog runs.
        gobjGlobalData.PayAllCompanies = True
        With frmSelect
            .FormCaption = "Pay Selected Companies"
            .ShowDialog()
        End With
        frmSelect = Nothing
        gobjGlobalData.PayAllCompanies = False

        'Need to Populate the tree view when finished to include the changes
        frmMain.PopulateTreeView(gobjGlobalData.CurrentCompany.CompanyName)
        frmMain.EnableControls(False, False, False)

        frmMain = Nothing

PROC_EXIT:
        Exit Sub

PROC_ERR:
        If VB.UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuPaySelectedCompanies"
        DisplayErrorMessage(Err)
        Resume PROC_EXIT

    End Sub

    ''' <summary>
    ''' The dialog is configured from vintGlobalRTIOption. FPS passes objSelection through and turns
    ''' AddAllSection off, while EPS turns AddAllSection on and ignores objSelection. Any other
    ''' value leaves the caption empty and neither property set.
    ''' </summary>
    Public Sub GlobalRTI(ByVal vintGlobalRTIOption As Global.VELRERIX.modEnums.qgGlobalRTIOptions, Optional ByVal objSelection As GalneRen.Payroll.clsSelectionActivity = Nothing)
        'Runs global RTI, creating either the FPS file or the EPS file
        Dim frmMain As frmMain
        Dim frmOpenForms As FormCollection
        Dim frmRTI As frmGlobalRTI
        Dim strFormCaption As String = ""
        On Error GoTo PROC_ERR

        frmOpenForms = System.Windows.Forms.Application.OpenForms
        frmMain = frmOpenForms.Item("frmMain")


        ' Show the Global RTI form
        frmRTI = New frmGlobalRTI

        With frmRTI
            ' For example, calling GlobalRTI(qgGlobalRTIOptions.EPS) skips this branch, so
            ' SelectionActivity is never assigned, even if a selection is passed.
            If vintGlobalRTIOption = qgGlobalRTIOptions.FPS Then
                strFormCaption = "Selection Criteria for Global RTI FPS creation"
                .AddAllSection = False
                .SelectionActivity = objSelection
            ElseIf vintGlobalRTIOption = qgGlobalRTIOptions.EPS Then
                strFormCaption = "Selection Criteria for Global RTI EPS creation"
                .AddAllSection = True
            End If
            ' The flag is set before ShowDialog so it is already True while the dialog runs. It
            ' is cleared once the dialog returns.
            gobjGlobalData.PayAllCompanies = True
            .FormCaption = strFormCaption
            .ShowDialog()
        End With
        frmRTI = Nothing
        gobjGlobalData.PayAllCompanies = False

        'Need to Populate the tree view when finished to include the changes
        frmMain.PopulateTreeView(gobjGlobalData.CurrentCompany.CompanyName)
        frmMain.EnableControls(False, False, False)

        frmMain = Nothing

PROC_EXIT:
        Exit Sub

PROC_ERR:
        If VB.UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.GlobalRTI"
        DisplayErrorMessage(Err)
        Resume PROC_EXIT

    End Sub

    Private Sub mnuCompanyGlcodes()
        Dim rsTemp As New ADODB.Recordset
        Dim blnCompaniesOK As Boolean
        On Error GoTo PROC_ERR

        ' The guard is the same as for the other company dialogs: a recordset with no rows shows
        ' the information message instead of the GL codes dialog.
        blnCompaniesOK = ReturnCompaniesUserCanViewFaster(rsTemp, False)
        If rsTemp.RecordCount > 0 Then
            With New frmStandardGLCodes
                If Not gobjGlobalData.CurrentCompany Is Nothing Then
                    .StartPKCompany = gobjGlobalData.CurrentCompany.PKCompany
                Else
                    .StartPKCompany = -1
                End If
                .ShowDialog()
            End With
        Else
            DisplayInformationMessage("No Companies have been defined" & vbNewLine & vbNewLine & "Standard GL Codes can only be entered once a Company has been defined")
        End If

PROC_EXIT:
        Exit Sub

PROC_ERR:
        If VB.UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuCompanyGlcodes"
        DisplayErrorMessage(Err)
        Resume PROC_EXIT

    End Sub

    ''' <summary>
    ''' vlngTabNumber is stored in gobjGlobalData.CompanyTab before the company dialog is shown. It
    ''' is the only channel this method uses to pass the requested tab.
    ''' </summary>
    Public Sub mnuCompanyMaintenance(ByVal vlngTabNumber As qgCompanyTabNumberEnum)
        On Error GoTo PROC_ERR

        Dim frmMain As frmMain
        Dim frmOpenForms As FormCollection
        Dim frmCompany As frmCompany
        frmOpenForms = System.Windows.Forms.Application.OpenForms
        frmMain = frmOpenForms.Item("frmMain")
        With New frmCompany
            gobjGlobalData.CompanyTab = vlngTabNumber
            .ShowDialog()
            ' The combo and tree are rebuilt only when the dialog reports a saved name change.
            ' This path uses PopulateCompanyCombo without a recordset, unlike the Faster variant
            ' used elsewhere.
            If .CompanyNameChangedandSaved = True Then
                With frmMain
                    PopulateCompanyCombo(.cboCompany)
                    frmMain.PopulateTreeView(gobjGlobalData.CurrentCompany.CompanyName)
                End With
            End If
        End With

        'PT-1657 Need to set the main menu calculation method
        PopulateCalculationMethodCombo()
        frmMain = Nothing
PROC_EXIT:
        Exit Sub

PROC_ERR:
        If VB.UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuCompanyMaintenance"
        DisplayErrorMessage(Err)
        Resume PROC_EXIT

    End Sub

    Private Sub mnuCompanyPensions()
        Dim rsCompany As New ADODB.Recordset
        Dim objCompany As VELRERIX.clsCompanys
        Dim blnCompaniesOK As Boolean
        On Error GoTo PROC_ERR

        blnCompaniesOK = ReturnCompaniesUserCanViewFaster(rsCompany, False)
        If rsCompany.RecordCount > 0 Then
            With New frmPensionMaintenance
                If Not gobjGlobalData.CurrentCompany Is Nothing Then
                    .StartPKCompany = gobjGlobalData.CurrentCompany.PKCompany
                Else
                    .StartPKCompany = -1
                End If
                .ShowDialog()
            End With
        Else
            DisplayInformationMessage("No Companies have been defined" & vbNewLine & vbNewLine & "Company Pensions can only be entered once a Company has been defined")
        End If
        objCompany = Nothing

PROC_EXIT:
        Exit Sub

PROC_ERR:
        If VB.UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuCompanyPensions"
        DisplayErrorMessage(Err)
        Resume PROC_EXIT

    End Sub

    Public Sub mnuCompany_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCompany.Click
        Dim intCompanyCount As Integer
        Dim frmMain As frmMain
        ' mnuCompany is a menu control array, and GetIndex maps the clicked item to its index.
        ' Indices not listed below, and index 9, do nothing.
        Dim intIndex As Short = mnuCompany.GetIndex(eventSender)
        On Error GoTo PROC_ERR
        Dim frmOpenForms As FormCollection
        Dim rsCompanies As ADODB.Recordset
        Dim rsTransfer As ADODB.Recordset
        Dim objCompany As VELRERIX.clsCompany
        Dim intIgnore As Integer

        frmOpenForms = System.Windows.Forms.Application.OpenForms
        frmMain = frmOpenForms.Item("frmMain")
        Select Case intIndex
            Case 1
                ' Index 1 opens company maintenance on the general tab, then EnableMenu runs after
                ' the dialog closes.
                mnuCompanyMaintenance(qgCompanyTabNumberEnum.qgTabGeneral)
                EnableMenu()
            Case 3
                mnuCompanyDivDepLoc()
            Case 5
                mnuCompanyGlcodes()
            Case 6
                mnuCompanyAdditionsandDeductions()
            Case 7
                mnuCompanyPensions()
            Case 9
            Case 11
                DisplayPreferences()
            Case 13
                'Employee transfer between companies
                rsTransfer = New ADODB.Recordset
                If ReturnCompaniesUserCanViewFaster(rsTransfer, False) Then
                    'Make sure there are at least two live companies.
                    If Not (rsTransfer.BOF And rsTransfer.EOF) Then
                        rsTransfer.MoveFirst()
                        Do While rsTransfer.EOF = False
                            ' Only rows with blnClosed False are counted. For example, three
                            ' viewable companies with one closed give a count of 2, which is
                            ' enough to open the transfer dialog.
                            If rsTransfer.Fields("blnClosed").Value = False Then
                                intCompanyCount = intCompanyCount + 1
                            End If
                            rsTransfer.MoveNext()
                        Loop
                    End If
                    If intCompanyCount < 2 Then
                        DisplayInformationMessage("You must have at least two live companies to do an employee transfer.")
                    Else
                        frmEmployeeTransfer.ShowDialog()
                        ' After a transfer, the company combo is refilled from the recordset that
                        ' was used for the count.
                        PopulateCompanyComboFaster(frmMain.cboCompany, rsTransfer)
                    End If
                Else
                    ' This message is reached only when ReturnCompaniesUserCanViewFaster returns
                    ' False.
                    DisplayInformationMessage("You must have at least one two companies to do an employee transfer.")
                End If

            Case 14
                objCompany = gobjGlobalData.CurrentCompany
                ' The current company's key is copied into intIgnore and given to
                ' DuplicateCompany. Whatever value intIgnore holds after that call is written back
                ' as the current company's PKCompany.
                intIgnore = objCompany.PKCompany
                DuplicateCompany(intIgnore)
                objCompany.PKCompany = intIgnore

                ' A new, empty recordset is passed, so PopulateCompanyComboFaster gets no
                ' preloaded rows for this refill.
                rsCompanies = New ADODB.Recordset
                PopulateCompanyComboFaster(frmMain.cboCompany, rsCompanies)

            ' The remaining indices delegate to routines that take no arguments.
            Case 22
                mnuBureauDetails()
            Case 24

                mnuPaySelectedCompanies()
            Case 27
                mnuFBIEOYTotals()

            Case 29
                mnuPayandBill()
            Case 30
                mnuManualInvoice()
        End Select
        frmMain = Nothing

PROC_EXIT:
        Exit Sub

PROC_ERR:
        If VB.UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuCompany_Click"
        DisplayErrorMessage(Err)
        Resume PROC_EXIT

    End Sub

    Public Sub mnuCompanyBulk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCompanyBulk.Click
        ' Each index from 1 to 6 opens one bulk dialog modally and calls Close once it returns.
        ' Any other index does nothing.
        Dim intIndex As Short = mnuCompanyBulk.GetIndex(eventSender)
        On Error GoTo PROC_ERR

        Select Case intIndex
            Case 1
                With New frmHolidayMaintenance
                    .ShowDialog()
                    .Close()
                End With
            Case 2
                With New frmBulkPay
                    .ShowDialog()
                    .Close()
                End With
            Case 3
                'Run the bulk email password utility
                With New frmEmpEmailPassword
                    .ShowDialog()
                    .Close()
                End With
            Case 4
                'This is the Bulk Create new Employee Add/Ded
                With New frmCreateEmpAddDed
                    .ShowDialog()
                    .Close()
                End With

            Case 5
                'This is the Bulk Add/ Ded
                With New frmBulkAddDed
                    .ShowDialog()
                    .Close()
                End With

            Case 6
                ' The reset dialog uses a named variable instead of a With block, with the same
                ' show-then-close sequence.
                Dim reset As New frmResetHolidayCreditAccrual
                reset.ShowDialog()
                reset.Close()
        End Select

PROC_EXIT:
        Exit Sub

PROC_ERR:
        ' The error source is not changed here, so the message shows the source the error was
        ' raised with.
        If VB.UCase(Err.Source) = "NORSAVEL" Then
        End If
        DisplayErrorMessage(Err)
        Resume PROC_EXIT

    End Sub

    Public Sub mnuCompanyIR_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCompanyIR.Click
        Dim intIndex As Short = mnuCompanyIR.GetIndex(eventSender)
        On Error GoTo PROC_ERR
        Dim hWndApp As IntPtr 'This is the handle of our window

        ' Indices 17 to 19 ask the shell to open a web page with the "open" verb, using this
        ' form's window handle as the owner. Index 20 produces the remittance advice instead.
        Select Case intIndex
            Case 17
                hWndApp = Me.Handle
                ShellExecute(hWndApp.ToInt32, "open", "http://www.inlandrevenue.gov.uk/employers/making_payments.htm", vbNullString, "", 0)
            Case 18
                hWndApp = Me.Handle
                ShellExecute(hWndApp.ToInt32, "open", "http://www.inlandrevenue.gov.uk/howtopay/paye.htm", vbNullString, "", 0)
            Case 19
                'open the IR web cards page
                hWndApp = Me.Handle
                ShellExecute(hWndApp.ToInt32, "open", "http://www.inlandrevenue.gov.uk/howtopay/debitcard_int.htm", vbNullString, "", 0)
            Case 20
                RemittanceAdvicePAYIR()
        End Select

PROC_EXIT:
        Exit Sub

PROC_ERR:
        If VB.UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuCompany_Click"
        DisplayErrorMessage(Err)
        Resume PROC_EXIT

    End Sub

    Public Sub mnuCompanySections_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCompanySections.Click
        Dim lngTemp As Long
        Dim intCount As Integer
        Dim blnOK As Boolean
        Dim blnDeleted As Boolean
        Dim objCompanys As VELRERIX.clsCompanys
        Dim objSections As VELRERIX.clsSections
        Dim objUsers As VELRERIX.clsUsers
        ' Indices 1 to 3 open section dialogs. Index 4 removes sections in two passes and reports
        ' how many it deleted.
        Dim intIndex As Short = mnuCompanySections.GetIndex(eventSender)
        Dim lngTemp4 As Long
        Dim lngTemp2 As Long
        Dim lngTemp3 As Long
        Dim objCompany As VELRERIX.clsCompany
        Dim objSection As VELRERIX.clsSection
        Dim rsCompanyCount As New ADODB.Recordset
        Dim rsTemp As New ADODB.Recordset
        Dim rsSection As New ADODB.Recordset
        On Error GoTo PROC_ERR
        Dim strSection As String

        objSections = New VELRERIX.clsSections
        Select Case intIndex
            Case 1
                With New frmSectionMaintenance
                    .ShowDialog()
                    .Close()
                End With
            Case 2
                With New frmCompSection
                    .ShowDialog()
                    .Close()
                End With
            Case 3
                With New frmCurrentSection
                    .ShowDialog()
                    .Close()
                End With
            Case 4
                'Remove every unused section, and every section whose companies are all closed
                objSections = New VELRERIX.clsSections
                ' First pass: each section returned as unused is deleted only if no user has it as
                ' their current section. intCount rises only for the sections that are actually
                ' deleted.
                If gobjVELRERIX.TorteTecSelectUnusuedSections(objSections) Then
                    For Each objSection In objSections.CollectionObj
                        objUsers = New VELRERIX.clsUsers
                        blnOK = gobjVELRERIX.TorteTecSelectEntityByFK("User", "CurrentSection", objSection.PKSection, objUsers, "")
                        If objUsers.Count = 0 Then
                            blnOK = gobjVELRERIX.TorteTecDeleteEntity("Section", objSection)
                            intCount = intCount + 1
                        End If
                    Next
                End If

                ' The recordset is set to read-only, and the same lock type is also passed to the
                ' select call below.
                rsCompanyCount.LockType = ADODB.LockTypeEnum.adLockReadOnly

                'this second query see if any sections are not used by the company tbl for any reason
                'Only the closed companies are counted
                strSection = "select count(lngpkcompany) as DeletedCount, lngfksection from tblcompany where blnclosed = 1 group by lngfksection"
                blnDeleted = False
                ' Each row of the result is one section and the number of its closed companies.
                ' Sections with no closed company do not appear.
                blnOK = gobjVELRERIX.TorteTecSelectRecordset(strSection, rsCompanyCount, ADODB.LockTypeEnum.adLockReadOnly)

                'Record the pkSection for '(None)' used for replacing
                strSection = "select lngPKSection from tblSection where strSection = '(None)'"
                rsSection = New ADODB.Recordset
                blnOK = gobjVELRERIX.TorteTecSelectRecordset(strSection, rsSection, ADODB.LockTypeEnum.adLockReadOnly)
                ' lngTemp holds the key of the "(None)" section. Companies whose section is
                ' removed in the second pass are repointed to this key.
                If Not (rsSection.BOF And rsSection.EOF) Then
                    'record the pkSection for '(None)' used for replacing.
                    lngTemp = rsSection.Fields("lngPKSection").Value
                Else
                    'This could never happen?  But you never know, a customer might have deleted these accidently.  So recreate it if necessary
                    objSection = New VELRERIX.clsSection
                    With objSection
                        .Modifiable = False
                        .Description = "(None)"
                        .Section = "(None)"
                    End With
                    ' lngTemp is passed to the insert, so the repointing below uses whatever key
                    ' it holds after this call.
                    blnOK = gobjVELRERIX.TorteTecInsertEntity("Section", objSection, lngTemp)
                End If
                ' Second pass: for each section that has closed companies, its closed count is
                ' compared with its total company count.
                Do While rsCompanyCount.EOF = False

                    lngTemp3 = rsCompanyCount.Fields("lngfksection").Value
                    lngTemp2 = rsCompanyCount.Fields("DeletedCount").Value
                    'Test whether that section is used by any other companies.
                    strSection = "select count(lngpkcompany) as companycount from tblcompany where lngfksection = " & lngTemp3

                    rsTemp = New ADODB.Recordset
                    blnOK = gobjVELRERIX.TorteTecSelectRecordset(strSection, rsTemp, ADODB.LockTypeEnum.adLockReadOnly)
                    If Not (rsTemp.BOF And rsTemp.EOF) Then
                        ' Record the count.
                        lngTemp4 = rsTemp.Fields("companycount").Value
                        ' For example, a section with 3 companies that are all closed gives 3 and
                        ' 3, so it is deleted and its companies are repointed. If one of them is
                        ' still open, 2 and 3 differ and the section is kept.
                        If lngTemp2 = lngTemp4 Then
                            'Looks like all the companies might have been closed and deleted. or the company was pointing to the wrong one.
                            objSections = New VELRERIX.clsSections
                            If gobjVELRERIX.TorteTecSelectEntity("Section", lngTemp3, objSections) Then
                                ' The section collection is indexed from 1, so this takes the
                                ' single section that was fetched by key.
                                objSection = objSections.Item(1)
                                blnDeleted = gobjVELRERIX.TorteTecDeleteEntity("Section", objSection)
                                intCount = intCount + 1
                                ' Now sadly we have to cope with the case where the company has been deleted.
                                ' So just in case there is a close company in that removed record sadly we have to no longer point to it.

                                'obtain the blnClosed = true companies
                                objCompanys = New VELRERIX.clsCompanys
                                blnOK = gobjVELRERIX.TorteTecSelectEntityByFK("Company", "Section", lngTemp3, objCompanys, "")
                                'Could be more than one company
                                If blnOK Then
                                    For Each objCompany In objCompanys.CollectionObj
                                        ' Every company still pointing at the removed section,
                                        ' closed or not, is moved to the "(None)" section and
                                        ' saved.
                                        objCompany.FKSection = lngTemp  'This was obtained from tblSection
                                        blnOK = gobjVELRERIX.TorteTecUpdateEntity("Company", objCompany)
                                    Next
                                End If
                            End If
                        End If
                    End If

                    rsCompanyCount.MoveNext()
                Loop

                ' intCount adds together the deletions from both passes. The message uses the
                ' plural form for more than one deletion and the singular form for exactly one.
                If intCount > 0 Then
                    If intCount > 1 Then
                        DisplayInformationMessage(intCount & " Sections Deleted.")
                    Else
                        DisplayInformationMessage(intCount & " Section Deleted.")
                    End If
                Else
                    DisplayInformationMessage("All sections have a company related to them.")
                End If
        End Select

PROC_EXIT:
        Exit Sub

PROC_ERR:
        ' As in the bulk menu, the error source is left unchanged before it is displayed.
        If VB.UCase(Err.Source) = "NORSAVEL" Then
        End If
        DisplayErrorMessage(Err)
        Resume PROC_EXIT

    End Sub
End Class
