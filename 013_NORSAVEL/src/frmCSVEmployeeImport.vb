' A dialog that runs one of several file jobs chosen by the mode flags: a company CSV export, an
' employee and subcontractor CSV import, a MyHRToolKit import or export, an FPS or EPS XML import,
' a pension YTD spreadsheet or a liability spreadsheet. On Load, Initialise sets the caption, the
' button text and a default folder and file name for the mode in the shared
' gobjGlobalData.FilePath and FileName, and shows the target in lblDestination. cmdSearch_Click
' opens a folder picker, reads those same globals afterwards, rebuilds the destination and for
' some modes saves the folder on the current variant. cmdImport_Click then reads the globals and
' calls the job routine for the mode. Initialise and cmdImport_Click test the flags in the same
' order, so the first flag set in that order decides the mode.
Option Strict Off
Option Explicit On
Imports System.IO
Imports VB = Microsoft.VisualBasic

Partial Friend Class frmCSVEmployeeImport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Department, division and location keys; within this form they are read only in Pension YTD
    ''' mode, where Initialise looks each one up and puts its name into the generated file name.
    ''' </summary>
    Private mlngPKDivision As Integer
    Private mlngPKDepartment As Integer
    Private mlngPKLocation As Integer
    ''' <summary>
    ''' Backing fields for the mode properties; each starts False.
    ''' </summary>
    Private mblnEmployeeImport As Boolean
    Private mblnGalralia As Boolean
    Private mblnPenYTDSS As Boolean
    Private mblnImportHRToolkit As Boolean
    Private mblnExportHRToolkit As Boolean
    Private mblnFPSXML As Boolean
    Private mblnEPSXML As Boolean
    Private mblnLiabilitySpreadsheet As Boolean

    ' The caller sets one of these mode flags before ShowDialog; Initialise, cmdSearch_Click and
    ' cmdImport_Click test them in turn. With none set the form runs the company export.
    Public Property EmployeeImport() As Boolean
        Get
            EmployeeImport = mblnEmployeeImport
        End Get
        Set(ByVal Value As Boolean)
            mblnEmployeeImport = Value
        End Set
    End Property

    Public Property Galralia() As Boolean
        Get
            Galralia = mblnGalralia
        End Get
        Set(ByVal Value As Boolean)
            mblnGalralia = Value
        End Set
    End Property

    Public Property PenYTDSS() As Boolean
        Get
            PenYTDSS = mblnPenYTDSS
        End Get
        Set(ByVal Value As Boolean)
            mblnPenYTDSS = Value
        End Set
    End Property

    Public Property ImportHRToolkit() As Boolean
        Get
            ImportHRToolkit = mblnImportHRToolkit
        End Get
        Set(ByVal Value As Boolean)
            mblnImportHRToolkit = Value
        End Set
    End Property

    Public Property ExportHRToolkit() As Boolean
        Get
            ExportHRToolkit = mblnExportHRToolkit
        End Get
        Set(ByVal Value As Boolean)
            mblnExportHRToolkit = Value
        End Set
    End Property

    Public Property FPSXML() As Boolean
        Get
            FPSXML = mblnFPSXML
        End Get
        Set(ByVal Value As Boolean)
            mblnFPSXML = Value
        End Set
    End Property

    Public Property EPSXML() As Boolean
        Get
            EPSXML = mblnEPSXML
        End Get
        Set(ByVal Value As Boolean)
            mblnEPSXML = Value
        End Set
    End Property

    Public Property LiabilitySpreadsheet() As Boolean
        Get
            LiabilitySpreadsheet = mblnLiabilitySpreadsheet
        End Get
        Set(ByVal Value As Boolean)
            mblnLiabilitySpreadsheet = Value
        End Set
    End Property

    ''' <summary>
    ''' Initialise reads the backing field during Load, so this must be set before the form is shown
    ''' for the value to reach the Pension YTD file name.
    ''' </summary>
    Public Property PKDepartment() As Integer
        Get
            PKDepartment = mlngPKDepartment
        End Get
        Set(ByVal Value As Integer)
            mlngPKDepartment = Value
        End Set
    End Property

    Public Property PKDivision() As Integer
        Get
            PKDivision = mlngPKDivision
        End Get
        Set(ByVal Value As Integer)
            mlngPKDivision = Value
        End Set
    End Property

    Public Property PKLocation() As Integer
        Get
            PKLocation = mlngPKLocation
        End Get
        Set(ByVal Value As Integer)
            mlngPKLocation = Value
        End Set
    End Property


    ''' <summary>
    ''' In MyHRToolKit export mode lblDestination is also the source of the path passed to
    ''' HRToolkitCSVExport, so its text is data and not only a display.
    ''' </summary>
    Public WithEvents lblDestination As System.Windows.Forms.Label
    ''' <summary>
    ''' Its text names the subfolder that company exports are written into and is appended to
    ''' FilePath by Initialise and cmdSearch_Click.
    ''' </summary>
    Public WithEvents txtCompany As System.Windows.Forms.TextBox
    Public WithEvents cmdImport As System.Windows.Forms.Button
    Public WithEvents prgEmployeeImport As System.Windows.Forms.ProgressBar
    Public WithEvents lblInfo As System.Windows.Forms.Label
    Public WithEvents chkP45CheckUsePreBudgetTaxRates As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Builds the target from the FilePath and FileName globals left by Initialise or
    ''' cmdSearch_Click, then calls the job for the mode; any runtime error jumps to PROC_ERR, so
    ''' the dialog stays open after a failure.
    ''' </summary>
    Private Sub cmdImport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdImport.Click
        On Error GoTo PROC_ERR

        Dim falseVariable As Boolean
        Dim trueVariable As Boolean
        Dim intAnswer As Integer
        Dim strMessage As String
        Dim strPath As String

        ' Clears the status text so a message from an earlier run does not stay on screen during
        ' this one.
        lblInfo.Text = ""

        ' The file-reading modes check that the file exists first, then pass the progress bar and
        ' the status label so the routine can report progress on this form.
        If LiabilitySpreadsheet Then
            If Len(gobjGlobalData.FilePath & "\" & gobjGlobalData.FileName) > 0 Then
                If File.Exists(gobjGlobalData.FilePath & "\" & gobjGlobalData.FileName) Then
                    CreateLiabilitySpreadsheet(gobjGlobalData.FilePath & "\" & gobjGlobalData.FileName, prgEmployeeImport, lblInfo)
                Else
                    strMessage = "File does not exist in selected folder."
                    DisplayWarningMessage(strMessage)
                End If
            End If
        ElseIf FPSXML Then
            If Len(gobjGlobalData.FilePath & "\" & gobjGlobalData.FileName) > 0 Then
                If File.Exists(gobjGlobalData.FilePath & "\" & gobjGlobalData.FileName) Then
                    ImportFPSXML(gobjGlobalData.FilePath & "\" & gobjGlobalData.FileName, prgEmployeeImport, lblInfo)
                Else
                    strMessage = "File does not exist in selected folder."
                    DisplayWarningMessage(strMessage)
                End If
            End If
        ElseIf EPSXML Then
            If Len(gobjGlobalData.FilePath & "\" & gobjGlobalData.FileName) > 0 Then
                If File.Exists(gobjGlobalData.FilePath & "\" & gobjGlobalData.FileName) Then
                    ImportEPSFile(gobjGlobalData.FilePath & "\" & gobjGlobalData.FileName, prgEmployeeImport, lblInfo)
                Else
                    strMessage = "File does not exist in selected folder."
                    DisplayWarningMessage(strMessage)
                End If
            End If
        ElseIf PenYTDSS Then
            If Len(gobjGlobalData.FilePath & "\" & gobjGlobalData.FileName) > 0 Then
                ' No existence check here because this mode creates the spreadsheet rather than
                ' reading one.
                CreatePenYTDSS(gobjGlobalData.CurrentCompany.PKCompany, gobjGlobalData.FilePath & "\" & gobjGlobalData.FileName, prgEmployeeImport, lblInfo)
            End If
        ElseIf ImportHRToolkit Then
            ' Dir returns an empty string when no file matches the path, so a non-zero length
            ' means the file is present.
            If Len(Dir(gobjGlobalData.FilePath & "\" & gobjGlobalData.FileName)) > 0 Then
                'Set csv file path and Import it
                CSVImportHRToolkit(gobjGlobalData.FilePath & "\" & gobjGlobalData.FileName, prgEmployeeImport, lblInfo)
            Else
                strMessage = "File does not exist in selected folder."
                DisplayWarningMessage(strMessage)
            End If
        ElseIf EmployeeImport Then
            ' Passes when the file exists, or when the chosen name is exactly one of the two fixed
            ' names, in which case the import routine is called without this existence check.
            If (Len(Dir(gobjGlobalData.FilePath & "\" & gobjGlobalData.FileName)) > 0) Or gobjGlobalData.FileName = "Subcontractor.csv" Or gobjGlobalData.FileName = "Employee.csv" Then
                If Galralia Then
                    ' The fourth argument is passed through a local that is set to False just
                    ' before each call; the final True and the P45 check box value are passed the
                    ' same way on both CSVEmployeeImport calls.
                    falseVariable = False

                    ' On the Galralia path no subcontractor file is imported.
                    CSVEmployeeImport(gobjGlobalData.FilePath & "\" & gobjGlobalData.FileName, prgEmployeeImport, lblInfo, falseVariable, Galralia, chkP45CheckUsePreBudgetTaxRates.Checked, True)

                Else

                    ' With the all-companies setting on, the import routine takes only the path
                    ' and the P45 flag, so the progress bar and status label are not updated on
                    ' that path.
                    If gobjGlobalData.CurrentConfiguration.SearchAllCompaniesForEmployee = True Then
                        CSVEmployeeImportForAllCompanies(gobjGlobalData.FilePath & "\" & gobjGlobalData.FileName, chkP45CheckUsePreBudgetTaxRates.Checked)
                    Else

                        falseVariable = False
                        CSVEmployeeImport(gobjGlobalData.FilePath & "\" & gobjGlobalData.FileName, prgEmployeeImport, lblInfo, falseVariable, Galralia, chkP45CheckUsePreBudgetTaxRates.Checked, True)

                    End If

                    ' Outside the Galralia path, a Subcontractor.csv from the same folder is always
                    ' imported after the employees.
                    If gobjGlobalData.CurrentConfiguration.SearchAllCompaniesForEmployee = True Then
                        ' The subcontractor path is built from the folder and a fixed name, so it
                        ' does not depend on which file was chosen in the picker.
                        SubcontractorImportForAllCompanies(gobjGlobalData.FilePath & "\" & "Subcontractor.csv")
                    Else
                        SubcontractorImport(gobjGlobalData.FilePath & "\" & "Subcontractor.csv")
                    End If

                End If
            Else
                strMessage = "employee.csv does not exist in selected folder."
                DisplayWarningMessage(strMessage)
            End If
        ElseIf ExportHRToolkit Then
            ' Only the folder is checked; the output path comes from lblDestination, which
            ' Initialise sets to the folder plus a dated employee file name.
            If Directory.Exists(gobjGlobalData.FilePath) Then
                System.Windows.Forms.Application.DoEvents()
                If HRToolkitCSVExport(gobjGlobalData.CurrentCompany.PKCompany, lblDestination.Text) = True Then trueVariable = True
            Else
                strMessage = "Select Existing folder."
                DisplayWarningMessage(strMessage)
            End If
        Else
            ' In company export mode FilePath already ends with the company subfolder, because
            ' Initialise and cmdSearch_Click append txtCompany.Text to it.
            If Len(gobjGlobalData.FilePath) > 0 Then

                strPath = gobjGlobalData.FilePath

                If Directory.Exists(strPath) Then
                    ' A Yes answer (MsgBox result 6) deletes the folder with everything in it and
                    ' recreates it empty, so files from a previous export never mix with the new
                    ' set; No leaves the folder alone and skips the export.
                    intAnswer = MsgBox("Folder already exists. Do you wish to continue?", MsgBoxStyle.YesNo, gobjGlobalData.ApplicationTitle)
                    If intAnswer = 6 Then
                        Directory.Delete(strPath, True) 'true to delete subfolders and files as well
                        Directory.CreateDirectory(strPath)
                        trueVariable = True
                    Else
                        trueVariable = False
                    End If
                Else
                    Directory.CreateDirectory(strPath)
                    trueVariable = True
                End If

                If trueVariable = True Then

                    System.Windows.Forms.Application.DoEvents()

                    ' The bar runs from 0 to 14 and is moved to fixed milestones after each file
                    ' rather than by equal steps.
                    prgEmployeeImport.Visible = True
                    prgEmployeeImport.Minimum = 0
                    prgEmployeeImport.Maximum = 14
                    prgEmployeeImport.Value = 1
                    ' Employee.csv is written first; if that export returns False none of the
                    ' other files are written and the bar is simply hidden again. The results of
                    ' the later exports are not checked.
                    If EmployeeCSVExport(gobjGlobalData.CurrentCompany.PKCompany, strPath & "\Employee.csv") Then
                        System.Windows.Forms.Application.DoEvents()
                        prgEmployeeImport.Value = 3
                        PensionCSVExport(gobjGlobalData.CurrentCompany.PKCompany, strPath & "\Pension.csv")
                        System.Windows.Forms.Application.DoEvents()
                        prgEmployeeImport.Value = 4
                        EmployeePensionCSVExport(gobjGlobalData.CurrentCompany.PKCompany, strPath & "\EmployeePension.csv")
                        System.Windows.Forms.Application.DoEvents()
                        prgEmployeeImport.Value = 6
                        AdditionDeductionCSVExport(gobjGlobalData.CurrentCompany.PKCompany, strPath & "\AdditionDeduction.csv")
                        System.Windows.Forms.Application.DoEvents()
                        prgEmployeeImport.Value = 7
                        EmployeeBFCSVExport(gobjGlobalData.CurrentCompany.PKCompany, strPath & "\EmployeeBF.csv")
                        System.Windows.Forms.Application.DoEvents()
                        prgEmployeeImport.Value = 9
                        EmployeeBFNICSVExport(gobjGlobalData.CurrentCompany.PKCompany, strPath & "\EmployeeBFNI.csv")
                        System.Windows.Forms.Application.DoEvents()
                        prgEmployeeImport.Value = 12
                        EmployeeAdditionDeductionCSVExport(gobjGlobalData.CurrentCompany.PKCompany, strPath & "\EmployeeAdditionDeduction.csv")
                        System.Windows.Forms.Application.DoEvents()
                        EmployeeAEOCSVExport(gobjGlobalData.CurrentCompany.PKCompany, strPath & "\EmployeeAEO.csv")
                        prgEmployeeImport.Value = 13
                        System.Windows.Forms.Application.DoEvents()
                        CompanyCSVExport(gobjGlobalData.CurrentCompany.PKCompany, strPath & "\Company.csv")
                        prgEmployeeImport.Value = 14
                    End If

                    ' Lets the last progress value paint before the bar is hidden.
                    System.Windows.Forms.Application.DoEvents()

                    prgEmployeeImport.Visible = False

                End If
            Else
                strMessage = "Select Existing folder."
                DisplayWarningMessage(strMessage)
            End If
        End If

PROC_EXIT:

        Exit Sub

PROC_ERR:
        ' Error 70 is reported to the user as a locked file, so they can close it in the other
        ' program and retry.
        If Err.Number = 70 Then
            DisplayWarningMessage("File is in use. Close file and try again.")
        Else
            ' Only errors whose source is the generic project name get this handler's name as
            ' their source; errors raised elsewhere keep their own source in the message.
            If UCase(Err.Source) = "NORSAVEL" Then
                Err.Source = "frmCSVEmployeeImport.cmdImport_Click"
            End If
            DisplayErrorMessage(Err)
        End If
        ' Clears the error and leaves the handler through the single exit point.
        Resume PROC_EXIT

    End Sub

    'Use for select filepath for Export or Import
    Private Sub cmdSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSearch.Click
        ' Shows frmSelectFolder set up for the current mode, then rebuilds lblDestination from the
        ' FilePath and FileName globals once the dialog has closed.
        On Error GoTo PROC_ERR

        Dim GblnSaved As Boolean
        Dim fSelectFolder As frmSelectFolder

        lblInfo.Text = ""

        fSelectFolder = New frmSelectFolder()

        With fSelectFolder
            If LiabilitySpreadsheet Then
                .LiabilitySpreadsheetPattern = True
                .SetFileName = True
                ' The P45 pre-budget check box is read only by the employee import in
                ' cmdImport_Click, so it is hidden for the spreadsheet and XML modes.
                chkP45CheckUsePreBudgetTaxRates.Visible = False
            ElseIf FPSXML Or EPSXML Then
                .XMLPattern = True
                .SetFileName = True
                chkP45CheckUsePreBudgetTaxRates.Visible = False
            ElseIf ImportHRToolkit Then
                .CSV = False
                .SetFileName = True
            Else
                .CSV = True
                .SetFileName = True
            End If
            .ShowDialog()
        End With
        ' The picker is closed and disposed here because ShowDialog does not dispose a modal form
        ' when it is dismissed.
        fSelectFolder.Close()
        fSelectFolder.Dispose()
        fSelectFolder = Nothing
        If PenYTDSS Or FPSXML Or EPSXML Or LiabilitySpreadsheet Then
            lblDestination.Text = gobjGlobalData.FilePath & "\" & gobjGlobalData.FileName
        ElseIf ExportHRToolkit Or ImportHRToolkit Then
            lblDestination.Text = gobjGlobalData.FilePath & "\" & gobjGlobalData.FileName
        ElseIf EmployeeImport Then
            'these are in the folder but without the file. Need to update the location and the filepath variable will become the folder.
            If RightString(gobjGlobalData.FilePath, 1) = "\" Then
                ' When the folder already ends with a backslash, the file name is appended
                ' directly and the variant's saved import path is left as it was; only a folder
                ' without a trailing backslash is written to CSVEmployeeImportPath and saved
                ' through TorteTecUpdateEntity.
                lblDestination.Text = gobjGlobalData.FilePath & gobjGlobalData.FileName
            Else
                lblDestination.Text = gobjGlobalData.FilePath & "\" & gobjGlobalData.FileName
                'need to update variant employee path
                gobjGlobalData.CurrentVariant.CSVEmployeeImportPath = gobjGlobalData.FilePath
                GblnSaved = gobjVELRERIX.TorteTecUpdateEntity("Variant", gobjGlobalData.CurrentVariant)
            End If
        Else
            ' A drive root keeps only its colon, so that adding a backslash and the company name
            ' gives a path such as C:\Acme rather than one with a doubled separator.
            If RightString(gobjGlobalData.FilePath, 2) = ":\" Then
                gobjGlobalData.FilePath = LeftString(gobjGlobalData.FilePath, Len(gobjGlobalData.FilePath) - 1)
            End If
            ' The folder with the company subfolder is saved as the variant's export path, and
            ' FilePath then gains the same subfolder so that cmdImport_Click exports into it. On
            ' the next Load, Initialise finds the saved path already ending in the company name
            ' and does not append it again.
            lblDestination.Text = gobjGlobalData.FilePath & "\" & txtCompany.Text
            'need to update variant export path
            gobjGlobalData.CurrentVariant.CSVCompanyExportPath = lblDestination.Text
            GblnSaved = gobjVELRERIX.TorteTecUpdateEntity("Variant", gobjGlobalData.CurrentVariant)
            gobjGlobalData.FilePath = gobjGlobalData.FilePath & "\" & txtCompany.Text
        End If

PROC_EXIT:
        Exit Sub

PROC_ERR:
        ' Same source rewrite as in cmdImport_Click, but without the special case for a locked
        ' file.
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmCSVEmployeeImport.cmdSearch_Click"
        End If
        DisplayErrorMessage(Err)
        Resume PROC_EXIT

    End Sub

    Private Sub frmCSVEmployeeImport_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F1 opens help for this form.
        If e.KeyCode = Keys.F1 Then
            ShowHelp(Me)
        End If
    End Sub

    Private Sub frmCSVEmployeeImport_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo PROC_ERR

        ' Initialise re-raises its own errors, so they are caught and shown by this handler with
        ' the source set inside Initialise.
        Initialise()

PROC_EXIT:
        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmCSVEmployeeImport.Form_Load"
        End If
        DisplayErrorMessage(Err)
        Resume PROC_EXIT

    End Sub

    ''' <summary>
    ''' Sets the caption, button text, default folder and file name for the mode, falls back to a
    ''' folder under the application directory when the chosen one is missing, and then sets
    ''' lblDestination; errors are raised to the caller rather than shown here.
    ''' </summary>
    Private Function Initialise() As Boolean
        Dim blnOK As Boolean
        Dim objDepartments As VELRERIX.clsDepartments
        Dim objDivisions As VELRERIX.clsDivisions
        Dim objLocations As VELRERIX.clsLocations

        Dim strDivision As String = ""
        Dim strDepartment As String = ""
        Dim strCompanyName As String
        Dim strLocation As String = ""
        Dim strExportPath As String

        Dim intPathLen As Integer

        On Error GoTo PROC_ERR

        strExportPath = ""

        Call DisplayFormIcon(Me)

        ' Slash, backslash and colon are removed because the name becomes part of a folder or file
        ' name; for example "A/B: Ltd" becomes "AB Ltd".
        strCompanyName = gobjGlobalData.CurrentCompany.CompanyName
        strCompanyName = Replace(strCompanyName, "/", "")
        strCompanyName = Replace(strCompanyName, "\", "")
        strCompanyName = Replace(strCompanyName, ":", "")

        ' With the all-companies setting on, "All Companies" is used as the subfolder name in
        ' place of a single company.
        If gobjGlobalData.CurrentConfiguration.SearchAllCompaniesForEmployee Then
            txtCompany.Text = "All Companies"
        Else
            txtCompany.Text = strCompanyName
        End If

        EnableControls()

        If LiabilitySpreadsheet Then
            Me.Text = "Create Liability Spreadsheet"
            cmdImport.Text = "Create"
            gobjGlobalData.FilePath = My.Application.Info.DirectoryPath & "\XML\"
        ElseIf FPSXML Then
            Me.Text = "Import FPS XML"
            cmdImport.Text = "Import"
            gobjGlobalData.FilePath = My.Application.Info.DirectoryPath & "\XML\"
        ElseIf EPSXML Then
            Me.Text = "Import EPS XML"
            cmdImport.Text = "Import"
            gobjGlobalData.FilePath = My.Application.Info.DirectoryPath & "\XML\"
        ElseIf PenYTDSS Then
            Me.Text = "Pension YTD Spreadsheet"
            cmdImport.Text = "Create"
            gobjGlobalData.FilePath = My.Application.Info.DirectoryPath & "\XML\"

            objDepartments = New VELRERIX.clsDepartments()
            ' Each lookup is by the key the caller set; when it succeeds, the first item's name
            ' and a trailing space are added, and otherwise that part stays empty. With only a
            ' department named Sales found for company Acme, the name is "Pension YTD Acme Sales "
            ' followed by the day-month-year stamp and ".csv".
            If gobjVELRERIX.TorteTecSelectEntity("Department", mlngPKDepartment, objDepartments) Then
                strDepartment = objDepartments(1).DepartmentName & " "
            End If
            objDivisions = New VELRERIX.clsDivisions
            If gobjVELRERIX.TorteTecSelectEntity("Division", mlngPKDivision, objDivisions) Then
                strDivision = objDivisions(1).DivisionName & " "
            End If
            objLocations = New VELRERIX.clsLocations
            If gobjVELRERIX.TorteTecSelectEntity("Location", mlngPKLocation, objLocations) Then
                strLocation = objLocations(1).LocationName & " "
            End If

            gobjGlobalData.FileName = "Pension YTD " & txtCompany.Text & " " & strDepartment & strDivision & strLocation & Format(Now(), "ddMMyyyy") & ".csv"
            strExportPath = gobjGlobalData.FilePath & "\" & gobjGlobalData.FileName
        ElseIf ImportHRToolkit Then
            Me.Text = "Update employees from MyHRToolKit"
            cmdImport.Text = "Update"
            gobjGlobalData.FileName = "employee.csv"
            gobjGlobalData.FilePath = My.Application.Info.DirectoryPath
        ElseIf EmployeeImport Then
            Me.Text = "Employee Import"
            cmdImport.Text = "Import"
            If gobjGlobalData.CurrentVariant.CSVEmployeeImportPath <> "" Then
                gobjGlobalData.FilePath = gobjGlobalData.CurrentVariant.CSVEmployeeImportPath
            Else
                gobjGlobalData.FilePath = My.Application.Info.DirectoryPath & "\Company Import\"
            End If
        ElseIf ExportHRToolkit Then
            Me.Text = "Select Location for Export to MyHRToolKit"
            cmdImport.Text = "Export"
            gobjGlobalData.FilePath = My.Application.Info.DirectoryPath & "\Datafiles\"
        Else
            ' Marks company export mode so the missing-folder fallback below picks the Company
            ' Import folder.
            blnOK = True
            Me.Text = "Company Export"
            cmdImport.Text = "Export"
            If gobjGlobalData.CurrentVariant.CSVCompanyExportPath <> "" Then
                gobjGlobalData.FilePath = gobjGlobalData.CurrentVariant.CSVCompanyExportPath
                lblDestination.Text = gobjGlobalData.FilePath
            Else
                ' strExportPath is empty before this call; whatever it holds afterwards becomes
                ' the export folder.
                ReturnExportFilePath(strExportPath, "\Company Import\")
                gobjGlobalData.FilePath = strExportPath
                lblDestination.Text = gobjGlobalData.FilePath
            End If
        End If

        ' When the folder does not exist, company export falls back to Company Import and
        ' MyHRToolKit export to Datafiles; every other mode, including employee import and
        ' MyHRToolKit import, falls back to the XML folder.
        If Not System.IO.Directory.Exists(gobjGlobalData.FilePath) Then
            If blnOK Then
                gobjGlobalData.FilePath = My.Application.Info.DirectoryPath & "\Company Import\"
            ElseIf ExportHRToolkit Then
                gobjGlobalData.FilePath = My.Application.Info.DirectoryPath & "\Datafiles\"
            Else
                gobjGlobalData.FilePath = My.Application.Info.DirectoryPath & "\XML\"
            End If
        End If

        ' Pension YTD leaves lblDestination as it is; its file name was already built above.
        If PenYTDSS Then
            'Don't default the file location
        ElseIf FPSXML Or EPSXML Or LiabilitySpreadsheet Then
            lblDestination.Text = gobjGlobalData.FilePath
        ElseIf ExportHRToolkit Then
            ' The stripped company name is used here. No backslash is added before it because
            ' both possible Datafiles paths already end with one.
            gobjGlobalData.FileName = strCompanyName & " Employees " & Format(Now(), "ddMMyyyy") & ".csv"
            ' This label text is the exact path cmdImport_Click passes to HRToolkitCSVExport.
            lblDestination.Text = gobjGlobalData.FilePath & gobjGlobalData.FileName
        ElseIf EmployeeImport Or ImportHRToolkit Then
            ' Both import modes default to employee.csv in the chosen folder.
            gobjGlobalData.FileName = "employee.csv"
            strExportPath = gobjGlobalData.FilePath & "\" & gobjGlobalData.FileName
            lblDestination.Text = strExportPath
        Else
            ' Appends the company subfolder only when FilePath does not already end with it. For
            ' example, "D:\Exports\" with company Acme becomes "D:\Exports\Acme", while a saved
            ' "D:\Exports\Acme" is left unchanged.
            intPathLen = Len(txtCompany.Text)
            If RightString(gobjGlobalData.FilePath, intPathLen) <> txtCompany.Text Then
                If RightString(gobjGlobalData.FilePath, 1) = "\" Then
                    gobjGlobalData.FilePath = gobjGlobalData.FilePath & txtCompany.Text
                Else
                    gobjGlobalData.FilePath = gobjGlobalData.FilePath & "\" & txtCompany.Text
                End If
            End If
            strExportPath = gobjGlobalData.FilePath
        End If

        ' For employee import the full file path is shown only when employee.csv is actually
        ' there; otherwise the variant's saved import folder is shown, which can be empty.
        If EmployeeImport Then
            If Len(Dir(strExportPath)) > 0 Then
                lblDestination.Text = strExportPath
            Else
                'file does not already exist
                lblDestination.Text = gobjGlobalData.CurrentVariant.CSVEmployeeImportPath
            End If
        ElseIf ExportHRToolkit Or ImportHRToolkit Or FPSXML Or EPSXML Or LiabilitySpreadsheet Then
        ElseIf Len(strExportPath) > 0 Then
        Else
            lblDestination.Text = gobjGlobalData.CurrentVariant.CSVCompanyExportPath
        End If

PROC_EXIT:
        Exit Function

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmCSVEmployeeImport.Initialise"
        End If
        ' Passes the error up to frmCSVEmployeeImport_Load with this function named as the source,
        ' so the message shows where it came from.
        Err.Raise(Err.Number, Err.Source, Err.Description)
        Resume PROC_EXIT

    End Function

End Class
