' Imports a CSV pay batch for the current company. The rows become temporary batch input entries,
' or import anomalies are recorded and shown in a report. Initialise takes the last file from the
' current variant's BatchPath, and cmdSearch can change it through gobjGlobalData.FilePath and
' FileName. cmdImport then calls ImportFile. ImportFile takes the variant's import lock, checks
' the file and loads the company's additions/deductions and employees. It sends each field to
' PopulateTempBatchInput or PopulateBatchInput4Column according to the header layout, then either
' inserts the whole batch or runs the anomaly report, and releases the lock. Helpers raise errors
' again, and the click handlers display them.
Option Strict Off
Option Explicit On

Friend Class frmImport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prefix for every procedure name used as an error Source, so a raised error names the form
    ''' and procedure where it happened.
    ''' </summary>
    Private Const mstr_MODULE_NAME As String = "frmImport"
    ''' <summary>
    ''' Header text of the staff-number column. It is compared exactly, and case-sensitively, in the
    ''' header row and in both populate functions.
    ''' </summary>
    Private Const mstr_EMPLOYEE_NO As String = "EMP NO"
    ''' <summary>
    ''' Only written by ModificationAddNew and the ModificationMode property. The import code never
    ''' reads it.
    ''' </summary>
    Private mlngModificationMode As modEnums.qgModificationModeEnum
    ''' <summary>
    ''' Backing field for PKCompany. The import code takes its company from
    ''' gobjGlobalData.CurrentCompany, not from here.
    ''' </summary>
    Private mlngPKCompany As Integer

#Region "Properties"

    ''' <summary>
    ''' Lets a caller store a company key on the form. Nothing in this class reads it.
    ''' </summary>
    Public Property PKCompany() As Integer
        Get
            PKCompany = mlngPKCompany
        End Get
        Set(ByVal Value As Integer)
            mlngPKCompany = Value
        End Set
    End Property

    ''' <summary>
    ''' Exposes the insert/other mode set through ModificationActions.
    ''' </summary>
    Public Property ModificationMode() As modEnums.qgModificationModeEnum
        Get
            ModificationMode = mlngModificationMode
        End Get
        Set(ByVal Value As modEnums.qgModificationModeEnum)
            mlngModificationMode = Value
        End Set
    End Property

#End Region


#Region "Client User Interface Events "

    ''' <summary>
    ''' Sends the close through ModificationActions, so Cancel behaves like the Close action of the
    ''' shared dispatcher.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Const mstrPROCEDURE_NAME As String = mstr_MODULE_NAME & ".cmdCancel_Click"

        On Error GoTo ErrLabel

        Call ModificationActions(modEnums.qgModificationActionEnum.qgModificationActionClose)

ProcExit:
        Exit Sub

' Click handlers are the top of the error chain. They show the message instead of raising it
' again, so no error leaves the form through a button.
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = mstrPROCEDURE_NAME
        End With
        Call DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' Nothing happens when the variant is not locked.
    ''' </summary>
    Private Sub cmdClearLocks_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClearLocks.Click
        Const mstrPROCEDURE_NAME As String = mstr_MODULE_NAME & ".cmdClearLocks_Click"
        '**********************************************************************************
        '* To clear the batch import lock field, set to false and to an empty string for
        '* the loocked by user.
        '**********************************************************************************
        Dim strMessage As String
        Dim blnOK As Boolean

        On Error GoTo ErrLabel

        With gobjGlobalData

            If .CurrentVariant.BatchImportLocked Then

                ' The lock owner is matched by exact user name text. A supervisor may clear a lock
                ' held by any user.
                If (.CurrentVariant.BatchLockedUser = .CurrentUser.UserName) Or (.CurrentUser.Supervisor) Then
                    .CurrentVariant.BatchImportLocked = False
                    .CurrentVariant.BatchLockedUser = ""
                    ' The in-memory flags are cleared first, then the variant is written back so
                    ' that other sessions see the lock removed.
                    blnOK = gobjVELRERIX.TorteTecUpdateEntity("Variant", gobjGlobalData.CurrentVariant)
                Else
                    'can't remove PI lock in another user (unless supervisor)
                    strMessage = "You do not have permission to Remove the Import Lock. " & "Please see your supervisor. "
                    Call DisplayInformationMessage(strMessage)
                End If
            End If

        End With

ProcExit:
        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = mstrPROCEDURE_NAME
        End With
        Call DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' The path shown in lblDestination is imported. The form closes only when ImportFile returns
    ''' True, so after anomalies, a blocked import or an empty file it stays open for another try.
    ''' </summary>
    Private Sub cmdImport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdImport.Click
        Const mstrPROCEDURE_NAME As String = mstr_MODULE_NAME & ".cmdOK_Click"

        On Error GoTo ErrLabel

        If ImportFile(lblDestination.Text) = True Then
            Me.Close()
        End If

ProcExit:
        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = mstrPROCEDURE_NAME
        End With
        Call DisplayErrorMessage(Err)
    End Sub

    Private Sub cmdSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSearch.Click
        Const mstrPROCEDURE_NAME As String = mstr_MODULE_NAME & ".cmdSearch_Click"
        Dim blnOK As Boolean
        Dim strMessage As String
        On Error GoTo ErrLabel
        ' A single space is set before the dialog opens. If the dialog leaves the name unchanged,
        ' Trim turns the space into zero length below and the user is told no file was chosen.
        gobjGlobalData.FileName = " "
        Dim frmSelectFolder As New frmSelectFolder
        frmSelectFolder.SetFileName = True
        frmSelectFolder.ShowDialog()
        ' The dialog returns its choice through gobjGlobalData.FilePath and FileName, not through
        ' its own members, so it can be closed and released at once.
        frmSelectFolder.Close()
        frmSelectFolder = Nothing

        ' A folder that already ends in a backslash gets the name appended directly. Only the
        ' label changes in that branch. Otherwise a separator is inserted: "C:\Imports" and
        ' "pay.csv" give "C:\Imports\pay.csv".
        If RightString(gobjGlobalData.FilePath, 1) = "\" Then
            lblDestination.Text = gobjGlobalData.FilePath & gobjGlobalData.FileName
        Else

            If Len(Trim(gobjGlobalData.FileName)) = 0 Then
                strMessage = "You have not selected a file."
                Call DisplayInformationMessage(strMessage)
            Else
                lblDestination.Text = gobjGlobalData.FilePath & "\" & gobjGlobalData.FileName
                ' The chosen file is stored on the variant and saved, so Initialise offers it the
                ' next time the form opens.
                gobjGlobalData.CurrentVariant.BatchPath = gobjGlobalData.FilePath & "\" & gobjGlobalData.FileName
                blnOK = gobjVELRERIX.TorteTecUpdateEntity("Variant", gobjGlobalData.CurrentVariant)
            End If
        End If
ProcExit:
        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = mstrPROCEDURE_NAME
        End With
        Call DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' F1 opens help for this form. All other keys pass through untouched.
    ''' </summary>
    Private Sub frmImport_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.F1 Then
            Call ShowHelp(Me)
        End If

    End Sub

    ''' <summary>
    ''' All setup is done in Initialise.
    ''' </summary>
    Private Sub frmImport_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Const mstrPROCEDURE_NAME As String = mstr_MODULE_NAME & ".Form_Load"
        Call Initialise()

    End Sub


#End Region

#Region "Form Modification Methods "

    ''' <summary>
    ''' Add sets insert mode, Undo returns without change, and Close closes the form. Delete and
    ''' Copy match but do nothing. Only Close is requested from within this class.
    ''' </summary>
    Private Sub ModificationActions(ByVal vlngAction As modEnums.qgModificationActionEnum)
        'This function is called to determine which actions occur depending on which button is clicked.
        Const mstrPROCEDURE_NAME As String = mstr_MODULE_NAME & ".ModificationActions"
        On Error GoTo ErrLabel

        Select Case vlngAction
            Case modEnums.qgModificationActionEnum.qgModificationActionAdd
                Call ModificationAddNew()
            Case modEnums.qgModificationActionEnum.qgModificationActionDelete
            Case modEnums.qgModificationActionEnum.qgModificationActionUndo
                Call ModificationUndo()
            Case modEnums.qgModificationActionEnum.qgModificationActionClose
                Close()
            Case modEnums.qgModificationActionEnum.qgModificationActionCopy
        End Select

ProcExit:
        Exit Sub

ErrLabel:
        ' Helpers raise again so the handler shows one message. Source is replaced only while it
        ' is still "NORSAVEL", so the innermost procedure's name is kept as the error travels up.
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = mstrPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub

    ''' <summary>
    ''' Only the mode changes. No controls are cleared or enabled here.
    ''' </summary>
    Private Sub ModificationAddNew()
        Const mstrPROCEDURE_NAME As String = mstr_MODULE_NAME & ".ModificationAddNew"
        '* sets the form's mode to insert

        On Error GoTo ErrLabel

        ModificationMode = modEnums.qgModificationModeEnum.qgModificationModeInsert

ProcExit:
        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = mstrPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub

    ''' <summary>
    ''' Returns True without saving anything. The import writes its data in ImportFile.
    ''' </summary>
    Public Function ModificationSave() As Object
        Const mstrPROCEDURE_NAME As String = mstr_MODULE_NAME & ".ModificationSave"

        ModificationSave = True
    End Function

    ''' <summary>
    ''' Returns True. There is no state on this form to roll back.
    ''' </summary>
    Public Function ModificationUndo() As Object
        Const mstrPROCEDURE_NAME As String = mstr_MODULE_NAME & ".ModificationUndo"

        On Error GoTo ErrLabel

        ModificationUndo = True

ProcExit:
        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = mstrPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

#End Region

#Region " Form Display/Initialisation code "

    ''' <summary>
    ''' Prepares the form once on load. The progress bar is docked and hidden until an import
    ''' starts, and the company name is shown in a display-style box. The destination label and the
    ''' global file path and name start from the variant's last batch file, or from the "Pay
    ''' Imports" folder.
    ''' </summary>
    Private Function Initialise() As Boolean
        Const mstrPROCEDURE_NAME As String = mstr_MODULE_NAME & ".Initialise"
        Dim strFileDir As String
        Dim strFileName As String

        On Error GoTo ErrLabel

        Call DisplayFormIcon(Me)

        ' The bar is hidden here and shown by ImportFile only after the file is known to be
        ' non-empty.
        prgBatchProcessed.Dock = DockStyle.Bottom
        prgBatchProcessed.Visible = False
        txtCompany.Text = gobjGlobalData.CurrentCompany.CompanyName
        Call EnableControls()

        ' The stored file spec is split so that the folder dialog and cmdSearch start from the
        ' previous choice.
        If gobjGlobalData.CurrentVariant.BatchPath <> "" Then
            strFileDir = GetPathFromFileSpec(gobjGlobalData.CurrentVariant.BatchPath)
            strFileName = GetFileNameFromFileSpec(gobjGlobalData.CurrentVariant.BatchPath)
        Else
            ' With no file name, the label shows only a folder. ImportFile's csv test refuses it
            ' until a file is picked.
            strFileDir = My.Application.Info.DirectoryPath & "\" & "Pay Imports"
            strFileName = ""
        End If

        lblDestination.Text = strFileDir & strFileName
        ' These globals are shared with cmdSearch and the folder dialog, which read and replace
        ' them.
        gobjGlobalData.FilePath = strFileDir
        gobjGlobalData.FileName = strFileName

ProcExit:
        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = mstrPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

#End Region

#Region "Form Display Methods"

    ''' <summary>
    ''' The company box is given the display colouring because it only shows the current company and
    ''' is not edited.
    ''' </summary>
    Private Sub EnableControls()
        Const mstrPROCEDURE_NAME As String = mstr_MODULE_NAME & ".EnableControls"

        On Error GoTo ErrLabel

        'initialize all elements
        Call ShowControlColourTextBox(txtCompany, modEnums.qgControlTypeEnum.qgControlTypedisplay)

ProcExit:
        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = mstrPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub

#End Region

#Region " Import File"


    ''' <summary>
    ''' Returns True only when no anomaly was recorded and every entry was inserted. It returns
    ''' False, the Boolean default, when the import is blocked, when the file is empty, or after
    ''' error 75. Other errors are raised to the caller.
    ''' </summary>
    Private Function ImportFile(ByRef vstrFilePath As String) As Boolean
        '******************************************************************************************
        '* Transfer the contents of the text file into the Temporary Batch Input file.
        '* We shall build these records up in collection before inserting them
        '* into the database. That way, we will havee a whole batch and can check it before
        '* we update the database.
        '******************************************************************************************
        Const mstrPROCEDURE_NAME As String = mstr_MODULE_NAME & ".ImportFile"
        ' Despite its name, True here means at least one anomaly was recorded, which sends the run
        ' down the report path instead of the insert path.
        Dim blnGoodImport As Boolean
        ' The result handed back. It starts True and is turned False by any anomaly or a failed
        ' insert.
        Dim blnImportResult As Boolean
        Dim objAddD As New VELRERIX.clsAdditionDeductions
        Dim intResult As Integer
        Dim blnFour As Boolean
        Dim lngPKEmployee, lngCost, lngLastStaffNumber, lngNextBatchNumber As Integer
        Dim lngLastPKEmployee As Integer
        Dim intCount As Integer
        Dim intFileNumber As Integer
        Dim lngBytesCopied As Integer
        Dim intLineNumber As Integer
        Dim objTempBatchInput As New VELRERIX.clsTempBatchInput
        Dim objTempBatchInputs As VELRERIX.clsTempBatchInputs
        Dim objAdditiionDeduction As VELRERIX.clsAdditionDeduction
        Dim objReportValues As clsReportValues
        Dim objEmployeesForCompany As New VELRERIX.clsEmployeesForCompanys
        Dim strCurrentLine As String
        Dim strRef As String
        Dim strCompanyRefDB As String
        Dim strErrorMsg As String = ""
        Dim strMessage As String
        Dim strField As String
        Dim strCategory As String
        Dim varFields As Object
        Dim vcolColumnHeader As Microsoft.VisualBasic.Collection
        Dim lngColumnCount As Integer
        Dim intColumnCount As Integer
        ' True only while the first line is read. That line is taken as the header row and
        ' produces no entries.
        Dim blnFirstRecord As Boolean
        Dim blnCompanyRef As Boolean
        ' Set by an "EMP NAME" header or by the short-code layout. Together with
        ' lngEmployeeNumberColumn, it decides which data column is skipped.
        Dim blnBasePayFirstColumn As Boolean
        Dim lngBasePayHours As Integer
        ' Zero-based position of the "EMP NAME" header, compared with the zero-based count of
        ' fields already read on a data line.
        Dim lngEmployeeNumberColumn As Integer
        Dim lngEmployee As Integer
        ' Employee key passed ByRef to the populate functions. Their EMP NO case sets it, and
        ' later fields on the line use it. It is not reset between lines, so it holds the previous
        ' line's employee until this line's EMP NO field is read.
        Dim lngPKEmplolyeeOriginal As Integer
        ' Remainder of the current line. The inner loop takes fields from it with GetNextStr until
        ' nothing is left.
        Dim strOriginal As String
        ' Reset for every line, so a sort code and an account number are only paired within the
        ' same row.
        Dim blnSortCodeSet As Boolean
        Dim blnBankAccountSet As Boolean
        ' Header flags. Both must be True after the header row, or the run stops with an anomaly.
        Dim blnTaxWMFound As Boolean
        Dim blnOK As Boolean
        Dim strColumnHeader As String
        Dim blnNoValue As Boolean
        Dim objOriginalCompany As VELRERIX.clsCompany
        Dim strShortCode As String = ""
        Dim blnLocked As Boolean
        Dim blnEmployeeNumberColumnHeaderFound As Boolean
        ' Per-employee values compared in the holiday-pay check. They are reset whenever the
        ' employee changes.
        Dim dblHPAY As Double
        Dim dblHolidayPayMultiplierAmount As Double
        ' Key of the addition whose short description is "HPAY" and which is an addition. It stays
        ' 0 when the company has none.
        Dim intAllowHolAccRelKey As Integer
        ' The last entry's batch code and sequence, kept so that a holiday-pay anomaly can be
        ' filed against that entry.
        Dim strBatchCode As String = ""
        Dim strSequenceNumber As String = ""
        Dim blnShortCodeAmount As Boolean = False
        Dim blnHolidayPayAdditionFound As Boolean = False
        ' True while this call holds the variant lock. The error handler releases the lock only in
        ' that case.
        Dim blnLockTaken As Boolean
        ' Err is copied first because the cleanup calls below contain their own On Error
        ' statements, which reset Err before it could be raised again.
        Dim lngErrNumber As Integer
        Dim strErrSource As String = ""
        Dim strErrDescription As String = ""
        Dim objHolidayAnomaly As VELRERIX.clsTempBatchInput
        '*****************************************************************************************************

        On Error GoTo ErrLabel

        blnImportResult = True
        blnGoodImport = False

        ' COMPANYREF fields can replace gobjGlobalData.CurrentCompany while the file is read, so
        ' the starting company is saved and put back at the end and in the error handler.
        If gobjGlobalData.CurrentConfiguration.SearchAllCompaniesForEmployee Then
            objOriginalCompany = gobjGlobalData.CurrentCompany
        End If

        Cursor.Current = Cursors.WaitCursor

        ' blnLocked means "do not import". It is set by a refused lock, a missing file or a
        ' non-csv name, not only by another user's lock.
        blnLocked = False
        blnLockTaken = LockImportFile()
        If Not blnLockTaken Then blnLocked = True

        ' Dir returns an empty string when no file matches the path.
        If Len(Dir(lblDestination.Text)) = 0 Then
            Cursor.Current = Cursors.Arrow
            strMessage = "File does not exist."
            Call DisplayWarningMessage(strMessage)
            blnLocked = True
        End If

        ' The last three characters are compared case-sensitively: "pay.csv" passes and "pay.CSV"
        ' is refused.
        If RightString(lblDestination.Text, 3) <> "csv" Then
            Cursor.Current = Cursors.Arrow
            strMessage = "File is not a CSV file."
            Call DisplayWarningMessage(strMessage)
            blnLocked = True
        End If

        ' A lock taken before a file check failed is given back here, so the variant is not left
        ' locked by a run that never started.
        If blnLocked And blnLockTaken Then
            Call UnlockImportFile()
            blnLockTaken = False
        End If


        If Not blnLocked Then

            With gobjVELRERIX
                ' This user's anomalies from an earlier run are removed so that the report shows
                ' only this batch.
                .TorteTecDeleteEntityBylng("ReportImportAnomaly", "FKUser", gobjGlobalData.CurrentUser.PKUser)
            End With

            ' Fills lngNextBatchNumber. It is stamped on every entry and anomaly, and used to
            ' delete this batch's rows if an insert fails.
            Call SetNextBatchNumber(lngNextBatchNumber)

            ' The company's additions/deductions and employees are loaded once, so most field
            ' checks run against these collections instead of querying per field.
            Call ReturnBatchCollections(objAddD, gobjGlobalData.CurrentCompany.PKCompany, objEmployeesForCompany)
            intFileNumber = FreeFile()

            blnFirstRecord = True
            ' Headers are stored with their zero-based position as the key but read back by
            ' 1-based Item index. The first data field is read when intColumnCount is 1, which
            ' returns the first header.
            vcolColumnHeader = New Microsoft.VisualBasic.Collection

            'open file and see if anything is in it
            FileOpen(intFileNumber, vstrFilePath, OpenMode.Input)
            ' The bar counts bytes, from 0 to the file length.
            With prgBatchProcessed
                .Minimum = 0
                '* Check to see that some records to import exist
                If LOF(intFileNumber) = 0 Then
                    ' An empty file releases the lock and closes the file before leaving, and the
                    ' function returns False.
                    strMessage = "File is empty."
                    Call DisplayInformationMessage(strMessage)
                    ImportFile = False
                    Cursor.Current = Cursors.Arrow
                    Call UnlockImportFile()
                    FileClose(intFileNumber)
                    Exit Function
                Else
                    ' Progress adds the length of each line without its line break, so the bar
                    ' falls short of the maximum. It is set to the maximum after the loop.
                    .Maximum = LOF(intFileNumber)
                End If
                'put the first record on the form and show progress bar
                .Visible = True
                .Value = .Minimum
            End With

            ' Exact match on "HPAY". If several additions match, the last one wins.
            For Each objAdditiionDeduction In objAddD.CollectionObj
                'Short code to check
                If objAdditiionDeduction.ShortDesc = "HPAY" Then
                    If objAdditiionDeduction.Addition = True Then
                        intAllowHolAccRelKey = objAdditiionDeduction.PKAdditionDeduction
                    End If
                End If
            Next
            ' New entries are only collected here. Nothing reaches the database until every line
            ' has been checked.
            objTempBatchInputs = New VELRERIX.clsTempBatchInputs   'blank collection for new batch
            While Not EOF(intFileNumber)
                strCurrentLine = LineInput(intFileNumber)
                intColumnCount = 0
                strOriginal = strCurrentLine
                intLineNumber += 1
                blnSortCodeSet = False
                blnBankAccountSet = False
                ' Running total of characters read, which drives the progress bar.
                lngBytesCopied += Len(strCurrentLine)
                prgBatchProcessed.Value = lngBytesCopied
                While Len(strOriginal) <> 0
                    blnOK = False
                    blnNoValue = False

                    objTempBatchInput = New VELRERIX.clsTempBatchInput
                    ' Fields are split at commas.
                    strField = GetNextStr(strOriginal, ",")
                    ' A field that starts with a quote loses its first and last characters: "\"EMP
                    ' NO\"" becomes "EMP NO".
                    If LeftString(strField, 1) = """" Then strField = Mid(strField, 2, Len(strField) - 2)
                    ' Every header, including HPAY and EMP NAME, is added, so header positions
                    ' match data positions one for one.
                    If blnFirstRecord Then
                        If strField = "HPAY" Then
                            vcolColumnHeader.Add(strField, CStr(lngColumnCount), Nothing, Nothing)
                            blnHolidayPayAdditionFound = True
                        Else
                            ' The position of "EMP NAME" is recorded so that the same column can
                            ' be skipped in data rows.
                            If strField = "EMP NAME" Then
                                blnBasePayFirstColumn = True
                                lngEmployeeNumberColumn = lngColumnCount
                                vcolColumnHeader.Add(strField, CStr(lngColumnCount), Nothing, Nothing)
                            Else
                                vcolColumnHeader.Add(strField, CStr(lngColumnCount), Nothing, Nothing)

                                If strField = mstr_EMPLOYEE_NO Then
                                    blnEmployeeNumberColumnHeaderFound = True
                                Else
                                    If strField = "TAXWM" Then
                                        blnTaxWMFound = True
                                    End If
                                End If


                            End If
                        End If
                        ' Counts header columns and supplies the next zero-based key.
                        lngColumnCount += 1
                    Else
                        ' Example: headers "EMP NAME,EMP NO,TAXWM" give lngEmployeeNumberColumn 0.
                        ' On a data row the first field arrives with intColumnCount 0, and Item(1)
                        ' is "EMP NAME", so the name field is skipped without an entry.
                        If lngEmployeeNumberColumn = intColumnCount And blnBasePayFirstColumn And vcolColumnHeader.Item(1) <> mstr_EMPLOYEE_NO And vcolColumnHeader.Item(1) <> "COMPANYREF" Then
                            intColumnCount += 1
                        Else
                            intColumnCount += 1
                            ' The header count is checked before any Item call, so a header row
                            ' with too few columns is read as the wide layout. When headers 3 and
                            ' 4 are SHORTCODE and AMOUNT, the file uses the short-code layout. With
                            ' SearchAllCompaniesForEmployee, headers 4 and 5 are tried as well.
                            ' Once set, the flag stays True for the rest of the file.
                            If vcolColumnHeader.Count >= 4 AndAlso vcolColumnHeader.Item(3) = "SHORTCODE" AndAlso vcolColumnHeader.Item(4) = "AMOUNT" Then
                                blnShortCodeAmount = True
                            ElseIf gobjGlobalData.CurrentConfiguration.SearchAllCompaniesForEmployee Then
                                If vcolColumnHeader.Count >= 5 AndAlso vcolColumnHeader.Item(4) = "SHORTCODE" AndAlso vcolColumnHeader.Item(5) = "AMOUNT" Then
                                    blnShortCodeAmount = True
                                End If
                            End If
                            ' Short-code example: headers "EMP NO,TAXWM,SHORTCODE,AMOUNT" and the
                            ' row "1001,5,BONUS,250". The third field stores "BONUS" and makes no
                            ' entry. The fourth is matched to the BONUS addition with Amount 250.
                            If blnShortCodeAmount Then
                                blnBasePayFirstColumn = True
                                ' The populate functions set blnOK when the field fails. Only a
                                ' False return, which comes only from the COMPANYREF reload, makes
                                ' the field be ignored altogether.
                                If PopulateBatchInput4Column(objTempBatchInput, strField, objAddD, intColumnCount, blnOK, intLineNumber, objEmployeesForCompany, vcolColumnHeader, strErrorMsg, lngNextBatchNumber, lngPKEmplolyeeOriginal, blnNoValue, strShortCode) Then
                                    ' Despite its name, blnOK True means the field failed. The
                                    ' anomaly records the message, the raw value and the column
                                    ' header.
                                    If blnOK Then
                                        InsertReportImportAnomaly(objTempBatchInput, strErrorMsg, strField, CStr(vcolColumnHeader.Item(intColumnCount)))
                                        blnGoodImport = True
                                        blnImportResult = False
                                    Else
                                        'If blank, do not put into db. It is OK that this is a blank column.
                                        If blnNoValue Then GoTo NextField
                                        ' A valid field with a value is handed on, and is either
                                        ' added to the batch or merged into an earlier entry.
                                        CopyObjectColToTempBatchInput(objTempBatchInput, objTempBatchInputs)
                                    End If
                                End If
                            Else
                                ' Wide layout: each column header names its own kind of input, and
                                ' additions/deductions are found by header text.
                                If PopulateTempBatchInput(objTempBatchInput, strField, objAddD, intColumnCount, blnOK, intLineNumber, objEmployeesForCompany, vcolColumnHeader, strErrorMsg, lngNextBatchNumber, lngPKEmplolyeeOriginal, blnSortCodeSet, blnBankAccountSet, blnNoValue) Then
                                    If blnOK Then
                                        InsertReportImportAnomaly(objTempBatchInput, strErrorMsg, strField, CStr(vcolColumnHeader.Item(intColumnCount)))
                                        blnGoodImport = True
                                        blnImportResult = False
                                    Else
                                        ' Blank columns are allowed and make no entry.
                                        If blnNoValue Then GoTo NextField
                                        CopyObjectColToTempBatchInput(objTempBatchInput, objTempBatchInputs)
                                    End If
                                End If
                            End If

                        End If
                    End If
' Target for blank fields, so they skip the copy.
NextField:
                End While
                ' Set after each line, so only the first line builds headers.
                blnFirstRecord = False
                ' After the header row, a missing EMP NO header files one anomaly and stops
                ' reading, so no data row is processed.
                If blnEmployeeNumberColumnHeaderFound = False Then
                    InsertReportImportAnomaly(objTempBatchInput, strErrorMsg, CStr(""), "EMP NO column header is not found. ")
                    blnGoodImport = True
                    blnImportResult = False
                    Exit While
                End If
                ' TAXWM is required in the same way as EMP NO and ends the run after the header
                ' row when it is absent.
                If blnTaxWMFound = False Then
                    InsertReportImportAnomaly(objTempBatchInput, strErrorMsg, CStr(""), "Tax WM column header is not found. ")
                    blnGoodImport = True
                    blnImportResult = False
                    Exit While
                End If


                ' A sort code with no account number on the same row is an anomaly. An account
                ' number alone is accepted.
                If blnSortCodeSet And (Not blnBankAccountSet) Then
                    strErrorMsg = "There is no Bank Account to go with the changed Bank Sort Code."
                    ' The last field's entry is reused to carry this line's employee, batch and
                    ' sequence into the anomaly.
                    objTempBatchInput.FKEmployee = lngPKEmplolyeeOriginal
                    objTempBatchInput.BatchCode = lngNextBatchNumber
                    objTempBatchInput.SequenceNumber = intLineNumber
                    InsertReportImportAnomaly(objTempBatchInput, strErrorMsg, CStr(""), CStr("SORT , ACC"))
                    blnGoodImport = True
                    blnImportResult = False
                End If

            End While
            ' The file is closed before the checks and inserts that follow, so it is not held open
            ' during database work.
            Dim intHandle() As Integer
            ReDim intHandle(0)
            intHandle(0) = intFileNumber
            FileClose(intHandle)

            ' The layout is decided again from the final headers, because the flag set in the loop
            ' is only set while data rows are read.
            blnShortCodeAmount = False

            If vcolColumnHeader.Count >= 4 AndAlso vcolColumnHeader.Item(3) = "SHORTCODE" AndAlso vcolColumnHeader.Item(4) = "AMOUNT" Then
                blnShortCodeAmount = True

            ElseIf gobjGlobalData.CurrentConfiguration.SearchAllCompaniesForEmployee Then
                If vcolColumnHeader.Count >= 5 AndAlso vcolColumnHeader.Item(4) = "SHORTCODE" AndAlso vcolColumnHeader.Item(5) = "AMOUNT" Then
                    blnShortCodeAmount = True

                End If
            End If
            ' The holiday-pay check runs only for the short-code layout.
            If blnShortCodeAmount Then

                ' Entries are walked in file order and grouped by consecutive FKEmployee. When the
                ' employee changes, the previous employee's two values are compared.
                For Each objTempBatchInput In objTempBatchInputs.CollectionObj

                    ' The check applies only when the company has AllowHolAccRelease set.
                    If gobjGlobalData.CurrentCompany.AllowHolAccRelease Then

                        ' The first entry is skipped by the key test. Example: an entry of input
                        ' type 9 with 3 and an HPAY addition with 3 match. An HPAY addition of 3
                        ' with no type 9 entry gives 0 against 3 and an anomaly.
                        If lngLastPKEmployee > 0 And lngLastPKEmployee <> objTempBatchInput.FKEmployee Then
                            If Not dblHPAY = dblHolidayPayMultiplierAmount Then
                                objHolidayAnomaly = New VELRERIX.clsTempBatchInput
                                objHolidayAnomaly.FKEmployee = lngLastPKEmployee
                                ' The anomaly is filed against the last entry seen for that
                                ' employee.
                                objHolidayAnomaly.BatchCode = CInt(strBatchCode)
                                objHolidayAnomaly.SequenceNumber = CInt(strSequenceNumber)
                                InsertReportImportAnomaly(objHolidayAnomaly, "'Allow Holiday Accrual Release from Batch' is ticked in Company Maint. ,so HPAY column is required.   ", "", "")
                                blnGoodImport = True
                                blnImportResult = False
                            End If

                            ' Both values are cleared so that the next employee starts from zero.
                            dblHPAY = 0.0
                            dblHolidayPayMultiplierAmount = 0.0

                        End If

                    End If

                    ' Each value is replaced, not summed, so only the last matching entry per
                    ' employee counts.
                    If objTempBatchInput.BatchExtraInputType = 9 Then
                        dblHPAY = objTempBatchInput.Amount
                    Else
                        If objTempBatchInput.FKAdditionDeduction = intAllowHolAccRelKey Then
                            dblHolidayPayMultiplierAmount = objTempBatchInput.Amount

                        End If

                    End If

                    ' The employee, batch and sequence just processed are remembered for the
                    ' comparison at the next change of employee.
                    lngLastPKEmployee = CInt(objTempBatchInput.FKEmployee)

                    strBatchCode = CStr(objTempBatchInput.BatchCode)

                    strSequenceNumber = CStr(objTempBatchInput.SequenceNumber)

                Next

                ' The last employee never sees a change of key inside the loop, so that employee
                ' is checked here. With no entries both values are 0 and no anomaly is built.
                If gobjGlobalData.CurrentCompany.AllowHolAccRelease Then
                    If Not dblHPAY = dblHolidayPayMultiplierAmount Then

                        objTempBatchInput = New VELRERIX.clsTempBatchInput
                        objTempBatchInput.FKEmployee = lngLastPKEmployee
                        objTempBatchInput.BatchCode = CInt(strBatchCode)
                        objTempBatchInput.SequenceNumber = CInt(strSequenceNumber)
                        InsertReportImportAnomaly(objTempBatchInput, "'Allow Holiday Accrual Release from Batch' is ticked in Company Maint. ,so HPAY column is required.   ", "", "")
                        blnGoodImport = True
                        blnImportResult = False

                    End If

                End If

            End If
            ' The lock is released before messages and the report appear, so other users are not
            ' kept waiting while they are on screen.
            Call UnlockImportFile()
            blnLockTaken = False

            With prgBatchProcessed
                .Value = .Maximum
            End With

            ' Report path: no entries are inserted. The anomaly report for this batch is shown,
            ' then this user's anomaly rows are removed.
            If blnGoodImport = True Then
                strMessage = "Import aborted." & vbNewLine & "No data has been transfered." & vbNewLine & vbNewLine & "Anomaly report data is deleted after report is run."
                Call DisplayInformationMessage(strMessage)
                objReportValues = New clsReportValues

                objReportValues.BatchCode = lngNextBatchNumber
                objReportValues.SelectionCode = "140"
                Call RunImportAnomalyReport(Me, objReportValues)

                With gobjVELRERIX
                    ' The rows are deleted only after the report has been shown.
                    .TorteTecDeleteEntityBylng("ReportImportAnomaly", "FKUser", gobjGlobalData.CurrentUser.PKUser)
                End With

            Else

                ' A failed insert stops the loop, and the rows already written for this batch
                ' are removed.
                For Each objTempBatchInput In objTempBatchInputs.CollectionObj

                    ' Entries are inserted one at a time. DoEvents lets the form repaint between
                    ' inserts.
                    If gobjVELRERIX.TorteTecInsertEntity("TempBatchInput", objTempBatchInput) = True Then
                        System.Windows.Forms.Application.DoEvents()
                    Else
                        blnImportResult = False
                        Exit For
                    End If

                Next

                ' The success message names the batch number the user will see in the batch data.
                If blnImportResult Then
                    Call DisplayInformationMessage("Successful Import of Batch " & CStr(lngNextBatchNumber))
                Else
                    ' Deletes every row carrying this batch number, so a partial batch is not left
                    ' behind.
                    gobjVELRERIX.TorteTecDeleteEntityBylng("TempBatchInput", "BatchCode", lngNextBatchNumber)
                    Call DisplayWarningMessage("Import aborted." & vbNewLine & "No data has been transfered.")
                End If

            End If


            prgBatchProcessed.Visible = False
            'Set collections to nothing
            objTempBatchInput = Nothing
            objTempBatchInputs = Nothing
            Cursor.Current = Cursors.Arrow

            ' When the import was blocked this line is not reached, and the function returns the
            ' Boolean default, False.
            ImportFile = blnImportResult
        End If
        ' The company is put back in both the blocked and the completed case.
        If gobjGlobalData.CurrentConfiguration.SearchAllCompaniesForEmployee Then

            If Not (objOriginalCompany Is Nothing) Then
                gobjGlobalData.CurrentCompany = objOriginalCompany
            End If
        End If


ProcExit:
        Exit Function

ErrLabel:
        ' The error details are kept in locals so they survive the cleanup below.
        lngErrNumber = Err.Number
        strErrSource = Err.Source
        strErrDescription = Err.Description
        ' The file, the lock and the company in force are put back before the error is shown.
        If intFileNumber > 0 Then FileClose(intFileNumber)
        If blnLockTaken Then Call UnlockImportFile()
        If gobjGlobalData.CurrentConfiguration.SearchAllCompaniesForEmployee Then
            If Not (objOriginalCompany Is Nothing) Then
                gobjGlobalData.CurrentCompany = objOriginalCompany
            End If
        End If
        ' Error 75, the runtime's path/file access error, is reported as a lock message and not
        ' raised again. The function then returns False.
        If lngErrNumber = 75 Then
            ' can't import employees because imports file is locked
            DisplayWarningMessage("The file " & lblDestination.Text & " is Locked by another user. Close the file and try again.")
            Exit Function
        End If
        ' Errors other than 75 are raised again, carrying this procedure's name while the Source
        ' is still the application's own.
        With Err
            If UCase(strErrSource) = "NORSAVEL" Then strErrSource = mstrPROCEDURE_NAME
            .Raise(lngErrNumber, strErrSource, strErrDescription)
        End With
    End Function

    ''' <summary>
    ''' Both ByRef collections are replaced with new ones, filled for the given company.
    ''' </summary>
    Private Function ReturnBatchCollections(ByRef rcolAdditionDeductions As VELRERIX.clsAdditionDeductions, _
                                            ByVal vlngPKCompany As Integer, _
                                            ByRef rcolEmployeesForCompanys As VELRERIX.clsEmployeesForCompanys) As Boolean
        'Build the collection for all nessasary database calls in batches

        Const mstrPROCEDURE_NAME As String = mstr_MODULE_NAME & ".ReturnBatchCollections"

        On Error GoTo ErrLabel

        rcolAdditionDeductions = New VELRERIX.clsAdditionDeductions
        ' The result here is overwritten by the employee select, so the returned value reflects
        ' only the second query.
        ReturnBatchCollections = gobjVELRERIX.TorteTecSelectEntityByFK("AdditionDeduction", "Company", vlngPKCompany, rcolAdditionDeductions)
        rcolEmployeesForCompanys = New VELRERIX.clsEmployeesForCompanys
        ReturnBatchCollections = gobjVELRERIX.TorteTecSelectEmployeesForCompany(vlngPKCompany, True, rcolEmployeesForCompanys)

ProcExit:
        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = mstrPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Handles one field of the short-code layout. A pending "BASIC" or "HOURS" code from the
    ''' previous SHORTCODE field decides what this value is, whatever its header, and is then
    ''' cleared. Otherwise the header decides. Any other short code stays pending and is resolved by
    ''' the addition lookup under Case Else.
    ''' </summary>
    Private Function PopulateBatchInput4Column(ByRef robjTempBatchInput As VELRERIX.clsTempBatchInput, ByVal vstrField As String, ByRef rcolAdditionDeductions As VELRERIX.clsAdditionDeductions, ByVal vlngFieldCount As Integer, ByRef rblnError As Boolean, ByVal vlngSequenceNumber As Integer, ByRef rcolEmployeesForCompanys As VELRERIX.clsEmployeesForCompanys, ByVal vcolColumnHeaders As Microsoft.VisualBasic.Collection, ByRef rstrErrorMsg As String, ByVal vlngNextBatchNumber As Integer, ByRef rlngPKEmployee As Integer, ByRef rblnNoValue As Boolean, ByRef rstrShortCode As String) As Boolean
        '**************************************************************************************************
        '* Purpose : Need to find out what vstrField is.
        '* check for valid range where possible.
        '* 
        '* Amended 03/12/2009 : by pass the multiplier check if the addition/deduction is marked as variable.
        '**************************************************************************************************
        Const mstrPROCEDURE_NAME As String = mstr_MODULE_NAME & ".PopulateBatchInput4Column"

        Dim objAddD As VELRERIX.clsAdditionDeduction
        Dim strColumnHeader As String
        Dim lngEmployeeNumber, lngEmployeeNumberOriginal, lngCost As Integer
        Dim blnLeaver As Boolean
        Dim dblEEPensionRefund, dblERPensionRefund As Double
        Dim dblEE, dblER, dblEETax, dblERTax, dblSecCost As Double
        Dim objEmployees As VELRERIX.clsEmployees
        Dim objEmployee As VELRERIX.clsEmployee
        Dim objCompanys As VELRERIX.clsCompanys
        Dim lngTaxWM As Integer
        Dim dteAppointment As Date
        Dim blnFileImport As Boolean
        Dim lngTempArrears As Long
        Dim lngLeaverPensionRefPKTempBatchInput As Long = 0
        Dim dblTempArrears As Double
        Dim strColumnName As String
        '**************************************************************************************************

        On Error GoTo ErrLabel

        ' Today's date is the reference when UseSystemDate replaces the file's week/month.
        dteAppointment = Date.Today

        PopulateBatchInput4Column = True

        With robjTempBatchInput
            ' 1-based header for this field, matching the zero-based count after ImportFile's
            ' increment.
            strColumnHeader = vcolColumnHeaders.Item(vlngFieldCount)

            ' Example: a row ending "BASIC,1800" gives a basic pay entry with Amount 1800.
            If rstrShortCode = "BASIC" Then
                .BatchExtraInputType = enumTempBatchInputTypes.BasicPay
                If Len(vstrField) = 0 Then
                    rblnNoValue = True
                Else
                    If IsNumericNet(vstrField) Then
                        .Amount = CDbl(vstrField)
                    Else
                        rstrErrorMsg = "Basic Pay is not in a valid format."
                        rblnError = True
                    End If
                End If
                rstrShortCode = ""
            ElseIf rstrShortCode = "HOURS" Then
                ' Hours are checked against the employee record. A salaried employee may send 0,
                ' which still needs a pay rate above zero to be accepted.
                .BatchExtraInputType = enumTempBatchInputTypes.BasicPayHours
                If Len(vstrField) = 0 Then
                    rblnNoValue = True
                Else
                    If IsNumericNet(vstrField) Then
                        objEmployees = New VELRERIX.clsEmployees
                        ' The employee is read again from the database by the key set by this
                        ' line's EMP NO field.
                        If gobjVELRERIX.TorteTecSelectEntity("Employee", rlngPKEmployee, objEmployees) Then
                            ' Any value above zero, fractional ones included, is refused for a
                            ' salaried employee.
                            If objEmployees.Item(1).Salaried And CDbl(vstrField) > 0 Then
                                rstrErrorMsg = "You can not set Hours for a salaried employee."
                                rblnError = True
                            ElseIf objEmployees.Item(1).PayRate > 0.0# Then
                                .Hours = CDbl(vstrField)
                            Else
                                rstrErrorMsg = "There is no pay rate set up for this employee."
                                rblnError = True
                            End If
                        Else
                            rstrErrorMsg = "Employee Number does not exist."
                            rblnError = True
                        End If
                    Else
                        rstrErrorMsg = "Basic Pay Hours are not in a valid format."
                        rblnError = True
                    End If
                End If
                rstrShortCode = ""
            Else

                Select Case strColumnHeader
                    ' A matching client number makes that company current for the rest of the
                    ' file. Its employees and additions/deductions are reloaded, so later fields
                    ' and lines are checked against it. A blank value leaves the company as it is
                    ' and raises no error.
                    Case "COMPANYREF"
                        objCompanys = New VELRERIX.clsCompanys
                        If gobjVELRERIX.TorteTecSelectCompanyByClientNumber(vstrField, objCompanys) Then
                            gobjGlobalData.CurrentCompany = objCompanys.Item(1)
                            rcolEmployeesForCompanys = New VELRERIX.clsEmployeesForCompanys
                            .BatchExtraInputType = enumTempBatchInputTypes.CompanyRef

                            ' The return value is overwritten by the addition/deduction select, so
                            ' only that result reaches ImportFile.
                            PopulateBatchInput4Column = gobjVELRERIX.TorteTecSelectEmployeesForCompany(objCompanys.Item(1).PKCompany, True, rcolEmployeesForCompanys)

                            rcolAdditionDeductions = New VELRERIX.clsAdditionDeductions
                            PopulateBatchInput4Column = gobjVELRERIX.TorteTecSelectEntityByFK("AdditionDeduction", "Company", objCompanys.Item(1).PKCompany, rcolAdditionDeductions)

                        ElseIf Len(vstrField) > 0 Then
                            rstrErrorMsg = "Company Reference does not exist. "
                            rblnError = True
                        End If
                    ' Sets the employee key for the rest of the line. A leaver keeps their key so
                    ' that the anomaly shows their name. An unknown staff number gives -1.
                    Case mstr_EMPLOYEE_NO
                        .BatchExtraInputType = enumTempBatchInputTypes.EmployeeNumber
                        If Not IdentifyEmployeeRecordByStaffNo(vstrField, rcolEmployeesForCompanys, lngEmployeeNumber, blnLeaver) Then
                            If blnLeaver Then
                                rstrErrorMsg = "Employee is a Leaver. "
                                rlngPKEmployee = lngEmployeeNumber
                            Else
                                rstrErrorMsg = "Employee Number does not exist. "
                                rlngPKEmployee = -1
                                ' The field still counts as failed. The no-value flag only stops
                                ' the sequence, company and employee from being stamped below.
                                rblnNoValue = True
                            End If
                            rblnError = True
                        Else
                            rlngPKEmployee = lngEmployeeNumber
                        End If

                    Case "TAXWM"
                        .BatchExtraInputType = enumTempBatchInputTypes.TaxWM
                        If Len(vstrField) = 0 Then
                            rblnNoValue = True
                        Else
                            If IsNumericNet(vstrField) Then
                                ' When UseSystemDate is set, the file value only has to be
                                ' numeric. It is then replaced by the week/month worked out from
                                ' today's date and the pay frequency of
                                ' the employee on this line.
                                If gobjGlobalData.CurrentConfiguration.UseSystemDate Then
                                    ' The pay frequency comes from the employee key set earlier on
                                    ' the line. If EMP NO has not yet been read, the key left from
                                    ' the previous line is used.
                                    gobjGlobalData.PayFrequency = ReturnPayFrequency(rlngPKEmployee)
                                    Call GetPayWMFromPayslipDate(dteAppointment, gobjGlobalData.PayFrequency, lngTaxWM)
                                    .Amount = CDbl(lngTaxWM)
                                Else
                                    .Amount = CDbl(vstrField)
                                End If
                            Else
                                rstrErrorMsg = "Pay WM is not in a valid format."
                                rblnError = True
                            End If
                        End If
                    ' The code is kept for the next field, and no entry is made for this one.
                    Case "SHORTCODE"
                        rstrShortCode = vstrField
                        rblnNoValue = True
                    ' A blank rate sets neither the input type nor rblnNoValue, so ImportFile
                    ' still passes the entry on to CopyObjectColToTempBatchInput.
                    Case "RATE"
                        'This can be blank or have a value.
                        If Len(vstrField) > 0 Then
                            .Value = vstrField
                            .BatchExtraInputType = enumTempBatchInputTypes.Rate
                        End If
                    Case "VARNAME"
                        'This can be blank or have a value.
                        If Len(vstrField) > 0 Then
                            .VarName = vstrField
                            .BatchExtraInputType = enumTempBatchInputTypes.VariableName

                        End If


                    Case "HOLACC"
                        .BatchExtraInputType = enumTempBatchInputTypes.HolAcc
                        If Len(vstrField) = 0 Then
                            rblnNoValue = True
                        Else
                            If IsNumericNet(vstrField) Then
                                .Amount = CDbl(vstrField)
                            Else
                                rstrErrorMsg = "Holiday Accrual is not in a valid format."
                                rblnError = True
                            End If
                        End If
                    Case "HPAY"
                        .BatchExtraInputType = enumTempBatchInputTypes.HolidayPay
                        If Len(vstrField) = 0 Then
                            rblnNoValue = True
                        Else
                            If IsNumericNet(vstrField) Then
                                .Amount = CDbl(vstrField)
                            Else
                                rstrErrorMsg = "Holiday Pay is not in a valid format."
                                rblnError = True
                            End If
                        End If
                    Case "HOLHOURS"
                        .BatchExtraInputType = enumTempBatchInputTypes.HolidayHours
                        If Len(vstrField) = 0 Then
                            rblnNoValue = True
                        Else
                            If IsNumericNet(vstrField) Then
                                .Amount = CDbl(vstrField)
                            Else
                                rstrErrorMsg = "Holiday Hours is not in a valid format."
                                rblnError = True
                            End If
                        End If

                    Case "NOWEEKS"
                        .BatchExtraInputType = enumTempBatchInputTypes.NoWeeks
                        If Len(vstrField) = 0 Then
                            rblnNoValue = True
                        Else
                            If IsNumericNet(vstrField) Then
                                .Amount = CDbl(vstrField)
                            Else
                                rstrErrorMsg = "Number of weeks is not in a valid format."
                                rblnError = True
                            End If
                        End If
                    ' A ";" header marks a column that is always ignored.
                    Case ";"
                        rblnNoValue = True
                    ' Matching uses the pending short code, not the header, and ignores case.
                    ' Example: an addition with multiplier 1.5 and value "7.5" sets Hours 7.5. One
                    ' with multiplier 0 and value "250" sets Amount 250.
                    Case Else
                        'check if the short code is in the Additions/Deduction collection
                        .FKAdditionDeduction = -1
                        For Each objAddD In rcolAdditionDeductions.CollectionObj
                            If UCase(objAddD.ShortDesc) = UCase(rstrShortCode) Then
                                .FKAdditionDeduction = objAddD.PKAdditionDeduction
                                ' A multiplier above zero means the value is taken as hours. That
                                ' needs an hourly rate for the employee, or the addition marked
                                ' Var.
                                If objAddD.Multiplier > 0# And Len(vstrField) > 0 Then
                                    If IsNumericNet(vstrField) Then
                                        If Len(vstrField) = 0 Then
                                            rblnNoValue = True
                                        Else
                                            If CheckRateExists(objAddD, rlngPKEmployee, rstrErrorMsg) Or objAddD.Var Then
                                                .Hours = CDbl(vstrField)
                                            Else
                                                rstrErrorMsg = rstrShortCode & " Rate per hour must be set up for employee addition."
                                                rblnError = True
                                            End If
                                        End If
                                    Else
                                        rstrErrorMsg = strColumnHeader & " is not in a valid format."
                                        rblnError = True
                                    End If
                                Else
                                    If Len(vstrField) = 0 Then
                                        rblnNoValue = True
                                    Else

                                        If IsNumericNet(vstrField) Then
                                            .Amount = CDbl(vstrField)
                                        Else
                                            rstrErrorMsg = strColumnHeader & " is not in a valid format."
                                            rblnError = True
                                        End If

                                    End If

                                End If
                                Exit For
                            End If
                        Next
                        ' -1 remains only when no short description matched.
                        If .FKAdditionDeduction = -1 Then
                            'Raise import error as not found the addition.
                            rblnError = True
                            rstrErrorMsg = rstrShortCode & " Short Description of Add/Ded does not exist."
                        End If
                End Select
            End If
            ' Every entry gets the batch number and the date, without the time of day. Sequence,
            ' company and employee are filled only for fields with a value.
            ' The company is whichever is current at that moment.
            .BatchCode = vlngNextBatchNumber
            .CreatedDate = Now.Date
            .FKEmployee = rlngPKEmployee

            If Not rblnNoValue Then
                .SequenceNumber = vlngSequenceNumber
                .FileImport = True
                .FKCompany = gobjGlobalData.CurrentCompany.PKCompany
                .FKEmployee = rlngPKEmployee
            End If
        End With

ProcExit:
        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = mstrPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Handles one field of the wide layout, where each header names the input. Its collections are
    ''' passed ByVal and it has no COMPANYREF case, so such a header falls to the addition/deduction
    ''' lookup. It returns True unless an error is raised.
    ''' </summary>
    Private Function PopulateTempBatchInput(ByRef robjTempBatchInput As VELRERIX.clsTempBatchInput, ByVal vstrField As String, ByVal vcolAdditionDeductions As VELRERIX.clsAdditionDeductions, ByVal vlngFieldCount As Integer, ByRef rblnError As Boolean, ByVal vlngSequenceNumber As Integer, ByVal vcolEmployeesForCompanys As VELRERIX.clsEmployeesForCompanys, ByVal vcolColumnHeaders As Microsoft.VisualBasic.Collection, ByRef rstrErrorMsg As String, ByVal vlngNextBatchNumber As Integer, ByRef rlngPKEmployee As Integer, ByRef rblnSortCodeSet As Boolean, ByRef rblnBankAccSet As Boolean, ByRef rblnNoValue As Boolean) As Boolean
        '******************************************************************************************
        '* Purpose : Need to find out what vstrField is.
        '* check for valid range where possible.
        '* vstrField is the vstrField at a given point in the line of the import file.
        '******************************************************************************************
        Const mstrPROCEDURE_NAME As String = mstr_MODULE_NAME & ".PopulateTempBatchInput"

        On Error GoTo ErrLabel

        Dim objAddD As VELRERIX.clsAdditionDeduction
        Dim dteAppointment As Date
        Dim strColumnHeader As String
        Dim lngEmployeeNumber As Integer
        Dim blnLeaver As Boolean
        Dim objEmployees As VELRERIX.clsEmployees
        Dim objEmployee As VELRERIX.clsEmployee
        Dim lngTaxWM As Integer
        Dim strEEPensionRefund, strERPensionRefund As String
        Dim strColumnName As String

        dteAppointment = Date.Today

        PopulateTempBatchInput = True

        ' 1-based header for this field, matching the position of the field on the line.
        strColumnHeader = vcolColumnHeaders.Item(vlngFieldCount)

        With robjTempBatchInput

            Select Case strColumnHeader
                Case "EMP NAME"
                    'the import file always comes with EMP NO, so this column is ignored
                Case mstr_EMPLOYEE_NO
                    .BatchExtraInputType = enumTempBatchInputTypes.EmployeeNumber
                    If Not IdentifyEmployeeRecordByStaffNo(vstrField, vcolEmployeesForCompanys, lngEmployeeNumber, blnLeaver) Then
                        If blnLeaver Then
                            rstrErrorMsg = "Employee is a Leaver. "
                            rlngPKEmployee = lngEmployeeNumber
                        Else
                            rstrErrorMsg = "Employee Number does not exist. "
                            rlngPKEmployee = -1
                            rblnNoValue = True
                        End If
                        rblnError = True
                    Else
                        rlngPKEmployee = lngEmployeeNumber
                    End If

                Case "HOURS"
                    .BatchExtraInputType = enumTempBatchInputTypes.BasicPayHours
                    If Len(vstrField) = 0 Then
                        rblnNoValue = True
                    ElseIf IsNumericNet(vstrField) Then
                        objEmployees = New VELRERIX.clsEmployees
                        If gobjVELRERIX.TorteTecSelectEntity("Employee", rlngPKEmployee, objEmployees) Then
                            If objEmployees.Item(1).Salaried And CDbl(vstrField) > 0 Then
                                rstrErrorMsg = "You can not set Hours for a salaried employee."
                                rblnError = True
                            ElseIf objEmployees.Item(1).PayRate > 0.0# Then
                                .Hours = CDbl(vstrField)
                            Else
                                rstrErrorMsg = "There is no pay rate set up for this employee."
                                rblnError = True
                            End If
                        Else
                            rstrErrorMsg = "Employee Number does not exist."
                            rblnError = True
                        End If
                    Else
                        rstrErrorMsg = "Basic Pay Hours are not in a valid format."
                        rblnError = True
                    End If

                ' Holiday hours go to Hours, stored with input type 3.
                Case "HOL HOURS"
                    .BatchExtraInputType = 3
                    If Len(vstrField) = 0 Then
                        rblnNoValue = True
                    ElseIf IsNumericNet(vstrField) Then
                        .Hours = CDbl(vstrField)
                    Else
                        rstrErrorMsg = "Holiday Hours are not in a valid format."
                        rblnError = True
                    End If
                Case "TAX"
                    .BatchExtraInputType = enumTempBatchInputTypes.TaxCode
                    If Len(vstrField) = 0 Then
                        rblnNoValue = True
                    Else
                        If IsValidTaxCode(vstrField) Then
                            .Value = vstrField
                        Else
                            rstrErrorMsg = "Tax Code is not in a valid format."
                            rblnError = True
                        End If
                    End If
                ' Case-insensitive yes/no, stored in upper case: "yes" becomes "YES".
                Case "W1M1"
                    .BatchExtraInputType = enumTempBatchInputTypes.W1M1
                    If Len(vstrField) = 0 Then
                        rblnNoValue = True
                    Else
                        If UCase(vstrField) = "YES" Then
                            .Value = "YES"
                        ElseIf UCase(vstrField) = "NO" Then
                            .Value = "NO"
                        Else
                            rstrErrorMsg = "W1M1 is not in a valid format."
                            rblnError = True
                        End If
                    End If
                ' The value is kept as text when it is exactly six characters long. It also marks
                ' the line so that ImportFile can require an ACC value on the same row.
                Case "SORT"
                    .BatchExtraInputType = enumTempBatchInputTypes.SortCode
                    If Len(vstrField) = 0 Then
                        rblnNoValue = True
                    Else
                        If Len(vstrField) = 6 Then
                            .Value = vstrField
                            rblnSortCodeSet = True
                        Else
                            rstrErrorMsg = "Bank Sort Code must be 6 digits."
                            rblnError = True
                        End If
                    End If
                ' Accepted only at exactly eight characters. It also marks the line so that the
                ' sort-code pairing check passes.
                Case "ACC"
                    .BatchExtraInputType = enumTempBatchInputTypes.BankAccNum
                    If Len(vstrField) = 0 Then
                        rblnNoValue = True
                    Else
                        If Len(vstrField) = 8 Then
                            .Value = vstrField
                            rblnBankAccSet = True
                        ElseIf Len(vstrField) <> 8 Then
                            rstrErrorMsg = "Bank Account Number must be 8 digits long."
                            rblnError = True
                        Else
                            rblnError = True
                        End If
                    End If
                Case "SAL"
                    .BatchExtraInputType = enumTempBatchInputTypes.Salary
                    If Len(vstrField) = 0 Then
                        rblnNoValue = True
                    Else
                        If IsNumericNet(vstrField) Then
                            .Amount = CDbl(vstrField)
                        Else
                            rstrErrorMsg = "Salary is not in a valid format."
                            rblnError = True
                        End If
                    End If


                Case "HRRATE"
                    .BatchExtraInputType = enumTempBatchInputTypes.HourlyRate
                    If Len(vstrField) = 0 Then
                        rblnNoValue = True
                    Else

                        If IsNumericNet(vstrField) Then
                            .Amount = CDbl(vstrField)
                        Else
                            rstrErrorMsg = "Hourly Rate is not in a valid format."
                            rblnError = True
                        End If
                    End If
                Case "HPAY"
                    .BatchExtraInputType = enumTempBatchInputTypes.HolidayPay
                    If Len(vstrField) = 0 Then
                        rblnNoValue = True
                    Else
                        If IsNumericNet(vstrField) Then
                            .Amount = CDbl(vstrField)
                        Else
                            rstrErrorMsg = "Holiday Pay is not in a valid format."
                            rblnError = True
                        End If
                    End If

                Case "TAXWM"
                    .BatchExtraInputType = enumTempBatchInputTypes.TaxWM
                    If Len(vstrField) = 0 Then
                        rblnNoValue = True
                    Else
                        If IsNumericNet(vstrField) Then
                            If gobjGlobalData.CurrentConfiguration.UseSystemDate Then

                                gobjGlobalData.PayFrequency = ReturnPayFrequency(rlngPKEmployee)
                                Call GetPayWMFromPayslipDate(dteAppointment, gobjGlobalData.PayFrequency, lngTaxWM)
                                .Amount = CDbl(lngTaxWM)
                            Else
                                .Amount = CDbl(vstrField)
                            End If
                        Else
                            rstrErrorMsg = "Pay WM is not in a valid format."
                            rblnError = True
                        End If
                    End If
                Case "HOL DAYS"
                    .BatchExtraInputType = enumTempBatchInputTypes.HolidayDays
                    If Len(vstrField) = 0 Then
                        rblnNoValue = True
                    Else
                        If IsNumericNet(vstrField) Then
                            .Amount = CDbl(vstrField)
                        Else
                            rstrErrorMsg = "Holiday Days is not in a valid format."
                            rblnError = True
                        End If
                    End If

                Case "STD HRS"
                    .BatchExtraInputType = enumTempBatchInputTypes.StandardHours
                    If Len(vstrField) = 0 Then
                        rblnNoValue = True
                    Else
                        If IsNumericNet(vstrField) Then
                            .Amount = CDbl(vstrField)
                        Else
                            rstrErrorMsg = "Standard Hours are not in a valid format."
                            rblnError = True
                        End If
                    End If
                Case "BASIC"
                    .BatchExtraInputType = enumTempBatchInputTypes.BasicPay
                    If Len(vstrField) = 0 Then
                        rblnNoValue = True
                    Else
                        If IsNumericNet(vstrField) Then
                            .Amount = CDbl(vstrField)
                        Else
                            rstrErrorMsg = "Basic Pay is not in a valid format."
                            rblnError = True
                        End If
                    End If
                Case "NOWEEKS"
                    .BatchExtraInputType = enumTempBatchInputTypes.NoWeeks
                    If Len(vstrField) = 0 Then
                        rblnNoValue = True
                    Else
                        If IsNumericNet(vstrField) Then
                            .Amount = CDbl(vstrField)
                        Else
                            rstrErrorMsg = "Number of weeks is not in a valid format."
                            rblnError = True
                        End If
                    End If
                Case "PAYSLIPMSG"
                    .BatchExtraInputType = enumTempBatchInputTypes.PayslipMessage
                    If Len(vstrField) = 0 Then
                        rblnNoValue = True
                    Else
                        .Value = vstrField
                    End If
                Case ";"
                    rblnNoValue = True
                Case Else
                    ' Example: header "MAIN-EE-ER-AE-REF" with value "12.50~8.00" gives Value
                    ' "MAIN", Amount 12.5 (EE) and Hours 8 (ER). Either part blank sets no-value,
                    ' so "12.50~" makes no entry.
                    If strColumnHeader.Contains("-EE-ER-AE-REF") Then
                        .BatchExtraInputType = enumTempBatchInputTypes.PensionRefunds
                        .Value = strColumnHeader.Replace("-EE-ER-AE-REF", "")
                        strEEPensionRefund = GetNextStr(vstrField, "~")
                        strERPensionRefund = GetNextStr(vstrField, "~")


                        ' Each part is validated on its own. An invalid ER part overwrites the EE
                        ' message.
                        If Len(strEEPensionRefund) = 0 Then
                            rblnNoValue = True
                        Else
                            If IsNumericNet(strEEPensionRefund) Then
                                .Amount = CDbl(strEEPensionRefund)
                            Else
                                rstrErrorMsg = "EE Pension Refund is not in a valid format."
                                rblnError = True
                            End If
                        End If


                        If Len(strERPensionRefund) = 0 Then
                            rblnNoValue = True
                        Else
                            If IsNumericNet(strERPensionRefund) Then
                                .Hours = CDbl(strERPensionRefund)
                            Else
                                rstrErrorMsg = "ER Pension Refund is not in a valid format."
                                rblnError = True
                            End If
                        End If
                    Else
                        'check if the strColumnHeader is in the Additions/Deduction collection
                        .FKAdditionDeduction = -1
                        ' Matched by header text, ignoring case. Unlike the short-code layout, an
                        ' hours value here needs CheckRateExists to pass, with no Var bypass.
                        For Each objAddD In vcolAdditionDeductions.CollectionObj
                            If UCase(objAddD.ShortDesc) = UCase(strColumnHeader) Then
                                .FKAdditionDeduction = objAddD.PKAdditionDeduction
                                If objAddD.Multiplier > 0# And Len(vstrField) > 0 Then
                                    If IsNumericNet(vstrField) Then
                                        If Len(vstrField) = 0 Then
                                            rblnNoValue = True
                                        Else
                                            ' On a failed rate check the field fails. No message
                                            ' of its own is set here.
                                            If CheckRateExists(objAddD, rlngPKEmployee, rstrErrorMsg) = True Then
                                                .Hours = CDbl(vstrField)
                                            Else
                                                rblnError = True
                                            End If

                                        End If
                                    Else
                                        rstrErrorMsg = strColumnHeader & " is not in a valid format."
                                        rblnError = True
                                    End If
                                Else

                                    If Len(vstrField) = 0 Then
                                        rblnNoValue = True
                                    Else
                                        If IsNumericNet(vstrField) Then
                                            .Amount = CDbl(vstrField)
                                        Else
                                            rstrErrorMsg = strColumnHeader & " is not in a valid format."
                                            rblnError = True
                                        End If
                                    End If
                                End If
                                Exit For
                            End If
                        Next
                        If .FKAdditionDeduction = -1 Then
                            'Raise import error as not found the addition.
                            rblnError = True
                            rstrErrorMsg = "Short Description of Addition Deduction does not exist."
                        End If
                    End If

            End Select
            .BatchCode = vlngNextBatchNumber
            .CreatedDate = Now.Date

            ' Sequence, company and employee are stamped only on fields with a value. The company
            ' is whichever is current at this moment.
            If Not rblnNoValue Then
                .SequenceNumber = vlngSequenceNumber
                .FileImport = True
                .FKCompany = gobjGlobalData.CurrentCompany.PKCompany
                .FKEmployee = rlngPKEmployee
            End If
        End With



ProcExit:

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = mstrPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Returns True only when the lock was free and the variant update succeeded. The test reads
    ''' the in-memory variant, and a lock held by the same user also refuses the import, so
    ''' cmdClearLocks is the way to remove it.
    ''' </summary>
    Private Function LockImportFile() As Boolean
        Const mstrPROCEDURE_NAME As String = mstr_MODULE_NAME & ".LockImportFile"

        '******************************************************************************************
        '* Sets the Update Lock for the Import file
        '******************************************************************************************
        Dim objVariant As VELRERIX.clsVariant
        Dim strErrMessage As String

        On Error GoTo ErrLabel

        With gobjGlobalData.CurrentVariant
            ' The holder's user name is shown so the user knows whose import is in progress.
            If .BatchImportLocked Then
                strErrMessage = "An Import is currently in progress by " & " " & .BatchLockedUser
                Call DisplayWarningMessage(strErrMessage)
                Cursor.Current = Cursors.Arrow
                LockImportFile = False
            Else
                ' The flags are set in memory before the update and are not rolled back when the
                ' update fails.
                .BatchImportLocked = True
                .BatchLockedUser = gobjGlobalData.CurrentUser.UserName
                LockImportFile = gobjVELRERIX.TorteTecUpdateEntity("Variant", gobjGlobalData.CurrentVariant)
                If Not LockImportFile Then
                    strErrMessage = "Unable to lock import in database."
                    Call DisplayWarningMessage(strErrMessage)
                End If
            End If
        End With

ProcExit:
        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = mstrPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Adds a checked entry to the batch, or merges it into an earlier one. Input type 12 sets
    ''' Value on the nearest earlier entry with an addition/deduction. Input type 18 sets VarName on
    ''' the last entry. Both return without appending, and any other entry is copied into a new item
    ''' at the end.
    ''' </summary>
    Private Function CopyObjectColToTempBatchInput(ByVal vobjTempBatchInput As VELRERIX.clsTempBatchInput, ByRef rcolTempBatchInput As VELRERIX.clsTempBatchInputs) As Boolean
        Const mstrPROCEDURE_NAME As String = mstr_MODULE_NAME & ".CopyObjectColToTempBatchInput"
        Dim objTempBatchInput As VELRERIX.clsTempBatchInput
        Dim intCount, intSearch As Integer

        '************************************************************************************************************************
        'hack in the rate into the previous addition/deduction
        '************************************************************************************************************************

        On Error GoTo ErrLabel

        objTempBatchInput = New VELRERIX.clsTempBatchInput

        ' Example: entries [EMP NO, BONUS] and a type 12 value "12.5" give BONUS.Value "12.5". A
        ' value of 0 or a non-numeric value changes nothing. If no earlier entry has an
        ' addition/deduction, the entry is appended instead.
        If vobjTempBatchInput.BatchExtraInputType = 12 Then
            intCount = rcolTempBatchInput.Count
            For intSearch = intCount To (1) Step -1
                If rcolTempBatchInput.Item(intSearch).FKAdditionDeduction > 0 Then
                    If IsNumericNet(vobjTempBatchInput.Value) Then
                        If CDbl(vobjTempBatchInput.Value) > 0.0# Then
                            rcolTempBatchInput.Item(intSearch).Value = vobjTempBatchInput.Value
                        End If
                    End If
                    Exit Function
                End If
            Next
        End If

        '*******************************************************************************************************************************
        '* hack in the variablename text into the previous entry of the collection
        '******************************************************************************************************************************

        If vobjTempBatchInput.BatchExtraInputType = 18 Then
            ' With an empty collection the loop does not run, and the entry is appended below.
            intCount = rcolTempBatchInput.Count
            intSearch = intCount

            Do While intSearch >= 1
                If vobjTempBatchInput.VarName.Length > 0 Then
                    rcolTempBatchInput.Item(intSearch).VarName = vobjTempBatchInput.VarName
                End If
                Exit Function
            Loop

        End If


        ' The fields are copied onto the item that Add leaves at the end.
        rcolTempBatchInput.Add("")
        Dim tempVar As VELRERIX.clsTempBatchInput = rcolTempBatchInput.Item(rcolTempBatchInput.Count)
        With tempVar
            .Amount = vobjTempBatchInput.Amount
            .BatchCode = vobjTempBatchInput.BatchCode
            .BatchExtraInputType = vobjTempBatchInput.BatchExtraInputType
            .FKAdditionDeduction = vobjTempBatchInput.FKAdditionDeduction
            .FKEmployee = vobjTempBatchInput.FKEmployee
            .FKCompany = vobjTempBatchInput.FKCompany
            .Hours = vobjTempBatchInput.Hours
            .FileImport = vobjTempBatchInput.FileImport
            ' The key is set to -1 rather than copied.
            .PKTempBatchInput = -1
            .SequenceNumber = vobjTempBatchInput.SequenceNumber
            .Value = vobjTempBatchInput.Value
            .CreatedDate = vobjTempBatchInput.CreatedDate
            .VarName = vobjTempBatchInput.VarName
        End With
        ' True is returned only when an entry was appended. Merges leave the default False, and
        ' ImportFile ignores the result.
        CopyObjectColToTempBatchInput = True

ProcExit:
        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = mstrPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Writes one anomaly row for the current user. The employee's name and staff number are looked
    ''' up unless the key is -1.
    ''' </summary>
    Private Function InsertReportImportAnomaly(ByVal vobjTempBatchInput As VELRERIX.clsTempBatchInput, ByVal vstrErrorMsg As String, ByVal vstrFieldValue As String, ByVal vstrColumnName As String) As Boolean
        Const mstrPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertReportImportAnomaly"
        Dim objReportImportAnomaly As VELRERIX.clsReportImportAnomaly
        Dim objEmployees As VELRERIX.clsEmployees
        Dim objEmployee As VELRERIX.clsEmployee
        Dim strEmployeeName As String = ""
        Dim strStaffNo As String = ""

        '************************************************************************************************************************

        On Error GoTo ErrLabel

        objReportImportAnomaly = New VELRERIX.clsReportImportAnomaly

        ' -1 comes from an unknown staff number, so no employee lookup is attempted for it.
        If vobjTempBatchInput.FKEmployee <> -1 Then
            objEmployees = New VELRERIX.clsEmployees
            If gobjVELRERIX.TorteTecSelectEntity("Employee", vobjTempBatchInput.FKEmployee, objEmployees) Then
                With objEmployees.Item(1)
                    strEmployeeName = .Surname & ", " & .Forenames
                    strStaffNo = .StaffNo
                End With
            End If
        End If

        With objReportImportAnomaly
            ' Example: "Employee Number does not exist. " with column "EMP NO" and value "9999"
            ' gives "Employee Number does not exist. Column : EMP NO. Value : 9999".
            .Anomaly = vstrErrorMsg & "Column : " & vstrColumnName & ". Value : " & vstrFieldValue
            ' The client number is that of the company current when the anomaly is written, which
            ' can differ from the starting company after a COMPANYREF switch.
            If gobjGlobalData.CurrentConfiguration.SearchAllCompaniesForEmployee Then
                .Anomaly = .Anomaly & " Company Ref : " & gobjGlobalData.CurrentCompany.ClientNumber
            End If

            .BatchCode = vobjTempBatchInput.BatchCode
            .Employee = strEmployeeName
            .SequenceNumber = vobjTempBatchInput.SequenceNumber
            .StaffNumber = strStaffNo
            ' The user key ties the rows to this user, so ImportFile's clean-ups delete only this
            ' user's anomalies.
            .FKUser = gobjGlobalData.CurrentUser.PKUser

        End With
        InsertReportImportAnomaly = gobjVELRERIX.TorteTecInsertEntity("ReportImportAnomaly", objReportImportAnomaly)

ProcExit:
        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = mstrPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Clears the lock whoever holds it and saves the variant. ImportFile calls it only once it has
    ''' taken the lock, or on the empty-file exit.
    ''' </summary>
    Private Function UnlockImportFile() As Boolean
        Const mstrPROCEDURE_NAME As String = mstr_MODULE_NAME & ".UnlockImportFile"

        '******************************************************************************************
        '* Clears the Update Lock for the Import file
        '******************************************************************************************

        On Error GoTo ErrLabel


        ' The in-memory variant is cleared first, so LockImportFile in this session sees it free
        ' even if the update fails.
        With gobjGlobalData.CurrentVariant
            .BatchImportLocked = False
            .BatchLockedUser = ""
        End With
        UnlockImportFile = gobjVELRERIX.TorteTecUpdateEntity("Variant", gobjGlobalData.CurrentVariant)

ProcExit:
        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = mstrPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

#End Region

End Class
