''' <summary>
''' Lists the companies with monthly tax due for the chosen period and passes the user's selection,
''' file format and date to the bank file run through gObjReportValues.
''' </summary>
Friend Class frmPayIRByBacs
    Inherits System.Windows.Forms.Form
    '=============================================================================
    'Name:  frmPayIRByBacs
    'Path:  Forms
    '=============================================================================

    '-----------------------------------------------------------------------------
    'general form variables

    '=============================================================================
    'Constants
    Private Const mstr_MODULE_NAME As String = "frmPayIRByBacs"
    Private Const mbln_DEBUG_MODE As Boolean = False
    '=============================================================================

    ' private form variables
    Private mobjCompany As VELRERIX.clsCompany
    Private mcolCompanys As VELRERIX.clsCompanys
    Private mobjDivision As VELRERIX.clsDivision
    Private mcolDivisions As VELRERIX.clsDivisions
    Private mobjDepartment As VELRERIX.clsDepartment
    Private mcolDepartments As VELRERIX.clsDepartments
    Private mobjLocation As VELRERIX.clsLocation
    Private mcolLocations As VELRERIX.clsLocations
    Private mobjGeneralLedger As VELRERIX.clsGeneralLedger
    Private mcolGeneralLedgers As VELRERIX.clsGeneralLedgers
    Private mblnDirty As Boolean
    Private mblnPopulated As Boolean
    Private mlngModificationMode As modEnums.qgModificationModeEnum
    'Used to store the starting company
    Private mlngStartPKCompany As Integer
    'Used to see if TreeView needs to be updated
    Private mblnUpdateTreeView As Boolean
    'Used to store bacs format variable for determining date filed
    Private mblnRoyLine As Boolean
    Private mblnApacs18 As Boolean


    '=============================================================================
    'Enumeration(s)

    Private Enum qgEntity
        qgEntityDivision = 0
        qgEntityDepartment = 1
        qgEntityLocation = 2
        qgEntityGLCodes = 3
    End Enum
    '-----------------------------------------------------------------------------

    '-----------------------------------------------------------------------------
    Private Enum qgFormStateEnum
        qgFormStateDefault = 0
        qgFormStateModification '= 1
    End Enum

    Public Property Apacs18 As Boolean
        Get
            Return mblnApacs18
        End Get
        Set(ByVal Value As Boolean)
            mblnApacs18 = Value
        End Set
    End Property

    Public Property RoyLine As Boolean
        Get
            Return mblnRoyLine
        End Get
        Set(ByVal Value As Boolean)
            mblnRoyLine = Value
        End Set
    End Property

    Public Property StartPKCompany() As Integer
        '-----------------------------------------------------------------------------
        'used to store the PKCompany of the company frmCompany1 was instantiated from

        Get
            StartPKCompany = mlngStartPKCompany
        End Get

        Set(ByVal Value As Integer)
            mlngStartPKCompany = Value
        End Set

    End Property

    Public Property Populated() As Boolean
        '-----------------------------------------------------------------------------
        'used to check form pouplated before calling procedures on controls changing, 
        '   would not normally need to check [=> over-heads]

        Get
            Populated = mblnPopulated
        End Get

        Set(ByVal Value As Boolean)
            mblnPopulated = Value
        End Set

    End Property

    Public Property UpdateTreeView() As Boolean
        '-----------------------------------------------------------------------------
        'used to check if the TreeView needs updating

        Get
            UpdateTreeView = mblnUpdateTreeView
        End Get

        Set(ByVal Value As Boolean)
            mblnUpdateTreeView = Value
        End Set

    End Property

    Public Property ModificationMode() As modEnums.qgModificationModeEnum
        '-----------------------------------------------------------------------------
        'used to store the database modification mode

        Get
            ModificationMode = mlngModificationMode
        End Get

        Set(ByVal Value As modEnums.qgModificationModeEnum)
            mlngModificationMode = Value
        End Set

    End Property

    ''' <summary>
    ''' Sets Populated only after PopulateForm succeeds, so the change handlers stay inert while
    ''' controls are filled.
    ''' </summary>
    Private Function Initialise() As Boolean
        '-----------------------------------------------------------------------------
        '   Initialisation

        '-----------------------------------------------------
        ' Standard error handler
        '-----------------------------------------------------
        On Error GoTo Err_Handler

        Populated = False

        '-----------------------------------------------------------------------------
        'set the backcolour of the form & frames
        modMain.DisplayFormIcon(Me)

        '-----------------------------------------------------------------------------
        'populate the form
        Call PopulateForm()

        Populated = True

        Exit Function

Err_Handler:

        With Err()

            ' Only errors still carrying the project's default source get this procedure's name.
            ' Errors with a more specific source keep it, and all are raised on to the caller.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayIRByBacs.Initialise"
            End If

            .Raise(.Number, .Source, .Description)

        End With

    End Function

    ''' <summary>
    ''' Fills the period list, applies defaults, sets up the columns, and then builds the company
    ''' list once.
    ''' </summary>
    Private Sub PopulateForm()
        '-----------------------------------------------------------------------------

        '-----------------------------------------------------
        ' Standard error handler
        '-----------------------------------------------------
        On Error GoTo Err_Handler


        '-----------------------------------------------------
        ' populate controls                                           '
        '-----------------------------------------------------
        'Populate start and end periods
        Me.PopulateStartEndPeriods(1, 12)

        ' This has to run before the list is filled. The list shows companies only once cboEnd has
        ' a selection, and Populated is still False, so the period set in SetDefaultValues does
        ' not start a second refill.
        Call SetDefaultValues()

        'populate company list view
        With lvwCompany

            .View = System.Windows.Forms.View.Details
            ' The headers are hidden, and the Company, Calculated and Override labels on the form
            ' serve as headings. Changing these widths means moving those labels to match.
            .HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None

            With .Columns.Add("")
                If gobjGlobalData.CompanyClientCode Then
                    .Text = "Client Code"
                Else
                    .Text = "Company Name"
                End If
                .Width = 240
            End With

            With .Columns.Add("")
                .Text = "Calculated"
                .Width = 67
                .TextAlign = System.Windows.Forms.HorizontalAlignment.Right
            End With

            With .Columns.Add("")
                .Text = "Override"
                .Width = 67
                .TextAlign = System.Windows.Forms.HorizontalAlignment.Right
            End With

            .FullRowSelect = True

        End With

        Call PopulateCompanyListView()

        Exit Sub

Err_Handler:

        With Err()

            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayIRByBacs.PopulateForm"
            End If

            .Raise(.Number, .Source, .Description)

        End With

    End Sub

    ''' <summary>
    ''' Rebuilds the company list from scratch on each call. A company appears only when it passes
    ''' the conditions listed further down and the totals lookup for the selected period succeeds.
    ''' </summary>
    Private Function PopulateCompanyListView() As Boolean
        '-----------------------------------------------------------------------------

        '-----------------------------------------------------------------------------
        'description - populates the company object collection and the company list view

        '-----------------------------------------------------
        ' standard error handler                                      '
        '-----------------------------------------------------
        On Error GoTo Err_Handler

        '-----------------------------------------------------
        ' declarations                                                '
        '-----------------------------------------------------
        Dim lngCounter As Integer
        Dim lngPopulatedCount As Integer
        Dim dtmDate As Date
        Dim enumCursor As System.Windows.Forms.Cursor
        Dim objColumnHeader As System.Windows.Forms.ColumnHeader
        Dim objListItem As System.Windows.Forms.ListViewItem
        Dim objListSubItem As System.Windows.Forms.ListViewItem.ListViewSubItem
        Dim objLUBank As New VELRERIX.clsLUBank
        Dim objEoytotals As New VELRERIX.clsEoytotals
        Dim objBankAccounts As New VELRERIX.clsBankAccounts
        Dim objLUBanks As New VELRERIX.clsLUBanks
        Dim objLUBACSFileFormats As New VELRERIX.clsLUBACSFileFormats
        Dim intLUBACSFormatsFK As Integer
        Dim blnLoop As Boolean
        Dim strBACSDefaultFormat As String = ""
        Dim intPKRecord As Integer
        Dim lngRoyLine As Long
        Dim lngApacs18 As Long
        Dim intBankPK As Integer
        Dim intBankBlank As Integer
        Dim blnIRMonth As Boolean
        '-----------------------------------------------------
        ' initialisation                                              '
        '----------------------------------------------------
        'initialise the populate companylistview routine
        dtmDate = System.DateTime.Today
        PopulateCompanyListView = False

        'change the cursor
        enumCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        '-----------------------------------------------------
        'standard code                                               '
        '-----------------------------------------------------
        'get and populate collection of companys
        PopulateCompanyListView = ReturnCompaniesUserCanView(mcolCompanys)

        'get and populate the ReturnCQGBank collection with LUBanks Records
        If SelectLUBankRecords(objLUBanks) Then

            'use the CQGLUBank object from the collection
            Call IdentifyLuBankRecord("", objLUBanks, intBankBlank, blnIRMonth)
        End If

        'Get and populate the ReturnBankAccount with bank account records
        If SelectBankAccountRecords(objBankAccounts) Then
            'Use the BankAccount object from the collection
            Call IdentifyBlankBankAccountRecord(objBankAccounts, intBankPK)
        End If

        'get and populated the LUBACSFileFormat object with lookup Type BACSFileFormats
        If SelectLUBACSFileFormatRecords(objLUBACSFileFormats) Then

            ' The "" lookup yields the key of the blank file format. Companies still pointing at
            ' that key are left off the list.
            Call IdentifyLUBACSFileFormat("", objLUBACSFileFormats, intLUBACSFormatsFK)

        End If

        'get and populated the lubacs object with lookup type BACSFileFormats
        If SelectLUBACSFileFormatRecords(objLUBACSFileFormats) Then

            Call IdentifyLUBACSFileFormat("RoyLine", objLUBACSFileFormats, intPKRecord)

        End If

        'get and populated the lubacs object with lookup type BACSFileFormats
        If SelectLUBACSFileFormatRecords(objLUBACSFileFormats) Then

            Call IdentifyLUBACSFileFormat("Bank of Scotland", objLUBACSFileFormats, lngRoyLine)

        End If

        'get and populated the lubacs object with lookup type BACSFileFormats
        If SelectLUBACSFileFormatRecords(objLUBACSFileFormats) Then

            Call IdentifyLUBACSFileFormat("Apacs 18", objLUBACSFileFormats, lngApacs18)

        End If

        With lvwCompany

            .Visible = False
            ' With Sorting set, items added below are placed by their displayed text, not in
            ' collection order. The comma list built in PrepareSelectionValues follows this sorted
            ' order.
            .Sorting = SortOrder.Ascending
            .Sort()
            .Items.Clear()

            For lngCounter = 1 To mcolCompanys.Count

                'Display a company only if it has a bank account set up that is not "Blank"
                If Me.cboEnd.SelectedIndex >= 0 Then

                    ' A fresh totals object for each company keeps rows from the previous company
                    ' from being read as this one's.
                    objEoytotals = New VELRERIX.clsEoytotals

                    ' CInt is safe here because cboEnd holds only the digit strings added by
                    ' PopulateStartEndPeriods and a selection exists.
                    If gobjVELRERIX.TorteTecSelectEOYTotalsForCompany(mcolCompanys.Item(lngCounter).PKCompany, CInt(cboEnd.Text), objEoytotals) Then
                        'populate objects
                        objBankAccounts = New VELRERIX.clsBankAccounts

                        blnLoop = gobjVELRERIX.TorteTecSelectEntity("BankAccount", mcolCompanys.Item(lngCounter).FKBankAccount, objBankAccounts)

                        'Loads of different conditions: not already sent (unless included), a bank account that is not blank,
                        'an amount due, a BACS file format, a 13 character account office reference and a bank that is not blank
                        If (objEoytotals.Item(1).AlreadySentByBacs = False Or chkIncludeAlreadySentByBacs.Checked = True) And _
                            mcolCompanys.Item(lngCounter).FKBankAccount <> intBankPK And _
                            objEoytotals.Item(1).CalculatedIRReturns > 0 And _
                            mcolCompanys.Item(lngCounter).FKLUBACSFileFormat <> intLUBACSFormatsFK And _
                            Len(mcolCompanys.Item(lngCounter).AccountOfficeRef) = 13 And _
                            mcolCompanys.Item(lngCounter).FKLUBACSFileFormat <> intLUBACSFormatsFK AndAlso _
                            blnLoop AndAlso _
                            intBankBlank <> objBankAccounts.Item(1).FKLUBank Then

                            lngPopulatedCount = lngPopulatedCount + 1

                            'show the Company identifier on the list
                            If gobjGlobalData.CompanyClientCode And Len(mcolCompanys.Item(lngCounter).ClientNumber) > 0 Then
                                ' The client number is used only when the global flag is on and
                                ' the company has one. Otherwise the company name is shown, so
                                ' every row has a label even though the column is called "Client
                                ' Code".
                                objListItem = New System.Windows.Forms.ListViewItem(Trim(mcolCompanys.Item(lngCounter).ClientNumber))
                            Else
                                objListItem = New System.Windows.Forms.ListViewItem(Trim(mcolCompanys.Item(lngCounter).CompanyName))
                            End If
                            ' The Tag holds PKCompany as text. PrepareSelectionValues joins these
                            ' tags into the company list passed on to the file run.
                            objListItem.Tag = CStr(mcolCompanys.Item(lngCounter).PKCompany)


                            If objEoytotals.Count > 0 Then
                                objListSubItem = objListItem.SubItems.Add("")
                                objListSubItem.Text = FormatString(CStr(objEoytotals.Item(1).CalculatedIRReturns), "################0.00")

                                objListSubItem = objListItem.SubItems.Add("")
                                objListSubItem.Text = FormatString(CStr(objEoytotals.Item(1).IRPayments), "################0.00")
                            End If

                            'Tag variable with the PKcompany variable
                            If strBACSDefaultFormat = "" Or strBACSDefaultFormat = "(None)" Then ' ""

                                'single out the BACSFormat field and pass it into strBACSDefaultFormat variable
                                Dim objDefaultFileFormats As New VELRERIX.clsLUBACSFileFormats
                                If gobjVELRERIX.TorteTecSelectEntity("LUBACSFileFormat", mcolCompanys.Item(lngCounter).FKLUBACSFileFormat, objDefaultFileFormats) Then

                                    strBACSDefaultFormat = objDefaultFileFormats.Item(1).BACSFileFormat

                                End If

                            End If

                            'intPKRecord = Royline
                            If (mcolCompanys.Item(lngCounter).FKLUBACSFileFormat) = (intPKRecord) Then

                                'The date is set as the relevant IR paydate
                                lblDebitDate.Visible = True
                                mecDebitDate.Visible = True
                                mecDebitDate.Text = FormatString(dtmDate, "dd/MM/yyyy")
                                RoyLine = True
                            Else
                                'lngRoyLine = Bank of Scotland
                                If (mcolCompanys.Item(lngCounter).FKLUBACSFileFormat) = (lngRoyLine) Then
                                    lblDebitDate.Visible = True
                                    mecDebitDate.Visible = True
                                    mecDebitDate.Text = FormatString(dtmDate, "dd/MM/yyyy")
                                Else
                                    'lngApacs18 = Apacs18
                                    If (mcolCompanys.Item(lngCounter).FKLUBACSFileFormat) = (lngApacs18) Then
                                        Apacs18 = True
                                        lblDebitDate.Visible = True
                                        mecDebitDate.Visible = True
                                        mecDebitDate.Text = FormatString(dtmDate, "dd/MM/yyyy")
                                        lblDebitDate.Text = "Processing date"
                                    End If
                                End If
                            End If

                            .Items.Add(objListItem)
                        End If

                    End If

                End If

            Next

            .Visible = True

            If .Items.Count > 0 Then
                ' The first row only gets focus, not selection, so Create File stays disabled
                ' until the user selects something.
                .FocusedItem = .Items(0)
            End If

        End With

        'restore previous cursor
        System.Windows.Forms.Cursor.Current = enumCursor

        'garbage collection
        objListItem = Nothing
        objColumnHeader = Nothing
        'Specifies current FileFormat

        Me.radApacs18.Text = "Create all Companies as APACS18 format - single file named IRBACSMNTH " & cboEnd.Text
        Me.radROYLine.Text = "Create all Companies as ROYLine format - single file named IRBACSMNTH " & cboEnd.Text
        ' With no company listed, the format name is still empty and the caption shows only the
        ' surrounding words.
        Me.radDefault.Text = "Create all companies as " & strBACSDefaultFormat & " - separate files"

        'return success
        PopulateCompanyListView = True

        Exit Function

Err_Handler:
        With Err()

            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayIRByBacs.PopulateCompanyListView"
            End If

            .Raise(.Number, .Source, .Description)

        End With

    End Function

    Private Sub cboEnd_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboEnd.TextChanged

        '-----------------------------------------------------
        'standard error handler
        '-----------------------------------------------------
        On Error GoTo Err_Handler

        '-----------------------------------------------------
        If Populated = True Then
            ' Populated stays False until Initialise finishes, so changes made while the form is
            ' being set up do not rebuild the list.
            Call PopulateCompanyListView()
        End If

        Exit Sub

Err_Handler:

        With Err()

            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "frmPayIRByBacs.cboEnd_Change"
            End If

            .Raise(.Number, .Source, .Description)

        End With

    End Sub

    Private Sub cboEnd_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboEnd.SelectedIndexChanged

        '-----------------------------------------------------
        'standard error handler
        '-----------------------------------------------------
        On Error GoTo Err_Handler

        ' Same guard as the TextChanged handler. Either event rebuilds the list for the newly
        ' chosen period.
        If Populated = True Then
            Call PopulateCompanyListView()
        End If

        Exit Sub

Err_Handler:

        With Err()

            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "frmPayIRByBacs.cboEnd_Change"
            End If

            .Raise(.Number, .Source, .Description)

        End With

    End Sub

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        '-----------------------------------------------------------------------------
        'description - called when user wishes to close form

        'tidy up - close any objects
        Me.Close()

    End Sub

    ''' <summary>
    ''' All work, including the selection check, is done in BuildIRBacsQuery.
    ''' </summary>
    Private Sub cmdCreateFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCreateFile.Click

        '-----------------------------------------------------
        'standard error handler
        '-----------------------------------------------------
        On Error GoTo Err_Handler

        '-----------------------------------------------------
        Call BuildIRBacsQuery()

        Exit Sub

Err_Handler:

        With Err()

            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "frmPayIRByBacs.cmdCreateFile_Click"
            End If

            .Raise(.Number, .Source, .Description)

        End With

    End Sub

    Private Sub cmdDeselectAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

    End Sub

    Private Sub cmdInverseSelection_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdInverseSelection.Click

        '=============================================================================
        'This procedure unselects all selected companies on the list box
        'then selects the ones that were not selected
        '=============================================================================
        '-----------------------------------------------------
        'standard error handler

        On Error GoTo Err_Handler

        '-----------------------------------------------------
        ' declarations

        Dim lngCount As Integer

        'Do not start listbox at -1
        For lngCount = 0 To lvwCompany.Items.Count - 1

            If lvwCompany.Items.Item(lngCount).Selected = False Then
                lvwCompany.Items.Item(lngCount).Selected = True
            Else

                lvwCompany.Items.Item(lngCount).Selected = False

            End If

        Next

        'Call routine that enables command button
        Call EnableCompanyList()

        Exit Sub

Err_Handler:

        With Err()

            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "frmPayIRByBacs.cmdInverseSelection_Click"
            End If

            .Raise(.Number, .Source, .Description)

        End With

    End Sub

    Private Sub EnableCompanyList()
        '=============================================================================
        'Instead of repeating a subroutine over and over again, just placed out here
        '=============================================================================

        '-----------------------------------------------------
        'standard error handler

        On Error GoTo Err_Handler

        '-----------------------------------------------------
        'declarations

        Dim lngCount As Integer


        'DISABLE CreateFile
        'Will be re-enabled in retun call
        Me.cmdCreateFile.Enabled = False

        ' Create File ends up enabled exactly when at least one row is selected.
        For lngCount = 0 To lvwCompany.Items.Count - 1
            If lvwCompany.Items.Item(lngCount).Selected = True Then
                Me.cmdCreateFile.Enabled = True
            End If
        Next

        Exit Sub

Err_Handler:

        With Err()

            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "frmPayIRByBacs.EnableCompanyList"
            End If

            .Raise(.Number, .Source, .Description)

        End With

    End Sub

    Private Sub cmdSelectAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSelectAll.Click

        '-----------------------------------------------------
        ' standard error handler                                      '
        '-----------------------------------------------------
        On Error GoTo Err_Handler

        ' declarations
        Dim lngCount As Integer

        ' code: perform required task
        For lngCount = 0 To lvwCompany.Items.Count - 1

            ' Selecting every row does not raise lvwCompany.Click, so the button state is set
            ' below instead.
            lvwCompany.Items.Item(lngCount).Selected = True

        Next

        'Check that the listbox has something in it?
        If lvwCompany.Items.Count > 0 Then
            cmdCreateFile.Enabled = True
        End If

        Exit Sub

Err_Handler:

        With Err()

            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "frmPayIRByBacs.cmdSelectAll_Click"
            End If

            .Raise(.Number, .Source, .Description)

        End With

    End Sub

    '-----------------------------------------------------------------------------
    Private Sub frmPayIRByBacs_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        'pick up any function keys that are pressed then action the appropriate task

        'display help file if the user presses F1
        If e.KeyCode = System.Windows.Forms.Keys.F1 Then

            ' The form has KeyPreview on, so F1 reaches this handler even when a child control has
            ' focus.
            ShowHelp(Me)

        End If

    End Sub

    '-----------------------------------------------------------------------------
    Private Sub frmPayIRByBacs_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        '-----------------------------------------------------------------------------

        '-----------------------------------------------------
        ' standard error handler                                      '
        '-----------------------------------------------------
        On Error GoTo Err_Handler

        '-----------------------------------------------------
        'Initialise the form
        Call Initialise()

        Exit Sub

Err_Handler:

        With Err()

            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayIRByBacs.Initialise"
            End If

            .Raise(.Number, .Source, .Description)

        End With

    End Sub

    Private Sub Label4_Click()

    End Sub

    Private Sub lvwCompany_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lvwCompany.Click

        '-----------------------------------------------------
        ' standard error handler                                      '
        '-----------------------------------------------------
        On Error GoTo Err_Handler

        '-----------------------------------------------------
        ' standard code                                               '
        '-----------------------------------------------------

        '-----------------------------------------------------

        'DISABLE createfile 
        'Will be re-enabled in retun call
        Me.cmdCreateFile.Enabled = False

        Dim lngCount As Integer

        ' code: perform required task
        For lngCount = 0 To lvwCompany.Items.Count - 1

            If lvwCompany.Items.Item(lngCount).Selected Then
                ' A click can also clear the selection, so the button state is recomputed from
                ' every row rather than from the clicked one.
                Me.cmdCreateFile.Enabled = True

            End If

        Next

        Exit Sub

Err_Handler:

        With Err()

            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayIRByBacs.lvwCompany_Click"
            End If

            .Raise(.Number, .Source, .Description)

        End With

    End Sub

    '-----------------------------------------------------------------------------
    Private Sub mecDebitDate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecDebitDate.Enter

        'select the text in the current masked edit box
        Call SelectMaskedEditText(mecDebitDate, 0)

    End Sub

    '-----------------------------------------------------------------------------
    Private Sub mecDebitDate_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecDebitDate.Validating
        ' The result is collected in Cancel and written back to eventArgs only at EventExitSub. A
        ' path that leaves before that label leaves eventArgs.Cancel as it was.
        Dim Cancel As Boolean = eventArgs.Cancel

        '-----------------------------------------------------
        ' standard error handler                                      '
        '-----------------------------------------------------
        On Error GoTo Err_Handler

        '-----------------------------------------------------

        Dim strDate As String


        'If not equal to empty date then take text from masked edit and concatenate form date in
        'correct order for cdate function to work i.e. yyyy-mm-dd
        If mecDebitDate.Text <> DateEmpty() Then

            strDate = mecDebitDate.Text

            ' Characters 7-10 (year), 4-5 (month) and 1-2 (day) of the dd/MM/yyyy mask are
            ' rejoined with DateSeparator() into year, month, day order, so IsDate does not depend
            ' on the regional day/month order.
            strDate = RightString(strDate, 4) & DateSeparator() & Mid(strDate, 4, 2) & DateSeparator() & LeftString(strDate, 2)

            'check the date is valid
            If Not IsDate(strDate) Then

                Call DisplayValidationMessage("Invalid Date")
                ' The text is re-selected so that the user can retype over the rejected date.
                Call SelectMaskedEditText(mecDebitDate, 0)
                Cancel = True
            End If

        Else

            ' An empty mask is rejected as well, so a visible debit date must always be filled in
            ' before focus can leave.
            Call DisplayValidationMessage("Invalid Date")
            Call SelectMaskedEditText(mecDebitDate, 0)
            Cancel = True

        End If

        GoTo EventExitSub

Err_Handler:

        With Err()

            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayIRByBacs.mecDebitDate_Validate"
            End If

            .Raise(.Number, .Source, .Description)

        End With

EventExitSub:

        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' iStep is used both as the first value and as the step. (1, 12) gives 1 to 12, while (2, 12)
    ''' would give 2, 4, ... 12.
    ''' </summary>
    Public Sub PopulateStartEndPeriods(ByVal iStep As Short, ByVal iTimePeriod As Short)

        '-----------------------------------------------------
        ' standard error handler                                      '
        '-----------------------------------------------------
        On Error GoTo Err_Handler

        Dim lngCount As Short
        Dim InStart As Short
        Dim lngEnd As Short
        Dim lngStep As Short

        cboEnd.Items.Clear()

        InStart = iStep
        lngEnd = iTimePeriod
        lngStep = iStep

        For lngCount = InStart To lngEnd Step lngStep
            ' Str puts a leading space before positive numbers, so LTrim keeps the items as plain
            ' digits for CInt and for the file caption.
            cboEnd.Items.Add(LTrim(Str(lngCount)))
        Next

        Exit Sub

Err_Handler:

        With Err()

            ' This comparison is case-sensitive and matches against the assembly name, unlike the
            ' UCase checks elsewhere.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "frmPayIRByBacs.PopulateStartEndPeriods"
            End If

            .Raise(.Number, .Source, .Description)

        End With

    End Sub

    ''' <summary>
    ''' Picks the starting period from the current company's pay frequency and sets the destination
    ''' folder for both the label and gobjGlobalData.FilePath.
    ''' </summary>
    Private Function SetDefaultValues() As Boolean
        '-----------------------------------------------------------------------------

        '-----------------------------------------------------
        ' standard error handler                                      '
        '-----------------------------------------------------
        On Error GoTo Err_Handler

        ' declarations
        Dim intTaxPeriodEnd As Integer

        ' initialisation
        intTaxPeriodEnd = 0

        ' code: perform required task


        'snaffle the payroll frequency for the selected company on startup 
        'and assign it to the variable strPayFreq

        Dim strPayFreq As String
        strPayFreq = gobjVELRERIX.TorteTecSelectCompanyModePayFreq(gobjGlobalData.CurrentCompany.PKCompany)

        ''set the tac mth, wk/2wk/4wk from the payroll frequency
        Dim PayRunDate As Integer
        GetMostPopularPayPeriodForPayFreq(strPayFreq, intTaxPeriodEnd, modEnums.qgPayActionEnum.qgPayActionNone, 0)

        'if nothing is returned
        If strPayFreq = "" Then
            ' This fallback affects only the weekly check below. The lookup above has already run
            ' with the frequency as returned.
            strPayFreq = "Monthly"
        End If
        Dim strText As String
        Dim strTaxWm As String

        'if dealing with wk/2wk/4wk payroll frequencies make sure the IR end value is converted
        'into the proper monthly sequence. e.g 9 will be converted to 3, 18 = 6, 24 = 8 etc.
        If strPayFreq = "Weekly" Or strPayFreq = "2-weekly" Or strPayFreq = "4-weekly" Then

            strText = "Weekly"
            strTaxWm = "Monthly"

            intTaxPeriodEnd = SetNewTaxWM(intTaxPeriodEnd, strText, strTaxWm) - 1

        End If

        'if the value is zero can mean a value in the range 2-4
        'this is due to Vat conversion
        If intTaxPeriodEnd = 0 Then
            ' A converted period of zero is treated as period 1, so the default falls on the first
            ' month rather than on no selection.
            PayRunDate = intTaxPeriodEnd + 1
            PayRunDate = intTaxPeriodEnd + 1
        Else

            PayRunDate = intTaxPeriodEnd
        End If

        'just a bit more error trapping
        If PayRunDate > 0 Then
            ' Only a positive period is applied. Otherwise cboEnd is left without a selection and
            ' the list stays empty.
            cboEnd.Text = PayRunDate
        End If

        'set the dest label if assigned
        Dim strDestPath As String

        ' Without a stored path, the default is a BACS folder under the program folder, ending in
        ' "\" like paths chosen through cmdSearch.
        If Len(gobjGlobalData.CurrentCompany.BACSDefaultPath) > 0 Then

            'assign from db
            strDestPath = gobjGlobalData.CurrentCompany.BACSDefaultPath
        Else

            'assign to default destination path
            strDestPath = My.Application.Info.DirectoryPath & "\BACS\"

        End If

        'assign
        lblDestination.Text = strDestPath

        'also set the global file path to be the BACS default path
        'this will be used to pass to the report routine either as a parameter 
        'or as selection criteria
        gobjGlobalData.FilePath = strDestPath

        'disable create file button
        cmdCreateFile.Enabled = False

        Exit Function

Err_Handler:
        With Err()

            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayIRByBacs.SetDefaultValues"
            End If

            .Raise(.Number, .Source, .Description)

        End With
    End Function

    ''' <summary>
    ''' Lets the user choose the destination folder and keeps it as the current company's BACS
    ''' default path.
    ''' </summary>
    Private Sub cmdSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSearch.Click

        '-----------------------------------------------------
        'standard error handler

        On Error GoTo Err_Handler

        '-----------------------------------------------------

        'launch fileselect dialog
        With New frmSelectFolder()
            .SetFileName = False
            .BacsMode = True

            ' The chosen folder is read back from gobjGlobalData.FilePath after the dialog closes,
            ' not from the dialog itself.
            .ShowDialog()
            .Close()
        End With

        'make sure the path ends with a backslash
        If RightString(gobjGlobalData.FilePath, 1) = "\" Then
            lblDestination.Text = gobjGlobalData.FilePath
        Else
            lblDestination.Text = gobjGlobalData.FilePath & "\"
            ' The path is stored with a trailing "\" so a file name can be appended directly.
            gobjGlobalData.FilePath = (gobjGlobalData.FilePath & "\")
        End If

        'Assume the user wants this to be his default path for bacs file saving
        gobjGlobalData.CurrentCompany.BACSDefaultPath = gobjGlobalData.FilePath

        Exit Sub

Err_Handler:

        With Err()

            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayIRByBacs.cmdSearch_Click"
            End If

            ' Unlike the other handlers, a failure here is shown to the user instead of being
            ' raised, so the form stays open.
            Call DisplayErrorMessage(Err)

        End With

    End Sub

    ''' <summary>
    ''' Does nothing beyond disabling Create File unless at least one company is selected. Otherwise
    ''' it fills gObjReportValues and starts the report run.
    ''' </summary>
    Private Function BuildIRBacsQuery() As Boolean
        '-----------------------------------------------------------------------------
        ' Based on the BuildAEQuery function
        '-----------------------------------------------------------------------------

        '-----------------------------------------------------
        ' Standard error handler
        '-----------------------------------------------------
        On Error GoTo Err_Handler

        '-----------------------------------------------------
        ' declarations                                                '
        '-----------------------------------------------------
        Dim lngCount As Integer
        Dim enumCursor As System.Windows.Forms.Cursor
        Dim lngSelectedCoCount As Integer

        '-----------------------------------------------------
        ' initialisation                                              '
        '-----------------------------------------------------
        'display the mouse hourglass cursor
        enumCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        'select no of companies
        For lngCount = 0 To lvwCompany.Items.Count - 1
            If lvwCompany.Items.Item(lngCount).Selected = True Then

                lngSelectedCoCount = lngSelectedCoCount + 1

            End If

        Next

        '-----------------------------------------------------


        'ONLY GO AHEAD if at least one company has been selected from list!!
        If lngSelectedCoCount > 0 Then


            ' A new object is used for each run so that no company list or period carries over
            ' from a previous click. It is released again after InitReport.
            gObjReportValues = New clsReportValues

            'assign selection code
            gObjReportValues.ReportId = 108
            ' Any RoyLine or Apacs18 flags set while the list was built are cleared here. From
            ' this point they follow only the chosen radio button.
            RoyLine = False
            Apacs18 = False
            If radDefault.Checked Then
                gObjReportValues.BacsFileType = modEnums.qgBACSFormatEnum.qgNone
            Else
                If radApacs18.Checked Then
                    gObjReportValues.BacsFileType = modEnums.qgBACSFormatEnum.qgApacs18
                    Apacs18 = True
                Else
                    If radROYLine.Checked Then
                        gObjReportValues.BacsFileType = modEnums.qgBACSFormatEnum.qgRoyLine
                        RoyLine = True
                    End If
                End If
            End If
            ' Create File has CausesValidation set to False, so clicking it does not itself
            ' trigger mecDebitDate_Validating. The text passed here is whatever the box holds at
            ' that moment, and it defaults to today when the box was shown.
            gObjReportValues.ProcessingDate = FormatString(mecDebitDate.Text, "dd/MM/yyyy")
            ' The count covers selected rows only, matching the number of tags joined in
            ' PrepareSelectionValues.
            gObjReportValues.CompanyCount = lngSelectedCoCount

            '-----------------------------------------------------
            ' build selection criteria for the query              
            '-----------------------------------------------------
            'select all the options that will be used for this report
            'this will assign values to gobjInitialReportvalues
            Call PrepareSelectionValues(gObjReportValues)

            '-----------------------------------------------------
            ' build report selection code                         
            '-----------------------------------------------------
            gObjReportValues.SelectionCode = BuildReportSelectionCode()


            '-----------------------------------------------------
            ' standard code                                               '
            '-----------------------------------------------------

            Call InitReport(gObjReportValues, Nothing)
        Else

            'DISABLE CreateFile
            'Makes sense not to have the button on at all when no companies are on the list
            Me.cmdCreateFile.Enabled = False

        End If

        gObjReportValues = Nothing
        System.Windows.Forms.Cursor.Current = enumCursor

        Exit Function

Err_Handler:

        With Err()

            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayIRByBacs.BuildIRBacsQuery"
            End If

            .Raise(.Number, .Source, .Description)

        End With

    End Function

    ''' <summary>
    ''' Adds the chosen period and the comma-separated keys of the selected companies to the report
    ''' values passed in.
    ''' </summary>
    Private Function PrepareSelectionValues(ByRef rObjInitialRptVal As clsReportValues) As Boolean
        '-----------------------------------------------------------------------------
        ' Based on PrepareSelectionValues
        '============================================================================='

        '-----------------------------------------------------
        'standard error handler
        On Error GoTo Err_Handler


        '-----------------------------------------------------

        'Only pass in the relevant information for the tax month and company
        If Me.cboEnd.Text <> "" Then
            ' The period text is assigned as it stands. An empty cboEnd leaves TaxPeriodEnd at its
            ' default.
            rObjInitialRptVal.TaxPeriodEnd = Me.cboEnd.Text
        End If


        'Dont really need a company list, but we need to have it just in case they go on about it.
        'Or the routines change to bottom up
        Dim lngCount As Integer
        For lngCount = 0 To lvwCompany.Items.Count - 1

            If lvwCompany.Items.Item(lngCount).Selected Then

                'build selected company code into selection criteria
                'if the number of character is not equal to zero i.e. >= 1 then
                If Len(rObjInitialRptVal.MultipleCompanies) = 0 Then
                    rObjInitialRptVal.MultipleCompanies = CStr(lvwCompany.Items(lngCount).Tag)
                Else
                    rObjInitialRptVal.MultipleCompanies = rObjInitialRptVal.MultipleCompanies & "," & CStr(lvwCompany.Items(lngCount).Tag)
                End If

            End If

        Next

        Exit Function

Err_Handler:
        With Err()

            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayIRByBacs.PrepareSelectionValues"
            End If

            .Raise(.Number, .Source, .Description)

        End With
    End Function

    Private Sub cmdDeselectAll_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeselectAll.Click
        '-----------------------------------------------------
        'standard error handler
        '-----------------------------------------------------
        On Error GoTo Err_Handler

        '-----------------------------------------------------
        'declarations
        Dim lngCount As Integer

        'code: perform required task
        'Do not start listbox at -1
        For lngCount = 0 To lvwCompany.Items.Count - 1

            ' Clearing every row does not raise lvwCompany.Click, so the button state is set below
            ' instead.
            lvwCompany.Items.Item(lngCount).Selected = False

        Next

        'Check that the listbox has something in it?
        If lvwCompany.Items.Count > 0 Then
            cmdCreateFile.Enabled = False
        End If

        '-----------------------------------------------------

        Exit Sub

Err_Handler:
        With Err()

            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "frmPayIRByBacs.cmdDeselectAll_Click"
            End If

            .Raise(.Number, .Source, .Description)

        End With
    End Sub

    Private Sub chkIncludeAlreadySentByBacs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIncludeAlreadySentByBacs.CheckedChanged
        '-----------------------------------------------------
        'standard error handler
        '-----------------------------------------------------
        On Error GoTo Err_Handler

        '-----------------------------------------------------
        If Populated = True Then
            ' The already-sent filter is applied only when the list is built, so the list must be
            ' rebuilt. The rebuild clears the items, which drops any current selection.
            Call PopulateCompanyListView()
        End If

        Exit Sub

Err_Handler:

        With Err()

            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "frmPayIRByBacs.chkIncludeAlreadySentByBacs_CheckedChanged"
            End If

            .Raise(.Number, .Source, .Description)

        End With
    End Sub
End Class
