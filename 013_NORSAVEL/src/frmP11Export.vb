' Lets the user pick companies from a list and export each employee's pay and NI totals to CSV,
' either one file per company or one combined file. Loading runs Initialise, which fills the
' company list and works out the destination shown in lblDestination. That label is then the only
' source of the target folder for the later steps. On Create File, cmdCreateFile_Click opens
' mcnnTorteTec and checks the drive, then calls CreateFile. CreateFile fixes OneSpreadsheet and
' hands over to BuildPaySpreadsheet, which drives BuildPayFile, BuildStringForEachEmployee,
' BuildrstPay and BuildrstPayNI. The CSV text passes between them as one ByRef string that starts
' with the title row and grows row by row. Helpers relabel error sources and re-raise, and event
' handlers display the error.
Imports VELRERIX

''' <summary>
''' Exports year-to-date pay and NI figures for the selected companies to CSV. The export is either
''' one combined file or one file per company, each named after its company.
''' </summary>
Friend Class frmP11Export
	Inherits System.Windows.Forms.Form
    Private Const mstr_MODULE_NAME As String = "frmPaySpreadsheet"
    ''' <summary>
    ''' Written after the last field of every data row, just before the closing ";", so data rows
    ''' carry one more comma than the title row.
    ''' </summary>
    Private Const mstr_SEPARATOR As String = ","
    Private Const mstr_CSV As String = ".csv"

    ''' <summary>
    ''' Filled only during cmdCreateFile_Click and set back to Nothing at its end. GetSQL in
    ''' BuildrstPay and BuildrstPayNI receives it, so those queries are only built inside that
    ''' click.
    ''' </summary>
    Private mcnnTorteTec As ADODB.Connection

    Private mstrPayFrequency As String
    ''' <summary>
    ''' False while Initialise runs and True once every setup step has finished without raising.
    ''' </summary>
    Private mblnPopulated As Boolean
    Private mlngControlIndex As Integer
    ''' <summary>
    ''' Holds the last file name worked out by SetFileDestination or cmdSearch_Click, with or
    ''' without the .csv extension depending on the branch taken.
    ''' </summary>
    Private mstrFileNameSuffix As String
    ''' <summary>
    ''' Copied from chkOneSpreadsheet by CreateFile at the start of each export; BuildPayFile,
    ''' BuildPaySpreadsheet and cmdCreateFile_Click all read this copy rather than the checkbox.
    ''' </summary>
    Private mblnOneSpreadsheet As Boolean

    ''' <summary>
    ''' Filled by PopulateCompanyList with the companies the user may view; the list box items are
    ''' built from it.
    ''' </summary>
    Private mcolCompanys As clsCompanys
    ''' <summary>
    ''' Used as the loop variable while the list box is filled, then left on the collection's first
    ''' company when there is one.
    ''' </summary>
    Private mobjCompany As clsCompany

    Public Property OneSpreadsheet() As Boolean
        Get
            OneSpreadsheet = mblnOneSpreadsheet
        End Get
        Set(ByVal Value As Boolean)
            mblnOneSpreadsheet = Value
        End Set
    End Property

    Public Property FileNameSuffix() As String
        Get
            FileNameSuffix = mstrFileNameSuffix
        End Get
        Set(ByVal Value As String)
            mstrFileNameSuffix = Value
        End Set
    End Property

    Public Property ControlIndex() As Integer
        Get
            ControlIndex = mlngControlIndex
        End Get
        Set(ByVal Value As Integer)
            mlngControlIndex = Value
        End Set
    End Property

    Public Property Populated() As Boolean
        Get
            Populated = mblnPopulated
        End Get
        Set(ByVal Value As Boolean)
            mblnPopulated = Value
        End Set
    End Property

    ''' <summary>
    ''' The order matters: PopulateCompanyList must fill lstCompany before SetFileDestination,
    ''' because SetFileDestination reads the selected items to name the file. An error whose source
    ''' is NORSAVEL is relabelled and re-raised to frmP11Export_Load, which displays it.
    ''' </summary>
    Private Function Initialise() As Boolean

        On Error GoTo ErrLabel

        Populated = False
        gObjReportValues.SelectionCode = "02,06"
        PopulateCompanyList()
        EnableControls()
        Call DisplayFormIcon(Me)
        SetDefaultValues()
        SetFileDestination()

        Populated = True

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPaySpreadsheet.Initialise"
            End If
            .Raise(.Number, .Source, .Description)
        End With
    End Function

    ''' <summary>
    ''' Switching between combined and per-company mode changes the file name in the label, so the
    ''' destination is worked out again; errors are shown to the user rather than raised.
    ''' </summary>
    Private Sub chkOneSpreadsheet_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkOneSpreadsheet.CheckStateChanged

        On Error GoTo ErrLabel

        Call SetFileDestination()

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPaySpreadsheet.chkOneSpreadsheet_Click"
            End If
            Call DisplayErrorMessage(Err)
        End With
    End Sub


    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()

    End Sub


    ''' <summary>
    ''' Runs the whole export. It disables Cancel and shows a wait cursor, then takes a connection,
    ''' checks the drive and builds the CSV. It reports the outcome and finally clears the
    ''' connection and restores the controls.
    ''' </summary>
    Private Sub cmdCreateFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCreateFile.Click

        On Error GoTo ErrLabel

        Dim strOneSpreadsheetToPrint As String
        Dim intResult As Integer
        Dim mblnOKtoProceed As Boolean
        Dim varFileSpec As ADODB.Connection
        Dim strFolderPath As String

        strOneSpreadsheetToPrint = ""
        varFileSpec = New ADODB.Connection
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        cmdCancel.Enabled = False

        ' The new connection is only kept when TorteTecReturnConnection returns True; otherwise
        ' mcnnTorteTec keeps whatever value it already had.
        If gobjVELRERIX.TorteTecReturnConnection(varFileSpec) Then
            mcnnTorteTec = varFileSpec
        End If

        gObjReportValues.PrintPreview = True
        ' Only the drive is checked here. For a label of C:\Data\file.csv the folder path's first
        ' character is "C", so the test is whether "C:\" exists; missing folders below it are
        ' created later.
        strFolderPath = GetPathFromFileSpec(lblDestination.Text)
        strFolderPath = strFolderPath.Substring(0, 1)
        If System.IO.Directory.Exists(strFolderPath & ":\") Then
            ' In per-company mode CreateFile has already written every file by the time it
            ' returns. In combined mode it only fills strOneSpreadsheetToPrint, and the branch
            ' below writes that text to disk.
            If CreateFile(strOneSpreadsheetToPrint) Then
                mblnOKtoProceed = True
                If OneSpreadsheet Then
                    strFolderPath = GetPathFromFileSpec(lblDestination.Text)
                    If Not System.IO.Directory.Exists(strFolderPath) Then
                        System.IO.Directory.CreateDirectory(strFolderPath)
                    End If
                    ' The name carries a timestamp down to the minute, so an existing file is only
                    ' found when an earlier run used the same folder within the same minute.
                    Dim strFilename As String = "P11 Combo " & FormatString(Now, "dd-mm-yyyy hh-mm") & mstr_CSV
                    If System.IO.File.Exists(strFolderPath & strFilename) = True Then
                        ' With GlobalSpreadsheet set, the existing file is overwritten without
                        ' asking; otherwise the user chooses, and answering No leaves the old file
                        ' and reports failure.
                        If gobjGlobalData.GlobalSpreadsheet Then
                            intResult = vbYes
                        Else
                            intResult = MsgBox("File already exists. Do you wish to continue?", MsgBoxStyle.YesNo, gobjGlobalData.ApplicationTitle)
                        End If
                        If intResult = vbYes Then
                            System.IO.File.Delete(strFolderPath & strFilename)
                            mblnOKtoProceed = PrintVPRecord(strOneSpreadsheetToPrint, strFolderPath & strFilename)
                        Else
                            mblnOKtoProceed = False
                        End If

                    Else
                        mblnOKtoProceed = PrintVPRecord(strOneSpreadsheetToPrint, strFolderPath & strFilename)
                    End If
                    ' The progress bar is only hidden in combined mode; in per-company mode it
                    ' stays as BuildStringForEachEmployee left it.
                    prgPay.Visible = False
                End If
            End If
            'ther spreadsheet file is prduced and advise the user
            If mblnOKtoProceed Then
                DisplayInformationMessage("P11 Combo Export File was Created.")
                cmdCancel.Text = "Close"
            Else
                DisplayInformationMessage("P11 Combo Export File was not Created.")
            End If
        Else
            DisplayInformationMessage("Drive does not exist.")
        End If
        cmdCancel.Enabled = True

        mcnnTorteTec = Nothing
        Cursor.Current = System.Windows.Forms.Cursors.Default

        Exit Sub
' An error skips the normal clean-up above, so Cancel and the cursor are restored here;
' mcnnTorteTec is not cleared on this path.
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPaySpreadsheet.cmdCreateFile_Click"
            End If
            Call DisplayErrorMessage(Err)
        End With
        cmdCancel.Enabled = True
        Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub


    ''' <summary>
    ''' Starts the folder dialog at the saved variant path and reads gobjGlobalData.FilePath
    ''' afterwards as the chosen folder. It then builds a new combined-style file name for the label
    ''' and saves the variant.
    ''' </summary>
    Private Sub cmdSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSearch.Click

        On Error GoTo ErrLabel

        gobjGlobalData.FilePath = gobjGlobalData.CurrentVariant.PaySSFilePath

        Dim mbytOKtoProceed As Boolean
        Dim wizard As New frmSelectFolder
        Dim strFilename As String

        With wizard
            .cmdOK.Enabled = True
            .filSelection.Pattern = "*.csv"
            .SetFileName = True
            .Text = "Select File location for creation of P11 Combo Export."
            .ShowDialog()
        End With
        wizard = Nothing

        strFilename = "P11 Combo " & FormatString(Now, "dd-mm-yyyy hh-mm") & mstr_CSV

        ' Makes sure the saved path ends in a backslash, so path and file name can simply be
        ' joined: "D:\Out" becomes "D:\Out\".
        If RightString(gobjGlobalData.FilePath, 1) = "\" Then
            gobjGlobalData.CurrentVariant.PaySSFilePath = gobjGlobalData.FilePath
        Else
            gobjGlobalData.CurrentVariant.PaySSFilePath = gobjGlobalData.FilePath & "\"
        End If

        ' With GlobalSpreadsheet set, the ".csv" is cut off, so "P11 Combo <stamp>.csv" becomes
        ' "P11 Combo <stamp>" in both the label and FileNameSuffix; otherwise the full name is
        ' used.
        If gobjGlobalData.GlobalSpreadsheet Then
            With gobjGlobalData
                If RightString(strFilename, 4) = mstr_CSV Then
                    strFilename = LeftString(strFilename, Len(strFilename) - 4)
                Else
                    strFilename = strFilename
                End If
            End With
            lblDestination.Text = gobjGlobalData.CurrentVariant.PaySSFilePath & strFilename
            FileNameSuffix = strFilename
        Else

            lblDestination.Text = gobjGlobalData.CurrentVariant.PaySSFilePath & strFilename
            FileNameSuffix = strFilename
        End If
        ' Writes the updated variant, with its new PaySSFilePath, back through
        ' TorteTecUpdateEntity; the returned flag is not checked.
        mbytOKtoProceed = gobjVELRERIX.TorteTecUpdateEntity("Variant", gobjGlobalData.CurrentVariant)

        Exit Sub
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPaySpreadsheet.cmdSearch_Click"
            End If
            Call DisplayErrorMessage(Err)
        End With
    End Sub

    Private Sub frmP11Export_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then
            Call ShowHelp(Me)
        End If
    End Sub

    ''' <summary>
    ''' Any error raised out of Initialise ends up here and is shown in a message instead of
    ''' stopping the form from opening.
    ''' </summary>
    Private Sub frmP11Export_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrLabel

        Initialise()

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPaySpreadsheet.Form_Load"
            End If
            Call DisplayErrorMessage(Err)
        End With
    End Sub

    ''' <summary>
    ''' Replaces rstrToPrint with the CSV header, not appending to it. Its 30 column titles must
    ''' stay in the same order as the 30 values BuildStringForEachEmployee writes for each employee.
    ''' The row ends with ";" and CRLF.
    ''' </summary>
    Public Function BuildTitles(ByRef rstrToPrint As String) As Boolean

        On Error GoTo ErrLabel

        rstrToPrint = "Company Name,Company Reference,Employee Staff No,Surname,Forenames,Date of Birth,Date of Joining,Date of Leaving,Week/Month,Period Number,NI Number,NI Code Letter," &
            "Tax Code,W1/M1 indicator,Up to LEL,LEL to PT,PT to ST,ST to UEL,Above UEL,NI Earnings up to UEL,Taxable Gross,Total Gross,Tax Paid,Employee NI,Other deductions,Student Loan,Net Pay,Employers NI,Previous Employment Gross,Previous Employment Tax;" & vbCrLf

        Return True

ErrLabel:
        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "frmPaySpreadsheet.BuildTitles"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Adds the rows of the companies in vstrPKCompany to the ByRef text, which may be one key or a
    ''' comma-joined list. In per-company mode it also writes that text to "&lt;company ref&gt;
    ''' &lt;stamp&gt;.csv" in the label's folder; in combined mode it leaves the writing to the
    ''' caller.
    ''' </summary>
    Public Function BuildPayFile(ByVal vstrPKCompany As String, ByVal vstrCompanyRef As String, ByRef rstrOneSpreadsheetToPrint As String) As Boolean

        On Error GoTo BuildPayFile_Err
        Dim strPayString As String
        Dim strFolderPath As String
        Dim strFilename As String
        Dim mblnEmployeeFlag As Boolean

        Dim intResult As Integer

        strPayString = ""

        prgPay.Visible = True
        ' The folder comes from lblDestination, so SetFileDestination or cmdSearch_Click must have
        ' set the label before an export; the folder is created when missing.
        strFolderPath = GetPathFromFileSpec(lblDestination.Text)
        If Not System.IO.Directory.Exists(strFolderPath) Then
            System.IO.Directory.CreateDirectory(strFolderPath)
        End If
        mblnEmployeeFlag = BuildStringForEachEmployee(strPayString, vstrPKCompany)

        ' Both branches lead to the same text; in practice the string already holds the title row,
        ' so the new rows go below it.
        If Len(rstrOneSpreadsheetToPrint) = 0 Then
            rstrOneSpreadsheetToPrint = strPayString
        Else
            rstrOneSpreadsheetToPrint = rstrOneSpreadsheetToPrint & strPayString
        End If


        'if not OneSpreadsheet then can do the code above. If OneSpreadsheet then need to concatonate the file together and only print the file at the end
        If Not OneSpreadsheet Then

            ' BuildPaySpreadsheet resets the text to the title row before each call in this mode,
            ' so each company's file holds the title plus that company's rows only.
            Dim strCurrentPayString As String = rstrOneSpreadsheetToPrint
            strFilename = vstrCompanyRef & " " & FormatString(Now, "dd-mm-yyyy hh-mm") & mstr_CSV

            If System.IO.File.Exists(strFolderPath & strFilename) = True Then
                If gobjGlobalData.GlobalSpreadsheet Then
                    intResult = vbYes
                Else
                    intResult = MsgBox("File already exists. Do you wish to continue?", MsgBoxStyle.YesNo, gobjGlobalData.ApplicationTitle)
                End If

                If intResult = vbYes Then
                    System.IO.File.Delete(strFolderPath & strFilename)
                    mblnEmployeeFlag = PrintVPRecord(strCurrentPayString, strFolderPath & strFilename)
                Else
                    mblnEmployeeFlag = False
                End If
            Else
                mblnEmployeeFlag = PrintVPRecord(strCurrentPayString, strFolderPath & strFilename)
            End If

        End If

        ' In combined mode this is BuildStringForEachEmployee's result, which is True whenever it
        ' finishes, even with no employees; in per-company mode it is the outcome of writing the
        ' file.
        BuildPayFile = mblnEmployeeFlag


        Exit Function

BuildPayFile_Err:
        With Err
            ' Error 70 is the language's permission-denied error, as raised when the file is
            ' locked. It is reported as a warning and gives False instead of being raised.
            If .Number = 70 Then
                DisplayWarningMessage("Import File is in use.")
                BuildPayFile = False
                Cursor.Current = System.Windows.Forms.Cursors.Default
            Else
                If .Source = My.Application.Info.AssemblyName Then
                    .Source = "frmPaySpreadsheet.BuildPayFile"
                End If
                .Raise(Err.Number, .Source, Err.Description)
            End If
        End With
    End Function

    ''' <summary>
    ''' Queries the pay records, looks up the NI band totals for each one, formats a 30-value row
    ''' and appends it to rstrPayString. The progress bar advances once per record.
    ''' </summary>
    Public Function BuildStringForEachEmployee(ByRef rstrPayString As String, ByVal vstrPKCompany As String) As Boolean

        Dim dblNetPay As Double
        Dim dblErsNIC As Double
        Dim dblNIC As Double
        Dim rrstPay As ADODB.Recordset
        Dim rstPayNI As ADODB.Recordset
        Dim blnIncLeavers As Boolean
        Dim strPayString As String
        Dim strJoinDate As String
        Dim strDOB As String
        Dim dblSUMOFDBLUP2LELEARN As Double
        Dim dblSUMOFdblAboveUELEarn As Double
        Dim dblSUMOFdblLELToPriTEarn As Double
        Dim dblSUMOFdblPriTToSecTEarn As Double
        Dim dblSUMOFdblSecT2UEL As Double
        Dim lngCount As Integer
        Dim dblNI As Double
        Dim strCumulativeTaxBasis As String
        Dim dblTaxablePay As Double
        Dim strLeaveDate As String
        Dim strPayFrequency As String

        strPayString = ""

        On Error GoTo BuildStringForEachEmployee_Err
        ' The leavers checkbox decides whether BuildrstPay adds its extra filter; SetDefaultValues
        ' ticks it, so leavers are included by default.
        If chkIncLeavers.CheckState = System.Windows.Forms.CheckState.Checked Then
            blnIncLeavers = True
        Else
            blnIncLeavers = False
        End If

        rrstPay = New ADODB.Recordset

        BuildrstPay(rrstPay, vstrPKCompany, blnIncLeavers)
        ' With no pay records nothing is appended, but the function still returns True.
        If rrstPay.RecordCount > 0 Then
            prgPay.Value = 0
            prgPay.Maximum = rrstPay.RecordCount
            Do While Not rrstPay.EOF
                lngCount = lngCount + 1
                ' Weekly, 2-weekly and 4-weekly all map to "W"; every other frequency, monthly
                ' included, maps to "M".
                If rrstPay.Fields("strPayFrequency").Value = "Weekly" Or rrstPay.Fields("strPayFrequency").Value = "2-weekly" Or rrstPay.Fields("strPayFrequency").Value = "4-weekly" Then
                    strPayFrequency = "W"
                Else
                    strPayFrequency = "M"
                End If
                If rrstPay.Fields("blnCumulativeTaxBasis").Value = False Then
                    strCumulativeTaxBasis = "True"
                Else
                    strCumulativeTaxBasis = "false"
                End If
                ' DateNotDefined marks an unset date, which is written as an empty column rather
                ' than a formatted sentinel date.
                If rrstPay.Fields("dtmDOB").Value = DateNotDefined() Then
                    strDOB = ""
                Else
                    strDOB = FormatString(rrstPay.Fields("dtmDOB").Value, "dd/MM/yyyy")
                End If
                If rrstPay.Fields("dtmJoinDate").Value = DateNotDefined() Then
                    strJoinDate = ""
                Else
                    strJoinDate = FormatString(rrstPay.Fields("dtmJoinDate").Value, "dd/MM/yyyy")
                End If
                If rrstPay.Fields("dtmLeaveDate").Value = DateNotDefined() Then
                    strLeaveDate = ""
                Else
                    strLeaveDate = FormatString(rrstPay.Fields("dtmLeaveDate").Value, "dd/MM/yyyy")
                End If
                rstPayNI = New ADODB.Recordset
                'get the Values up to LEL, LEL to PT, PT 2 ST, ST to UEL and above UEL from the query based on PayNI table
                If BuildrstPayNI(rstPayNI, rrstPay.Fields("lngPKPay").Value) Then
                    dblTaxablePay = FormatString(rstPayNI.Fields("SUMOFDBLUP2LELEARN").Value, "################0.00")
                    dblSUMOFDBLUP2LELEARN = rstPayNI.Fields("SUMOFDBLUAP2UEL").Value
                    dblSUMOFdblAboveUELEarn = rstPayNI.Fields("SUMOFdblAboveUELEarn").Value
                    dblSUMOFdblLELToPriTEarn = rstPayNI.Fields("SUMOFdblLELToPriTEarn").Value
                    dblSUMOFdblPriTToSecTEarn = rstPayNI.Fields("SUMOFdblPriTToSecTEarn").Value
                    dblSUMOFdblSecT2UEL = rstPayNI.Fields("SUMOFdblSecT2UEL").Value
                    ' The four band sums are added and rounded to two decimals through
                    ' FormatString, and SUMOFDBLUAP2UEL is then added. For example, 100 + 200 +
                    ' 300 + 50 gives 650.00 before that field is added.
                    dblNI = FormatString(rstPayNI.Fields("SumOfdblUP2LELEarn").Value + dblSUMOFdblLELToPriTEarn + dblSUMOFdblPriTToSecTEarn + dblSUMOFdblSecT2UEL, "################0.00") + rstPayNI.Fields("SUMOFDBLUAP2UEL").Value
                    ' Employee NI is the charged amount less refund and rebate: 120.50 - 0 - 10.25
                    ' gives 110.25. The employer figure on the next line is worked out the same
                    ' way.
                    dblNIC = FormatString(rstPayNI.Fields("SumOfdblNIEE").Value - rstPayNI.Fields("SumOfdblNIEeRefund").Value - rstPayNI.Fields("SumOfdblNIEeRebate").Value, "################0.00")
                    dblErsNIC = FormatString(rstPayNI.Fields("SumOfdblNIER").Value - rstPayNI.Fields("SumOfdblNIErRefund").Value - rstPayNI.Fields("SumOfdblNIErRebate").Value, "################0.00")
                Else
                    ' When no NI rows come back, the strings convert to 0 for these three totals.
                    dblNI = "0.00"
                    dblNIC = "0.00"
                    dblErsNIC = "0.00"
                End If
                ' Closed on every pass, because a new recordset object is created for the next
                ' record.
                If rstPayNI.State = ADODB.ObjectStateEnum.adStateOpen Then rstPayNI.Close()

                ' Only company name, surname and forenames go through QuoteCSVField; every other
                ' value is written as it comes. Values wrapped in CDbl(FormatString(...)) lose
                ' trailing zeros, so 1250.50 appears as 1250.5, while those left as FormatString
                ' output keep "1250.50".
                strPayString = QuoteCSVField(rrstPay.Fields("strCompanyName").Value) & "," & rrstPay.Fields("strClientNumber").Value & "," & rrstPay.Fields("strStaffNo").Value & "," &
                    QuoteCSVField(rrstPay.Fields("strSurname").Value) & "," & QuoteCSVField(rrstPay.Fields("strForenames").Value) & "," & strDOB & "," & strJoinDate & "," & strLeaveDate & "," & strPayFrequency & "," & rrstPay.Fields("lngPayWM").Value & "," & rrstPay.Fields("strNINumber").Value & "," &
                    rrstPay.Fields("strNICode").Value & "," & rrstPay.Fields("strCurTaxCode").Value & "," & strCumulativeTaxBasis & "," &
                    CDbl(FormatString(dblTaxablePay, "################0.00")) & "," & CDbl(FormatString(dblSUMOFdblLELToPriTEarn, "################0.00")) & "," & CDbl(FormatString(dblSUMOFdblPriTToSecTEarn, "################0.00")) & "," & CDbl(FormatString(dblSUMOFdblSecT2UEL, "################0.00")) & "," & CDbl(FormatString(dblSUMOFdblAboveUELEarn, "################0.00")) & "," &
                    CDbl(FormatString(dblNI, "################0.00")) & "," & FormatString(rrstPay.Fields("dblTaxGrs").Value, "################0.00") & "," & FormatString(rrstPay.Fields("dblGrossPay").Value, "################0.00") & "," & FormatString(rrstPay.Fields("dblTax").Value, "################0.00") & "," &
                    dblNIC & "," & FormatString(rrstPay.Fields("dblOtherDeductions").Value, "################0.00") & "," & FormatString(rrstPay.Fields("dblSLoanDedn").Value, "################0.00") & "," & FormatString(rrstPay.Fields("dblNetPay").Value, "################0.00") & "," & dblErsNIC & "," & FormatString(rrstPay.Fields("dblP45GP").Value, "################0.00") & "," & FormatString(rrstPay.Fields("dblP45Tax").Value, "################0.00")

                ' Lets the form repaint the progress bar during long exports; other events can run
                ' as well, which is why Cancel is disabled by the caller.
                System.Windows.Forms.Application.DoEvents()

                prgPay.Value = lngCount

                rstrPayString = rstrPayString & strPayString & mstr_SEPARATOR & ";" & vbCrLf

                rrstPay.MoveNext()
            Loop

        End If
        If rrstPay.State = ADODB.ObjectStateEnum.adStateOpen Then rrstPay.Close()
        Return True

BuildStringForEachEmployee_Err:
        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "frmPaySpreadsheet.BuildStringForEachEmployee"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function

    ''' <summary>
    ''' Builds and runs the pay query for the companies in vstrPKCompany. The key list is stored on
    ''' gObjReportValues.MultipleCompanies before the WHERE clause is built. Returns True only when
    ''' records come back, though BuildStringForEachEmployee checks RecordCount itself.
    ''' </summary>
    Public Function BuildrstPay(ByRef rrstPay As ADODB.Recordset, ByVal vstrPKCompany As String, ByVal vblnIncLeavers As Boolean) As Boolean

        On Error GoTo BuildrstPay_ERR

        Dim blnOKtoProceed As Boolean = False
        Dim strWhereClause As String
        Dim strSQL As String
        Dim strOrderBy As String

        strWhereClause = ""
        strOrderBy = ""
        gObjReportValues.MultipleCompanies = vstrPKCompany

        strSQL = GetSQL("qryP11ComboSSPay", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)

        BuildWhereSQL(strWhereClause, "50", strSQL)

        ' This extra condition is only added when leavers are excluded; the other two conditions
        ' are always added.
        If Not vblnIncLeavers Then BuildWhereSQL(strWhereClause, "06", strSQL)

        BuildWhereSQL(strWhereClause, "41", strSQL)

        ' With CompRefInCompCbo, staff name sort and current tax period sort all on, the clause is
        ' " ORDER BY strclientnumber ,strSurname,strForenames ,lngPayWM ASC". With none of these
        ' set, no ORDER BY is added.
        If gobjGlobalData.CurrentConfiguration.CompRefInCompCbo Then
            strOrderBy = " ORDER BY strclientnumber"

            If gobjGlobalData.CurrentCompany.SortByStaffName Then
                strOrderBy = strOrderBy & " ,strSurname,strForenames"
            ElseIf gobjGlobalData.CurrentCompany.SortByStaffNumber Then
                strOrderBy = strOrderBy & "  ,strStaffNo"
            End If
        Else
            If gobjGlobalData.CurrentCompany.SortByStaffName Then
                strOrderBy = " ORDER BY  strSurname,strForenames"
            ElseIf gobjGlobalData.CurrentCompany.SortByStaffNumber Then
                strOrderBy = " ORDER BY  strStaffNo"
            End If
        End If
        If gobjGlobalData.CurrentCompany.SortByCurrentTaxPeriod Then
            If Len(strOrderBy) > 0 Then
                strOrderBy = strOrderBy & " ,lngPayWM ASC"
            Else
                strOrderBy = " ORDER BY lngPayWM ASC"
            End If
        End If


        strSQL = strSQL & strWhereClause & strOrderBy

        ' Any recordset passed in by the caller is replaced here by a fresh read-only one.
        rrstPay = New ADODB.Recordset
        rrstPay.LockType = ADODB.LockTypeEnum.adLockReadOnly
        blnOKtoProceed = gobjVELRERIX.TorteTecSelectRecordset(strSQL, rrstPay, ADODB.LockTypeEnum.adLockReadOnly)

        If rrstPay.RecordCount > 0 Then
            blnOKtoProceed = True
        Else
            blnOKtoProceed = False
        End If

        Return blnOKtoProceed

BuildrstPay_ERR:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPaySpreadsheet.BuildrstPay"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function


    ''' <summary>
    ''' Fetches the NI band totals of one pay record, with the key stored on gObjReportValues.FKPay
    ''' before the WHERE clause is built.
    ''' </summary>
    Public Function BuildrstPayNI(ByRef rrstPay As ADODB.Recordset, ByVal vlngPKPay As Integer) As Boolean

        On Error GoTo BuildrstPayNI_ERR

        Dim blnOKtoProceed As Boolean = False
        Dim strWhereClause As String
        Dim strSQL As String
        Dim strGroupBy As String

        strWhereClause = ""
        strGroupBy = ""
        gObjReportValues.FKPay = vlngPKPay
        strSQL = GetSQL("qryP11ComboSSPayNI", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)

        ' The GROUP BY is taken out of the stored SQL so that the WHERE clause can be put in front
        ' of it, then added back after it.
        Call RemoveSQLClause(strGroupBy, strSQL, "GROUP BY")

        BuildWhereSQL(strWhereClause, "64", strSQL)

        strSQL = strSQL & strWhereClause & " " & strGroupBy

        rrstPay = New ADODB.Recordset
        rrstPay.LockType = ADODB.LockTypeEnum.adLockReadOnly
        blnOKtoProceed = gobjVELRERIX.TorteTecSelectRecordset(strSQL, rrstPay, ADODB.LockTypeEnum.adLockReadOnly)

        If rrstPay.RecordCount > 0 Then
            blnOKtoProceed = True
        Else
            blnOKtoProceed = False
        End If

        Return blnOKtoProceed

BuildrstPayNI_ERR:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPaySpreadsheet.BuildrstPayNI"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function

    Private Function ValidateControl(Optional ByVal vstrControlName As Object = "") As Boolean

        Dim objControl As System.Windows.Forms.Control
        Dim strControlName As String

        On Error GoTo ErrLabel

        ValidateControl = True

        If vstrControlName <> "" Then
            strControlName = vstrControlName
        Else
            objControl = Me.ActiveControl
            strControlName = objControl.Name
        End If

        Exit Function


ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPaySpreadsheet.ValidateControl"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Private Function EnableControls() As Boolean

        On Error GoTo ErrLabel

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPaySpreadsheet.EnableControls"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Takes a snapshot of the checkbox into OneSpreadsheet before building. Because DoEvents runs
    ''' during the export, a later click on the checkbox does not switch the mode partway through
    ''' one run.
    ''' </summary>
    Public Function CreateFile(ByRef rstrOneSpreadsheetToPrint As String) As Boolean

        On Error GoTo CreateFile_Err

        'On the basis of whether if 'all companies in one spreadsheet' is ticked or not then we need to create the spreadsheet for each company and print the file out or concatonateat 
        'the end
        If chkOneSpreadsheet.CheckState = System.Windows.Forms.CheckState.Checked Then
            OneSpreadsheet = True
        Else
            OneSpreadsheet = False
        End If

        Return BuildPaySpreadsheet(rstrOneSpreadsheetToPrint)

CreateFile_Err:
        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "frmPaySpreadsheet.CreateFile"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Puts the title row into the text and walks the selected companies. In per-company mode it
    ''' writes one file per company; in combined mode it collects the company keys for a single
    ''' BuildPayFile call. With nothing selected in per-company mode, nothing runs and the result is
    ''' False.
    ''' </summary>
    Public Function BuildPaySpreadsheet(ByRef rstrOneSpreadsheetToPrint As String) As Boolean

        Dim objCompanys As clsCompanys
        Dim objDataItem As DataItem
        Dim lngCounter As Integer
        Dim lngIndex As Integer
        Dim mblnOKtoProceed As Boolean
        Dim blnFailed As Boolean
        Dim varName As String = ""
        Dim strListClientNumbers As String = ""

        On Error GoTo BuildPaySpreadsheet_Err

        If BuildTitles(rstrOneSpreadsheetToPrint) Then
            ' Keeps a copy of the title-only text so that each company file in per-company mode
            ' can start again from it.
            Dim strToPrint As String
            strToPrint = rstrOneSpreadsheetToPrint

            rstrOneSpreadsheetToPrint = strToPrint

            For lngIndex = 0 To lstCompany.Items.Count - 1
                If lstCompany.GetSelected(lngIndex) Then
                    lngCounter = lngCounter + 1
                    objCompanys = New clsCompanys
                    objDataItem = lstCompany.Items(CInt(lngIndex))

                    ' Looks the company up by the key kept in the list item's ID; a company that
                    ' fails to load is skipped and is not counted as a failure.
                    If gobjVELRERIX.TorteTecSelectEntity("Company", CInt(objDataItem.ID), objCompanys) Then
                        ' The file name uses the client number, falling back to the company name
                        ' when the number is empty. In combined mode varName ends up as the last
                        ' loaded company's value, which BuildPayFile does not use in that mode.
                        If Len(objCompanys(1).ClientNumber) > 0 Then
                            varName = objCompanys(1).ClientNumber
                        Else
                            varName = objCompanys(1).CompanyName
                        End If
                        If Not OneSpreadsheet Then
                            rstrOneSpreadsheetToPrint = strToPrint
                            If BuildPayFile(CStr(objCompanys(1).PKCompany), varName, rstrOneSpreadsheetToPrint) Then mblnOKtoProceed = True Else blnFailed = True
                        End If
                        ' Selected companies with keys 4, 9 and 12 give "4,9,12", the list passed
                        ' to BuildPayFile in combined mode.
                        If strListClientNumbers.Length > 0 Then
                            strListClientNumbers = strListClientNumbers & "," & objCompanys(1).PKCompany
                        Else
                            strListClientNumbers = objCompanys(1).PKCompany
                        End If
                    End If
                    System.Windows.Forms.Application.DoEvents()

                End If
            Next
            ' In combined mode BuildPayFile runs once, after the loop, with every selected company's
            ' key joined by commas. In per-company mode it ran above, once per company.
            If OneSpreadsheet AndAlso BuildPayFile(strListClientNumbers, varName, rstrOneSpreadsheetToPrint) Then
                mblnOKtoProceed = True
            End If
        End If

        ' Callers get True only when every BuildPayFile call succeeded, so cmdCreateFile_Click
        ' reports a failure when any file was not written.
        Return mblnOKtoProceed And Not blnFailed

BuildPaySpreadsheet_Err:
        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "frmPaySpreadsheet.BuildPaySpreadsheet"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Produces a title line only when ReportId is 2. For any other id the text is left unchanged
    ''' and the function returns False.
    ''' </summary>
    Public Function BuildFileTitle(ByRef rstrFileText As String) As Boolean

        On Error GoTo BuildFileTitle_Err

        With gObjReportValues
            Select Case .ReportId
                Case 2          'SIP
                    rstrFileText = gobjGlobalData.CurrentCompany.CompanyName & " " & frmMDI.cboTaxYear.Text & " Employee Cost Summary for " & .PayFrequency & " " & .TaxPeriodStart & " - " & .TaxPeriodEnd & vbCrLf
                    BuildFileTitle = True
            End Select
        End With

        Exit Function

BuildFileTitle_Err:
        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "frmPaySpreadsheet.BuildFileTitle"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


    Private Function SetDefaultValues() As Boolean

        On Error GoTo ErrLabel

        chkIncLeavers.CheckState = System.Windows.Forms.CheckState.Checked

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPaySpreadsheet.SetDefaultValues"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Works out the file name, stores it in gobjGlobalData.FileName and FileNameSuffix, and sets
    ''' the destination label. Combined mode uses "P11 Combo &lt;stamp&gt;.csv". Per-company mode
    ''' uses the first selected company that loads, and the current company's client number only
    ''' when none does.
    ''' </summary>
    Private Function SetFileDestination() As Boolean
        Dim objCompanys As clsCompanys
        Dim objDataItem As DataItem
        Dim lngIndex As Integer
        Dim mblnOKtoProceed As Boolean
        Dim strFilename As String

        On Error GoTo ErrLabel

        With gobjGlobalData

            If chkOneSpreadsheet.CheckState = System.Windows.Forms.CheckState.Checked Then
                strFilename = "P11 Combo " & FormatString(Now, "dd-mm-yyyy hh-mm") & mstr_CSV
            Else
                strFilename = gobjGlobalData.CurrentCompany.ClientNumber & " " & FormatString(Now, "dd-mm-yyyy hh-mm") & mstr_CSV

                For lngIndex = 0 To lstCompany.Items.Count - 1
                    If lstCompany.GetSelected(lngIndex) Then
                        objCompanys = New clsCompanys
                        objDataItem = lstCompany.Items(lngIndex)
                        If gobjVELRERIX.TorteTecSelectEntity("Company", CInt(objDataItem.ID), objCompanys) Then
                            If Len(objCompanys(1).ClientNumber) > 0 Then
                                strFilename = objCompanys(1).ClientNumber & " " & FormatString(Now, "dd-mm-yyyy hh-mm") & mstr_CSV
                            Else
                                strFilename = objCompanys(1).CompanyName & " " & FormatString(Now, "dd-mm-yyyy hh-mm") & mstr_CSV
                            End If
                            Exit For
                        End If
                    End If
                Next
            End If

            .FileName = strFilename
            FileNameSuffix = strFilename
            ' An empty saved path falls back to the application folder's "datafiles" subfolder,
            ' and the variant is saved so the default is stored. A path that is already set only
            ' gets its trailing backslash.
            If Len(gobjGlobalData.CurrentVariant.PaySSFilePath) = 0 Then
                gobjGlobalData.CurrentVariant.PaySSFilePath = My.Application.Info.DirectoryPath & "\datafiles"
                If RightString(gobjGlobalData.CurrentVariant.PaySSFilePath, 1) <> "\" Then
                    gobjGlobalData.CurrentVariant.PaySSFilePath = gobjGlobalData.CurrentVariant.PaySSFilePath & "\"
                End If

                lblDestination.Text = gobjGlobalData.CurrentVariant.PaySSFilePath & gobjGlobalData.FileName
                mblnOKtoProceed = gobjVELRERIX.TorteTecUpdateEntity("Variant", gobjGlobalData.CurrentVariant)
            Else
                If RightString(gobjGlobalData.CurrentVariant.PaySSFilePath, 1) <> "\" Then
                    gobjGlobalData.CurrentVariant.PaySSFilePath = gobjGlobalData.CurrentVariant.PaySSFilePath & "\"
                End If
                lblDestination.Text = gobjGlobalData.CurrentVariant.PaySSFilePath & gobjGlobalData.FileName
            End If
        End With

        Return True

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPaySpreadsheet.SetFileDestination"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Lists the companies the user may view; each item's ID carries the company key that later
    ''' lookups use. The label is the name plus the client number under CompRefInCompCbo. Otherwise
    ''' it is the client number when CompanyClientCode is set and the number is non-empty, and the
    ''' name in all other cases.
    ''' </summary>
    Private Sub PopulateCompanyList()

        On Error GoTo ErrLabel

        Dim lngCount As Integer
        Dim blnOK As Boolean
        Dim lngCompanyIndex As Integer
        Dim poCursor As System.Windows.Forms.Cursor
        Dim objDataItem As DataItem
        Dim blnOKtoProceed As Boolean

        poCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        mcolCompanys = New clsCompanys
        blnOK = ReturnCompaniesUserCanView(mcolCompanys)

        With lstCompany
            .Items.Clear()

            For Each mobjCompany In mcolCompanys.CollectionObj

                If gobjGlobalData.CurrentConfiguration.CompRefInCompCbo Then
                    .Items.Add(New DataItem(CStr(mobjCompany.PKCompany), mobjCompany.CompanyName & " " & mobjCompany.ClientNumber))
                Else
                    If gobjGlobalData.CompanyClientCode And Len(mobjCompany.ClientNumber) > 0 Then
                        .Items.Add(New DataItem(CStr(mobjCompany.PKCompany), mobjCompany.ClientNumber))
                    Else
                        .Items.Add(New DataItem(CStr(mobjCompany.PKCompany), mobjCompany.CompanyName))
                    End If
                End If
                lngCompanyIndex = lngCompanyIndex + 1
            Next

            ' Selecting the first item raises SelectedIndexChanged, so the destination is worked
            ' out once the list is filled.
            If .Items.Count > 0 Then .SelectedIndex = 0

        End With

        If mcolCompanys.Count > 0 Then mobjCompany = mcolCompanys(1)

        ' Puts back whatever cursor was showing before the list was filled.
        System.Windows.Forms.Cursor.Current = poCursor

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPaySpreadsheet.PopulateCompanyList"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub


    ''' <summary>
    ''' Each change of selection recalculates the destination file name; unlike the checkbox
    ''' handler, errors here are re-raised rather than displayed.
    ''' </summary>
    Private Sub lstCompany_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstCompany.SelectedIndexChanged

        On Error GoTo ErrLabel

        Call SetFileDestination()

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPaySpreadsheet.lstCompany_Click"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub


    Private Sub cmdDeselectAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDeselectAll.Click
        Dim lngIndex As Integer

        On Error GoTo ErrLabel
        For lngIndex = 0 To lstCompany.Items.Count - 1
            lstCompany.SetSelected(lngIndex, False)
        Next

        Exit Sub

ErrLabel:
        With Err
            ' This handler and the two selection handlers below compare the source with the
            ' application title, while most other methods compare it with "NORSAVEL" or the
            ' assembly name.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "frmPaySpreadsheet.cmdDeselectAll_Click"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub

    ''' <summary>
    ''' Flips every item, so with three items where only the first is selected, the second and third
    ''' end up selected and the first does not.
    ''' </summary>
    Private Sub cmdInverseSelection_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdInverseSelection.Click
        Dim lngIndex As Integer

        On Error GoTo ErrLabel
        For lngIndex = 0 To lstCompany.Items.Count - 1
            If Not lstCompany.GetSelected(lngIndex) Then
                lstCompany.SetSelected(lngIndex, True)
            Else
                lstCompany.SetSelected(lngIndex, False)
            End If
        Next

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "frmPaySpreadsheet.cmdInverseSelection_Click"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub

    Private Sub cmdSelectAll_Click_1(sender As Object, e As EventArgs) Handles cmdSelectAll.Click
        Dim lngIndex As Integer

        On Error GoTo ErrLabel
        ' Each SetSelected call that changes the selection raises SelectedIndexChanged, so the
        ' destination can be recalculated once per item.
        For lngIndex = 0 To lstCompany.Items.Count - 1
            lstCompany.SetSelected(lngIndex, True)
        Next

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "frmPaySpreadsheet.cmdSelectAll_Click"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub
End Class
