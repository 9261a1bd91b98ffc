' Drives a form that picks a pension export definition for the current provider, collects a pay
' frequency, a tax period range, an output folder and a file name, and writes CSV export files.
' PopulateForm runs first and sets the shared mobjPensionExport, the default file option, the pay
' frequency option and the period boxes. cmdCreate_Click then checks the inputs through
' ValidateForm, builds the full path and passes the chosen file type to CreateExportFile.
' CreateExportFile maps the checked frequency option to a description and key, then calls a
' provider-specific writer, or splices the company, pay frequency and period range into the stored
' SQL pieces and calls the generic writer. After writing, the click stores the folder and
' staff-number choice on mobjPensionExport, updating the existing record or inserting a new one.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Imports VELRERIX.clsQTACBL
Imports ADODB
Imports Microsoft.Office.Interop
Imports VELRERIX
Imports GalneRen1718
Imports GovGateway
Imports System.Reflection

Partial Public Class frmSelectPensionExport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' File kinds that cmdCreate_Click maps from the checked option buttons and CreateExportFile
    ''' branches on. The user-defined starters and leavers value has an empty branch in
    ''' CreateExportFile, so it writes nothing.
    ''' </summary>
    Private Enum qgExportFileType
        qgExportFileTypeMembership
        qgExportFileTypeContribution
        qgExportFileTypeContributionGroupedByEmployee
        qgExportFileTypePeoplesFullAssess
        qgExportFileTypePeoplesFullConts
        qgExportFileTypePeoplesMaintenance
        qgExportFileTypePeoplesConts
        qgExportFileTypeUserDefinedStarterLeavers
    End Enum

    ''' <summary>
    ''' Sets the form's starting state. It loads the export definition for the current provider into
    ''' mobjPensionExport and fills the folder box from it. It then chooses the default file option
    ''' and preselects the company's most used pay frequency and its period range. Populated stays
    ''' False until every step has run, so it reads True only after a run with no exception.
    ''' </summary>
    Private Sub PopulateForm()

        Dim lintPeriodLength As Integer
        Dim llngPeriod As Long
        Dim lobjLUPayFrequencies As clsLUPayFrequencys
        Dim lstrPensionProvider As String
        Dim lobjDataItem As DataItem
        Dim lintPensionExportID As Integer
        Dim lobjPensionExport As clsPensionExport

        lstrPensionProvider = ""

        Try

            Populated = False

            EnableControls()

            ' The path is relative, so it is resolved against the process's current working
            ' directory. The grouped-by-employee option is offered only when that folder exists
            ' there.
            If System.IO.Directory.Exists("NESTCONTSBYEMP") = True Then
                '
                ' Display option for contributions grouped by employee.
                '
                optContributionByEmployee.Visible = True
            Else
                optContributionByEmployee.Visible = False
            End If

            lblNOWFilePrompt.Visible = False

            ' A fresh collection is filled with every PensionExport record. mobjPensionExport is
            ' assigned only inside the loop or the list branch below, so if nothing matches it
            ' keeps whatever it held before this call.
            mcolPensionExports = New clsPensionExports
            lobjPensionExport = New clsPensionExport

            ' When TorteTecSelectEntities returns False the search is skipped entirely and
            ' mobjPensionExport is left as it was.
            If gobjVELRERIX.TorteTecSelectEntities("PensionExport", TorteTecFieldSelectionEnum.qgEntsSelectAll, mcolPensionExports) Then

                '****************************************************************************************
                '
                ' The idea here is that the export type retrieved for the provider will be the export file
                ' which this form will assume within itself, it being the local mobjPensionExport
                ' This is the pension export that is assumed for all the then child and grand-child
                ' objects in the form.
                '
                '****************************************************************************************

                If mcolPensionExports.Count > 0 Then
                    ' For each of the four fixed providers, the loop stops at the first record
                    ' whose FileDefinitionName matches the provider name, ignoring case. Any other
                    ' provider walks the whole collection without choosing a record.
                    For Each lobjPensionExport In mcolPensionExports.CollectionObj

                        Select Case Me.PensionProvider.ToUpper

                            Case "NEST"
                                If lobjPensionExport.FileDefinitionName.ToUpper = "NEST" Then
                                    mobjPensionExport = lobjPensionExport
                                    Exit For
                                End If

                            Case "NOW"

                                ' This runs for every record examined before the match. The box
                                ' therefore ends up showing the UseStaffNo of the matching record,
                                ' or of the last record when none matches.
                                If lobjPensionExport.UseStaffNo Then
                                    chkUseStaffNo.Checked = True
                                Else
                                    chkUseStaffNo.Checked = False
                                End If

                                ' The prompt is set before the name test, so it is shown for this
                                ' provider even when no record matches.
                                lblNOWFilePrompt.Text = "(Recommended file name format <Employer Code>_<Pay Period> e.g. ABCD Week 07.csv)"
                                lblNOWFilePrompt.Visible = True

                                If lobjPensionExport.FileDefinitionName.ToUpper = "NOW" Then
                                    mobjPensionExport = lobjPensionExport
                                    Exit For
                                End If

                            Case "PEOPLES"

                                If lobjPensionExport.UseStaffNo Then
                                    chkUseStaffNo.Checked = True
                                Else
                                    chkUseStaffNo.Checked = False
                                End If

                                If lobjPensionExport.FileDefinitionName.ToUpper = "PEOPLES" Then
                                    mobjPensionExport = lobjPensionExport
                                    Exit For
                                End If

                            Case "PAPDIS"

                                If lobjPensionExport.FileDefinitionName.ToUpper = "PAPDIS" Then
                                    mobjPensionExport = lobjPensionExport
                                    Exit For
                                End If

                            Case Else

                        End Select

                    Next
                End If

            End If

            ' PopulateList fills lst, which is shown and used only for providers outside the four
            ' fixed ones.
            PopulateList()

            ' The four fixed providers take their definition from the loop above. Any other
            ' provider, such as a user-defined one, gets it through the list instead.
            If Me.PensionProvider.ToUpper = "NEST" _
                Or Me.PensionProvider.ToUpper = "NOW" _
                Or Me.PensionProvider.ToUpper = "PEOPLES" _
                Or Me.PensionProvider.ToUpper = "PAPDIS" Then

                lblLst.Visible = False
                lst.Visible = False

            Else

                lblLst.Visible = True
                lst.Visible = True
                lblLst.Enabled = True
                lst.Enabled = True

                ' The first list entry is preselected, so a non-empty list always supplies its
                ' first item's definition. An empty list leaves SelectedIndex at -1 and
                ' mobjPensionExport unchanged.
                If lst.Items.Count > 0 Then
                    lst.SelectedIndex = 0
                End If

                If lst.SelectedIndex >= 0 Then
                    lobjDataItem = lst.Items(lst.SelectedIndex)
                    lintPensionExportID = CInt(lobjDataItem.ID)

                    ' The collection is reloaded with only the chosen record, looked up by ID.
                    ' Item(1) is that record, so this collection indexes from one.
                    If gobjVELRERIX.TorteTecSelectEntity("PensionExport", lintPensionExportID, mcolPensionExports) Then
                        mobjPensionExport = mcolPensionExports.Item(1)
                    End If

                End If

            End If

            txtExportFilename.Text = ""

            ' Only the folder is restored from the stored definition. The file name is cleared, so
            ' each run needs a new name typed.
            If Not mobjPensionExport Is Nothing Then
                txtExportFolder.Text = mobjPensionExport.ExportFolder
            End If

            ' The default file option depends on the provider. One provider starts on the full
            ' assessment file, another leaves membership unchecked, and every other provider
            ' starts on membership.
            If Me.PensionProvider.ToUpper = "PEOPLES" Then
                ' We Dont need or want to do anything regarding membership, just the full asssessment file
                optPeoplesFullFileAssess.Checked = True

            ElseIf Me.PensionProvider.ToUpper = "PAPDIS" Then
                ' We Dont need or want to do anything regarding membership, just the full asssessment file
                optMembership.Checked = False

            Else
                optMembership.Checked = True
            End If

            '
            ' Set up the PayFrequency to the one for the most recent tax week
            ' Could do various things here, but I think we'll set it to the most popular one for
            ' the current company

            lstrPensionProvider = GetMostPopularPayFrequencyForCompany(gobjGlobalData.CurrentCompany.PKCompany, llngPeriod)

            ' At this point lstrPensionProvider holds a pay frequency description, not a provider.
            ' GetMostPopularPayFrequencyForCompany returns one for the current company, and
            ' llngPeriod, after that call, is used as the LUPayFrequency key below.
            lobjLUPayFrequencies = New clsLUPayFrequencys

            ' When the key lookup finds a row, its PayFrequency text replaces the description
            ' returned by GetMostPopularPayFrequencyForCompany.
            If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", CInt(llngPeriod), lobjLUPayFrequencies) Then
                lstrPensionProvider = lobjLUPayFrequencies.Item(1).PayFrequency
                mstrPayFrequency = lstrPensionProvider
            End If

            ' Set again unconditionally, so mstrPayFrequency matches the final description whether
            ' or not the lookup succeeded.
            mstrPayFrequency = lstrPensionProvider

            ' Maps the description, ignoring case, to an option button and a period length.
            ' Quarterly, half-yearly and annual have no button of their own; they reuse the
            ' monthly one with lengths 3, 6 and 12. A description that matches none of these cases
            ' leaves no option checked and the length at 0.
            Select Case lstrPensionProvider.ToUpper
                Case "WEEKLY"
                    optWeekly.Checked = True
                    lintPeriodLength = 1

                Case "2-WEEKLY"
                    opt2Weekly.Checked = True
                    lintPeriodLength = 2

                Case "4-WEEKLY"
                    opt4Weekly.Checked = True
                    lintPeriodLength = 4

                Case "MONTHLY"
                    optMonthly.Checked = True
                    lintPeriodLength = 1

                Case "QUARTERLY"
                    optMonthly.Checked = True
                    lintPeriodLength = 3

                Case "HALF-YEARLY"
                    optMonthly.Checked = True
                    lintPeriodLength = 6

                Case "ANNUAL"
                    optMonthly.Checked = True
                    lintPeriodLength = 12

            End Select

            ' The period list is rebuilt for the frequency before SetPayPeriod runs and before the
            ' start and end boxes are set.
            PopulatePayPeriodsByPayFrequency(lstrPensionProvider)
            fraPayFrequency.Enabled = True

            ' SetPayPeriod receives the description and the period length chosen above.
            Call SetPayPeriod(lstrPensionProvider, lintPeriodLength)

            ' Both boxes are set to the period length text. For example, 4-weekly gives 4 and 4,
            ' quarterly gives 3 and 3, and an unmatched frequency gives 0 and 0. cmdCreate_Click
            ' later reads these boxes with CInt as the first and last tax period.
            cboStart.Text = CStr(lintPeriodLength)
            cboEnd.Text = CStr(lintPeriodLength)

            fraPayFrequency.Visible = True
            fraPayPeriod.Visible = True

            ' This compare is exact-case, unlike the earlier provider tests that use ToUpper.
            If Me.PensionProvider = "NOW" Or Me.PensionProvider = "NEST" Then
                fraPayFrequency.Enabled = True
                fraPayPeriod.Enabled = True
            Else

            End If

            Populated = True

        Catch excep As Exception

            ' The source is rewritten to form and method name only when it equals "NORSAVEL" in
            ' any case, so errors from elsewhere keep their own source.
            If UCase(Err.Source) = "NORSAVEL" Then
                Err.Source = "frmSelectPensionExport." & System.Reflection.MethodBase.GetCurrentMethod.Name
            End If
            DisplayErrorMessage(Err)

        End Try

    End Sub

    ''' <summary>
    ''' Validates the inputs, writes the export file for the first checked option, then saves the
    ''' folder and staff-number choice on the export definition. When ValidateForm fails, nothing is
    ''' written or saved.
    ''' </summary>
    Private Sub cmdCreate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCreate.Click
        Dim lintPeriodStart As Integer = 0
        Dim lintPeriodEnd As Integer = 0
        Dim lstrFile As String = ""
        Dim lblnIsValid As Boolean = True
        Dim lobjPensionExport As clsPensionExport
        Dim llngRecordID As Long

        Try

            If ValidateForm() Then

                ' The trimmed folder text builds the path, while the ExportFolder saved below
                ' takes the box text as typed.
                lstrFile = txtExportFolder.Text.Trim

                ' A separator is added only when missing, so both C:\Exports and C:\Exports\ give
                ' C:\Exports\name.csv. The .csv extension is appended here because ValidateForm
                ' rejects names containing a dot.
                If Microsoft.VisualBasic.Right(lstrFile.Trim, 1) <> "\" Then
                    lstrFile = lstrFile & "\"
                End If

                lstrFile = lstrFile & txtExportFilename.Text.Trim & ".csv"
                ' CInt raises an exception for non-numeric box text. The handler below then shows
                ' the error, and nothing is written or saved.
                lintPeriodStart = CInt(cboStart.Text)
                lintPeriodEnd = CInt(cboEnd.Text)

                ' Select Case True takes the first option whose Checked is True, in the order
                ' listed. If none is checked, no file is written here.
                Select Case True

                    Case optMembership.Checked
                        CreateExportFile(qgExportFileType.qgExportFileTypeMembership, lintPeriodStart, lintPeriodEnd, lstrFile)

                    Case optContribution.Checked
                        CreateExportFile(qgExportFileType.qgExportFileTypeContribution, lintPeriodStart, lintPeriodEnd, lstrFile)

                    Case optContributionByEmployee.Checked
                        CreateExportFile(qgExportFileType.qgExportFileTypeContributionGroupedByEmployee, lintPeriodStart, lintPeriodEnd, lstrFile)

                    Case optPeoplesFullFileAssess.Checked
                        CreateExportFile(qgExportFileType.qgExportFileTypePeoplesFullAssess, lintPeriodStart, lintPeriodEnd, lstrFile)

                    Case optPeoplesFullFileConts.Checked
                        CreateExportFile(qgExportFileType.qgExportFileTypePeoplesFullConts, lintPeriodStart, lintPeriodEnd, lstrFile)

                    Case optPeoplesMaintenance.Checked
                        CreateExportFile(qgExportFileType.qgExportFileTypePeoplesMaintenance, lintPeriodStart, lintPeriodEnd, lstrFile)

                    Case optPeoplesConts.Checked
                        CreateExportFile(qgExportFileType.qgExportFileTypePeoplesConts, lintPeriodStart, lintPeriodEnd, lstrFile)

                    Case Else

                End Select

                ' For this provider a membership file is also written to the same path, with
                ' FKBeneficiary passed on. If the membership option is checked as well,
                ' CreateExportFile runs twice with the same file type and path.
                If Me.PensionProvider = "PAPDIS" Then
                    CreateExportFile(qgExportFileType.qgExportFileTypeMembership, lintPeriodStart, lintPeriodEnd, lstrFile, FKBeneficiary)
                End If

                'so here we should update or create the pension export object

                If Not mobjPensionExport Is Nothing Then
                    'we do have a record of an old export file
                    'update the old record with new output folder
                    'NB we are not necessarilly updating the filename part of the export
                    'structure, but we will actually be
                    'storing the output folder of a processing file (+ other stuff) in the pension export structure
                    'so that the output folder (but perhaps not the filename) is remembered from one processing run to the next
                    mobjPensionExport.ExportFolder = txtExportFolder.Text
                    ' These values are saved after the writing calls. Because CreateExportFile
                    ' handles its own exceptions, they are saved even when the export itself
                    ' failed.
                    mobjPensionExport.UseStaffNo = chkUseStaffNo.Checked
                    ' A failed update only shows a warning, and the click then ends normally.
                    If Not gobjVELRERIX.TorteTecUpdateEntity("PensionExport", mobjPensionExport) Then
                        DisplayWarningMessage("Pension Export record could not be updated")
                    End If
                Else
                    'we dont have a record of a previous export
                    'record should be created
                    'if we have a NOW export file with no pension export object i have a problem
                    'so i use NOW as the condition here because at least we may be able to
                    'maintain an output folder for this type...

                    If Me.PensionProvider.ToUpper = "NEST" _
                        Or Me.PensionProvider.ToUpper = "NOW" _
                        Or Me.PensionProvider.ToUpper = "PEOPLES" _
                        Or Me.PensionProvider.ToUpper = "PAPDIS" Then

                        ' Only the four fixed providers get a new record; for any other provider
                        ' with no definition, nothing is saved. The new object becomes
                        ' mobjPensionExport, so a later click in the same form updates it instead
                        ' of inserting again.
                        mobjPensionExport = New clsPensionExport
                        lobjPensionExport = mobjPensionExport

                        'for an ad-hoc definition file, there is no association with a specific
                        'report builder, therefore...
                        lobjPensionExport.FKBeneficiary = -1
                        ' Stored in upper case, which suits the case-insensitive
                        ' FileDefinitionName test PopulateForm uses to find the record next time.
                        lobjPensionExport.FileDefinitionName = Me.PensionProvider.ToUpper


                        'If there is no associated report builder report....
                        lobjPensionExport.SQL = ""
                        lobjPensionExport.ExportFolder = txtExportFolder.Text
                        lobjPensionExport.UseStaffNo = chkUseStaffNo.Checked

                        ' llngRecordID starts at -1 and is not read again after the insert.
                        llngRecordID = -1

                        If Not gobjVELRERIX.TorteTecInsertEntity("PensionExport", mobjPensionExport, llngRecordID) Then
                            'if we cant save, we cant save, move on.....
                            DisplayWarningMessage("Pension Export record could not be inserted")
                        End If

                    End If
                End If
            Else

                ' Validation failed, and ValidateForm has already shown the reason.
                Exit Sub

            End If

        Catch excep As Exception

            If UCase(Err.Source) = "NORSAVEL" Then
                Err.Source = "frmSelectPensionExport." & System.Reflection.MethodBase.GetCurrentMethod.Name
            End If
            ' The error is shown rather than rethrown, so any steps after the failing one do not
            ' run.
            DisplayErrorMessage(Err)

        End Try

    End Sub

    Private Sub frmSelectPensionExport_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Initialise()
    End Sub

    ''' <summary>
    ''' Checks the inputs in a fixed order and stops at the first failure, showing that single
    ''' reason as a warning. The result is assigned in Finally, so the function returns the flag as
    ''' it stood even when an exception was shown.
    ''' </summary>
    Private Function ValidateForm() As Boolean

        Dim lblnOK As Boolean = True
        Dim lstrReason As String = ""

        Try

            If txtExportFilename.Text.Trim = "" Then
                lstrReason = "Export Filename must be entered"
                lblnOK = False

            ElseIf Not (IsValidFileNameOrPath(txtExportFilename.Text.Trim)) Then
                lstrReason = "Invalid Filename"
                lblnOK = False

            ElseIf txtExportFilename.Text.Trim.Contains(".") Then
                ' Any dot fails, not only an extension. "ABCD Week 07.csv" and "Week.07" are both
                ' rejected, while "ABCD Week 07" passes and gets .csv added by cmdCreate_Click.
                lstrReason = "Filename extension must be .csv" & vbCrLf & "The .csv file extension is automatically added"
                lblnOK = False

            ElseIf txtExportFolder.Text.Trim = "" Then
                lstrReason = "Export Folder must be entered"
                lblnOK = False

            ElseIf Not System.IO.Directory.Exists(txtExportFolder.Text) Then
                ' The folder must already exist; nothing in this form creates it.
                lstrReason = "Export Folder does not exist"
                lblnOK = False

            End If

            If Not lblnOK Then
                DisplayWarningMessage(lstrReason)

            Else

            End If

        Catch excep As Exception

            If UCase(Err.Source) = "NORSAVEL" Then
                Err.Source = "frmSelectPensionExport." & System.Reflection.MethodBase.GetCurrentMethod.Name
            End If
            DisplayErrorMessage(Err)

        Finally

            ValidateForm = lblnOK

        End Try

    End Function

    ''' <summary>
    ''' Maps the checked pay frequency option to a description and, through
    ''' ReturnPayFrequencyFKForDescription, to a key, then calls the writer for the file type and
    ''' provider. vlngFKBeneficiary defaults to 0 and is passed on only by one provider's membership
    ''' branch. Errors are shown here rather than passed to the caller.
    ''' </summary>
    Private Function CreateExportFile(ByVal vintFileType As qgExportFileType, ByVal vintPeriodStart As Integer, ByVal vintPeriodEnd As Integer, _
                                ByVal vstrFile As String, Optional ByVal vlngFKBeneficiary As Integer = 0) As Boolean

        Dim lblnExportOK As Boolean

        Dim llngPayFrequency As Integer = 0
        Dim lstrPayFrequency As String = ""
        Dim lstrSQL As String = ""
        Dim lstrSQLHeader As String = ""
        Dim lstrTrailer As String = ""
        Dim lstrDelimiter As String = ""
        Dim lstrDelimiterSelection As String = ""
        Dim lintPostionOfWhere As Integer = -1
        Dim lstrSQLBase As String = ""
        Dim lstrPart1 As String = ""
        Dim lstrPart2 As String = ""
        Dim lstrNewWhereClause As String = ""

        lblnExportOK = False

        Try

            ' Every branch repeats the same option-to-description mapping: weekly, 2-weekly,
            ' 4-weekly and monthly. When no option is checked, the mapping falls back to monthly.
            Select Case vintFileType

                Case qgExportFileType.qgExportFileTypeMembership

                    ' Provider names are compared exactly as stored, with no ToUpper, so a name in
                    ' a different case falls through to Case Else.
                    Select Case Me.PensionProvider
                        Case "NEST"
                            Select Case True
                                Case optWeekly.Checked
                                    lstrPayFrequency = "Weekly"
                                Case opt2Weekly.Checked
                                    lstrPayFrequency = "2-weekly"
                                Case opt4Weekly.Checked
                                    lstrPayFrequency = "4-weekly"
                                Case optMonthly.Checked
                                    lstrPayFrequency = "Monthly"
                                Case Else
                                    lstrPayFrequency = "Monthly"
                            End Select

                            ' This writer takes the numeric key. The next two providers' writers
                            ' take the description text instead.
                            llngPayFrequency = ReturnPayFrequencyFKForDescription(lstrPayFrequency)

                            ' Write NEST file
                            WriteNESTMembershipFile(vstrFile, vintPeriodStart, vintPeriodEnd, llngPayFrequency)

                        Case "NOW"
                            '
                            ' write NOW file
                            '
                            Select Case True
                                Case optWeekly.Checked
                                    lstrPayFrequency = "Weekly"
                                Case opt2Weekly.Checked
                                    lstrPayFrequency = "2-weekly"
                                Case opt4Weekly.Checked
                                    lstrPayFrequency = "4-weekly"
                                Case optMonthly.Checked
                                    lstrPayFrequency = "Monthly"
                                Case Else
                                    lstrPayFrequency = "Monthly"
                            End Select

                            llngPayFrequency = ReturnPayFrequencyFKForDescription(lstrPayFrequency)

                            ' The second argument selects the membership layout. The contribution
                            ' branch calls the same writer with CONTRIBUTION.
                            WriteNOWFile(vstrFile, "MEMBERSHIP", vintPeriodStart, vintPeriodEnd, lstrPayFrequency)

                        Case "PAPDIS"
                            '
                            ' write Papdis file
                            '
                            Select Case True
                                Case optWeekly.Checked
                                    lstrPayFrequency = "Weekly"
                                Case opt2Weekly.Checked
                                    lstrPayFrequency = "2-weekly"
                                Case opt4Weekly.Checked
                                    lstrPayFrequency = "4-weekly"
                                Case optMonthly.Checked
                                    lstrPayFrequency = "Monthly"
                                Case Else
                                    lstrPayFrequency = "Monthly"
                            End Select

                            llngPayFrequency = ReturnPayFrequencyFKForDescription(lstrPayFrequency)

                            ' The beneficiary key here is the one cmdCreate_Click supplies from
                            ' FKBeneficiary. When this branch is reached from the option buttons,
                            ' the key is 0.
                            WritePapdisCSV(vstrFile, vintPeriodStart, vintPeriodEnd, lstrPayFrequency, vlngFKBeneficiary)

                        Case Else

                            ' With no definition loaded, nothing is written for this provider.
                            If Not mobjPensionExport Is Nothing Then
                                '
                                ' We don't yet know the extent to which this code path may be of use.
                                ' At the moment there really are only NEST, NOW and PAPDIS options under the 
                                ' membership file definition - so this is an experiment to see how it might work.
                                '
                                '****************************************************************************************
                                '
                                ' Set up pay frequency here to export
                                '
                                '****************************************************************************************
                                Select Case True
                                    Case optWeekly.Checked
                                        lstrPayFrequency = "Weekly"
                                    Case opt2Weekly.Checked
                                        lstrPayFrequency = "2-weekly"
                                    Case opt4Weekly.Checked
                                        lstrPayFrequency = "4-weekly"
                                    Case optMonthly.Checked
                                        lstrPayFrequency = "Monthly"
                                    Case Else
                                        lstrPayFrequency = "Monthly"
                                End Select

                                llngPayFrequency = ReturnPayFrequencyFKForDescription(lstrPayFrequency)

                                With mobjPensionExport
                                    '
                                    ' Retrieve SQL
                                    '
                                    '****************************************************************************************
                                    '
                                    ' Set up the export file definitions and generate the export file
                                    '
                                    '****************************************************************************************

                                    If Me.PensionProvider = "USERDEFINED" Then
                                        '
                                        ' We will assume the values loaded have been set up by default
                                        '
                                        lstrDelimiter = .Delimiter
                                        ' A blank delimiter falls back to a comma.
                                        If lstrDelimiter.Trim = "" Then
                                            lstrDelimiter = ","
                                        End If

                                        ' The stored WHERE text is split around two markers, found
                                        ' case-insensitively, so the company key can be swapped
                                        ' for the current company. For example, with "X WHERE
                                        ' tblCompany.lngPKCompany = 5 AND
                                        ' tblPensionFund.lngFKBeneficiary = 9" and current company
                                        ' 12, the result is "X WHERE TBLCOMPANY.LNGPKCOMPANY = 12
                                        ' AND tblPensionFund.lngFKBeneficiary = 9".
                                        lintPostionOfWhere = .SQLWhere.ToUpper.IndexOf(" WHERE TBLCOMPANY.LNGPKCOMPANY =")

                                        If lintPostionOfWhere < 0 Then
                                            '
                                            ' The check to ensure the SQL begins with common process TBLCOMPANY.LNGPKCOMPANY =
                                            ' has failed.
                                            '

                                        Else
                                            '
                                            ' Get trailing section of the SQL Statement i.e all those projected
                                            ' fields and UNIONS and Stuff (remember that the company and the beneficiary
                                            ' Federated keys do not need to be projected)
                                            '
                                            lstrPart1 = .SQLWhere.Substring(0, lintPostionOfWhere)

                                            ' The marker is rebuilt in upper case, while the text
                                            ' before it keeps its stored case.
                                            lstrPart1 = lstrPart1 & " WHERE TBLCOMPANY.LNGPKCOMPANY = "

                                            lintPostionOfWhere = .SQLWhere.ToUpper.IndexOf(" AND TBLPENSIONFUND.LNGFKBENEFICIARY =")

                                            ' The second marker must be found after position 0.
                                            ' Otherwise lstrNewWhereClause stays empty even though
                                            ' lstrPart1 was built, and only the pay filter below
                                            ' remains.
                                            If lintPostionOfWhere > 0 Then

                                                lstrPart2 = .SQLWhere.Substring(lintPostionOfWhere)

                                                lstrNewWhereClause = lstrPart1 & gobjGlobalData.CurrentCompany.PKCompany & " " & lstrPart2

                                            End If

                                        End If

                                        ' The pay filter is added in every case. For example, key
                                        ' 3 and periods 5 to 8 add "  and
                                        ' tblPay.lngFKLUPayFrequency = 3 and tblPay.lngTaxWM >= 5
                                        ' and tblPay.lngTaxWM <= 8".
                                        lstrNewWhereClause = lstrNewWhereClause & "  and tblPay.lngFKLUPayFrequency = " & llngPayFrequency.ToString & _
                                            " and tblPay.lngTaxWM >= " & vintPeriodStart.ToString & " and tblPay.lngTaxWM <= " & vintPeriodEnd.ToString

                                        '
                                        ' Note: We are not unioning the SQLTrailer (which is used for employer contributions
                                        ' but we may not need to.
                                        '
                                        If .SQLHeader.Trim.Length > 0 Then
                                            ' Header and trailer queries get the same FROM and
                                            ' WHERE text but no ORDER BY. Each stays empty when
                                            ' its stored text is blank.
                                            lstrSQLHeader = .SQLHeader & .SQLFrom & lstrNewWhereClause
                                        End If

                                        ' Only the main query has .SQLOrderBy appended.
                                        lstrSQLBase = .SQL & .SQLFrom & lstrNewWhereClause & .SQLOrderBy

                                        If .SQLTrailer.Trim.Length > 0 Then
                                            lstrTrailer = .SQLTrailer & .SQLFrom & lstrNewWhereClause
                                        End If

                                    End If

                                    ' For any provider other than USERDEFINED, the SQL strings and
                                    ' the delimiter are still empty when passed here. The last
                                    ' argument is True here and False in the contribution branch.
                                    WriteGenericFile(vstrFile, lstrSQLHeader, lstrSQLBase, lstrTrailer, lstrDelimiter, True)

                                End With

                            End If

                    End Select

                ' Both contribution file types share the frequency mapping. Only one provider
                ' writes them differently; the others treat them the same.
                Case qgExportFileType.qgExportFileTypeContributionGroupedByEmployee, qgExportFileType.qgExportFileTypeContribution

                    Select Case True
                        Case optWeekly.Checked
                            lstrPayFrequency = "Weekly"

                        Case opt2Weekly.Checked
                            lstrPayFrequency = "2-weekly"

                        Case opt4Weekly.Checked
                            lstrPayFrequency = "4-weekly"

                        Case optMonthly.Checked
                            lstrPayFrequency = "Monthly"

                        Case Else
                            lstrPayFrequency = "Monthly"
                    End Select

                    llngPayFrequency = ReturnPayFrequencyFKForDescription(lstrPayFrequency)

                    '
                    ' Now go and write the file
                    '
                    '****************************************************************************************
                    '
                    ' A lot depends on frequency, not just the date, or Does it?
                    '
                    '****************************************************************************************

                    Select Case Me.PensionProvider
                        Case "NEST"

                            ' The grouped variant exists only for this provider, and its option is
                            ' shown only when the folder checked in PopulateForm exists.
                            If vintFileType = qgExportFileType.qgExportFileTypeContribution Then

                                WriteNESTContributionFile(vstrFile, vintPeriodStart, vintPeriodEnd, llngPayFrequency)
                            Else
                                WriteNESTContributionFileGroupedByEmployee(vstrFile, _
                                    vintPeriodStart, vintPeriodEnd, llngPayFrequency)
                            End If

                        Case "NOW"

                            WriteNOWFile(vstrFile, "CONTRIBUTION", vintPeriodStart, vintPeriodEnd, lstrPayFrequency)

                        Case Else

                            ' This is the same splice as in the membership branch. Here it runs
                            ' for every provider that reaches this point, and it adds an extra row
                            ' filter.
                            If Not mobjPensionExport Is Nothing Then

                                With mobjPensionExport

                                    lstrDelimiter = .Delimiter

                                    If lstrDelimiter.Trim = "" Then
                                        lstrDelimiter = ","
                                    End If

                                    lintPostionOfWhere = .SQLWhere.ToUpper.IndexOf(" WHERE TBLCOMPANY.LNGPKCOMPANY =")

                                    If lintPostionOfWhere < 0 Then

                                    Else
                                        '
                                        ' Get trailing section of the SQL Statement i.e all those projected
                                        ' fields and UNIONS and Stuff (remember that the join condition
                                        ' between tblcompanycontact and tblparentcompany is not business to report
                                        '
                                        lstrPart1 = .SQLWhere.Substring(0, lintPostionOfWhere)

                                        lstrPart1 = lstrPart1 & " WHERE TBLCOMPANY.LNGPKCOMPANY = "


                                        '****************************************************************************************
                                        '
                                        ' Ascertain the "beneficiary" part or last part of the sql way where clause
                                        '
                                        '****************************************************************************************

                                        lintPostionOfWhere = .SQLWhere.ToUpper.IndexOf(" AND TBLPENSIONFUND.LNGFKBENEFICIARY =")

                                        ' A missing or leading beneficiary marker leaves the
                                        ' rebuilt clause empty. Only the filter below then
                                        ' remains, and it begins with " and".
                                        If lintPostionOfWhere > 0 Then

                                            lstrPart2 = .SQLWhere.Substring(lintPostionOfWhere)

                                            lstrNewWhereClause = lstrPart1 & gobjGlobalData.CurrentCompany.PKCompany & " " & lstrPart2

                                        End If

                                    End If


                                    ' Besides the pay key and tax period range, rows must have the
                                    ' AE pension flag or the qualifying transfer flag set to 1.
                                    ' For example, key 1 and periods 1 to 4 end with "lngTaxWM <=
                                    ' 4 and ( tblPayPensionfund.blnAEPension = 1 or
                                    ' tblEmployee.blnQualTransferToAE = 1)".
                                    lstrSQL = " and tblPay.lngFKLUPayFrequency = " & llngPayFrequency.ToString & " and tblPay.lngTaxWM >= " & vintPeriodStart.ToString & " and tblPay.lngTaxWM <= " & vintPeriodEnd.ToString & " and ( tblPayPensionfund.blnAEPension = 1 or tblEmployee.blnQualTransferToAE = 1)"
                                    lstrNewWhereClause = lstrNewWhereClause & lstrSQL
                                    If .SQLHeader.Trim.Length > 0 Then
                                        lstrSQLHeader = .SQLHeader & .SQLFrom & lstrNewWhereClause
                                    End If

                                    lstrSQLBase = .SQL & .SQLFrom & lstrNewWhereClause & .SQLOrderBy

                                    If .SQLTrailer.Trim().Length > 0 Then
                                        lstrTrailer = .SQLTrailer & .SQLFrom & lstrNewWhereClause
                                    End If


                                    ' Unlike the membership branch, this call passes False as its
                                    ' last argument.
                                    WriteGenericFile(vstrFile, lstrSQLHeader, lstrSQLBase, lstrTrailer, lstrDelimiter, False)
                                End With

                            End If

                    End Select

                ' The four branches for this provider's files each compute the key, but pass only
                ' the description to their writers.
                Case qgExportFileType.qgExportFileTypePeoplesFullAssess

                    Select Case True
                        Case optWeekly.Checked
                            lstrPayFrequency = "Weekly"
                        Case opt2Weekly.Checked
                            lstrPayFrequency = "2-weekly"
                        Case opt4Weekly.Checked
                            lstrPayFrequency = "4-weekly"
                        Case optMonthly.Checked
                            lstrPayFrequency = "Monthly"
                        Case Else
                            lstrPayFrequency = "Monthly"
                    End Select
                    llngPayFrequency = ReturnPayFrequencyFKForDescription(lstrPayFrequency)
                    ' "Assessment" here and "Contribution" in the next branch choose the layout
                    ' within the shared full-file writer.
                    WritePeoplesFullFile(vstrFile, "Assessment", vintPeriodStart, vintPeriodEnd, lstrPayFrequency)

                Case qgExportFileType.qgExportFileTypePeoplesFullConts

                    Select Case True
                        Case optWeekly.Checked
                            lstrPayFrequency = "Weekly"
                        Case opt2Weekly.Checked
                            lstrPayFrequency = "2-weekly"
                        Case opt4Weekly.Checked
                            lstrPayFrequency = "4-weekly"
                        Case optMonthly.Checked
                            lstrPayFrequency = "Monthly"
                        Case Else
                            lstrPayFrequency = "Monthly"
                    End Select
                    llngPayFrequency = ReturnPayFrequencyFKForDescription(lstrPayFrequency)
                    WritePeoplesFullFile(vstrFile, "Contribution", vintPeriodStart, vintPeriodEnd, lstrPayFrequency)

                Case qgExportFileType.qgExportFileTypePeoplesMaintenance

                    Select Case True
                        Case optWeekly.Checked
                            lstrPayFrequency = "Weekly"
                        Case opt2Weekly.Checked
                            lstrPayFrequency = "2-weekly"
                        Case opt4Weekly.Checked
                            lstrPayFrequency = "4-weekly"
                        Case optMonthly.Checked
                            lstrPayFrequency = "Monthly"
                        Case Else
                            lstrPayFrequency = "Monthly"
                    End Select
                    llngPayFrequency = ReturnPayFrequencyFKForDescription(lstrPayFrequency)
                    ' The maintenance writer takes the same period range and frequency description
                    ' as the full-file writer.
                    WritePeoplesMaintenance(vstrFile, vintPeriodStart, vintPeriodEnd, lstrPayFrequency)

                Case qgExportFileType.qgExportFileTypePeoplesConts

                    Select Case True
                        Case optWeekly.Checked
                            lstrPayFrequency = "Weekly"
                        Case opt2Weekly.Checked
                            lstrPayFrequency = "2-weekly"
                        Case opt4Weekly.Checked
                            lstrPayFrequency = "4-weekly"
                        Case optMonthly.Checked
                            lstrPayFrequency = "Monthly"
                        Case Else
                            lstrPayFrequency = "Monthly"
                    End Select
                    llngPayFrequency = ReturnPayFrequencyFKForDescription(lstrPayFrequency)
                    WritePeoplesContributions(vstrFile, vintPeriodStart, vintPeriodEnd, lstrPayFrequency)

                ' Nothing is written for this file type, and cmdCreate_Click has no option that
                ' selects it.
                Case qgExportFileType.qgExportFileTypeUserDefinedStarterLeavers

            End Select

        Catch excep As Exception

            If UCase(Err.Source) = "NORSAVEL" Then
                Err.Source = "frmSelectPensionExport." & System.Reflection.MethodBase.GetCurrentMethod.Name
            End If
            ' Exceptions stop here, so callers such as cmdCreate_Click carry on after a failed
            ' export.
            DisplayErrorMessage(Err)

        Finally

            CreateExportFile = lblnExportOK

        End Try

    End Function

End Class
