' Collects a section, pay periods, pay frequencies and companies, then builds a pay spreadsheet
' file in a folder stored on the current variant. Form load runs Initialise, which fills the
' controls and sets Populated to True only at the end, so the section and start/end combo handlers
' skip SetFileLocation while setup is still raising their events. SetFileLocation joins the global
' file path to the name from ReturnFileName, writes the path back to the current variant and saves
' the variant through gobjVELRERIX. cmdCreateFile_Click prepares the report values and loops once,
' or once per pension scheme for report 4, calling CreateFile and then PrintVPRecord to write the
' output. BuildTitles builds comma-led heading strings from a company's additions, deductions and
' pension funds. Shared state is kept in gobjGlobalData and gObjReportValues.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.ComponentModel
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlTypes
Imports System.Data.Odbc
Imports ADODB
Imports VELRERIX

Partial Friend Class frmPaySpreadsheet
	Inherits System.Windows.Forms.Form

    Public WithEvents fraCompany As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' cmdCreateFile_Click takes the first selected entry here as the company for report 2.
    ''' </summary>
    Public WithEvents lstCompany As System.Windows.Forms.ListBox
    Public WithEvents cmdSelectAll As System.Windows.Forms.Button
    Public WithEvents cmdInverseSelection As System.Windows.Forms.Button
    Public WithEvents cmdDeselectAll As System.Windows.Forms.Button
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents chkIncludeHours As System.Windows.Forms.CheckBox

    Public Property EmployeeOnly() As Boolean
        Get
            Return mblnEmployeeOnly
        End Get

        Set(Value As Boolean)
            mblnEmployeeOnly = Value
        End Set
    End Property

    ''' <summary>
    ''' When True, BuildTitles emits summary headings such as "All Additions", and
    ''' cmdCreateFile_Click writes the file through PrintVPRecord after CreateFile succeeds;
    ''' chkOneSpreadsheet sets it.
    ''' </summary>
    Public Property OneSpreadsheet() As Boolean
        Get
            Return mblnOneSpreadsheet
        End Get

        Set(Value As Boolean)
            mblnOneSpreadsheet = Value
        End Set
    End Property

    ''' <summary>
    ''' Holds the name that ReturnFileName produced on the last SetFileLocation call.
    ''' </summary>
    Public Property FileNameSuffix() As String
        Get
            Return mstrFileNameSuffix
        End Get

        Set(Value As String)
            mstrFileNameSuffix = Value
        End Set
    End Property

    ''' <summary>
    ''' Index into control arrays such as chkOneSpreadsheet; Initialise resets it to 0.
    ''' </summary>
    Public Property ControlIndex() As Integer
        Get
            Return mlngControlIndex
        End Get

        Set(Value As Integer)
            mlngControlIndex = Value
        End Set
    End Property

    ''' <summary>
    ''' Guard read by the combo change handlers: while False they skip SetFileLocation, so
    ''' populating controls does not rewrite or save the variant.
    ''' </summary>
    Public Property Populated() As Boolean
        Get
            Return mblnPopulated
        End Get

        Set(Value As Boolean)
            mblnPopulated = Value
        End Set
    End Property

    ''' <summary>
    ''' The order matters: Populated is cleared first and set again only after every control is
    ''' filled, and the selection code is set before any control is populated. Returns True on
    ''' success and otherwise re-raises to the caller.
    ''' </summary>
    Private Function Initialise() As Boolean
        On Error GoTo ErrLabel

        'Set values that are not dependant on other controls first

        Populated = False

        'Set Report Values.
        gObjReportValues.SelectionCode = BuildSpreadsheetSelectionCode()

        ' Control array element 0 is the one the check box handlers read.
        ControlIndex = 0

        'Get Section from Locality, by users default Locality and populate Sections combos.
        gobjGlobalData.FilePath = ""
        ' Clearing FilePath makes SetFileLocation fall back to the current variant's saved
        ' PaySSFilePath.
        PopulateSections(gobjGlobalData.CurrentUser.FKCurrentSection)

        EnableControls()

        'display the form icon
        DisplayFormIcon(Me)

        InitPayFrequency()

        SetDefaultValues()

        PopulateCompanyList()

        'Display where the Pay File will be written to
        SetFileDestination()

        Initialise = True

        Populated = True
        Exit Function

ErrLabel:
        ' A source of "NORSAVEL" is renamed to this method so the error shows where it failed; the
        ' re-raised error reaches frmPaySpreadsheet_Load, which displays it.
        If UCase(VB.Err.Source) = "NORSAVEL" Then VB.Err.Source = "frmPaySpreadsheet.Initialise"
        VB.Err.Raise(VB.Err.Number, VB.Err.Source, VB.Err.Description)


    End Function

    'Rebuild Suffix and fullpath
    Private Sub cboEnd_TextChanged(eventSender As Object, eventArgs As EventArgs) Handles cboEnd.TextChanged
        On Error GoTo ErrLabel
        If Populated Then
            SetFileLocation()
        End If

        Exit Sub
ErrLabel:
        If UCase(VB.Err.Source) = "NORSAVEL" Then VB.Err.Source = "frmPaySpreadsheet.cboEnd_Change"
        VB.Err.Raise(VB.Err.Number, VB.Err.Source, VB.Err.Description)

    End Sub

    'Rebuild Suffix and fullpath
    Private Sub cboEnd_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs) Handles cboEnd.SelectedIndexChanged
        On Error GoTo ErrLabel
        If Populated Then
            SetFileLocation()
        End If

        ' For report 5 the start period tracks the end, one entry earlier: end index 3 gives start
        ' index 2. An end index of 0 sets -1, which clears the start selection. This runs even
        ' before Populated is set.
        If gObjReportValues.ReportId = 5 Then
            cboStart.SelectedIndex = cboEnd.SelectedIndex - 1
        End If

        Exit Sub
ErrLabel:
        If UCase(VB.Err.Source) = "NORSAVEL" Then VB.Err.Source = "frmPaySpreadsheet.cboEnd_Click"
        VB.Err.Raise(VB.Err.Number, VB.Err.Source, VB.Err.Description)

    End Sub

    Private Sub cboSection_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs) Handles cboSection.SelectedIndexChanged
        On Error GoTo ErrLabel
        Dim objSection As clsSections
        Dim objItem As DataItem

        objSection = New clsSections

        ' The description is refreshed on every selection change, including those made during
        ' setup.
        objItem = cboSection.Items(cboSection.SelectedIndex)

        ' The lookup fills objSection, and the first item supplies the description.
        If gobjVELRERIX.TorteTecSelectEntity("Section", objItem.ID, objSection) Then
            txtDescription.Text = objSection.Item(1).Description
        End If

        ' Only after setup does a new section become the user's current section; the destination
        ' path and company list are then rebuilt for it.
        If Populated Then
            objItem = cboSection.Items(cboSection.SelectedIndex)

            Call SetNewCurrentSection(objItem.ID)

            Call SetFileLocation()
            PopulateCompanyList()
        End If
        Exit Sub
ErrLabel:
        If UCase(VB.Err.Source) = "NORSAVEL" Then VB.Err.Source = "frmPaySpreadsheet.cboSection_Click"
        VB.Err.Raise(VB.Err.Number, VB.Err.Source, VB.Err.Description)
    End Sub

    'Rebuild Suffix and fullpath
    Private Sub cboStart_TextChanged(eventSender As Object, eventArgs As EventArgs) Handles cboStart.TextChanged
        On Error GoTo ErrLabel

        If Populated Then
            SetFileLocation()
        End If

        Exit Sub
ErrLabel:
        If UCase(VB.Err.Source) = "NORSAVEL" Then VB.Err.Source = "frmPaySpreadsheet.cboStart_Change"
        VB.Err.Raise(VB.Err.Number, VB.Err.Source, VB.Err.Description)

    End Sub

    'Rebuild Suffix and fullpath
    Private Sub cboStart_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs) Handles cboStart.SelectedIndexChanged
        On Error GoTo ErrLabel
        If Populated Then
            SetFileLocation()
        End If
        Exit Sub
ErrLabel:
        If UCase(VB.Err.Source) = "NORSAVEL" Then VB.Err.Source = "frmPaySpreadsheet.cboStart_Click"
        VB.Err.Raise(VB.Err.Number, VB.Err.Source, VB.Err.Description)

    End Sub

    Private Sub chkAllPayFreq_CheckStateChanged(eventSender As Object, eventArgs As EventArgs) Handles chkAllPayFreq.CheckStateChanged
        Dim Index As Short = chkAllPayFreq.GetIndex(eventSender)

        On Error GoTo ErrLabel

        ' Runs even during setup, since this handler does not check Populated.
        Call EnablePayFreq()

        Call SetFileLocation()

        Exit Sub
ErrLabel:
        If UCase(VB.Err.Source) = "NORSAVEL" Then VB.Err.Source = "frmPaySpreadsheet.chkAllPayFreq_Click"
        ' Event handlers display the error instead of re-raising it, because no caller is left to
        ' catch it.
        Call DisplayErrorMessage(VB.Err)
    End Sub

    Private Sub chkOneSpreadsheet_CheckStateChanged(eventSender As Object, eventArgs As EventArgs) Handles chkOneSpreadsheet.CheckStateChanged
        Dim Index As Short = chkOneSpreadsheet.GetIndex(eventSender)

        On Error GoTo ErrLabel

        ' The element at ControlIndex decides the value, whatever the sender's index.
        If chkOneSpreadsheet(ControlIndex).CheckState = CheckState.Checked Then
            OneSpreadsheet = True

        Else
            OneSpreadsheet = False

        End If

        'Change Output Filename depending on this setting
        Call SetFileLocation()

        Exit Sub
ErrLabel:
        If UCase(VB.Err.Source) = "NORSAVEL" Then VB.Err.Source = "frmPaySpreadsheet.chkAllPayFreq_Click"
        Call DisplayErrorMessage(VB.Err)
    End Sub

    Private Sub cmdCancel_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdCreateFile_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdCreateFile.Click
        On Error GoTo ErrLabel
        Dim cnnTorteTec As ADODB.Connection
        Dim objCompanys As clsCompanys
        Dim objItem As DataItem
        Dim lngBox As Integer
        Dim lngCnt As Integer
        Dim lngNoItems As Integer
        Dim rstPensions As ADODB.Recordset
        Dim rstPenBand As ADODB.Recordset
        Dim strFileName As String
        Dim strFilePath As String
        Dim strFilesuffix As String
        Dim blnFileCreated As Boolean
        Dim strPensionFundName As String

        cnnTorteTec = New ADODB.Connection
        rstPensions = New ADODB.Recordset
        rstPenBand = New ADODB.Recordset

        strFilesuffix = ""
        strFileName = ""
        strPensionFundName = ""
        lblInfo.Text = ""

        ' Cancel stays disabled while the file is built; the normal exit and the error handler
        ' both turn it back on and restore the cursor.
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        cmdCancel.Enabled = False

        ' The connection is kept in mcnnTorteTec for the duration of the build and released at the
        ' end.
        If gobjVELRERIX.TorteTecReturnConnection(cnnTorteTec) = True Then
            mcnnTorteTec = cnnTorteTec
        End If

        ' Report 2 works on one company: the first selected entry is looked up, and it becomes
        ' both the current company and the report's CompanyId. If nothing is selected, the error
        ' handler takes over.
        If gObjReportValues.ReportId = 2 Then
            objItem = lstCompany.SelectedItems(0)
            objCompanys = New clsCompanys

            If gobjVELRERIX.TorteTecSelectEntity("Company", objItem.ID, objCompanys) Then
                gobjGlobalData.CurrentCompany = objCompanys.Item(1)
                gObjReportValues.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            End If

        End If

        'Set preview screen to visible
        gObjReportValues.PrintPreview = True

        Call PrepareReportValues()

        ' Defaults to one pass. For report 4 it becomes the number of pension schemes, and each
        ' pass reads one scheme's name, with the recordset advanced at the bottom of the loop.
        lngNoItems = 1

        If gObjReportValues.ReportId = 4 Then
            'No of pension to create file for
            If BuildrstPenionSchemeCount(rstPensions) Then
                lngNoItems = rstPensions.RecordCount
            End If
        End If

        For lngCnt = 1 To lngNoItems
            If gObjReportValues.ReportId = 4 Then
                strPensionFundName = rstPensions.Fields.Item("strPensionFundName").Value
                strFilesuffix = ""
            End If

            '...and create the output
            If CreateFile(strFilesuffix, strPensionFundName) Then
                If OneSpreadsheet Then
                    strFilePath = GetPathFromFileSpec(lblDestination.Text)

                    'Check to see if folder structure exists, if not create it
                    If Not (Directory.Exists(strFilePath)) Then
                        Directory.CreateDirectory(strFilePath)

                    End If

                    Call ReturnFileName(strFileName, strPensionFundName)
                    ' In global spreadsheet mode the prompt is skipped and an existing file is
                    ' always overwritten.
                    If File.Exists(strFilePath & strFileName) Then
                        'File already exists, make sure user is aware
                        If gobjGlobalData.GlobalSpreadsheet Then
                            lngBox = MsgBoxResult.Yes
                        Else
                            lngBox = VB.MsgBox("File already exists. Do you wish to continue?", MsgBoxStyle.YesNo, gobjGlobalData.ApplicationTitle)
                        End If
                        If lngBox = MsgBoxResult.Yes Then
                            'delete file here
                            File.Delete(strFilePath & strFileName)
                            'write the record keeping the RecordSelection in tact
                            blnFileCreated = PrintVPRecord(strFilesuffix, strFilePath & strFileName)
                        Else
                            ' Declining leaves the existing file untouched and marks this pass as
                            ' not created.
                            blnFileCreated = False
                        End If
                    Else
                        'write the record keeping the RecordSelection in tact
                        blnFileCreated = PrintVPRecord(strFilesuffix, strFilePath & strFileName)
                    End If

                    prgPay.Visible = False

                End If
            End If

            If gObjReportValues.ReportId = 4 Then
                rstPensions.MoveNext()

            End If

        Next lngCnt

        ' blnFileCreated holds only the last pass's result, so for report 4 the messages depend on
        ' the final scheme.
        If blnFileCreated And Not OneSpreadsheet Then
            Call DisplayInformationMessage("File has been built.")

        Else
            If gObjReportValues.ReportId = 4 And blnFileCreated Then
                Call DisplayInformationMessage("File has been built.")

            End If
        End If

        If blnFileCreated Then
            lblInfo.Text = "File created"
        End If

        ' After a run, the Cancel button becomes Close.
        cmdCancel.Text = "Close"
        cmdCancel.Enabled = True

        mcnnTorteTec = Nothing
        System.Windows.Forms.Cursor.Current = Cursors.Default
        Exit Sub

ErrLabel:
        cmdCancel.Enabled = True
        System.Windows.Forms.Cursor.Current = Cursors.Default
        ' Error 57 gets a warning instead of the error dialog.
        If VB.Err.Number = 57 Then  'Another programme is using file...
            Call DisplayWarningMessage("You must close the open file to continue.")
        Else
            If UCase(VB.Err.Source) = "NORSAVEL" Then VB.Err.Source = "frmPaySpreadsheet.cmdCreateFile_Click"
            Call DisplayErrorMessage(VB.Err)
        End If
    End Sub

    Private Sub cmdSearch_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdSearch.Click
        On Error GoTo ErrLabel
        Dim frmFolder As frmSelectFolder

        ' Seeds FilePath with the variant's saved path before the folder dialog opens.
        gobjGlobalData.FilePath = gobjGlobalData.CurrentVariant.PaySSFilePath

        frmFolder = New frmSelectFolder

        With frmFolder
            .cmdOK.Enabled = True

            .filSelection.Pattern = "*.csv"
            .SetFileName = True
            .Text = "Select File location for creation of Pay Spreadsheet"
            .ShowDialog()

        End With

        frmFolder = Nothing

        ' Rebuilds and saves the destination from whatever FilePath holds after the dialog closes.
        Call SetFileLocation()

        Exit Sub
ErrLabel:
        If UCase(VB.Err.Source) = "NORSAVEL" Then VB.Err.Source = "frmPaySpreadsheet.cmdSearch_Click"
        Call DisplayErrorMessage(VB.Err)
    End Sub

    'Summary  :   Put together the file destination and
    '             name using the variant and suffix
    '             Variables
    Private Function SetFileLocation() As Boolean
        ' Receives the file name from ReturnFileName, and that name is shown after the folder and
        ' stored as FileNameSuffix.
        Dim strFilesuffix As String
        Dim strFilePrefix As String

        On Error GoTo ErrLabel

        Dim blnOK As Boolean

        strFilesuffix = ""
        strFilePrefix = ""

        ' An empty FilePath falls back to the variant's saved path, so the variant path is never
        ' blanked here.
        If Len(gobjGlobalData.FilePath) = 0 Then
            gobjGlobalData.FilePath = gobjGlobalData.CurrentVariant.PaySSFilePath
        End If

        ReturnFileName(strFilesuffix, strFilePrefix)

        If gobjGlobalData.FilePath <> "" Then
            'Modified so only slash separator is backslash. DeletePaySpreadsheet uses
            'path in handling file, if path ends in forward slash the relevant files cannot
            'be deleted.
            If (RightString(gobjGlobalData.FilePath, 1) <> "\") Then
                ' For example, "C:\Pay" is stored as "C:\Pay\", while "C:\Pay\" is stored
                ' unchanged, so the folder and name join correctly.
                gobjGlobalData.CurrentVariant.PaySSFilePath = gobjGlobalData.FilePath & "\"
            Else
                gobjGlobalData.CurrentVariant.PaySSFilePath = gobjGlobalData.FilePath
            End If
        End If

        If gobjGlobalData.GlobalSpreadsheet Then
            lblDestination.Text = gobjGlobalData.CurrentVariant.PaySSFilePath & strFilesuffix

        Else
            lblDestination.Text = gobjGlobalData.CurrentVariant.PaySSFilePath & strFilesuffix

        End If

        'The suffix
        FileNameSuffix = strFilesuffix

        ' The variant is saved on every call, so each combo or check box change persists the path.
        ' The function returns the update's result, or False after an error is shown.
        blnOK = gobjVELRERIX.TorteTecUpdateEntity("Variant", gobjGlobalData.CurrentVariant)

        SetFileLocation = blnOK
        Exit Function
ErrLabel:
        If UCase(VB.Err.Source) = "NORSAVEL" Then VB.Err.Source = "frmPaySpreadsheet.SetFileLocation"
        Call DisplayErrorMessage(VB.Err)
    End Function

    Private Sub frmPaySpreadsheet_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            ' F1 opens help for this form.
            Case System.Windows.Forms.Keys.F1 : ShowHelp(Me)
        End Select
    End Sub

    Private Sub frmPaySpreadsheet_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load
        On Error GoTo ErrLabel

        Initialise()

        Exit Sub
ErrLabel:
        If UCase(VB.Err.Source) = "NORSAVEL" Then VB.Err.Source = "frmPaySpreadsheet.Form_Load"
        Call DisplayErrorMessage(VB.Err)
    End Sub

    ''' <summary>
    ''' Loads the company's additions, deductions and pension funds into new collections returned by
    ''' reference, then appends heading text to the three strings. Existing contents of the strings
    ''' are kept and extended.
    ''' </summary>
    Public Function BuildTitles(ByRef rstrAdditions As String, ByRef rstrDeductions As String, ByRef rstrPensions As String, ByRef rcolAdditions As clsAdditionDeductions, ByRef rcolDeductions As clsAdditionDeductions, ByRef rcolPensionfunds As clsPensionFunds, ByVal vlngPKCompany As Integer, ByVal vblnIncludeHoursOnPaySpreadsheet As Boolean) As Boolean
        Dim objAddition As clsAdditionDeduction
        Dim objDeduction As clsAdditionDeduction
        Dim objPensionFund As clsPensionFund
        Dim blnOK As Boolean

        On Error GoTo ErrLabel
        rcolAdditions = New clsAdditionDeductions

        blnOK = gobjVELRERIX.TorteTecSelectAdditionsForCompany(vlngPKCompany, rcolAdditions)

        rcolDeductions = New clsAdditionDeductions

        blnOK = gobjVELRERIX.TorteTecSelectDeductionsForCompany(vlngPKCompany, rcolDeductions)

        rcolPensionfunds = New clsPensionFunds

        blnOK = gobjVELRERIX.TorteTecSelectPensionFundsForCompany(vlngPKCompany, rcolPensionfunds)

        If OneSpreadsheet Then
            rstrAdditions = "All Additions"
        Else
            ' Each heading is preceded by a comma, so the string can follow an existing column
            ' list. Commas are stripped from descriptions so a name cannot split a CSV column. For
            ' example, "Overtime, Sat" with GrossUp set, OptionalRate 1.5 and hours included adds
            ' ",Overtime Sat,Overtime Sat (Gross), (HOURS)".
            For Each objAddition In rcolAdditions.CollectionObj
                rstrAdditions = rstrAdditions & "," _
                                & VB.Replace(objAddition.Description, ",", "")
                'A General Gross-Up Approach for Payroll
                If objAddition.GrossUp = True Then
                    rstrAdditions = rstrAdditions & "," _
                                    & VB.Replace(objAddition.Description & " (Gross)", ",", "")
                End If
                ' The hours column is added only for additions with a positive optional rate.
                If vblnIncludeHoursOnPaySpreadsheet = True Then
                    If objAddition.OptionalRate > 0 Then
                        rstrAdditions = rstrAdditions & ", (HOURS)"
                    End If
                End If
            Next
        End If

        If OneSpreadsheet Then
            rstrDeductions = "All Deductions"
        Else
            For Each objDeduction In rcolDeductions.CollectionObj
                rstrDeductions = rstrDeductions & "," _
                                 & VB.Replace(objDeduction.Description, ",", "")
            Next
        End If
        If OneSpreadsheet Then
            ' Unlike the addition and deduction summaries, this summary starts with a comma.
            rstrPensions = ",All Pensions EE,AVC EE Pensions, All Pensions ER"
        Else
            ' Each fund adds three columns, so a fund "Main" appends ",Main EE,Main AVC EE,Main
            ' ER".
            For Each objPensionFund In rcolPensionfunds.CollectionObj
                rstrPensions = rstrPensions & "," _
                               & VB.Replace(objPensionFund.PensionFundName, ",", "") & " EE"

                rstrPensions = rstrPensions & "," _
                               & VB.Replace(objPensionFund.PensionFundName, ",", "") & " AVC EE"

                rstrPensions = rstrPensions & "," _
                & VB.Replace(objPensionFund.PensionFundName, ",", "") & " ER"
            Next
        End If

        BuildTitles = True
        Exit Function
ErrLabel:
        ' Here the source is compared with the assembly name rather than the literal used
        ' elsewhere, and the error is then re-raised to the caller.
        If VB.Err.Source = My.Application.Info.AssemblyName Then VB.Err.Source = "frmPaySpreadsheet.BuildTitles"
        VB.Err.Raise(VB.Err.Number, VB.Err.Source, VB.Err.Description)
    End Function

End Class
