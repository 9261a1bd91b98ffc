' Runs a company data migration from one form: the user picks source and target folders, Prepare
' checks the source files and lists the companies found, and Migrate copies each selected company
' into the target database. State passes between the steps through the shared gobjGlobalData
' object (folders, migration type, counters, problem count) and through mcolCompanyNames, whose
' 1-based order must match the 0-based rows of lstCompanies. Migrate is enabled only after
' ScanSource finds at least one company, and any edit to the source folder clears the scan and
' disables it again. cmdMigrate_Click writes the log header and opens both connections before
' MigrateData runs, picks a routine by source type and closes the target connection. Private
' helpers re-raise errors under their own name, while event handlers show the error, call TidyUp
' and end the program.
Option Strict Off
Option Explicit On

Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports CompanyImport1718.modEnums

Friend Class frmMain
    Inherits System.Windows.Forms.Form
    '/* Constants for Non-SOURCE-SPECIFIC module */
    Const mstr_MODULE_NAME As String = "frmMain"   'name of this form for error-handling

    '-----------------------------------------
    ' Variables to hold file structures
    '-----------------------------------------
    Dim mudtEMP As QPAYEMP
    Dim mudtPay As QPAYPAY
    Dim mudtCO As QGOLDCO
    Dim mudtUSR As QGOLDUSR
    Dim mudtPD As QGOLDPD
    Dim mudtPF As QGOLDPF
    Dim mudtGL As QGOLDGL

    '/* Module variables for Non-SOURCE-SPECIFIC module */
    Dim mcolCompanyNames As Collection
    ''' <summary>
    ''' Holds one False entry for each company name, built alongside mcolCompanyNames in ScanSource
    ''' so both have the same Count.
    ''' </summary>
    Dim mcolCompaniesToMigrate As Collection
    ''' <summary>
    ''' Its Count is shown as the employee total and, when above zero, becomes the progress bar
    ''' Maximum that DisplayProgress later writes into.
    ''' </summary>
    Dim mcolEmployeeNames As Collection
    Dim mcolPayPeriods As Collection

    ''' <summary>
    ''' Shared handler for the button array: GetIndex gives 0 for the source-folder button and 1 for
    ''' the target-folder button, and that index picks the title, starting folder and folder type
    ''' handed to frmFolders.
    ''' </summary>
    Private Sub cmdBrowse_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBrowse.Click
        Dim Index As Short = cmdBrowse.GetIndex(eventSender)
        Dim strTitle As String = ""
        Dim strCurrentFolder As String = ""
        Dim intFolderType As Integer
        Dim intLeft As Integer
        Dim intTop As Integer

        On Error GoTo PROC_ERR

        ' A new dialog is created on each click and the global reference is set back to Nothing
        ' once it closes.
        gfrmFoldersObject = New frmFolders

        Select Case Index
            Case 0
                strTitle = "Select Source Folder"
                strCurrentFolder = gobjGlobalData.SourceFolder
                intFolderType = qgFolderTypeEnum.qgFolderSource

                ' The dialog position is worked out in twips: the form, frame and textbox
                ' positions are converted from pixels and summed with fixed adjustments, then
                ' converted back to pixels when assigned to the dialog.
                intTop = VB6.PixelsToTwipsY(Me.Top) + VB6.PixelsToTwipsY(fraSourceAndTarget.Top) + VB6.PixelsToTwipsY(txtSourceFolder.Top) + 650
                intLeft = VB6.PixelsToTwipsX(Me.Left) + VB6.PixelsToTwipsX(fraSourceAndTarget.Left) + VB6.PixelsToTwipsX(txtSourceFolder.Left) - 1050
            Case 1
                strTitle = "Select Target Folder"
                strCurrentFolder = gobjGlobalData.TargetFolder
                intFolderType = qgFolderTypeEnum.qgFolderTarget
                intTop = VB6.PixelsToTwipsY(Me.Top) + VB6.PixelsToTwipsY(fraSourceAndTarget.Top) + VB6.PixelsToTwipsY(txtTargetFolder.Top) + 650
                intLeft = VB6.PixelsToTwipsX(Me.Left) + VB6.PixelsToTwipsX(fraSourceAndTarget.Left) + VB6.PixelsToTwipsX(txtTargetFolder.Left) - 1050
        End Select

        With gfrmFoldersObject
            .Text = strTitle
            .Folder = strCurrentFolder
            .FolderType = intFolderType
            .Top = VB6.TwipsToPixelsY(intTop)
            .Left = VB6.TwipsToPixelsX(intLeft)
            ' ShowDialog blocks, so the lines after it run only once the user has closed the
            ' folder dialog.
            .ShowDialog()
        End With
        gfrmFoldersObject = Nothing

        Select Case Index
            Case 0
                ' The textbox is refilled from gobjGlobalData, not from the dialog, so the chosen
                ' folder reaches this form only through that shared object; assigning Text also
                ' fires TextChanged, which clears the previous scan and disables Migrate.
                txtSourceFolder.Text = gobjGlobalData.SourceFolder
            Case 1
                txtTargetFolder.Text = gobjGlobalData.TargetFolder
        End Select
        Exit Sub

PROC_ERR:  'Standard Error-Handling code.
        ' An error still carrying the application title as its source is given this handler's
        ' name; the message is shown, TidyUp runs, and End stops the program, so no control state
        ' is restored after a failure in an event handler.
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then Err.Source = "frmMain.cmdBrowse_Click"
        Call DisplayErrorMessage(Err)
        Call TidyUp()
        End
    End Sub

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        On Error GoTo PROC_ERR

        ' The closing entry is logged before Close, because Close raises FormClosed and that
        ' handler runs TidyUp.
        WriteToFile("End Application", True)
        Me.Close()
        Exit Sub

PROC_ERR:  'Standard Error-Handling code.
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then Err.Source = "frmMain.cmdClose_Click"
        Call DisplayErrorMessage(Err)
        Call TidyUp()
        End
    End Sub

    Private Sub cmdMigrate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMigrate.Click
        On Error GoTo PROC_ERR
        Dim strMessage As String
        '-----------------------------------------------------------------------
        ' Ensure that one or more companies have been selected for migration.
        '-----------------------------------------------------------------------
        If CDbl(lblCompanySelectionQty.Text) > 0 Then
            ' Order matters: the log header is written and both connections opened before
            ' MigrateData, which writes to the log and closes the target connection when it
            ' finishes. The CDbl above always gets a number because ClearControls sets the label
            ' to 0 and the list handler rewrites it as a count.
            WriteLogFileHeader()
            OpenSourceConnection()
            OpenTargetConnection()
            MigrateData() 'If passed thru here then have valid data
        Else
            strMessage = "No companies have been selected for migration." & vbNewLine & vbNewLine _
                       & "Please select the relevant companies from the company list."
            MsgBox(strMessage, vbOKOnly + MsgBoxStyle.Information, My.Application.Info.Title)
        End If
        Exit Sub

PROC_ERR:  'Standard Error-Handling code.
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then Err.Source = "frmMain.cmdMigrate_Click"
        Call DisplayErrorMessage(Err)
        Call TidyUp()
        End
    End Sub

    ''' <summary>
    ''' Validates the source through CheckFiles, which hands back whether files need deleting and
    ''' the message to show on failure; on success the migration type is set and ScanSource lists
    ''' the companies.
    ''' </summary>
    Private Sub cmdPrepare_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrepare.Click
        On Error GoTo PROC_ERR
        Dim blnNeedFilesDeleted As Boolean
        Dim strDeleteNeedFilesMsg As String = ""
        Dim strDeleteNeedFilesMsgLog As String
        Dim CurrentCursor As Cursor
        '----------------------------------------------------------------------------------------------------
        ' Ensure that all required data entry has been completed before migration begins.
        '----------------------------------------------------------------------------------------------------
        CurrentCursor = Cursor.Current
        ' The wait cursor is put back only at the end of the normal path; an error ends the
        ' program through the handler below.
        Cursor.Current = Cursors.WaitCursor

        DisplayActivity("Scanning Source Files...")
        ' ClearControls empties lstCompanies and resets the counters, so a failed check leaves no
        ' stale company list that Migrate could act on.
        ClearControls()

        ' If passed thru here then have passed validation checks
        If CheckFiles(blnNeedFilesDeleted, strDeleteNeedFilesMsg) Then

            If blnNeedFilesDeleted Then
                ' For the generic source, MigrateGeneric2004Data sets MigrationType to Append
                ' again before processing companies, so the value chosen here is replaced there.
                gobjGlobalData.MigrationType = qgMigrationTypeEnum.qgMigrationAppend
                strDeleteNeedFilesMsgLog = "Data will be migrated, for all Companies shown here, from the files in the specified Source Folder."
            Else
                gobjGlobalData.MigrationType = qgMigrationTypeEnum.qgMigrationCreate
                strDeleteNeedFilesMsgLog = "Data will be migrated, for all Companies shown here, from the files in the specified Source Folder."
            End If
            lblMigrationType.Text = strDeleteNeedFilesMsgLog
            ' ScanSource returns True only when at least one company was found; otherwise Migrate
            ' keeps its current state, and cmdMigrate_Click still declines to run because
            ' ClearControls set the selection count to 0.
            If ScanSource() Then cmdMigrate.Enabled = True

            fraCompanies.Text = "Select Companies to be migrated"
        Else
            MsgBox(strDeleteNeedFilesMsg, vbOKOnly + MsgBoxStyle.Exclamation, My.Application.Info.Title)
        End If
        DisplayActivity("")
        Cursor.Current = CurrentCursor
        Exit Sub

PROC_ERR:  'Standard Error-Handling code.
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then Err.Source = "frmMain.cmdPrepare_Click"
        Call DisplayErrorMessage(Err)
        Call TidyUp()
        End
    End Sub

    ''' <summary>
    ''' Index 0 opens the file named in lblLogFile and index 1 the one in lblProblemsFile; the path
    ''' is read from the label text at click time, and cmdView(1) is enabled only by MigrateData
    ''' when ProblemCount is above zero.
    ''' </summary>
    Private Sub cmdView_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdView.Click
        Dim Index As Short = cmdView.GetIndex(eventSender)
        Dim strFileName As String = ""
        On Error GoTo PROC_ERR

        '------------------------------------------
        'Open the selected file for viewing.
        '----------------------------------------
        Select Case Index
            Case 0
                strFileName = lblLogFile.Text
            Case 1
                strFileName = lblProblemsFile.Text
        End Select
        ' The file is shown in the program's own viewer (Notepad is not on every machine).
        Dim frmView As New frmViewfile
        frmView.Filename = strFileName
        frmView.ShowDialog()
        Exit Sub

PROC_ERR:  'Standard Error-Handling code.
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then Err.Source = "frmMain.cmdView_Click"
        Call DisplayErrorMessage(Err)
        Call TidyUp()
        End
    End Sub

    ''' <summary>
    ''' Fills the caption, labels and folder boxes from gobjGlobalData. Setting txtSourceFolder.Text
    ''' fires TextChanged, which runs ClearControls and sets cmdPrepare from the text; the lines
    ''' below then enable Prepare regardless and keep Migrate disabled until a scan succeeds.
    ''' </summary>
    Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        On Error GoTo PROC_ERR

        lblCompanyQty.Text = ""
        lblEmployeeQty.Text = ""

        fraCompanies.Text = "Companies"

        With gobjGlobalData
            Me.Text = "Data Migration from " & .SourceAppName & " to " & .TargetAppName

            lblSourceFiles.Text = .SourceAppName
            lblTargetFiles.Text = .TargetFiles
            txtSourceFolder.Text = .SourceFolder
            txtTargetFolder.Text = .TargetFolder
        End With

        cmdPrepare.Enabled = True
        cmdMigrate.Enabled = False

        ' The log viewer starts hidden and the problems viewer disabled until a migration reports
        ' problems.
        lblProblemsFile.Text = "(No problems detected)"
        cmdView(0).Visible = False
        cmdView(1).Enabled = False

        Exit Sub

PROC_ERR:  'Standard Error-Handling code.
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then Err.Source = "frmMain.Form_Load"
        Call DisplayErrorMessage(Err)
        Call TidyUp()
        End
    End Sub

    ''' <summary>
    ''' Rebuilds the company and employee collections, fills lstCompanies and the quantity labels,
    ''' and sizes the progress bar; returns True only when EnumerateCompanies added at least one
    ''' company, so an empty source gives Count 0, blnOK stays False and Migrate is not enabled.
    ''' </summary>
    Private Function ScanSource() As Boolean
        On Error GoTo PROC_ERR
        Dim blnOK As Boolean
        Dim intCompanyQty As Integer
        Dim intEmployeeQty As Integer
        Dim intCounter As Integer

        DisplayActivity("Preparing data...")
        DisplayTask("Scanning Employees...")

        mcolCompanyNames = New Collection
        mcolEmployeeNames = New Collection
        EnumerateCompanies(mcolCompanyNames)
        '----------------------------------------------------------------------
        ' Create the collection of flags, to indicate which companies to
        ' migrate.
        '---------------------------------------------------------------------
        mcolCompaniesToMigrate = New Collection
        ' One flag per company name, so the flags and the names are indexed 1 to Count together.
        For intCounter = 1 To mcolCompanyNames.Count
            mcolCompaniesToMigrate.Add(False)
        Next intCounter

        ' The list rows must keep the order of mcolCompanyNames, because MigrateGeneric2004Data
        ' maps list row i-1 to collection item i.
        PopulateListBox(lstCompanies, mcolCompanyNames)

        intCompanyQty = mcolCompanyNames.Count
        If intCompanyQty > 0 Then blnOK = True

        lblCompanyQty.Text = intCompanyQty

        intEmployeeQty = mcolEmployeeNames.Count

        lblEmployeeQty.Text = CStr(intEmployeeQty)

        DisplayTask("")
        DisplayActivity("")

        ' With no employee names the bar keeps its earlier range; DisplayProgress still writes
        ' EmployeeCount into it.
        If mcolEmployeeNames.Count > 0 Then
            With prgMigration
                .Minimum = 0
                .Maximum = mcolEmployeeNames.Count
                .Value = 0
                .Visible = True
            End With
        End If

        gfrmMainObject.lblProgress.Text = "Records Migrated:"
        Return blnOK

PROC_ERR:  'Standard Error-Handling code.
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then Err.Source = "frmMain.ScanSource"
        ' Private helpers do not show errors themselves: they stamp their name as source and
        ' re-raise, so the calling event handler displays the error and ends the program.
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    ''' <summary>
    ''' Runs the migration with the form locked: it logs the start, records the audit entry,
    ''' disables every command button, picks a routine by SourceAppType, closes the target
    ''' connection, then shows timings, the completion message and the anomalies summary before
    ''' re-enabling Prepare, Migrate and Close.
    ''' </summary>
    Private Sub MigrateData()
        On Error GoTo PROC_ERR
        Dim fltTimer As Single
        Dim fltNewTimer As Single

        DisplayActivity("Migrating Bureau data...")
        WriteToFile("Start Migration", True)
        InsertAuditMigrate()

        '----------------------------------------------------------------------------
        ' Ensure that the Start time of the migration is recorded and displayed.
        '----------------------------------------------------------------------------
        lblStartTime.Text = VB6.Format(TimeOfDay, "hh:mm:ss")
        ' Timer counts seconds since midnight; the start value is kept to work out the elapsed
        ' time at the end.
        fltTimer = DateAndTime.Timer
        Dim CurrentCursor As Cursor
        CurrentCursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor
        '----------------------------------------------------------------------------
        ' Find out what source type has been selected, and call the appropriate
        ' migration routine.
        '----------------------------------------------------------------------------
        cmdBrowse(0).Enabled = False
        cmdBrowse(1).Enabled = False
        cmdView(0).Visible = False
        cmdView(0).Enabled = False
        cmdView(1).Enabled = False

        cmdPrepare.Enabled = False
        cmdMigrate.Enabled = False
        cmdClose.Enabled = False
        ' Only two of the listed source types call a migration routine; the other values fall
        ' through with nothing migrated, and the completion steps below still run.
        Select Case gobjGlobalData.SourceAppType
            Case qgSourceAppTypeEnum.qgNone
                ' Not currently considered (Should never arrive here)
            Case qgSourceAppTypeEnum.qgSourceSage7
                MigrateSage7Data()
            Case qgSourceAppTypeEnum.qgSourceBureau
                ' Not currently considered (Should never arrive here)
            Case qgSourceAppTypeEnum.qgSourceGeneric
                MigrateGeneric2004Data()
            Case qgSourceAppTypeEnum.qgPlus2004
                ' Not currently considered (Should never arrive here)
            Case qgSourceAppTypeEnum.qgEmployer2003
                ' Not currently considered (Should never arrive here)
        End Select

        ' Only the target connection is closed here; it was opened in cmdMigrate_Click just before
        ' this method was called.
        CloseTargetConnection()
        DisplayActivity("")
        DisplayTask("")
        ' Clearing the selection lets SelectedIndexChanged recount it as 0, so a further Migrate
        ' click needs a fresh selection of companies.
        lstCompanies.SelectedIndex = -1
        '----------------------------------------------------------------------------
        ' Ensure that the completion time of the migration is recorded and displayed.
        '----------------------------------------------------------------------------
        lblEndTime.Text = VB6.Format(TimeOfDay, "hh:mm:ss")
        fltNewTimer = DateAndTime.Timer
        ' If the run crosses midnight the end Timer is smaller than the start, so a day of 86400
        ' seconds is added: start 86390 and end 10 give 10 - 86390 + 86400 = 20 seconds.
        If fltNewTimer > fltTimer Then
            fltTimer = fltNewTimer - fltTimer
        Else
            fltTimer = fltNewTimer - fltTimer + 86400
        End If

        lblElapsedTime.Text = HourMinSec(fltTimer)
        lblCounterHeading.Text = "Completed:"
        If cmdView(0).Visible Then cmdView(0).Enabled = True
        If gobjGlobalData.ProblemCount > 0 Then cmdView(1).Enabled = True
        Cursor.Current = CurrentCursor

        MsgBox("The Data Migration has now been completed - your " & gobjGlobalData.TargetFiles & vbNewLine & "now contains the information that was migrated from the files in" & vbNewLine & "the Source Folder." & vbNewLine & vbNewLine & "Click [ OK ] to clear this message, then make a note of the" & vbNewLine & "information that's displayed on the Data Migration form." & vbNewLine & vbNewLine & "You can 'screencopy' the Data Migration form to the Windows" & vbNewLine & "clipboard, from where it may be pasted into a Microsoft Word" & vbNewLine & "document, for example.  To obtain the screen copy, hold down the" & vbNewLine & "ALT key, press the PRINTSCREEN key then release the ALT key.", vbOKOnly + MsgBoxStyle.Information, My.Application.Info.Title)

        Dim strTypeOfMigration As String
        strTypeOfMigration = "Migration to the " & gobjGlobalData.TargetFiles & " is now complete." & vbNewLine & vbNewLine

        ' The summary text depends on ProblemCount, the same counter that enabled the View button
        ' for the problems file above.
        If gobjGlobalData.ProblemCount > 0 Then
            strTypeOfMigration = strTypeOfMigration & "An Anomalies File has been generated - click the [ View ] button to view this file, which will state the reason for each migration anomaly and the action to resolve it."
        Else
            strTypeOfMigration = strTypeOfMigration & "No anomalies were detected."
        End If

        lblMigrationType.Text = strTypeOfMigration

        ' Migrate is re-enabled so a further run can start without another Prepare;
        ' cmdMigrate_Click then relies on the selection count, which the cleared list selection
        ' has reset.
        cmdPrepare.Enabled = True
        cmdMigrate.Enabled = True
        cmdClose.Enabled = True

        Exit Sub

PROC_ERR:  'Standard Error-Handling code.
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then Err.Source = "frmMain.MigrateData"
        ' The cursor saved before the run is restored before the error is passed up.
        Cursor.Current = CurrentCursor
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Migrates every selected company from its source folder: after emptying the temporary tables
    ''' and reading the configuration, it loads the existing companies and the lookup tables once,
    ''' then for each selected row validates Company.csv, removes any existing company of the same
    ''' name with its link and user references, and hands the company to ProcessCompany. A final
    ''' pass updates each section using the configured client code set.
    ''' </summary>
    Private Sub MigrateGeneric2004Data()
        Dim blnOK As Boolean
        Dim strInputFilePath As String
        Dim blnOKToProcess As Boolean
        Dim strInvalidFieldName As String = ""
        Dim intCount As Integer
        Dim blnClientCodeMode As Boolean
        Dim intMinimumPensionLevel As Integer
        Dim objUserBL As New VELRERIX.clsUsers
        Dim objConfigurationBL As VELRERIX.clsConfigurations
        Dim objAuthorizationTurboBL As VELRERIX.clsDivisions
        Dim objAuthorizationDepartmentBL As VELRERIX.clsDepartments
        Dim objAuthorizationLocationBL As VELRERIX.clsLocations
        Dim objNICodeBL As VELRERIX.clsLUNICodes
        Dim objPayFrequencyBL As VELRERIX.clsLUPayFrequencys
        Dim objPayMethodBL As VELRERIX.clsLUPaymentMethods
        Dim objLookupPayrollStatusBL As VELRERIX.clsLUPayrollStatuss
        Dim objPSchemeTypeBL As VELRERIX.clsLUPensionSchemeTypes
        Dim objSpReportBL As VELRERIX.clsLUPensionSchemeTypes
        Dim objTaxYearBL As VELRERIX.clsLUTaxYears
        Dim objTitleBL As VELRERIX.clsLUTitles
        Dim objBACSBL As VELRERIX.clsLUBACSFileFormats
        Dim objVPDBBL As VELRERIX.clsLUVPDBNames
        Dim objAEOBL As VELRERIX.clsLUAEOs
        Dim objAEODBL As VELRERIX.clsLUAEODeductions
        Dim objAEOIBL As VELRERIX.clsLUAEOIssuingBodys
        Dim objCompanyLinkBL As VELRERIX.clsCompanyLinks
        Dim objCompanyBL As VELRERIX.clsCompanys
        Dim colCompanyLink As Collection
        Dim colCompany As Collection
        Dim colCurrentUser As Microsoft.VisualBasic.Collection
        Dim colUser As Microsoft.VisualBasic.Collection
        Dim blnCompanySuccess As Boolean
        Dim blnConfig As Boolean
        Dim blnDelOK As Boolean
        Dim objSectionBL As VELRERIX.clsSections
        Dim objUserBL_Sec As VELRERIX.clsUsers
        '-------------------------------------------------------------------
        ' Instantiate the objects used to access the target database.
        '-------------------------------------------------------------------
        objAuthorizationTurboBL = New VELRERIX.clsDivisions
        objAuthorizationDepartmentBL = New VELRERIX.clsDepartments
        objAuthorizationLocationBL = New VELRERIX.clsLocations
        '------------------------------------------------
        'Lookups
        '------------------------------------------------
        objNICodeBL = New VELRERIX.clsLUNICodes
        objPayFrequencyBL = New VELRERIX.clsLUPayFrequencys
        objPayMethodBL = New VELRERIX.clsLUPaymentMethods
        objLookupPayrollStatusBL = New VELRERIX.clsLUPayrollStatuss
        objSpReportBL = New VELRERIX.clsLUPensionSchemeTypes
        objPSchemeTypeBL = New VELRERIX.clsLUPensionSchemeTypes
        objTaxYearBL = New VELRERIX.clsLUTaxYears
        objTitleBL = New VELRERIX.clsLUTitles
        objBACSBL = New VELRERIX.clsLUBACSFileFormats
        objVPDBBL = New VELRERIX.clsLUVPDBNames
        objAEOBL = New VELRERIX.clsLUAEOs
        objAEODBL = New VELRERIX.clsLUAEODeductions
        objAEOIBL = New VELRERIX.clsLUAEOIssuingBodys

        colCompanyLink = New Microsoft.VisualBasic.Collection
        '-------------------------------------------------------------------------
        ' Instantiate the object used to write records to the target database
        ' for the specified entity.
        '-------------------------------------------------------------------------
        colCompany = New Microsoft.VisualBasic.Collection
        colCurrentUser = New Collection
        colUser = New Collection

        On Error GoTo PROC_ERR
        '-------------------------------------------------------------------------------
        ' Ensure that all temporary tables (used to record user selections, etc.) are
        ' empty, before proceeding.
        '-------------------------------------------------------------------------------
        Call EmptyTempTables()
        '-------------------------------------------------------------------------------
        ' Assign the client code mode from the configuration record to a global
        ' variable for use throughout the migration.
        '-------------------------------------------------------------------------------
        objConfigurationBL = New VELRERIX.clsConfigurations
        ' Only the first configuration record is read; if the select returns False,
        ' ClientCodeMode, SearchAllCompaniesForEmployee and EnumFeatureSet keep whatever values
        ' gobjGlobalData already held.
        blnConfig = gobjVELRERIX.TorteTecSelectEntities("Configuration", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgAllRecords, objConfigurationBL)
        If blnConfig Then
            gobjGlobalData.ClientCodeMode = objConfigurationBL.Item(1).ClientCodeSet
            gobjGlobalData.SearchAllCompaniesForEmployee = objConfigurationBL.Item(1).SearchAllCompaniesForEmployee
            'New Code For HMRC validation - take the current feature set
            gobjGlobalData.EnumFeatureSet = CType(objConfigurationBL.Item(1).EnumFeatureSet, GalneRen.Generic.Enums.FeatureSet)
            'End of Code for HMRC validation
        End If
        ' Existing companies are loaded once, before any deletion or migration, so the name checks
        ' in the loop compare against the target as it was at the start of the run.
        objCompanyBL = New VELRERIX.clsCompanys
        blnCompanySuccess = gobjVELRERIX.TorteTecSelectEntities("Company", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgAllRecords, objCompanyBL)
        ' MigrationType is forced to Append here whatever cmdPrepare chose.
        gobjGlobalData.MigrationType = qgMigrationTypeEnum.qgMigrationAppend
        ' The lookup objects are filled once here and then passed to every ProcessCompany call.
        Call SelectTargetLookupRecords(objNICodeBL, objPayFrequencyBL, objPayMethodBL, objLookupPayrollStatusBL, objSpReportBL, objPSchemeTypeBL, objTaxYearBL, objTitleBL, objBACSBL, objVPDBBL, objAEOBL, objAEODBL, objAEOIBL)
        For intCount = 1 To mcolCompanyNames.Count

            'Reset Employees count for Each Company
            With gfrmMainObject
                ' Employee counters restart at 0 on every row, including unselected ones, so the
                ' labels always show the count for the company now being processed.
                gobjGlobalData.EmployeeCount = 0
                .lblEmployeeQty.Text = CStr(0)
                .lblEmployeeCount.Text = CStr(0)
            End With

            ' Row 0 of the list pairs with item 1 of mcolCompanyNames, row 2 with item 3, and so
            ' on.
            If lstCompanies.GetSelected(intCount - 1) Then '-1 for zero based collection
                strInputFilePath = gobjGlobalData.SourceFolder & mcolCompanyNames(intCount)
                '------------------------------------------------------------------------
                ' Ensure that the directory from which files are to be sourced exists,
                ' before proceeding.
                '------------------------------------------------------------------------
                blnOK = ValidInputFileFormat(strInputFilePath, "Company.csv", blnOKToProcess, strInvalidFieldName, intMinimumPensionLevel)

                If Not blnOK Then
                    If Not blnOKToProcess Then
                        MsgBox(strInputFilePath & "\Company.csv does not exist" & vbNewLine & vbNewLine & "Note: Company " & mcolCompanyNames(intCount) & " can not be migrated.")
                    Else
                        If strInvalidFieldName <> "" Then
                            MsgBox(strInvalidFieldName & " field does not exist within " & strInputFilePath & "\Company.csv" & vbNewLine & vbNewLine & "Note: Company " & mcolCompanyNames(intCount) & " can not be migrated.")
                        Else
                            ' If none of the three cases applies no message is shown, but the
                            ' company is still skipped by the jump below.
                            If intMinimumPensionLevel <> 0 Then
                                ' The expected count in the message is the fixed 65 and the actual
                                ' one comes from intMinimumPensionLevel; a file with 60 fields
                                ' reads "should contain 65 fields but currently contains 60
                                ' fields".
                                MsgBox(strInputFilePath & "\Company.csv contains the wrong number of fields." & vbNewLine & vbNewLine & "It should contain " & CStr(65) & " fields but currently contains " & intMinimumPensionLevel & " fields." & vbNewLine & vbNewLine & "Note: Company " & mcolCompanyNames(intCount) & " can not be migrated.")
                            End If
                        End If
                    End If
                    ' Jumping to SkipCompany moves on to the next row; companies already migrated
                    ' earlier in the loop are kept.
                    GoTo SkipCompany
                End If
                '------------------------------------------------------------
                ' If the Company record already exists, delete it.
                ' There may also be Company link records.
                '------------------------------------------------------------
                Dim strCompDys As String
                ' The collection item is converted to text; an empty name is handled by the Else
                ' branch at the end of this block.
                strCompDys = CStr(mcolCompanyNames(intCount))

                If Not strCompDys = "" Then
                    blnOK = False
                    For Each objCompany As VELRERIX.clsCompany In objCompanyBL.CollectionObj
                        ' Names match ignoring case, so "Acme Ltd" in the source replaces "ACME
                        ' LTD" in the target; Exit For below stops at the first match, so only one
                        ' existing company is removed.
                        If UCase(strCompDys) = UCase(objCompany.CompanyName) Then

                            '------------------------------------------------------
                            'Any Company link Records first
                            '-------------------------------------------------------
                            objCompanyLinkBL = New VELRERIX.clsCompanyLinks

                            ' Only the first link record found, Item(1), is deleted; if the select
                            ' returns False no link is deleted.
                            blnOK = gobjVELRERIX.TorteTecSelectEntityByFK("Companylink", "Company", objCompany.PKCompany, objCompanyLinkBL)
                            If blnOK Then blnDelOK = gobjVELRERIX.TorteTecDeleteEntity("CompanyLink", CObj(objCompanyLinkBL.Item(1)))

                            '--------------------------------------------------
                            'Remove references to the deleted Company from the User records.
                            '--------------------------------------------------
                            blnDelOK = gobjVELRERIX.TorteTecDeleteEntity("Company", CObj(objCompany))
                            If blnDelOK Then
                                Dim objUsersBL As New VELRERIX.clsUsers
                                blnOK = gobjVELRERIX.TorteTecSelectEntities("User", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgAllRecords, objUsersBL)
                                Dim objUserBL_RemoveCompany As VELRERIX.clsUser
                                For Each objUserBL_RemoveCompany In objUsersBL.CollectionObj
                                    With objUserBL_RemoveCompany
                                        ' Each user pointing at the deleted company gets FKCompany
                                        ' and FKEmployee of -1 and is saved back, so no user keeps
                                        ' the removed key.
                                        If .FKCompany = objCompany.PKCompany Then
                                            .FKCompany = -1
                                            .FKEmployee = -1
                                            blnDelOK = gobjVELRERIX.TorteTecUpdateEntity("User", CObj(objUserBL_RemoveCompany))
                                        End If
                                    End With
                                Next
                            End If
                            Exit For
                        End If
                    Next objCompany
                    '-------------------------------------------------------------------------------
                    '  Migrate the selected company
                    '-------------------------------------------------------------------------------
                    gfrmMainObject.fraSourceData.Text = "Source Data - Processing " & strCompDys

                    gobjGlobalData.CurrentCompanyName = strCompDys
                    Dim intLastBackSlash As Integer
                    intLastBackSlash = InStr(strCompDys, ":")
                    Dim intConvert As Integer = 0
                    Dim strFilePath As String = gobjGlobalData.SourceFolder & strCompDys
                    ' Dir returns an empty string when Company.csv is absent, which routes the
                    ' company to the Else branch instead of ProcessCompany.
                    If Dir(strFilePath & "\Company.csv", FileAttribute.Normal) <> "" Then
                        ' Each log line is tagged with the bracketed company name; the underline
                        ' is nine dashes for "Company: " plus one per name character, so "ABC"
                        ' gives "Company: ABC" over 12 dashes.
                        WriteToFile(" ", False, "[" & strCompDys & "]")
                        WriteToFile("Company: " & strCompDys, False, "[" & strCompDys & "]")
                        WriteToFile("---------" & New String("-"c, Len(strCompDys)), False, "[" & strCompDys & "]")
                        ' For HMRC P45 validation
                        ProcessCompany(strCompDys, intConvert, objUserBL, colUser, objAuthorizationDepartmentBL, colCompany, objAuthorizationTurboBL, colCompanyLink, objAuthorizationLocationBL, colCurrentUser, objNICodeBL, objPayFrequencyBL, objPayMethodBL, objLookupPayrollStatusBL, objSpReportBL, objPSchemeTypeBL, objTaxYearBL, objTitleBL, objBACSBL, objVPDBBL, blnClientCodeMode, chkP45CheckUsePreBudgetTaxRates.Checked)
                    Else
                        ' A company without Company.csv is still counted and shown in the progress
                        ' labels, and a note goes to its part of the log.
                        gobjGlobalData.CompanyCount = gobjGlobalData.CompanyCount + 1
                        gfrmMainObject.DisplayProgress()
                        WriteToFile("No Company.CSV file exists for Company: " & strCompDys, False, "[" & strCompDys & "]")
                    End If
                Else
                    ' An empty name shows a message and Exit For ends the whole loop, so later
                    ' selected companies are not migrated in this run; control goes straight to
                    ' the section update after the loop.
                    blnOK = True
                    '---------------------------------
                    'Error Company Name missing
                    '---------------------------------
                    MsgBox(strInputFilePath & "\Company.csv is missing the Company Name which is a mandatory field." & vbNewLine & vbNewLine & "This company will not be migrated until the Company Name has been supplied.")
                    Exit For
                End If
            End If

' Target of the jump used for companies that fail validation; Next continues with the following
' row.
SkipCompany:
        Next intCount
        'Finally Set Section Key on company from last line in Configurations table
        '(but only for Clients on ClientCodeMode Section in Company Sheet (Setup and Payroll Groups))
        objConfigurationBL = New VELRERIX.clsConfigurations
        ' The configuration is read again once all companies are done; TorteTecUpdateCompanyIndex
        ' is called once per section with the first record's ClientCodeSet, and if either select
        ' returns False the pass is skipped.
        blnConfig = gobjVELRERIX.TorteTecSelectEntities("Configuration", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgAllRecords, objConfigurationBL)
        If blnConfig Then
            objSectionBL = New VELRERIX.clsSections
            blnConfig = gobjVELRERIX.TorteTecSelectEntities("Section", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgAllRecords, objSectionBL)
            If blnConfig Then
                For Each objSection As VELRERIX.clsSection In objSectionBL.CollectionObj
                    blnOK = gobjVELRERIX.TorteTecUpdateCompanyIndex(objConfigurationBL.Item(1).ClientCodeSet, objSection.PKSection)
                Next
            End If
        End If
        ' Puts back the frame caption that was changed to name each company during processing.
        gfrmMainObject.fraSourceData.Text = "Source Data"
        objUserBL = Nothing
        objUserBL_Sec = Nothing
        objAuthorizationTurboBL = Nothing
        objAuthorizationDepartmentBL = Nothing
        objAuthorizationLocationBL = Nothing
        objNICodeBL = Nothing
        objPayFrequencyBL = Nothing
        objPayMethodBL = Nothing
        objLookupPayrollStatusBL = Nothing
        objSpReportBL = Nothing
        objPSchemeTypeBL = Nothing
        objTaxYearBL = Nothing
        objTitleBL = Nothing
        objBACSBL = Nothing
        objVPDBBL = Nothing
        colCompanyLink = Nothing
        colCompany = Nothing
        colCurrentUser = Nothing
        colUser = Nothing

        Exit Sub

PROC_ERR:  'Standard Error-Handling code.
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then Err.Source = "frmMain.MigrateBureau2003Data"
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Sub

    Private Sub MigrateSage7Data()
        On Error GoTo PROC_ERR

        Exit Sub

PROC_ERR:  'Standard Error-Handling code.
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then Err.Source = "frmMain.MigrateSage7Data"
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Refresh repaints the form at once, since the migration runs on the form's own thread and the
    ''' new text would otherwise not appear until the work finished.
    ''' </summary>
    Public Sub DisplayTask(ByVal vstrActivity As String)
        On Error GoTo PROC_ERR

        lblCurrentTask.Text = vstrActivity
        Me.Refresh()
        Exit Sub

PROC_ERR:  'Standard Error-Handling code.
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then Err.Source = "frmMain.DisplayTask"
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Copies the shared counters to the labels and the bar; a ProgressBar raises an exception when
    ''' Value is outside Minimum to Maximum, so EmployeeCount must stay within the range ScanSource
    ''' set, and that error is re-raised to the caller.
    ''' </summary>
    Public Sub DisplayProgress()
        On Error GoTo PROC_ERR

        With gobjGlobalData
            lblCompanyCount.Text = CStr(.CompanyCount)
            lblEmployeeCount.Text = CStr(.EmployeeCount)
            prgMigration.Value = .EmployeeCount
        End With

        Exit Sub

PROC_ERR:  'Standard Error-Handling code.
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then Err.Source = "frmMain.DisplayProgress"
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Works like DisplayTask on the activity label; both are called with an empty string to clear
    ''' their line.
    ''' </summary>
    Public Sub DisplayActivity(ByVal vstrActivity As String)
        On Error GoTo PROC_ERR

        lblCurrentActivity.Text = vstrActivity
        Me.Refresh()
        Exit Sub

PROC_ERR:  'Standard Error-Handling code.
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then Err.Source = "frmMain.DisplayActivity"
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Sub

    Private Sub frmMain_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'Clean up so COM objects no longer hold references to database
        TidyUp()
    End Sub

    Private Sub lblCompaniesSelectedQty_Click()

    End Sub

    ''' <summary>
    ''' Recounts the selected rows on every change, so 5 rows with rows 0, 2 and 3 selected give 3;
    ''' cmdMigrate_Click reads this label to decide whether to start.
    ''' </summary>
    Private Sub lstCompanies_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstCompanies.SelectedIndexChanged
        Dim intCount As Integer
        Dim intCounter As Integer
        Dim intTotalCount As Integer

        On Error GoTo PROC_ERR

        '-------------------------------------------------------------------
        ' Count how many companies have been selected (for migration).
        '-------------------------------------------------------------------
        With lstCompanies
            intCount = .Items.Count
            intTotalCount = 0
            For intCounter = 0 To intCount - 1
                If .GetSelected(intCounter) Then
                    intTotalCount = intTotalCount + 1
                End If
            Next intCounter
        End With
        lblCompanySelectionQty.Text = CStr(intTotalCount)

        Exit Sub

PROC_ERR:  'Standard Error-Handling code.
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then Err.Source = "frmMain.lstCompanies_Click"
        Call DisplayErrorMessage(Err)
        Call TidyUp()
        End
    End Sub

    Private Sub txtSourceFolder_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSourceFolder.TextChanged
        '------------------------------------------------------------------------------------
        ' Note that a text string must be entered in the source folder control prior to
        ' the user being permitted to access the target folder control.
        '------------------------------------------------------------------------------------
        On Error GoTo PROC_ERR

        ' Any edit discards the previous scan, since ClearControls empties the company list, so
        ' Migrate stays disabled until Prepare runs again.
        Call ClearControls()
        cmdMigrate.Enabled = False

        ' Trim makes a box holding only spaces count as empty, which disables Prepare.
        If Trim(txtSourceFolder.Text) <> "" Then
            cmdPrepare.Enabled = True
        Else
            cmdPrepare.Enabled = False
        End If

        Exit Sub

PROC_ERR:  'Standard Error-Handling code.
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then Err.Source = "frmMain.txtSourceFolder_Change"
        Call DisplayErrorMessage(Err)
        Call TidyUp()
        End
    End Sub

    Private Sub txtSourceFolder_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSourceFolder.DoubleClick
        On Error GoTo PROC_ERR

        ' Passes button 0 as sender so GetIndex in the browse handler resolves to the
        ' source-folder case.
        cmdBrowse_Click(cmdBrowse.Item(0), New System.EventArgs())

        Exit Sub

PROC_ERR:  'Standard Error-Handling code.
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then Err.Source = "frmMain.txtSourceFolder_DblClick"
        Call DisplayErrorMessage(Err)
        Call TidyUp()
        End
    End Sub

    Private Sub txtSourceFolder_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSourceFolder.Enter
        On Error GoTo PROC_ERR

        SelectText(txtSourceFolder)

        Exit Sub

PROC_ERR:  'Standard Error-Handling code.
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then Err.Source = "frmMain.txtSourceFolder_GotFocus"
        Call DisplayErrorMessage(Err)
        Call TidyUp()
        End
    End Sub

    Private Sub txtSourceFolder_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSourceFolder.Leave
        On Error GoTo PROC_ERR

        ' The global folder changes only when focus leaves the box, not while typing; later code
        ' appends company names directly to this value, so every source path is built from what
        ' TerminatePath returns here.
        gobjGlobalData.SourceFolder = TerminatePath(txtSourceFolder.Text)

        Exit Sub

PROC_ERR:  'Standard Error-Handling code.
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then Err.Source = "frmMain.txtSourceFolder_LostFocus"
        Call DisplayErrorMessage(Err)
        Call TidyUp()
        End
    End Sub

    Private Sub txtTargetFolder_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTargetFolder.TextChanged
        On Error GoTo PROC_ERR

        lblMigrationType.Text = ""
        cmdMigrate.Enabled = False

        ' Only the source folder decides whether Prepare is enabled; changing the target clears
        ' the migration-type text and disables Migrate but keeps the scanned list.
        If Trim(txtSourceFolder.Text) <> "" Then
            cmdPrepare.Enabled = True
        Else
            cmdPrepare.Enabled = False
        End If

        Exit Sub

PROC_ERR:  'Standard Error-Handling code.
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then Err.Source = "frmMain.txtTargetFolder_Change"
        Call DisplayErrorMessage(Err)
        Call TidyUp()
        End
    End Sub

    Private Sub txtTargetFolder_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTargetFolder.DoubleClick
        On Error GoTo PROC_ERR

        ' Passes button 1 as sender so the browse handler takes the target-folder case.
        cmdBrowse_Click(cmdBrowse.Item(1), New System.EventArgs())

        Exit Sub

PROC_ERR:  'Standard Error-Handling code.
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then Err.Source = "frmMain.txtTargetFolder_DblClick"
        Call DisplayErrorMessage(Err)
        Call TidyUp()
        End
    End Sub

    Private Sub txtTargetFolder_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTargetFolder.Enter
        On Error GoTo PROC_ERR

        SelectText(txtTargetFolder)

        Exit Sub

PROC_ERR:  'Standard Error-Handling code.
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then Err.Source = "frmMain.txtTargetFolder_GotFocus"
        Call DisplayErrorMessage(Err)
        Call TidyUp()
        End
    End Sub

    Private Sub txtTargetFolder_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTargetFolder.Leave
        On Error GoTo PROC_ERR

        ' As with the source box, TargetFolder is updated only when focus leaves the control.
        gobjGlobalData.TargetFolder = TerminatePath(txtTargetFolder.Text)

        Exit Sub

PROC_ERR:  'Standard Error-Handling code.
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then Err.Source = "frmMain.txtTargetFolder_LostFocus"
        Call DisplayErrorMessage(Err)
        Call TidyUp()
        End
    End Sub

    ''' <summary>
    ''' Resets the scan results and run statistics; the counts are set to "0" rather than blank
    ''' because cmdMigrate_Click converts the selection count with CDbl, which fails on an empty
    ''' string, and the heading goes back to "Processing:" after MigrateData changed it to
    ''' "Completed:".
    ''' </summary>
    Private Sub ClearControls()
        On Error GoTo PROC_ERR
        '----------------------------------------------------------------------
        ' Clear all variable controls initially (until user selects options).
        '----------------------------------------------------------------------

        lstCompanies.Items.Clear()
        DisplayTask("")
        DisplayActivity("")

        lblCompanyQty.Text = ""
        lblEmployeeQty.Text = ""

        lblCompanySelectionQty.Text = CStr(0)
        lblCompanyCount.Text = CStr(0)
        lblEmployeeCount.Text = CStr(0)

        lblMigrationType.Text = ""

        lblStartTime.Text = ""
        lblEndTime.Text = ""
        lblElapsedTime.Text = ""
        lblCounterHeading.Text = "Processing:"

        Exit Sub

PROC_ERR:  'Standard Error-Handling code.
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then Err.Source = "frmMain.ClearControls"
        Call DisplayErrorMessage(Err)
        Call TidyUp()
        End
    End Sub
End Class
