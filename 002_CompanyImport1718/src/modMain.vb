Option Strict Off
Option Explicit On

Imports System.IO
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

''' <summary>
''' Startup, configuration, logging and validation helpers shared across the import. Most routines
''' re-raise errors with Source set to "modMain.&lt;routine&gt;".
''' </summary>
Module modMain

  'Main module for Company Import NORSAVEL
  'Written for VB .Net release
  '18 Aug 10

  'API call to get region specific settings
  Private Declare Function apiGetLocaleInfo Lib "kernel32" Alias "GetLocaleInfoA" (ByVal Locale As Integer, ByVal LCType As Integer, ByVal lpLCData As String, ByVal cchData As Integer) As Integer

  Public Enum qgPayFrequencyEnum
    qgPayFrequencyNone = 0
    qgPayFrequencyMonthly = 1
    qgPayFrequencyWeekly = 2
    qgPayFrequency2Weekly = 3
    qgPayFrequency4Weekly = 4
    qgPayFrequencyQuarterly = 5
    qgPayFrequencyHalfYearly = 6
    qgPayFrequencyAnnually = 7
  End Enum

  Public Enum qgPayStatus
    qgPayStatusOpened = 1
    qgPayStatusOpenandPaid = 2
    qgPayStatusClosed = 3
    qgPayStatusSuperseded = 4 'no longer used
    qgPayStatusClosedAndEmpChanged = 5
  End Enum

  Public Enum qgProRataCalculationTypeEnum
    qgProRataAnnualSalaryOver365Days = 0 'used
    qgProRataAnnualSalaryOver260WDays = 1
    qgProRataWDaysThisMonth = 2
  End Enum

  Private Const mstr_MODULE_NAME As String = "modMain"

  Private Const mlngMAXLEN As Short = 255 ' max length of strings

  ''' <summary>
  ''' Entry point. The form and both global objects are created before Initialise, because
  ''' Initialise fills gobjGlobalData, sets a property on gobjVELRERIX, and its log writes
  ''' update the form. The form is shown only when Initialise returns True. Any error reaches
  ''' Main_Err, which reports it, releases everything and ends the process.
  ''' </summary>
  Public Sub Main()
    On Error GoTo Main_Err
    gfrmMainObject = New frmMain
    gobjGlobalData = New clsGlobalData
    gobjVELRERIX = New VELRERIX.clsQTACBL
    If Initialise() Then
      gfrmMainObject.ShowDialog()
    End If
    Exit Sub

Main_Err:
    With Err()
      ' Pattern used by every handler in this module: Source is replaced only while it still
      ' equals the application title. The first routine to claim an error therefore keeps its name
      ' as the error is re-raised outward.
      If VB.UCase(.Source) = VB.UCase(My.Application.Info.Title) Then
        'If not then don't change it; leave it pointing at the original source of the raise
        .Source = "modMain.Main"
      End If
      DisplayErrorMessage(Err())
      'In some circumstances initialising of the program could fail and leave the XYZ folders intact
      'and the XYZ database unzipped all over the place
      TidyUp()
      End
    End With

  End Sub
  ''' <summary>
  ''' Puts all configuration into gobjGlobalData and opens the log. It returns True or raises; every
  ''' error except 429 is passed back to Main.
  ''' </summary>
  Private Function Initialise() As Boolean
    Dim colTempEntityNames As Collection
    Dim colAppEntityNames As Collection
    Dim strTargetPath As String = ""
    Dim strTargetDBName As String
    Dim blnOK As Boolean
    Dim intLoadCount As Integer
    Dim lngTaxYear As Long
    Dim PAYEX As BELDAVO.PAYEX

    On Error GoTo Initialise_Err

    ' Resolves to 2017, the first year of the 2017-18 tax year. The TaxYears list and the target
    ' name are built from it.
    lngTaxYear = CInt(VB.Left(CStr(2017), 4))
    strTargetDBName = ""
    intLoadCount = 0
    PAYEX = New BELDAVO.PAYEX

    'set primary tax year for solid lead
    ''20 Jul 2011 - Added PAYEX.PAYErr as WS Maint messages halting program
    With PAYEX
      ' TaxYear is set before NIC() runs, and the threshold flag is read only after it, from the
      ' same PAYEX instance.
      .TaxYear = lngTaxYear
      .PAYErr = 32767
      .NIC()
    End With
    '29 Aug 2006 - Flag whether STLimit is gtr or less equal primary threshold
    gobjGlobalData.STGreaterThanPT = PAYEX.NISecondaryThresholdGreaterThanPrimaryThreshold
    PAYEX = Nothing

    With gobjGlobalData
      .MigrationType = modEnums.qgMigrationTypeEnum.qgMigrationCreate
      .SourceAppType = modEnums.qgSourceAppTypeEnum.qgSourceGeneric
      ' Every branch sets every source field, so picking another branch leaves no values behind
      ' from a different source.
      Select Case modEnums.qgSourceTestEnum.qgSourceTorteTec2015
        Case modEnums.qgSourceTestEnum.qgSourceTorteTec2015
          .SourceAppName = "CSV Files " & CStr(2017)
          .SourceDBName = ""
          .SourceFolder = My.Application.Info.DirectoryPath & "\Company Import\"
          .SourceDBPassword = ""
          .SourceDBProvider = ""
          .SourceFiles = .SourceAppName & " Payroll Files"
          .SourceFileCo = "QGOLDCO.DTA"
          .SourceFileEmp = "TORTETEC02.EMP" 'migration data
          .SourceFilePay = "TORTETEC02.PAY" 'migration data
          .SourceFileUsr = "QGOLDUSR.DTA"
          .SourceFilePD = "QGOLDPD.DTA"
          .SourceFilePF = "QGOLDPF.DTA"
          .SourceFileGL = "QGOLDGL.DTA"
          .SourceFileINI = "payroll.INI"
          .SourceDepartmentQty = 100
          .SourceDivisionQty = 100
          .SourceLocationQty = 100

        Case modEnums.qgSourceTestEnum.qgSourceTorteTec
          .SourceAppName = "CSV Files " & CStr(2017)
          .SourceDBName = ""
          .SourceFolder = My.Application.Info.DirectoryPath & "\Company Import\"
          MsgBox("qgSourceTorteTec")
          .SourceDBPassword = ""
          .SourceDBProvider = ""

          .SourceFiles = .SourceAppName & " Payroll Files"
          .SourceFileCo = "QGOLDCO.DTA"
          .SourceFileEmp = "TORTETEC02.EMP" 'migration data
          .SourceFilePay = "TORTETEC02.PAY" 'migration data
          .SourceFileUsr = "QGOLDUSR.DTA"
          .SourceFilePD = "QGOLDPD.DTA"
          .SourceFilePF = "QGOLDPF.DTA"
          .SourceFileGL = "QGOLDGL.DTA"
          .SourceFileINI = "TORTETEC.INI"
          .SourceDepartmentQty = 100
          .SourceDivisionQty = 100
          .SourceLocationQty = 100

        Case modEnums.qgSourceTestEnum.qgSourceAccess
          .SourceAppName = "CSV Files" & CStr(2017)
          .SourceDBName = ""
          .SourceFolder = "C:\Program Files\" & .SourceAppName & "\"
          .SourceDBPassword = ""
          .SourceDBProvider = ""
          .SourceFiles = .SourceAppName & " Payroll Files"
          .SourceFileCo = "QGOLDCO.DTA"
          .SourceFileEmp = "TORTETEC02.EMP"
          .SourceFilePay = "TORTETEC02.PAY"
          .SourceFileUsr = "QGOLDUSR.DTA"
          .SourceFilePD = "QGOLDPD.DTA"
          .SourceFilePF = "QGOLDPF.DTA"
          .SourceFileGL = "QGOLDGL.DTA"
          .SourceFileINI = "TORTETEC.INI"
          .SourceDepartmentQty = 100
          .SourceDivisionQty = 100
          .SourceLocationQty = 100

        Case modEnums.qgSourceTestEnum.qgSourceSage3
          .SourceAppName = "Sage7"
          .SourceDBName = "SageData.mdb"
          .SourceFolder = "C:\Program Files\Sage\"
          .SourceDBPassword = "<SOURCE_DB_PASSWORD>"
          .SourceDBProvider = "Microsoft.Jet.OLEDB.4.0"
          .SourceFiles = .SourceAppName & " database"
          .SourceFileCo = ""
          .SourceFileEmp = ""
          .SourceFilePay = ""
          .SourceFileUsr = ""
          .SourceFilePD = ""
          .SourceFilePF = ""
          .SourceFileGL = ""
          .SourceFileINI = ""
          .SourceDepartmentQty = -1
          .SourceDivisionQty = -1
          .SourceLocationQty = -1

      End Select
      ' The INI lookups run before SetSourceFileNames and CreateLogFile. payroll.ini must exist in
      ' datafiles: if it is missing, GetINIFileString raises, and the error ends the program
      ' through Main. A missing or empty key leaves the target name or folder as "".
      blnOK = GetDatabaseName(strTargetDBName)
      ' For 2017 the short form is "1718", giving "NORSAVEL".
      .TargetAppName = "TALMEVIK" & MakeTaxYearString(2017, qgTaxYearFormatEnum.qgTaxYearShort)
      .TargetDBName = strTargetDBName
      blnOK = GetDatabasePath(strTargetPath)
      .TargetFolder = strTargetPath
      .TargetDBPassword = "<TARGET_DB_PASSWORD>"
      .TargetDBProvider = "Microsoft.Jet.OLEDB.4.0"
      .TargetFiles = .TargetAppName & " Database"

      ' Must come after the Select above, because it joins SourceFolder to each file name set
      ' there.
      SetSourceFileNames()

      colTempEntityNames = New Collection
      With colTempEntityNames
        .Add("TempBatchInput")
        .Add("TempBulkPayment")
        .Add("TempHolMaint")
        .Add("TempTaxCodeUplift")
      End With
      .TempEntityNames = colTempEntityNames
      colTempEntityNames = Nothing

      colAppEntityNames = New Collection
      With colAppEntityNames
        .Add("DepartmentCosting") 'leftover from GL
        .Add("AdditionDeduction")
        .Add("UserCompany") 'no columns
        .Add("CompanyMonth")
        .Add("CompanyWeek")
        .Add("CompanyTwoWeek")
        .Add("CompanyFourWeek")
        .Add("CompanyStandardGL")
        .Add("PeriodMonth")
        .Add("PeriodWeek")
        '29 May 12 - put in pay values when we create the pay repeat entities
        'It seems that EmployeeBF and EmployeeBFNI have different scope from other
        'pay repeat entities such as EmployeeAdditionDeduction.
        .Add("EmployeePensionFund")
        .Add("EmployeeAdditionDeduction")
        .Add("EmployeeBF")
        .Add("EmployeeBFNI")
        .Add("EmployeeAEO")
        .Add("Employee")
        .Add("PensionFund")
        .Add("Company")
        .Add("Division")
        .Add("Department")
        .Add("Location")
        .Add("GeneralLedger")
        .Add("LUTaxYear")
        .Add("LUPayFrequency")
        .Add("LUPaymentMethod")
        .Add("LUPayrollStatus")
        .Add("LUPensionSchemeType")
        .Add("LUVPDBName")
        .Add("LUBACSFileFormat")
        .Add("LUAEO")
        .Add("LUAEOIssuingBody")
        .Add("LUAEODeduction")
        .Add("User") 'no columns
        .Add("UserEmployee") 'no columns
        .Add("Configuration") 'general configuration
        .Add("Variant") 'fixed number of records
        .Add("BankAccount")
        .Add("Pay") 'no columns
        .Add("TaxCredit")
        .Add("PayTaxCredit") 'will become a 3D child of Pay for each payrun
        .Add("PayAdditionDeduction")
        .Add("PayPensionFund")
        .Add("PayAEO")
        .Add("LUNICode")
        .Add("FBIRegistration")
        .Add("Contact") 'no columns
        .Add("LUTitle")
        .Add("ErrorLog") 'empty
        .Add("Registration") 'empty - part of security process
        .Add("PrinterReport") 'of no use
        .Add("Printer") 'of no use
        .Add("Report") 'no columns
        .Add("ReportImportAnomaly") 'of no use
        .Add("ReportPayAnomaly") 'of no use
        .Add("LUBank")
      End With
      .AppEntityNames = colAppEntityNames
      colAppEntityNames = Nothing

      ' Seven entries, newest first, from "2017-2018" down to "2011-2012".
      .TaxYears = New Collection
      With .TaxYears
        .Add(MakeTaxYearString(lngTaxYear, qgTaxYearFormatEnum.qgTaxYearLong)) 'long form
        .Add(MakeTaxYearString(lngTaxYear - 1, qgTaxYearFormatEnum.qgTaxYearLong))
        .Add(MakeTaxYearString(lngTaxYear - 2, qgTaxYearFormatEnum.qgTaxYearLong))
        .Add(MakeTaxYearString(lngTaxYear - 3, qgTaxYearFormatEnum.qgTaxYearLong))
        .Add(MakeTaxYearString(lngTaxYear - 4, qgTaxYearFormatEnum.qgTaxYearLong))
        .Add(MakeTaxYearString(lngTaxYear - 5, qgTaxYearFormatEnum.qgTaxYearLong))
        .Add(MakeTaxYearString(lngTaxYear - 6, qgTaxYearFormatEnum.qgTaxYearLong))
      End With

      ' Must exist before CreateLogFile, which opens the log through this object.
      .FileSystem_Renamed = New Scripting.FileSystemObjectClass
      .ProblemCount = 0
      .CompanyCount = 0
      .EmployeeCount = 0
      .PayPeriodCount = 0

      ' Opens only the log. The anomalies file waits for the first failure.
      CreateLogFile()
    End With

    'This is a *** temporary *** measure prior to the introduction of 
    'an input form for the connection string
    gobjVELRERIX.TorteTecDatabaseType = 0
    Initialise = True

Initialise_Exit:
    Exit Function

Initialise_Err:
    With Err()
      Select Case Err.Number
        Case 429 'activeX component can't create object
          Dim pstrComponentFolder As String
          ' Dir on a folder path returns "" when the folder is missing or holds no files, and in
          ' that case the program folder is used.
          pstrComponentFolder = "c:\TALMEVIK DLLs\"
          'see if DLLs are in c:\TALMEVIK DLLs directory
          If VB.Dir(pstrComponentFolder) = vbNullString Then
            'if no TALMEVIK DLLs directory, try the current directory
            pstrComponentFolder = My.Application.Info.DirectoryPath & "\"
          End If

          ' Each 429 unregisters and re-registers PAYE1718.DLL with regsvr32, then Resume re-runs
          ' the statement that failed. On the sixth failure the error is shown and the program
          ' ends.
          intLoadCount = intLoadCount + 1
          If intLoadCount > 5 Then
            If VB.UCase(.Source) = "Company Import" Then
              'If not then don't change it; leave it pointing at the original source of the raise
              .Source = "modMain.Initialise"
            End If
            DisplayErrorMessage(Err())
            End
          Else
            'un- and re-register DLLs and try again
            Call Shell(GetSystemDir() & "\regsvr32.exe /u /s " & Chr(34) & pstrComponentFolder & "PAYE1718.DLL" & Chr(34), AppWinStyle.MinimizedFocus)
            Call Shell(GetSystemDir() & "\regsvr32.exe /s " & Chr(34) & pstrComponentFolder & "PAYE1718.DLL" & Chr(34), AppWinStyle.MinimizedFocus)
            Resume
          End If
        Case Else
          If VB.UCase(.Source) = "Company Import" Then
            'If not then don't change it; leave it pointing at the original source of the raise
            .Source = "modMain.Initialise"
          End If
          ' Any error other than 429 goes back to Main_Err.
          Err.Raise(Err.Number, .Source, Err.Description)
      End Select
    End With
  End Function

  ''' <summary>
  ''' Builds eight full paths in a fixed order: company, employee, pay, user, PD, PF, GL, INI. When
  ''' a file name is empty, as in the database branch, the entry is just the folder.
  ''' </summary>
  Public Function SetSourceFileNames() As Boolean
    Dim colSourceFileNames As Collection
    On Error GoTo SetSourceFileNames_Err

    colSourceFileNames = New Collection
    With gobjGlobalData
      colSourceFileNames.Add(.SourceFolder & .SourceFileCo)
      colSourceFileNames.Add(.SourceFolder & .SourceFileEmp)
      colSourceFileNames.Add(.SourceFolder & .SourceFilePay)
      colSourceFileNames.Add(.SourceFolder & .SourceFileUsr)
      colSourceFileNames.Add(.SourceFolder & .SourceFilePD)
      colSourceFileNames.Add(.SourceFolder & .SourceFilePF)
      colSourceFileNames.Add(.SourceFolder & .SourceFileGL)
      colSourceFileNames.Add(.SourceFolder & .SourceFileINI)
      .SourceFileNames = colSourceFileNames
    End With
    colSourceFileNames = Nothing

    SetSourceFileNames = True
    Exit Function

SetSourceFileNames_Err:
    With Err()
      If VB.UCase(.Source) = VB.UCase(My.Application.Info.Title) Then
        'If not then don't change it; leave it pointing at the original source of the raise
        .Source = "modMain.SetSourceFileNames"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Function

  ''' <summary>
  ''' Returns False only when the target folder and name are both empty, because strSourceFNF is
  ''' still "" at the comparison. Otherwise rblnTargetDBFound reports whether the database file
  ''' exists, and the result is True either way.
  ''' </summary>
  Public Function CheckFiles(ByRef rblnTargetDBFound As Boolean, ByRef rstrFilesNotFoundMsg As String) As Boolean
    Dim objFS As Scripting.FileSystemObject
    Dim strTargetFullPath As String
    Dim lngPos As Integer
    Dim strSourceFNF As String = ""
    Dim intDirs As Integer
    Dim blnOK As Boolean
    Dim blnTargetOK As Boolean

    Const pcstrCheckSourceDir As String = "Check that you have specified the correct Source Folder."
    Const pcstrCheckTargetDir As String = "Check that you have specified the correct Target Folder."
    Const pcstrCheckAllDirs As String = "Check that you have specified the correct Source and Target Folders."

    Dim strMessage As String

    On Error GoTo CheckFiles_Err

    objFS = New Scripting.FileSystemObjectClass

    strMessage = ""

    blnOK = True
    intDirs = 0
    blnTargetOK = True
    With gobjGlobalData
      'Is the Target folder still the program folder?
      strTargetFullPath = .TargetFolder & .TargetDBName
      If strSourceFNF = strTargetFullPath Then
        blnTargetOK = False
        strMessage = "The Target Folder must not be """ & .TargetFolder & """."
      Else
        rblnTargetDBFound = True

        lngPos = 0
        If Not objFS.FileExists(.TargetFolder & .TargetDBName) Then
          rblnTargetDBFound = False
        End If
      End If

    End With
    objFS = Nothing

    'set message to be displayed to user
    If strMessage <> vbNullString Then
      If (intDirs > 0) And (lngPos = 0) Then
        'bad source directory path
        strMessage = strMessage & vbCrLf & pcstrCheckSourceDir
      Else
        If (intDirs = 0) And (lngPos > 0) Then
          'bad target directory path
          strMessage = strMessage & vbCrLf & pcstrCheckTargetDir
        Else
          If (intDirs > 0) And (lngPos > 0) Then
            'bad source and target directories paths
            strMessage = strMessage & vbCrLf & pcstrCheckAllDirs
          End If
        End If
      End If
    End If

    rstrFilesNotFoundMsg = strMessage
    CheckFiles = blnOK And blnTargetOK
    Exit Function

CheckFiles_Err:
    With Err
      If VB.UCase(.Source) = VB.UCase(My.Application.Info.Title) Then
        'If not then don't change it; leave it pointing at the original source of the raise
        .Source = "modMain.CheckFiles"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Function

  ''' <summary>
  ''' Ends with TidyUp, which releases the form, both files and the global data. Afterwards the
  ''' callers end the program and must not use those objects.
  ''' </summary>
  Public Sub DisplayErrorMessage(ByVal vobjErr As ErrObject)

    Dim strMsg As String
    With vobjErr
      strMsg = "Problem description: " & Err().Description & vbCrLf & "Problem occurred in: " & .Source & vbCrLf & vbCrLf & "Please note this information then contact the help desk."
    End With
    If gobjGlobalData Is Nothing Then
      MsgBox(strMsg, MsgBoxStyle.Critical, My.Application.Info.Title)
    Else
      MsgBox(strMsg, MsgBoxStyle.Critical, My.Application.Info.Title)
    End If
    TidyUp()
  End Sub

  Public Sub DisplayMessageInformation(ByVal vstrMsg As String)
    On Error GoTo DisplayMessageInformation_Err

    MsgBox(vstrMsg, MsgBoxStyle.Information, My.Application.Info.Title)

DisplayMessageInformation_Exit:
    Exit Sub

DisplayMessageInformation_Err:
    With Err()
      If VB.UCase(.Source) = VB.UCase(My.Application.Info.Title) Then
        'If not then don't change it; leave it pointing at the original source of the raise
        .Source = "modMain.DisplayMessageInformation"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Sub

  Public Sub DisplayMessageExclamation(ByVal vstrMsg As String)
    On Error GoTo DisplayMessageExclamation_Err

    MsgBox(vstrMsg, MsgBoxStyle.Exclamation, My.Application.Info.Title)

DisplayMessageExclamation_Exit:
    Exit Sub

DisplayMessageExclamation_Err:
    With Err()
      If VB.UCase(.Source) = VB.UCase(My.Application.Info.Title) Then
        'If not then don't change it; leave it pointing at the original source of the raise
        .Source = "modMain.DisplayMessageExclamation"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Sub

  ''' <summary>
  ''' Returns the text after "KEY=" from the first line that starts with it, matched without regard
  ''' to case. Returns False when no line matches or the value is empty. The section name plays no
  ''' part, so the key can match in any section. "=" must follow the key directly: "DatabasePath =
  ''' C:\" does not match, and the value is not trimmed.
  ''' </summary>
  Public Function GetINIFileString(ByVal vstrFilename As String, ByVal vstrSectionName As String, ByVal vstrKeyName As String, ByRef rstrReturn As String) As Boolean
    'Pick up a string from an ini file

    '12 Aug 07 Use gstrINIFileName
    'programs that don't read standard ini filename will use gstrINIFileName
    '(all programs will set gstrINIFileName and write that same file in write
    'calls.)

    'swap input streams - PM 07 Mar 07 Use .Net 2005 System.IO stuff
    Dim strReadLine As String
    Dim sIniFileStream As StreamReader
    Dim lngKeyLen As Long
    Dim strTemp As String
    Dim blnFound As Boolean

    strTemp = ""
    lngKeyLen = 0
    ' The reader is opened before the Try and before File.Exists, so a missing file raises
    ' FileNotFoundException to the caller.
    sIniFileStream = New StreamReader(vstrFilename)
    vstrKeyName = vstrKeyName & "="
    lngKeyLen = vstrKeyName.Length

    Try

      If File.Exists(vstrFilename) Then
        While (sIniFileStream.Peek() <> -1)
          strReadLine = sIniFileStream.ReadLine()
          If strReadLine.Length >= lngKeyLen Then
            If VB.UCase(strReadLine.Substring(0, lngKeyLen)) = VB.UCase(vstrKeyName) Then
              rstrReturn = strReadLine.Substring(lngKeyLen)
              blnFound = True
              Exit While
            End If
          End If
        End While
      End If
    Catch ex As Exception
      Throw
    Finally
      sIniFileStream.Dispose()
      sIniFileStream.Close()
      sIniFileStream = Nothing

      ' rstrReturn is unchanged when no key matches, and the result is then False whatever the
      ' caller passed in.
      If blnFound AndAlso rstrReturn.ToString.Length > 0 Then
        'empty config value not encountered
        GetINIFileString = True
      Else
        GetINIFileString = False
      End If
    End Try

  End Function

  ''' <summary>
  ''' Sets rlngVariant from characters 9–12 of the PIN. A slice in neither list, or a PIN shorter
  ''' than 12 characters after trimming, gives qgVariantQtac. Returns True unless an error is
  ''' raised.
  ''' </summary>
  Public Function AnalysePIN(ByVal vstrTorteTec2003PIN As String, ByRef rlngVariant As qgVariantEnum) As Boolean
    '4 Sep 06 created
    'copied from PAY.frmPayGenMain.fraZero.txtPIN_LostFocus, 18 Jun 07
    'Analyse the TorteTec2003+ PIN

    'YYYYVVVVMBBBBEEEEE
    'V at 9-12 inclusive tells you which variant
    'If this returns 4251, 4501 or 4601 it is a Calnevo
    'If it returns 4012, 4052, 4102, 4252, 4502 or 4602 it is Garroro
    Dim strTest As String

    On Error GoTo AnalysePIN_Err

    ' The length test uses the trimmed PIN but Mid reads the untrimmed one, so leading spaces
    ' shift which characters are tested.
    If Len(VB.Trim(vstrTorteTec2003PIN)) >= 12 Then
      strTest = Mid(vstrTorteTec2003PIN, 9, 4)
      ' strTest is four characters and the lists are four-digit codes separated by "|", so a slice
      ' of digits can only match one whole listed code. The Calnevo list is tested first.
      If InStr("4251|4501|4601", strTest) > 0 Then
        rlngVariant = qgVariantEnum.qgVariantCalnevo
      Else
        If InStr("4012|4052|4102|4252|4502|4602", strTest) > 0 Then
          rlngVariant = qgVariantEnum.qgVariantKalamazoo
        Else
          rlngVariant = qgVariantEnum.qgVariantQtac
        End If
      End If
    Else
      rlngVariant = qgVariantEnum.qgVariantQtac
    End If

    AnalysePIN = True
    Exit Function

AnalysePIN_Err:
    With Err
      If VB.UCase(.Source) = VB.UCase(My.Application.Info.Title) Then
        'If not then don't change it; leave it pointing at the original source of the raise
        .Source = "modMain.AnalysePIN"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

  ''' <summary>
  ''' 2017 gives "2017-2018" in the long form and "1718" in the short form. Any other format value
  ''' gives "".
  ''' </summary>
  Public Function MakeTaxYearString(ByVal vlngTaxYear As Integer, ByVal vlngTaxYearFormat As qgTaxYearFormatEnum) As String
    '26 Oct 04 Extracted from frmCreateSJ
    Dim strTaxYear As String

    On Error GoTo MakeTaxYearString_Err

    strTaxYear = ""
    Select Case vlngTaxYearFormat
      Case qgTaxYearFormatEnum.qgTaxYearLong
        strTaxYear = CStr(vlngTaxYear) & "-" & CStr(vlngTaxYear + 1)
      Case qgTaxYearFormatEnum.qgTaxYearShort
        strTaxYear = Microsoft.VisualBasic.Right(CStr(vlngTaxYear), 2) & Microsoft.VisualBasic.Right(CStr(vlngTaxYear + 1), 2)
    End Select
    MakeTaxYearString = strTaxYear

MakeTaxYearString_Exit:
    Exit Function

MakeTaxYearString_Err:
    With Err()
      If VB.UCase(.Source) = VB.UCase(My.Application.Info.Title) Then
        'If not then don't change it; leave it pointing at the original source of the raise
        .Source = "modMain.MakeTaxYearString"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Function

  Public Function MakeLogFileName() As String
    '27 Aug 2010
    Dim strLogFileName As String

    On Error GoTo MakeLogFileName_Err

    strLogFileName = "TalmevikMigrationLog " & MakeStringFromDateTime() & ".txt"
    gobjGlobalData.LogFileName = strLogFileName
    MakeLogFileName = strLogFileName

    Exit Function

MakeLogFileName_Err:
    With Err
      If VB.UCase(.Source) = VB.UCase(My.Application.Info.Title) Then
        'If not then don't change it; leave it pointing at the original source of the raise
        .Source = "modMain.MakeLogFileName"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Function

  Public Function MakeProblemsFileName() As String
    '27 Nov 2005
    Dim strLogFileName As String

    On Error GoTo MakeProblemsFileName_Err

    strLogFileName = "TalmevikMigrationAnomalies " & MakeStringFromDateTime() & ".txt"
    ' This also replaces LogFileName with the anomalies file name. The log stream itself stays
    ' open.
    gobjGlobalData.LogFileName = strLogFileName
    MakeProblemsFileName = strLogFileName

MakeProblemsFileName_Exit:
    Exit Function

MakeProblemsFileName_Err:
    With Err
      If VB.UCase(.Source) = VB.UCase(My.Application.Info.Title) Then
        'If not then don't change it; leave it pointing at the original source of the raise
        .Source = "modMain.MakeProblemsFileName"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Function

  ''' <summary>
  ''' The result is used in file names, so it contains no colons or slashes: 21 Mar 2018 at 14:05:02
  ''' gives "On 20180321 At 140502". Two files made in the same second get the same name, and
  ''' CreateTextFile then overwrites the first.
  ''' </summary>
  Public Function MakeStringFromDateTime() As String
    Dim strString As String

    On Error GoTo MakeStringFromDateTime_Err

    strString = "On " & VB6.Format(Microsoft.VisualBasic.Year(Microsoft.VisualBasic.DateAndTime.Today), "0000") _
            & VB6.Format(Microsoft.VisualBasic.Month(Microsoft.VisualBasic.DateAndTime.Today), "00") _
            & VB6.Format(Microsoft.VisualBasic.Day(Microsoft.VisualBasic.DateAndTime.Today), "00") _
            & " At " _
            & VB6.Format(Microsoft.VisualBasic.Hour(Microsoft.VisualBasic.TimeOfDay), "00") _
            & VB6.Format(Microsoft.VisualBasic.Minute(Microsoft.VisualBasic.TimeOfDay), "00") _
            & VB6.Format(Microsoft.VisualBasic.Second(Microsoft.VisualBasic.TimeOfDay), "00")
    MakeStringFromDateTime = strString

    Exit Function

MakeStringFromDateTime_Err:
    With Err
      If VB.UCase(.Source) = VB.UCase(My.Application.Info.Title) Then
        'If not then don't change it; leave it pointing at the original source of the raise
        .Source = "modMain.MakeStringFromDateTime"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Function

  Public Function MakeStringFromPayStatus(ByVal vlngPayStatus As Integer) As String
    '17 May 2010
    Dim strPayStatus As String

    On Error GoTo MakeStringFromPayStatus_Err

    Select Case vlngPayStatus
      Case 0
        strPayStatus = "Not yet processed"
      Case 1
        strPayStatus = "Pre-calculation"
      Case 2
        strPayStatus = "Post-calculation"
      Case 3
        strPayStatus = "Closed"
      Case Else
        strPayStatus = "Unknown"
    End Select
    MakeStringFromPayStatus = strPayStatus

    Exit Function

MakeStringFromPayStatus_Err:
    With Err
      If VB.UCase(.Source) = VB.UCase(My.Application.Info.Title) Then
        'If not then don't change it; leave it pointing at the original source of the raise
        .Source = "modMain.MakeStringFromPayStatus"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Function

  ''' <summary>
  ''' Collection items are numbered from 1. An empty collection adds "(None)" so that SelectedIndex
  ''' 0 always refers to an item; a Nothing collection raises.
  ''' </summary>
  Public Function PopulateListBox(ByRef robjListBox As System.Windows.Forms.ListBox, ByVal vcolList As Collection) As Boolean
    Dim lngCount As Integer

    On Error GoTo PopulateListBox_Err

    With robjListBox
      .Items.Clear()
      If vcolList.Count > 0 Then
        For lngCount = 1 To vcolList.Count
          .Items.Add(vcolList.Item(lngCount))
        Next
      Else
        .Items.Add("(None)")
      End If
      .SelectedIndex = 0
    End With

    PopulateListBox = True
    Exit Function

PopulateListBox_Err:
    With Err()
      If VB.UCase(.Source) = VB.UCase(My.Application.Info.Title) Then
        'If not then don't change it; leave it pointing at the original source of the raise
        .Source = "modMain.PopulateListBox"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Function

  Public Function CreateLogFile() As Boolean
    '26 Oct 04
    Dim strFileName As String
    Dim strPath As String

    On Error GoTo CreateLogFile_Err

    With gobjGlobalData
      ' The datafiles folder under the program folder must already exist. Passing True to
      ' CreateTextFile replaces any file of the same name.
      strPath = TerminatePath(My.Application.Info.DirectoryPath) & "datafiles\"
      strFileName = strPath & MakeLogFileName()
      .LogFileTextStream = .FileSystem_Renamed.CreateTextFile(strFileName, True)
    End With

    CreateLogFile = True
    Exit Function

CreateLogFile_Err:
    With Err
      If VB.UCase(.Source) = VB.UCase(My.Application.Info.Title) Then
        'If not then don't change it; leave it pointing at the original source of the raise
        .Source = "modMain.CreateLogFile"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Function

  ''' <summary>
  ''' Reads the company and employee counts from labels on the main form, so those labels should be
  ''' filled before it is called. It finishes by logging "Start Application" as a success.
  ''' </summary>
  Public Function WriteLogFileHeader() As Boolean
    '26 Oct 04
    Dim strText As String

    On Error GoTo WriteLogFileHeader_Err

    With gobjGlobalData
      strText = New String("-"c, 79)
      .LogFileTextStream.WriteLine(strText)
      strText = "TALMEVIK Data Migration utility"
      .LogFileTextStream.WriteLine(strText)
      strText = "(C) Talmevik Solutions Ltd 2001-2003"
      .LogFileTextStream.WriteLine(strText)
      .LogFileTextStream.WriteBlankLines(1)

      strText = New String("-"c, 79)
      .LogFileTextStream.WriteLine(strText)
      strText = "Log File"
      .LogFileTextStream.WriteLine(strText)
      strText = New String("-"c, 79)
      .LogFileTextStream.WriteLine(strText)
      .LogFileTextStream.WriteBlankLines(1)
      strText = "Date/time    : " & VB6.Format(Microsoft.VisualBasic.DateAndTime.Today, "dd MMM yyyy") & ", " & VB6.Format(Microsoft.VisualBasic.DateAndTime.TimeOfDay, "hh:mm")
      .LogFileTextStream.WriteLine(strText)
      .LogFileTextStream.WriteBlankLines(1)

      strText = "Data source  : " & .SourceAppName & " in " & .SourceFolder
      .LogFileTextStream.WriteLine(strText)
      strText = "             : " & gfrmMainObject.lblCompanyQty.Text & " Company records"
      .LogFileTextStream.WriteLine(strText)
      strText = "             : " & gfrmMainObject.lblEmployeeQty.Text & " Employee records"
      .LogFileTextStream.WriteLine(strText)

      .LogFileTextStream.WriteBlankLines(1)
      strText = "Data target  : " & .TargetAppName & " in " & .TargetFolder
      .LogFileTextStream.WriteLine(strText)
      Select Case gobjGlobalData.MigrationType
        Case modEnums.qgMigrationTypeEnum.qgMigrationCreate
          strText = "             : " & "New (no existing data)"
        Case modEnums.qgMigrationTypeEnum.qgMigrationAppend
          strText = "             : " & "Already contains payroll data"
      End Select
      .LogFileTextStream.WriteLine(strText)

      .LogFileTextStream.WriteBlankLines(1)
      strText = New String("-"c, 79)
      .LogFileTextStream.WriteLine(strText)
      strText = "Time        Action                              Result"
      .LogFileTextStream.WriteLine(strText)
      strText = New String("-"c, 79)
      .LogFileTextStream.WriteLine(strText)
    End With

    WriteToFile("Start Application")
    WriteLogFileHeader = True

WriteLogFileHeader_Exit:
    Exit Function

WriteLogFileHeader_Err:
    With Err()
      If VB.UCase(.Source) = VB.UCase(My.Application.Info.Title) Then
        'If not then don't change it; leave it pointing at the original source of the raise
        .Source = "modMain.WriteLogFileHeader"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Function

  Public Function WriteLogFileFooter() As Boolean
    '26 Oct 04
    Dim strText As String

    On Error GoTo WriteLogFileFooter_Err

    With gobjGlobalData
      .LogFileTextStream.WriteBlankLines(1)
      strText = "End of log file"
      .LogFileTextStream.WriteLine(strText)
    End With

    WriteLogFileFooter = True

WriteLogFileFooter_Exit:
    Exit Function

WriteLogFileFooter_Err:
    With Err()
      If VB.UCase(.Source) = VB.UCase(My.Application.Info.Title) Then
        'If not then don't change it; leave it pointing at the original source of the raise
        .Source = "modMain.WriteLogFileFooter"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Function
  ''' <summary>
  ''' Returns True for 8 or 9 characters made of a listed two-letter prefix and six digits. A 9th
  ''' character must be an upper-case A, B, C, D or a space; 8 characters need no suffix.
  ''' "AB123456C" and "AB123456" pass; "ab123456C" fails.
  ''' </summary>
  Public Function IsValidNINumber(ByVal vstrNINumber As String) As Boolean
    'Copied from TorteTec32 32002 14 Apr 04
    'Routine to check validity of national insurance number.
    'Needs revised for NI numbers issued from July 1997 onwards
    '15 Apr 04 Checked validity of AA, AE and CH codes
    'from http://www.inlandrevenue.gov.uk/rates/nimain.htm
    'Checks the format of a national insurance number.
    'If the value passed in is not empty, compares it against the format
    'criteria and returns True if it matches.
    On Error GoTo CheckNIFormat_Err

    Dim intPos As Integer
    Dim blnOK As Boolean

    'Assume ok till proved otherwise
    blnOK = True

    'If the length is not 8 or 9, it's gotta be wrong.
    If (Len(vstrNINumber) < 8) Or (Len(vstrNINumber) > 9) Then
      blnOK = False

    Else
      'Check for two valid letters.
      For intPos = 1 To 2
        ' ValidAlpha upper-cases only for its own test, so lower-case letters pass here. The
        ' prefix lookup below is case sensitive and rejects them.
        If ValidAlpha(Asc(Mid(vstrNINumber, intPos, 1)), True, False) = 0 Then
          blnOK = False
          GoTo CheckNIFormat_Exit

        End If
      Next intPos

      'Check for 6 valid digits.
      For intPos = 1 To 6
        ' Positions 3–8 are checked with signs not allowed, so ValidDigit returns non-zero only
        ' for digits there.
        If ValidDigit(Asc(Mid(vstrNINumber, 2 + intPos, 1)), False, False) = 0 Then
          blnOK = False
          GoTo CheckNIFormat_Exit

        End If
      Next intPos

      'Check for a valid prefix.
      If InStr(1, "AA|AB|AE|AH|AK|AL|AM|AP|AR|AS|AT|AW|AX|AY|AZ|BA|BB|BE|BH|BK|BL|BM|BT|CA|CB|CE|CH|CK|CL|CR|EA|EB|EE|EH|EK|EL|EM|EP|ER|ES|ET|EW|EX|EY|EZ|GY|HA|HB|HE|HH|HK|HL|HM|HP|HR|HS|HT|HW|HX|HY|HZ|JA|JB|JC|JE|JG|JH|JJ|JK|JL|JM|JN|JP|JR|JS|JT|JW|JX|JY|JZ|KA|KB|KE|KH|KK|KL|KM|KP|KR|KS|KT|KW|KX|KY|KZ|LA|LB|LE|LH|LK|LL|LM|LP|LR|LS|LT|LW|LX|LY|LZ|MA|MW|MX|NA|NB|NE|NH|NL|NM|NP|NR|NS|NW|NX|NY|NZ|OA|OB|OE|OH|OK|OL|OM|OP|OR|OS|OX|PA|PB|PC|PE|PG|PH|PJ|PK|PL|PM|PN|PP|PR|PS|PT|PW|PX|PY|RA|RB|RE|RH|RK|RM|RP|RR|RS|RT|RW|RX|RY|RZ|SA|SB|SC|SE|SG|SH|SJ|SK|SL|SM|SN|SP|SR|SS|ST|SW|SX|SY|SZ|TA|TB|TE|TH|TK|TL|TM|TP|TR|TS|TT|TW|TX|TY|TZWA|WB|WE|WK|WL|WM|WP|YA|YB|YE|YH|YK|YL|YM|YP|YR|YS|YT|YW|YX|YY|YZ|ZA|ZB|ZE|ZH|ZK|ZL|ZM|ZP|ZR|ZS|ZT|ZW|ZX|ZY|", Left(vstrNINumber, 2)) = 0 Then
        blnOK = False
      Else
        If Left(vstrNINumber, 2) = "TN" Then

          'Pick up final letter for temporary NI number
          If Not (Right(vstrNINumber, 1) = "M" Or Right(vstrNINumber, 1) = "F" Or Right(vstrNINumber, 1) = Chr(32)) Then
            blnOK = False
            GoTo CheckNIFormat_Exit
          End If
          'Generated 9 digit numbers for temp. NIs are DDMMYYXXD (XXD is a generated serial number with
          If Not IsDate(Mid(vstrNINumber, 3, 2) & Chr(32) & "/" & Mid(vstrNINumber, 5, 2) & Chr(32) & "/" & Mid(vstrNINumber, 7, 2)) Then
            blnOK = False
          End If
        Else

          'Pick up final letter for permanent NI number
          If Not (Len(vstrNINumber) = 8 Or Right(vstrNINumber, 1) = "A" Or Right(vstrNINumber, 1) = "B" Or Right(vstrNINumber, 1) = "C" Or Right(vstrNINumber, 1) = "D" Or Right(vstrNINumber, 1) = Chr(32)) Then
            blnOK = False
          End If
        End If
      End If
    End If

CheckNIFormat_Exit:
    IsValidNINumber = blnOK
    Exit Function

CheckNIFormat_Err:
    With Err()
      If UCase(.Source) = "Company Import" Then
        'If not then don't change it; leave it pointing at the original source of the raise
        .Source = "modMain.IsValidNINumber"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Function

  ''' <summary>
  ''' Writes an anomaly for each rule broken. It returns False after the married-woman or under-16
  ''' check fails, unless a later over-age branch sets True again. rstrNiCode is ByRef: for a man
  ''' over the age limit or a retired woman, a lower-case "c" becomes "C" in the caller's variable.
  ''' </summary>
  Public Function NICodeValidation(ByRef rstrNiCode As String, ByVal vstrCurTaxCode As String, ByVal vstrDOB As String, _
                ByVal vstrMaritalStatus As String, ByVal vstrGender As String, ByVal vstrStaffNo As String, _
                ByVal vstrSurname As String) As Boolean

    'Revised 19 Apr 10 to use GL water
    'NI code validation
    '02 Apr 10
    'Notes:
    'Married women retain 'B' rate; divorced ones may too if continuous employment
    'maintained.
    'NI letter is needed for validation which may happen later.
    'The rest gets wrecked from here on, so don't use this method until validation
    'is required.  If employee had received a 'C' rate letter due to being widowed
    'and the widow was still married, blank or divorced post migration, the rate
    'letter should then be 'A'.
    Dim clsLUNICode As VELRERIX.clsLUNICodes
    Dim blnOK As Boolean
    '19 Apr 2010 - added GL comparison components
    Dim datPresent As System.DateTime
    Dim junk As Double
    Dim datPDate As System.DateTime

    On Error GoTo NICodeValidation_Err

    blnOK = True
    clsLUNICode = New VELRERIX.clsLUNICodes

    ' The letters are compared exactly, so lower-case "b", "e" or "g" skip this check. Gender must
    ' be exactly "M", "Male", "F" or "Female". Any other spelling or case passes without an
    ' anomaly, and so does a female whose marital status is anything other than "Divorced" or
    ' "Single", blank included.
    If (rstrNiCode = "B") Or (rstrNiCode = "E") Or (rstrNiCode = "G") Then
      'validate Married Woman's NI reduced rate letter codes
      'Marital status and gender has to be female married or (female or male) divorced
      If vstrGender = "M" Or vstrGender = "Male" Or _
              ((vstrGender = "F" Or vstrGender = "Female") And ((vstrMaritalStatus = "Divorced") Or (vstrMaritalStatus = "Single"))) Then
        WriteToFile("Gender and/or Marital Status are incompatible with Married Woman's reduced rate NI Contribution letter. - " & vstrStaffNo & " " & vstrSurname & " , " & rstrNiCode, False)
        blnOK = False
      End If
    End If

    'Only want to check this if there is an NI Code already and a DOB has been supplied
    If (vstrDOB <> DateEmpty()) And (vstrDOB <> vbNullString) Then
      ' An empty DOB, or one equal to DateEmpty() (the untouched text of a masked date field),
      ' skips all the age checks.
      datPresent = Microsoft.VisualBasic.DateAndTime.Now
      junk = datPresent.ToOADate()
      ' vstrDOB is parsed with the current culture. A value that is not a date raises, and the
      ' handler re-raises it to the caller.
      datPDate = DateSerial(Year(vstrDOB), Month(vstrDOB), DatePart(DateInterval.Day, CDate(vstrDOB)))

      ' OA dates count days, so the subtraction gives the age in days. Comparing the two
      ' FromOADate values is the same as comparing day counts. 5840 is 16 × 365 and leaves out
      ' leap days. Someone born 1 Jan 2002 is 5844 days old on 1 Jan 2018, so anyone reaching 5840
      ' days is treated as 16 or over a few days before the calendar birthday.
      If System.DateTime.FromOADate(junk - datPDate.ToOADate()) < System.DateTime.FromOADate(5840) Then 'Under 16
        If rstrNiCode <> "X" Then
          'NIx Under 16
          WriteToFile("NI Code Letter should be X if employee is under 16 years old" & vstrStaffNo & " " & vstrSurname & " , " & rstrNiCode, False)
          blnOK = False
        End If
      Else

        If (vstrGender = "M" Or vstrGender = "Male") Then

          'If male is 65 or over he cannot be contracted out
          datPDate = DateSerial(Year("06/04/2017"), Month("06/04/2017"), DatePart(DateInterval.Day, CDate("06/04/2017")))
          junk = datPDate.ToOADate()
          datPresent = DateSerial(Year(vstrDOB), Month(vstrDOB), DatePart(DateInterval.Day, CDate(vstrDOB)))

          ' 23725 is 65 × 365 days, measured to the fixed 06/04/2017 rather than to today. That
          ' literal is parsed with the current culture, so it means 6 April only where dates are
          ' read day first. With the 16 leap days in that span, a birth on 6 Apr 1952 gives 23741
          ' days, and anyone born on or before 21 Apr 1952 exceeds the limit.
          If (System.DateTime.FromOADate(junk - datPresent.ToOADate()) > System.DateTime.FromOADate(23725)) Then 'age = 65
            'NIC should not be contracted out
            If InStr(1, "CT", vstrCurTaxCode) = 0 Then 'not a 'C' employee

              ' The If above searches for the tax code inside "CT". It is non-zero for "C", "T"
              ' and "CT", and also for an empty tax code, because InStr returns the start position
              ' when the sought string is empty. Only other tax codes get here. The Case
              ' comparison is case sensitive, so only a lower-case "c" is rewritten; an upper-case
              ' "C" matches no case and is left as it is.
              Select Case rstrNiCode
                Case "c"
                  'contracted qualifying earnings factor in employer contributions
                  'change to non-contracted out, qualifying earnings factor contributions.
                  rstrNiCode = "C"
                  WriteToFile("Employee is over state retirement age and therefore the NI code has been changed to C - NOT contracted out" & vstrStaffNo & vstrSurname & " , " & rstrNiCode, False)
                  ' Setting True here replaces any False left by the married-woman check above, so
                  ' the return value no longer reflects that check. Its message is still in the
                  ' anomalies file.
                  blnOK = True
                ' These letters are only reported; rstrNiCode keeps its value.
                Case "A", "B", "D", "E", "F", "G", "J", "L", "S"
                  WriteToFile("Employee is over state retirement age and cannot have a NI code of " & rstrNiCode & ". Please check the NI code and correct it." & vstrStaffNo & vstrSurname & " , " & rstrNiCode, False)
                  blnOK = True

              End Select

            End If

          End If

        Else

          ' A woman is judged against today's date through FemaleIsRetired, whereas the male check
          ' above uses the fixed 6 April 2017.
          If ((vstrGender = "F") Or (vstrGender = "Female")) Then
            'If Female qualifies for reduction in age
            'Is she over state retirement age?
            If FemaleIsRetired(CDate(vstrDOB), Microsoft.VisualBasic.DateAndTime.Now) Then
              'we should really test if _4 is now equal to C0, if CO offset against NI
              If InStr(1, "CT", vstrCurTaxCode) = 0 Then 'if CO then not a 'C' or 'T' employee
                Select Case rstrNiCode
                  Case "c"
                    'contracted qualifying earnings factor in employer contributions
                    'change to non-contracted out, qualifying earnings factor contributions.
                    rstrNiCode = "C"
                    WriteToFile("Employee is over state retirement age and therefore the NI code has been changed to C - NOT contracted out" & vstrStaffNo & vstrSurname & " , " & rstrNiCode, False)
                    blnOK = True
                  Case "A", "B", "D", "E", "F", "G", "J", "L", "S"

                    WriteToFile("Employee is over state retirement age and cannot have an NI code of " & rstrNiCode & ". Please check the NI code and correct it." & vstrStaffNo & vstrSurname & " , " & rstrNiCode, False)
                    blnOK = True

                End Select

              End If

            End If

          End If

        End If

      End If

    End If

NICodeValidation_Exit:
    NICodeValidation = blnOK
    Exit Function

NICodeValidation_Err:
    With Err()
      If UCase(.Source) = "Company Import" Then
        'If not then don't change it; leave it pointing at the original source of the raise
        .Source = "modMain.NICodeValidation"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Function

  ''' <summary>
  ''' Returns True when a woman born on vdtmDOB has reached state pension age by vdtmPensionDate. A
  ''' birth before 6 Apr 1950 always counts as retired. Later births fall into monthly bands, each
  ''' with its own qualifying date, and births after 5 Apr 1959 match no band and give False.
  ''' </summary>
  Public Function FemaleIsRetired(ByVal vdtmDOB As System.DateTime, ByVal vdtmPensionDate As System.DateTime) As Boolean
    '25 Apr 2010
    On Error GoTo FemaleIsRetired_Err

    ' Every CDate literal in this function is parsed by the current culture, so the dates are read
    ' as day/month only under a day-first setting such as the UK one.
    FemaleIsRetired = False
    'If Female qualifies for reduction in age
    If vdtmDOB < CDate("06/04/1950") Then
      FemaleIsRetired = True
    Else
      ' True is set before the Select, so each matching Case needs no body. Only Case Else sets
      ' False. That includes a DOB that falls in a band whose qualifying date has not yet been
      ' reached, because the whole And expression then fails.
      FemaleIsRetired = True
      ' Select Case True takes the first Case whose expression is true. Each band runs from the
      ' 6th of one month to the 5th of the next, and the qualifying date moves two months per
      ' band. For example, a birth on 1 Mar 1952 falls in 06/02/1952–05/03/1952 and counts as
      ' retired from 6 Jan 2014.
      Select Case True
        Case vdtmDOB >= CDate("06/04/1950") And vdtmDOB <= CDate("05/05/1950") And vdtmPensionDate >= CDate("06/05/2010")
        Case vdtmDOB >= CDate("06/05/1950") And vdtmDOB <= CDate("05/06/1950") And vdtmPensionDate >= CDate("06/07/2010")
        Case vdtmDOB >= CDate("06/06/1950") And vdtmDOB <= CDate("05/07/1950") And vdtmPensionDate >= CDate("06/09/2010")
        Case vdtmDOB >= CDate("06/07/1950") And vdtmDOB <= CDate("05/08/1950") And vdtmPensionDate >= CDate("06/11/2010")
        Case vdtmDOB >= CDate("06/08/1950") And vdtmDOB <= CDate("05/09/1950") And vdtmPensionDate >= CDate("06/01/2011")
        Case vdtmDOB >= CDate("06/09/1950") And vdtmDOB <= CDate("05/10/1950") And vdtmPensionDate >= CDate("06/03/2011")
        Case vdtmDOB >= CDate("06/10/1950") And vdtmDOB <= CDate("05/11/1950") And vdtmPensionDate >= CDate("06/05/2011")
        Case vdtmDOB >= CDate("06/11/1950") And vdtmDOB <= CDate("05/12/1950") And vdtmPensionDate >= CDate("06/07/2011")
        Case vdtmDOB >= CDate("06/12/1950") And vdtmDOB <= CDate("05/01/1951") And vdtmPensionDate >= CDate("06/09/2011")
        Case vdtmDOB >= CDate("06/01/1951") And vdtmDOB <= CDate("05/02/1951") And vdtmPensionDate >= CDate("06/11/2011")
        Case vdtmDOB >= CDate("06/02/1951") And vdtmDOB <= CDate("05/03/1951") And vdtmPensionDate >= CDate("06/01/2012")
        Case vdtmDOB >= CDate("06/03/1951") And vdtmDOB <= CDate("05/04/1951") And vdtmPensionDate >= CDate("06/03/2012")
        Case vdtmDOB >= CDate("06/04/1951") And vdtmDOB <= CDate("05/05/1951") And vdtmPensionDate >= CDate("06/05/2012")
        Case vdtmDOB >= CDate("06/05/1951") And vdtmDOB <= CDate("05/06/1951") And vdtmPensionDate >= CDate("06/07/2012")
        Case vdtmDOB >= CDate("06/06/1951") And vdtmDOB <= CDate("05/07/1951") And vdtmPensionDate >= CDate("06/09/2012")
        Case vdtmDOB >= CDate("06/07/1951") And vdtmDOB <= CDate("05/08/1951") And vdtmPensionDate >= CDate("06/11/2012")
        Case vdtmDOB >= CDate("06/08/1951") And vdtmDOB <= CDate("05/09/1951") And vdtmPensionDate >= CDate("06/01/2013")
        Case vdtmDOB >= CDate("06/09/1951") And vdtmDOB <= CDate("05/10/1951") And vdtmPensionDate >= CDate("06/03/2013")
        Case vdtmDOB >= CDate("06/10/1951") And vdtmDOB <= CDate("05/11/1951") And vdtmPensionDate >= CDate("06/05/2013")
        Case vdtmDOB >= CDate("06/11/1951") And vdtmDOB <= CDate("05/12/1951") And vdtmPensionDate >= CDate("06/07/2013")
        Case vdtmDOB >= CDate("06/12/1951") And vdtmDOB <= CDate("05/01/1952") And vdtmPensionDate >= CDate("06/09/2013")
        Case vdtmDOB >= CDate("06/01/1952") And vdtmDOB <= CDate("05/02/1952") And vdtmPensionDate >= CDate("06/11/2013")
        Case vdtmDOB >= CDate("06/02/1952") And vdtmDOB <= CDate("05/03/1952") And vdtmPensionDate >= CDate("06/01/2014")
        Case vdtmDOB >= CDate("06/03/1952") And vdtmDOB <= CDate("05/04/1952") And vdtmPensionDate >= CDate("06/03/2014")
        Case vdtmDOB >= CDate("06/04/1952") And vdtmDOB <= CDate("05/05/1952") And vdtmPensionDate >= CDate("06/05/2014")
        Case vdtmDOB >= CDate("06/05/1952") And vdtmDOB <= CDate("05/06/1952") And vdtmPensionDate >= CDate("06/07/2014")
        Case vdtmDOB >= CDate("06/06/1952") And vdtmDOB <= CDate("05/07/1952") And vdtmPensionDate >= CDate("06/09/2014")
        Case vdtmDOB >= CDate("06/07/1952") And vdtmDOB <= CDate("05/08/1952") And vdtmPensionDate >= CDate("06/11/2014")
        Case vdtmDOB >= CDate("06/08/1952") And vdtmDOB <= CDate("05/09/1952") And vdtmPensionDate >= CDate("06/01/2015")
        Case vdtmDOB >= CDate("06/09/1952") And vdtmDOB <= CDate("05/10/1952") And vdtmPensionDate >= CDate("06/03/2015")
        Case vdtmDOB >= CDate("06/10/1952") And vdtmDOB <= CDate("05/11/1952") And vdtmPensionDate >= CDate("06/05/2015")
        Case vdtmDOB >= CDate("06/11/1952") And vdtmDOB <= CDate("05/12/1952") And vdtmPensionDate >= CDate("06/07/2015")
        Case vdtmDOB >= CDate("06/12/1952") And vdtmDOB <= CDate("05/01/1953") And vdtmPensionDate >= CDate("06/09/2015")
        Case vdtmDOB >= CDate("06/01/1953") And vdtmDOB <= CDate("05/02/1953") And vdtmPensionDate >= CDate("06/11/2015")
        Case vdtmDOB >= CDate("06/02/1953") And vdtmDOB <= CDate("05/03/1953") And vdtmPensionDate >= CDate("06/01/2016")
        Case vdtmDOB >= CDate("06/03/1953") And vdtmDOB <= CDate("05/04/1953") And vdtmPensionDate >= CDate("06/03/2016")
        Case vdtmDOB >= CDate("06/04/1953") And vdtmDOB <= CDate("05/05/1953") And vdtmPensionDate >= CDate("06/05/2016")
        Case vdtmDOB >= CDate("06/05/1953") And vdtmDOB <= CDate("05/06/1953") And vdtmPensionDate >= CDate("06/07/2016")
        Case vdtmDOB >= CDate("06/06/1953") And vdtmDOB <= CDate("05/07/1953") And vdtmPensionDate >= CDate("06/09/2016")
        Case vdtmDOB >= CDate("06/07/1953") And vdtmDOB <= CDate("05/08/1953") And vdtmPensionDate >= CDate("06/11/2016")
        Case vdtmDOB >= CDate("06/08/1953") And vdtmDOB <= CDate("05/09/1953") And vdtmPensionDate >= CDate("06/01/2017")
        Case vdtmDOB >= CDate("06/09/1953") And vdtmDOB <= CDate("05/10/1953") And vdtmPensionDate >= CDate("06/03/2017")
        Case vdtmDOB >= CDate("06/10/1953") And vdtmDOB <= CDate("05/11/1953") And vdtmPensionDate >= CDate("06/05/2017")
        Case vdtmDOB >= CDate("06/11/1953") And vdtmDOB <= CDate("05/12/1953") And vdtmPensionDate >= CDate("06/07/2017")
        Case vdtmDOB >= CDate("06/12/1953") And vdtmDOB <= CDate("05/01/1954") And vdtmPensionDate >= CDate("06/09/2017")
        Case vdtmDOB >= CDate("06/01/1954") And vdtmDOB <= CDate("05/02/1954") And vdtmPensionDate >= CDate("06/11/2017")
        Case vdtmDOB >= CDate("06/02/1954") And vdtmDOB <= CDate("05/03/1954") And vdtmPensionDate >= CDate("06/01/2018")
        Case vdtmDOB >= CDate("06/03/1954") And vdtmDOB <= CDate("05/04/1954") And vdtmPensionDate >= CDate("06/03/2018")

        Case vdtmDOB >= CDate("06/04/1953") And vdtmDOB <= CDate("05/05/1953") And vdtmPensionDate >= CDate("06/05/2016")
        Case vdtmDOB >= CDate("06/05/1953") And vdtmDOB <= CDate("05/06/1953") And vdtmPensionDate >= CDate("06/07/2016")
        Case vdtmDOB >= CDate("06/06/1953") And vdtmDOB <= CDate("05/07/1953") And vdtmPensionDate >= CDate("06/09/2016")
        Case vdtmDOB >= CDate("06/07/1953") And vdtmDOB <= CDate("05/08/1953") And vdtmPensionDate >= CDate("06/11/2016")
        Case vdtmDOB >= CDate("06/08/1953") And vdtmDOB <= CDate("05/09/1953") And vdtmPensionDate >= CDate("06/01/2017")
        Case vdtmDOB >= CDate("06/09/1953") And vdtmDOB <= CDate("05/10/1953") And vdtmPensionDate >= CDate("06/03/2017")
        Case vdtmDOB >= CDate("06/10/1953") And vdtmDOB <= CDate("05/11/1953") And vdtmPensionDate >= CDate("06/05/2017")
        Case vdtmDOB >= CDate("06/11/1953") And vdtmDOB <= CDate("05/12/1953") And vdtmPensionDate >= CDate("06/07/2017")
        Case vdtmDOB >= CDate("06/12/1953") And vdtmDOB <= CDate("05/01/1954") And vdtmPensionDate >= CDate("06/09/2017")
        Case vdtmDOB >= CDate("06/01/1954") And vdtmDOB <= CDate("05/02/1954") And vdtmPensionDate >= CDate("06/11/2017")
        Case vdtmDOB >= CDate("06/02/1954") And vdtmDOB <= CDate("05/03/1954") And vdtmPensionDate >= CDate("06/01/2018")
        Case vdtmDOB >= CDate("06/03/1954") And vdtmDOB <= CDate("05/04/1954") And vdtmPensionDate >= CDate("06/03/2018")

        Case vdtmDOB >= CDate("06/04/1954") And vdtmDOB <= CDate("05/05/1954") And vdtmPensionDate >= CDate("06/05/2018")
        Case vdtmDOB >= CDate("06/05/1954") And vdtmDOB <= CDate("05/06/1954") And vdtmPensionDate >= CDate("06/07/2018")
        Case vdtmDOB >= CDate("06/06/1954") And vdtmDOB <= CDate("05/07/1954") And vdtmPensionDate >= CDate("06/09/2018")
        Case vdtmDOB >= CDate("06/07/1954") And vdtmDOB <= CDate("05/08/1954") And vdtmPensionDate >= CDate("06/11/2018")
        Case vdtmDOB >= CDate("06/08/1954") And vdtmDOB <= CDate("05/09/1954") And vdtmPensionDate >= CDate("06/01/2019")
        Case vdtmDOB >= CDate("06/09/1954") And vdtmDOB <= CDate("05/10/1954") And vdtmPensionDate >= CDate("06/03/2019")
        Case vdtmDOB >= CDate("06/10/1954") And vdtmDOB <= CDate("05/11/1954") And vdtmPensionDate >= CDate("06/05/2019")
        Case vdtmDOB >= CDate("06/11/1954") And vdtmDOB <= CDate("05/12/1954") And vdtmPensionDate >= CDate("06/07/2019")
        Case vdtmDOB >= CDate("06/12/1954") And vdtmDOB <= CDate("05/01/1955") And vdtmPensionDate >= CDate("06/09/2019")
        Case vdtmDOB >= CDate("06/01/1955") And vdtmDOB <= CDate("05/02/1955") And vdtmPensionDate >= CDate("06/11/2019")
        Case vdtmDOB >= CDate("06/02/1955") And vdtmDOB <= CDate("05/03/1955") And vdtmPensionDate >= CDate("06/01/2020")
        Case vdtmDOB >= CDate("06/03/1955") And vdtmDOB <= CDate("05/04/1955") And vdtmPensionDate >= CDate("06/03/2020")
        ' This last band spans four years of births, 6 Apr 1955 to 5 Apr 1959, all sharing 6 Apr
        ' 2020.
        Case vdtmDOB >= CDate("06/04/1955") And vdtmDOB <= CDate("05/04/1959") And vdtmPensionDate >= CDate("06/04/2020")

        Case Else
          FemaleIsRetired = False
      End Select

    End If

FemaleIsRetired_Exit:
    Exit Function

FemaleIsRetired_Err:
    With Err()
      If UCase(.Source) = "Company Import" Then
        'If not then don't change it; leave it pointing at the original source of the raise
        .Source = "modMain.FemaleIsRetired"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Function

  ''' <summary>
  ''' Every call goes to the log, and a failure also goes to the anomalies file. That file is
  ''' created, with its header, only on the first failure. This is why ProblemCount is tested before
  ''' it is incremented, and why TidyUp closes the file only when ProblemCount &gt; 0. vblnSuccess
  ''' defaults to True here but to False in WriteToLogFile and WriteToProblemsFile, so a
  ''' one-argument call made straight to either of those records the action as failed.
  ''' </summary>
  Public Function WriteToFile(ByVal vstrAction As String, Optional ByVal vblnSuccess As Boolean = True, Optional ByVal vstrDetails As String = "") As Boolean
    On Error GoTo WriteToFile_Err

    'Write to both logfile and problems file
    WriteToLogFile(vstrAction, vblnSuccess, vstrDetails)
    If Not vblnSuccess Then
      If gobjGlobalData.ProblemCount = 0 Then
        CreateProblemsFile()
        WriteProblemsFileHeader()
      End If
      gobjGlobalData.ProblemCount = gobjGlobalData.ProblemCount + 1
      WriteToProblemsFile(vstrAction, vblnSuccess, vstrDetails)
    End If

    WriteToFile = True
    Exit Function

WriteToFile_Err:
    With Err()
      If VB.UCase(.Source) = VB.UCase(My.Application.Info.Title) Then
        'If not then don't change it; leave it pointing at the original source of the raise
        .Source = "modMain.WriteToFile"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Function

  Public Function WriteToLogFile(ByVal vstrAction As String, Optional ByVal vblnSuccess As Boolean = False, Optional ByVal vstrDetails As String = "") As Boolean
    '26 Oct 04
    Dim strLogLine As String
    Dim strTime As String
    Dim strAction As String

    On Error GoTo WriteToLogFile_Err

    ' An empty action writes a blank line only. It gets no time, no prefix, and nothing is shown
    ' on the form.
    If vstrAction = "" Then
      gobjGlobalData.LogFileTextStream.WriteBlankLines(1)
    Else
      ' The time takes 8 characters plus 4 spaces, and the action is padded to 36, so each line
      ' lines up with the Time, Action and Result columns of the header from WriteLogFileHeader.
      strTime = VB6.Format(Microsoft.VisualBasic.DateAndTime.Now, "hh:mm:ss") & "    "
      strAction = VB6.Format(vstrAction, "!" & New String("@"c, 36))
      Select Case vblnSuccess
        Case False
          vstrDetails = "*** Failed *** " & vstrDetails
        Case True
          vstrDetails = "OK " & vstrDetails
      End Select
      strLogLine = strTime & strAction & vstrDetails
      gobjGlobalData.LogFileTextStream.WriteLine(strLogLine)
      ' Every log line also updates the main form, so gfrmMainObject must still exist.
      gfrmMainObject.DisplayTask(vstrAction)
    End If

    WriteToLogFile = True
    Exit Function

WriteToLogFile_Err:
    With Err()
      If VB.UCase(.Source) = VB.UCase(My.Application.Info.Title) Then
        'If not then don't change it; leave it pointing at the original source of the raise
        .Source = "modMain.WriteToLogFile"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Function

  Public Function CloseLogFile() As Boolean
    '26 Oct 04
    On Error GoTo CloseLogFile_Err

    gobjGlobalData.LogFileTextStream.Close()

    CloseLogFile = True
    Exit Function

CloseLogFile_Err:
    With Err()
      If VB.UCase(.Source) = VB.UCase(My.Application.Info.Title) Then
        'If not then don't change it; leave it pointing at the original source of the raise
        .Source = "modMain.CloseLogFile"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Function

  Public Function CreateProblemsFile() As Boolean
    '27 Nov 2005
    Dim strFileName As String
    Dim strPath As String

    On Error GoTo CreateProblemsFile_Err

    With gobjGlobalData
      strPath = TerminatePath(.TargetFolder)
      strFileName = My.Application.Info.DirectoryPath & "\datafiles\" & MakeProblemsFileName()
      .ProblemsFileTextStream = .FileSystem_Renamed.CreateTextFile(strFileName, True)
    End With

    ' Turns the label red with the path as soon as the first anomaly is written.
    With gfrmMainObject.lblProblemsFile
      .ForeColor = System.Drawing.Color.White
      .BackColor = System.Drawing.Color.Red
      .Text = strFileName
    End With

    CreateProblemsFile = True
    Exit Function

CreateProblemsFile_Err:
    With Err
      If VB.UCase(.Source) = VB.UCase(My.Application.Info.Title) Then
        'If not then don't change it; leave it pointing at the original source of the raise
        .Source = "modMain.CreateProblemsFile"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Function

  Public Function WriteProblemsFileHeader() As Boolean
    '27 Nov 2005
    Dim strText As String

    On Error GoTo WriteProblemsFileHeader_Err

    With gobjGlobalData
      strText = New String("-"c, 79)
      .ProblemsFileTextStream.WriteLine(strText)
      strText = "TALMEVIK Payroll Data Migration utility"
      .ProblemsFileTextStream.WriteLine(strText)
      strText = "(C) Talmevik Solutions Ltd 2001-" & CStr(2017)
      .ProblemsFileTextStream.WriteLine(strText)
      .ProblemsFileTextStream.WriteBlankLines(1)

      strText = New String("-"c, 79)
      .ProblemsFileTextStream.WriteLine(strText)
      strText = "Anomalies File"
      .ProblemsFileTextStream.WriteLine(strText)
      strText = New String("-"c, 79)
      .ProblemsFileTextStream.WriteLine(strText)
      .ProblemsFileTextStream.WriteBlankLines(1)
      strText = "Date/time    : " & VB6.Format(Microsoft.VisualBasic.DateAndTime.Today, "dd MMM yyyy") & ", " & VB6.Format(Microsoft.VisualBasic.DateAndTime.TimeOfDay, "hh:mm")
      .ProblemsFileTextStream.WriteLine(strText)
      .ProblemsFileTextStream.WriteBlankLines(1)

      strText = "Data source  : " & .SourceAppName & " in " & .SourceFolder
      .ProblemsFileTextStream.WriteLine(strText)
      strText = "             : " & gfrmMainObject.lblCompanyQty.Text & " Company records"
      .ProblemsFileTextStream.WriteLine(strText)
      .ProblemsFileTextStream.WriteBlankLines(1)
      strText = "Data target  : " & .TargetAppName & " in " & .TargetFolder
      .ProblemsFileTextStream.WriteLine(strText)
      Select Case gobjGlobalData.MigrationType
        Case modEnums.qgMigrationTypeEnum.qgMigrationCreate
          strText = "             : " & "New (no existing data)"
        Case modEnums.qgMigrationTypeEnum.qgMigrationAppend
          strText = "             : " & "Already contains payroll data"
      End Select
      .ProblemsFileTextStream.WriteLine(strText)

      .ProblemsFileTextStream.WriteBlankLines(1)
      strText = New String("-"c, 79)
      .ProblemsFileTextStream.WriteLine(strText)
      strText = "Anomaly and Action"
      .ProblemsFileTextStream.WriteLine(strText)
      strText = New String("-"c, 79)
      .ProblemsFileTextStream.WriteLine(strText)

    End With

    WriteProblemsFileHeader = True

WriteProblemsFileHeader_Exit:
    Exit Function

WriteProblemsFileHeader_Err:
    With Err()
      If VB.UCase(.Source) = VB.UCase(My.Application.Info.Title) Then
        'If not then don't change it; leave it pointing at the original source of the raise
        .Source = "modMain.WriteProblemsFileHeader"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Function

  Public Function WriteProblemsFileFooter() As Boolean
    '27 Nov 2005
    Dim strText As String

    On Error GoTo WriteProblemsFileFooter_Err

    With gobjGlobalData
      .ProblemsFileTextStream.WriteBlankLines(1)
      strText = "End of problems file"
      .ProblemsFileTextStream.WriteLine(strText)
    End With

    WriteProblemsFileFooter = True

WriteProblemsFileFooter_Exit:
    Exit Function

WriteProblemsFileFooter_Err:
    With Err()
      If VB.UCase(.Source) = VB.UCase(My.Application.Info.Title) Then
        'If not then don't change it; leave it pointing at the original source of the raise
        .Source = "modMain.WriteProblemsFileFooter"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Function

  Public Function WriteToProblemsFile(ByVal vstrAction As String, Optional ByVal vblnSuccess As Boolean = False, Optional ByVal vstrDetails As String = "") As Boolean
    '27 Nov 2005
    Dim strLogLine As String
    Dim strTime As String
    Dim strAction As String

    On Error GoTo WriteToProblemsFile_Err

    If vstrAction = "" Then
      gobjGlobalData.ProblemsFileTextStream.WriteBlankLines(1)
    Else
      strTime = VB6.Format(Microsoft.VisualBasic.DateAndTime.Now, "hh:mm:ss") & "    "
      strAction = vstrAction
      Select Case vblnSuccess
        Case False
          vstrDetails = "*** Failed *** " & vstrDetails
        Case True
          vstrDetails = "OK " & vstrDetails
      End Select
      ' Each anomaly line holds just the action text.
      strLogLine = strAction
      gobjGlobalData.ProblemsFileTextStream.WriteLine(strLogLine)
      gfrmMainObject.DisplayTask(vstrAction)
    End If

    WriteToProblemsFile = True

WriteToProblemsFile_Exit:
    Exit Function

WriteToProblemsFile_Err:
    With Err()
      If VB.UCase(.Source) = VB.UCase(My.Application.Info.Title) Then
        'If not then don't change it; leave it pointing at the original source of the raise
        .Source = "modMain.WriteToProblemsFile"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Function

  Public Function CloseProblemsFile() As Boolean
    '29 Nov 2005
    On Error GoTo CloseProblemsFile_Err

    gobjGlobalData.ProblemsFileTextStream.Close()

    CloseProblemsFile = True
    Exit Function

CloseProblemsFile_Err:
    With Err()
      If VB.UCase(.Source) = VB.UCase(My.Application.Info.Title) Then
        'If not then don't change it; leave it pointing at the original source of the raise
        .Source = "modMain.CloseProblemsFile"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Function

  ''' <summary>
  ''' With On Error Resume Next every release step runs even if a file was never opened or is
  ''' already closed. A second call, as made by Main_Err after DisplayErrorMessage, therefore does
  ''' not raise.
  ''' </summary>
  Public Sub TidyUp()
    On Error Resume Next

    gfrmMainObject = Nothing
    ' The log stream is held in gobjGlobalData, so it is closed before that object is released
    ' below.
    CloseLogFile()

    If Not gobjGlobalData Is Nothing Then
      With gobjGlobalData
        ' The anomalies file exists only after the first failed WriteToFile, so it is closed only
        ' in that case.
        If .ProblemCount > 0 Then
          CloseProblemsFile()
        End If
        .TempEntityNames = Nothing
        .AppEntityNames = Nothing
        .TaxYears = Nothing
        .LogFile = Nothing
        .LogFileTextStream = Nothing
        .FileSystem_Renamed = Nothing

      End With
      gobjGlobalData = Nothing
    End If

    If Not gobjVELRERIX Is Nothing Then
      gobjVELRERIX = Nothing
    End If
  End Sub

  Public Sub SelectText(ByRef robjTextBox As System.Windows.Forms.TextBox)
    'routine to select text when field is entered
    'assigns text on Enter event
    'subroutine added 17 Apr 03 for DA_Holidays_DaysCF

    On Error GoTo SelectText_Err

    With robjTextBox
      .SelectionStart = 0
      .SelectionLength = Len(.Text)
    End With

SelectText_Exit:
    Exit Sub

SelectText_Err:
    With Err()
      If VB.UCase(.Source) = VB.UCase(My.Application.Info.Title) Then
        'If not then don't change it; leave it pointing at the original source of the raise
        .Source = "modMain.SelectText"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Sub

  Public Function HourMinSec(ByVal vsngElapsedSeconds As Single) As String
    'Convert seconds elapsed to text as hh:mm:ss
    'Hour extraction from
    'http://support.microsoft.com/support/kb/articles/Q128/2/49.ASP

    On Error GoTo HourMinSec_Err

    Dim intElapsedMinutes As Integer
    Dim intElapsedSeconds As Integer
    Dim intElapsedHours As Integer

    ' Assigning the Single quotient to an Integer rounds to the nearest whole number, with halves
    ' going to even, so the remainder can come out negative. For 90 seconds, 1.5 rounds to 2
    ' minutes and the seconds become -30. TimeSerial below normalises 0, 2, -30 to 00:01:30.
    intElapsedMinutes = vsngElapsedSeconds / 60
    intElapsedSeconds = vsngElapsedSeconds - (intElapsedMinutes * 60)

    ' Hours round the same way. For 5400 s the minutes are 90, 1.5 rounds to 2 hours and the
    ' minutes become -30, which TimeSerial turns back into 01:30:00.
    intElapsedHours = intElapsedMinutes / 60
    intElapsedMinutes = intElapsedMinutes - (intElapsedHours * 60)

    ' The function returns a String, so the Date from TimeSerial is converted using the current
    ' culture's time format.
    HourMinSec = TimeSerial(intElapsedHours, intElapsedMinutes, intElapsedSeconds)

    Exit Function

HourMinSec_Err:
    With Err()
      If VB.UCase(.Source) = VB.UCase(My.Application.Info.Title) Then
        'If not then don't change it; leave it pointing at the original source of the raise
        .Source = "modMain.HourMinSec"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Function

  ''' <summary>
  ''' "C:\Data" becomes "C:\Data\", and a blank path becomes "C:\".
  ''' </summary>
  Public Function TerminatePath(ByVal vstrPath As String) As String
    'ensure path ends with a "\"
    On Error GoTo TerminatePath_Err

    vstrPath = VB.Trim(vstrPath)
    If vstrPath = "" Then
      vstrPath = "C:\"
    End If
    If VB.Right(vstrPath, 1) <> "\" Then
      vstrPath = vstrPath & "\"
    End If
    TerminatePath = vstrPath

TerminatePath_Exit:
    Exit Function

TerminatePath_Err:
    With Err()
      If VB.UCase(.Source) = VB.UCase(My.Application.Info.Title) Then
        'If not then don't change it; leave it pointing at the original source of the raise
        .Source = "modMain.TerminatePath"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Function

  ''' <summary>
  ''' 500 is the zero point and each step is 0.001: 750 gives "+0.250 inches" and 250 gives "-0.250
  ''' inches". Blank, 500, and values outside 0–1000 give "0" with no unit. A non-numeric string
  ''' raises on conversion.
  ''' </summary>
  Public Function MarginAdjustment(ByVal vstrListIndex As String) As String
    'Convert scroll bar values for report margin adjustment from hundredths of an inch
    On Error GoTo MarginAdjustment_Err

    Dim dblThousandths As Double
    Dim intValue As Integer

    If vstrListIndex = "" Then
      intValue = 500
    Else
      intValue = vstrListIndex
    End If

    If (intValue < 0) Or (intValue > 1000) Or (intValue = 500) Then
      'if 500 show zero adjustment
      MarginAdjustment = "0"
    Else
      'Decode margin adjustment from hundredths in inches
      dblThousandths = (intValue - 500) / 1000
      MarginAdjustment = VB6.Format(dblThousandths, "0.000")
      If dblThousandths > 0 Then
        MarginAdjustment = "+" & MarginAdjustment
      End If
      'Add unit to generated string
      MarginAdjustment = MarginAdjustment & " inches"
    End If

MarginAdjustment_Exit:
    Exit Function

MarginAdjustment_Err:
    With Err()
      If VB.UCase(.Source) = VB.UCase(My.Application.Info.Title) Then
        'If not then don't change it; leave it pointing at the original source of the raise
        .Source = "modMain.MarginAdjustment"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Function

  ''' <summary>
  ''' Adds a trailing "\" to the configured path. A missing or empty DatabasePath key returns False
  ''' with "".
  ''' </summary>
  Public Function GetDatabasePath(ByRef rstrDatabasePath As String) As Boolean
    'Get string for configured database path ending with "\".
    'Returns empty string in event of error.

    Dim blnOK As Boolean
    Dim strReturnValue As String
    strReturnValue = ""

    On Error GoTo GetDatabasePath_Err

    blnOK = False
    rstrDatabasePath = ""
    If GetINIFileString(My.Application.Info.DirectoryPath & "\datafiles\payroll.ini", "Database", "DatabasePath", strReturnValue) Then

      'Ensure there's a terminating "\"
      If Microsoft.VisualBasic.Right(strReturnValue, 1) <> "\" Then
        strReturnValue = strReturnValue & "\"
      End If
      'Return string
      rstrDatabasePath = strReturnValue
      blnOK = True
    End If
    GetDatabasePath = blnOK

GetDatabasePath_Exit:
    Exit Function

GetDatabasePath_Err:
    With Err()
      If UCase(.Source) = UCase(My.Application.Info.Title) Then
        'If not then don't change it; leave it pointing at the original source of the raise
        .Source = "modMain.GetDatabasePath"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Function

  ''' <summary>
  ''' Takes the first character of each space-separated word, so "John  Paul Smith" gives "J P S".
  ''' The Trim on each pass drops repeated spaces, and an empty name gives "".
  ''' </summary>
  Public Function GetInitialsFromName(ByVal vstrName As String) As String
    'extract initials from first, middle and last names
    'if missing, zero string as placeholder
    Dim intSpacePos As Integer
    Dim strInitials As String
    strInitials = ""

    On Error GoTo GetInitialsFromName_Err

    Do Until Len(vstrName) = 0
      vstrName = Microsoft.VisualBasic.Trim(vstrName)
      intSpacePos = InStr(vstrName, " ")
      strInitials = strInitials & " " & Microsoft.VisualBasic.Left(vstrName, 1)
      If intSpacePos > 0 Then
        vstrName = Mid(vstrName, intSpacePos)
      Else
        vstrName = ""
      End If
    Loop
    strInitials = Microsoft.VisualBasic.LTrim(strInitials)

    GetInitialsFromName = strInitials
GetInitialsFromName_Exit:
    Exit Function

GetInitialsFromName_Err:
    With Err()
      If VB.UCase(.Source) = VB.UCase(My.Application.Info.Title) Then
        'If not then don't change it; leave it pointing at the original source of the raise
        .Source = "modMain.GetInitialsFromName"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Function

  ''' <summary>
  ''' Weekly, two-weekly and four-weekly companies look the period up in CompanyWeeks; every other
  ''' frequency uses CompanyMonths. When the select fails or no period matches, the result is
  ''' DateNotDefined, 1 Jan 1800.
  ''' </summary>
  Public Function GetPayDate(ByRef vlngPayWm As Integer) As Date
    '19 Oct 04 frmPayGenPrep.GetPayDate
    Dim blnOK As Boolean
    Dim objCM As VELRERIX.clsCompanyMonths
    Dim objCW As VELRERIX.clsCompanyWeeks
    Dim objPM As VELRERIX.clsPeriodMonths
    Dim objPW As VELRERIX.clsPeriodWeeks
    Dim objCompanyMonth As VELRERIX.clsCompanyMonth
    Dim objCompanyWeek As VELRERIX.clsCompanyWeek
    Dim objPeriodMonth As VELRERIX.clsPeriodMonth
    Dim objPeriodWeek As VELRERIX.clsPeriodWeek

    Dim datReturnValue As Date
    datReturnValue = CDate(DateNotDefined)

    On Error GoTo GetPayDate_Err

    Select Case gobjGlobalData.PayFrequency
      Case modMain.qgPayFrequencyEnum.qgPayFrequency2Weekly, _
          modMain.qgPayFrequencyEnum.qgPayFrequency4Weekly, _
          modMain.qgPayFrequencyEnum.qgPayFrequencyWeekly
        objCW = New VELRERIX.clsCompanyWeeks
        blnOK = gobjVELRERIX.TorteTecSelectCompanyWeeksForCompany(gobjGlobalData.CurrentCompanyPK, objCW)
        If blnOK Then
          ' Week numbers 53, 54 and 56 skip the lookup and get 05/04/2018, the last day of the
          ' 2017-18 tax year. The string is converted with the current culture, so it is read as 5
          ' April only under a day-first setting.
          If (vlngPayWm = 53) Or (vlngPayWm = 54) Or (vlngPayWm = 56) Then
            datReturnValue = "05" & DateSeparator() & "04" & DateSeparator() & "2018"
          Else
            For Each objCompanyWeek In objCW.CollectionObj
              If objCompanyWeek.WeekNumber = vlngPayWm Then
                datReturnValue = objCompanyWeek.PayDate
                Exit For
              End If
            Next objCompanyWeek
          End If
        End If

      Case Else
        objCM = New VELRERIX.clsCompanyMonths
        blnOK = gobjVELRERIX.TorteTecSelectCompanyMonthsForCompany(gobjGlobalData.CurrentCompanyPK, objCM)
        If blnOK Then
          For Each objCompanyMonth In objCM.CollectionObj
            If objCompanyMonth.MonthNumber = vlngPayWm Then
              datReturnValue = objCompanyMonth.PayDate
              Exit For
            End If
          Next objCompanyMonth
        End If
    End Select

GetPayDate_Exit:
    objCM = Nothing
    objCompanyMonth = Nothing
    objCW = Nothing
    objCompanyWeek = Nothing
    objPM = Nothing
    objPeriodMonth = Nothing
    objPW = Nothing
    objPeriodWeek = Nothing

    GetPayDate = datReturnValue
    Exit Function

GetPayDate_Err:
    With Err()
      If VB.UCase(.Source) = VB.UCase(My.Application.Info.Title) Then
        'If not then don't change it; leave it pointing at the original source of the raise
        .Source = "modMain.GetPayDate"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Function

  ''' <summary>
  ''' Returns the first non-digit among the first six characters of Now as text. "21/03/2018 14:05"
  ''' gives "/" and "2018-03-21" gives "-". If all six are digits, the sixth digit is returned.
  ''' </summary>
  Public Function DateSeparator() As String
    'Extract separator from Now value
    Dim datNow As Date
    Dim intPos As Integer
    Dim strNow As String
    Dim strDateSeparator As String
    strDateSeparator = "/"

    On Error GoTo DateSeparator_Err

    datNow = Now
    strNow = datNow
    For intPos = 0 To 5
      strDateSeparator = strNow.Substring(intPos, 1)
      If Not IsNumeric(strDateSeparator) Then
        Exit For
      End If
    Next intPos
DateSeparator_Exit:
    DateSeparator = strDateSeparator
    Exit Function

DateSeparator_Err:
    With Err()
      If VB.UCase(.Source) = "Company Import" Then
        'If not then don't change it; leave it pointing at the original source of the raise
        .Source = "modMain.DateSeparator"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Function

  Public Function DateMask()
    Return "##" & DateSeparator() & "##" & DateSeparator() & "####"
  End Function

  Public Function DateFormat()
    'UK version
    Return "dd" & DateSeparator() & "MM" & DateSeparator() & "yyyy"
  End Function

  Public Function AEODateNotDefined()
    Return "01" & DateSeparator() & "01" & DateSeparator() & "2100"
  End Function

  ''' <summary>
  ''' Matches the text of an untouched masked date field built from DateMask, e.g. "__/__/____".
  ''' </summary>
  Public Function DateEmpty()
    Return "__" & DateSeparator() & "__" & DateSeparator() & "____"
  End Function

  ''' <summary>
  ''' 1 Jan 1800 marks a date that was never set, and GetPayDate returns it when nothing is found.
  ''' AEODateNotDefined uses 1 Jan 2100 instead.
  ''' </summary>
  Public Function DateNotDefined()
    Return "01" & DateSeparator() & "01" & DateSeparator() & "1800"
  End Function

  ''' <summary>
  ''' Counts Monday to Friday. February 2020 has 29 days, 9 of them at a weekend, giving 20.
  ''' </summary>
  Public Function WorkingDaysInMonth(ByVal vdtmDate As Date) As Integer
    'Returns the number of working days in the month based on the given date - PM 07 Apr 05
    '18 Apr 09 Function copied from TorteTec 31002 frmChangeEnteringProcess

    Dim datDate As Date
    Dim lngDaysInMonth As Integer
    Dim lngNonWorkingDays As Integer
    Dim strDate As String
    Dim lngMonth As Integer
    Dim lngYear As Integer

    On Error GoTo WorkingDaysInMonth_Err

    'Which month, which year
    lngMonth = Mid(CStr(vdtmDate), 4, 2)

    ' Characters 4–5 of CStr(vdtmDate) are the month only when the short date format is
    ' dd/MM/yyyy. The day strings built below are parsed the same way.
    Select Case lngMonth
      Case 1, 3, 5, 7, 8, 10, 12
        'Jan, Mar, May, Jul, Aug, Oct, Dec
        lngDaysInMonth = 31
      Case 4, 6, 9, 11
        'Apr, Jun, Sep, Nov
        lngDaysInMonth = 30
      Case 2
        'Feb
        'Year
        lngYear = CInt(Microsoft.VisualBasic.Right(VB6.Format(vdtmDate, "dd/MM/yyyy"), 4))
        If IsLeapYear(lngYear) Then
          lngDaysInMonth = 29
        Else
          lngDaysInMonth = 28
        End If
    End Select

    'Make up date as string and test each date for the month to see if it's Sat or Sun
    Dim lngCount As Integer
    For lngCount = 1 To lngDaysInMonth
      strDate = Microsoft.VisualBasic.Right("00" & CStr(lngCount), 2) & DateSeparator() & _
                Microsoft.VisualBasic.Right("00" & CStr(lngMonth), 2) & DateSeparator() & _
                Microsoft.VisualBasic.Right(VB6.Format(vdtmDate, "dd/MM/yyyy"), 4)
      datDate = strDate
      ' With the default first day of the week, 1 is Sunday and 7 is Saturday.
      Select Case Weekday(datDate)
        Case 1, 7
          'Catch all days this month which are weekends by counting them!
          lngNonWorkingDays += 1
      End Select
    Next lngCount

    'return the number days in the month minus the number of the weekends
    WorkingDaysInMonth = lngDaysInMonth - lngNonWorkingDays

WorkingDaysInMonth_Exit:
    Exit Function

WorkingDaysInMonth_Err:
    With Err
      If VB.UCase(.Source) = VB.UCase(My.Application.Info.Title) Then
        'If not then don't change it; leave it pointing at the original source of the raise
        .Source = "modMain.WorkingDaysInMonth"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Function

  ''' <summary>
  ''' DateSerial rolls 29 Feb over to 1 Mar in a non-leap year, so 1900 gives False and 2000 gives
  ''' True.
  ''' </summary>
  Public Function IsLeapYear(ByVal lngYear As Integer) As Boolean
    'Determine whether lngYear is a leap year
    '29 Feb only stays in February in a leap year
    IsLeapYear = (Month(DateSerial(lngYear, 2, 29)) = 2)
  End Function

  ''' <summary>
  ''' Accepts only 7 or 8 characters after trimming, starting with two letters. "AB1 2CD" is the
  ''' 7-character form, while shorter codes such as "M1 1AA" return False. Letters may be lower case
  ''' because ValidAlpha upper-cases them for its test.
  ''' </summary>
  Public Function IsPostCode(ByVal vstrPostCode As String) As Boolean
    '29 Mar 07 - qpay.clsAccessACConfig
    '09 Aug 04 copied from clsGen.clsConfig.IsPostCode
    Dim blnOK As Boolean

    vstrPostCode = Microsoft.VisualBasic.Trim(vstrPostCode)
    IsPostCode = False
    If Microsoft.VisualBasic.Len(vstrPostCode) = 7 Or Microsoft.VisualBasic.Len(vstrPostCode) = 8 Then
      If ValidAlpha(Microsoft.VisualBasic.Asc(Microsoft.VisualBasic.Left(vstrPostCode, 1)), False, False) > 0 And _
              ValidAlpha(Microsoft.VisualBasic.Asc(Microsoft.VisualBasic.Mid(vstrPostCode, 2, 1)), False, False) > 0 Then
        If Microsoft.VisualBasic.Len(vstrPostCode) = 7 Then
          blnOK = (ValidDigit(Microsoft.VisualBasic.Asc(Microsoft.VisualBasic.Mid(vstrPostCode, 3, 1)), False, False) > 0 And _
                  Microsoft.VisualBasic.Mid(vstrPostCode, 4, 1) = " " And _
                  ValidDigit(Microsoft.VisualBasic.Asc(Microsoft.VisualBasic.Mid(vstrPostCode, 5, 1)), False, False) > 0 And _
                  ValidAlpha(Microsoft.VisualBasic.Asc(Microsoft.VisualBasic.Mid(vstrPostCode, 6, 1)), False, False) > 0 And _
                  ValidAlpha(Microsoft.VisualBasic.Asc(Microsoft.VisualBasic.Mid(vstrPostCode, 7, 1)), False, False) > 0)
          If blnOK Then
            IsPostCode = True
          End If
        Else
          blnOK = (ValidDigit(Microsoft.VisualBasic.Asc(Microsoft.VisualBasic.Mid(vstrPostCode, 3, 1)), False, False) > 0 And _
                  ValidDigit(Microsoft.VisualBasic.Asc(Microsoft.VisualBasic.Mid(vstrPostCode, 3, 1)), False, False) > 0 And _
                  Microsoft.VisualBasic.Mid(vstrPostCode, 5, 1) = " " And _
                  ValidDigit(Microsoft.VisualBasic.Asc(Microsoft.VisualBasic.Mid(vstrPostCode, 6, 1)), False, False) > 0 And _
                  ValidAlpha(Microsoft.VisualBasic.Asc(Microsoft.VisualBasic.Mid(vstrPostCode, 7, 1)), False, False) > 0 And _
                  ValidAlpha(Microsoft.VisualBasic.Asc(Microsoft.VisualBasic.Mid(vstrPostCode, 8, 1)), False, False) > 0)
          If blnOK Then
            IsPostCode = True
          End If
        End If
      End If
    End If

  End Function

  ''' <summary>
  ''' Returns the character code, upper-cased when vblnForceUppercase is set, or 0 when it is not
  ''' A–Z. Codes 26 and below are control keys and pass through unchanged. A space returns 32 only
  ''' when vblnAllowSpaces is True.
  ''' </summary>
  Public Function ValidAlpha(ByVal vintKeyAscii As Short, ByVal vblnForceUppercase As Boolean, ByVal vblnAllowSpaces As Boolean) As Short
    On Error GoTo ValidAlpha_Err

    '18 Aug 2010 Convert to .Net for re-write in New Forms
    ' Code copied from Visual Basic Techniques for Resourceful Programmers by Myles Swann p.85
    ' This constant determines which characters we will accept.
    Const MY_VALID_CHARS As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
    ' Sees if a character is in the list of valid characters. InStr() returns 0 if
    ' the character is not found; in such a case, you would set vintKeyAscii to 0.
    ' Set blnForceUppercase to True to force the key to be uppercase.
    If vblnForceUppercase Then
      vintKeyAscii = Asc(UCase(Chr(vintKeyAscii)))
    End If
    ValidAlpha = vintKeyAscii
    If vintKeyAscii > 26 Then
      If InStr(1, MY_VALID_CHARS, UCase(Chr(vintKeyAscii))) = 0 Then
        ValidAlpha = 0
        If vblnAllowSpaces Then
          If vintKeyAscii = 32 Then
            ValidAlpha = 32
          End If
        End If
      End If
    End If

ValidAlpha_Exit:
    Exit Function

ValidAlpha_Err:
    With Err()
      If VB.UCase(.Source) = VB.UCase(My.Application.Info.Title) Then
        'If not then don't change it; leave it pointing at the original source of the raise
        .Source = "modMain.ValidAlpha"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Function

  ''' <summary>
  ''' Returns the code for a digit, for "+" or "-" when signs are allowed, and for "." when decimals
  ''' are allowed; anything else gives 0, and codes 26 and below pass through. A "." is refused when
  ''' the active control's text already holds one, so that path needs a focused control with a Text
  ''' property.
  ''' </summary>
  Public Function ValidDigit(ByVal vintKeyAscii As Short, ByVal vblnAllowSigns As Boolean, ByVal vblnAllowDecimals As Boolean) As Short
    On Error GoTo ValidDigit_Err

    '18 Aug 2010 Convert to .Net for re-write in New Forms
    ' Code copied from Visual Basic Techniques for Resourceful Programmers by Myles Swann p.85
    Dim strText As String

    Const MY_VALID_CHARS As String = "0123456789"
    Dim MyValidChars As String

    ' Initialize the list of valid characters.
    MyValidChars = MY_VALID_CHARS
    ' Allow valid sign characters for this number if required.
    If vblnAllowSigns Then
      MyValidChars = MyValidChars & "+-"
    End If
    ' Allow a decimal point in this number if required.
    If vblnAllowDecimals Then
      MyValidChars = MyValidChars & "."
    End If

    ' Sees if a character is in the list of valid characters. A value
    ' of 0 indicates the character was not found in the list
    ' (e.g., "A").
    If vintKeyAscii > 26 Then
      If InStr(1, MyValidChars, Chr(vintKeyAscii)) = 0 Then
        ValidDigit = 0
      Else
        'found valid character
        ValidDigit = vintKeyAscii
      End If
    Else
      'not for control characters
      ValidDigit = vintKeyAscii
    End If

    If vblnAllowDecimals Then
      If Chr(vintKeyAscii) = "." Then
        strText = VB6.GetActiveControl().Text
        If Occurances(strText, ".") = 1 Then
          ValidDigit = 0
        End If
      End If
    End If

ValidDigit_Exit:
    Exit Function

ValidDigit_Err:
    With Err()
      If VB.UCase(.Source) = VB.UCase(My.Application.Info.Title) Then
        'If not then don't change it; leave it pointing at the original source of the raise
        .Source = "modMain.ValidDigit"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Function

  ''' <summary>
  ''' The search restarts one character after each match, so overlapping matches count: "aaa" holds
  ''' "aa" twice. An empty vstrSought counts every character, and an empty vstrSearched gives 0.
  ''' </summary>
  Public Function Occurances(ByVal vstrSearched As String, ByVal vstrSought As String) As Integer
    'Return the number of occurances of vstrSought in vstrSearched

    Dim intPos As Integer
    Dim strString As String
    Dim intOccurances As Integer

    On Error GoTo Occurances_Err

    Occurances = 0
    intOccurances = 0
    strString = vstrSearched

    Do While Len(strString) > 0
      intPos = InStr(1, strString, vstrSought)
      If intPos > 0 Then
        intOccurances = intOccurances + 1
        strString = Mid(strString, intPos + 1)
      Else
        Exit Do
      End If
    Loop
    Occurances = intOccurances

Occurances_Exit:
    Exit Function

Occurances_Err:
    With Err()
      If VB.UCase(.Source) = VB.UCase(My.Application.Info.Title) Then
        'If not then don't change it; leave it pointing at the original source of the raise
        .Source = "modMain.Occurances"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Function

  ''' <summary>
  ''' Gives the key of the first BankAccount whose Blank flag matches -1, or -1 when the select
  ''' fails. The function returns True in both cases, so callers must test the key, not the result.
  ''' </summary>
  Public Function ReturnBlankFKBankAccount(ByRef rlngFKBankAccount As Integer) As Boolean
    'Lookup PK of blank BankAccount record

    Dim blnOK As Boolean
    Dim colBankAccounts As VELRERIX.clsBankAccounts

    On Error GoTo ReturnBlankFKBankAccount_Err

    colBankAccounts = New VELRERIX.clsBankAccounts
    blnOK = gobjVELRERIX.TorteTecSelectEntityBybln("BankAccount", "Blank", -1, colBankAccounts)
    If blnOK Then
      rlngFKBankAccount = colBankAccounts.Item(1).PKBankAccount
    Else
      rlngFKBankAccount = -1
    End If
    ReturnBlankFKBankAccount = True

ReturnBlankFKBankAccount_Exit:
    Exit Function

ReturnBlankFKBankAccount_Err:
    With Err()
      If VB.UCase(.Source) = VB.UCase(My.Application.Info.Title) Then
        'If not then don't change it; leave it pointing at the original source of the raise
        .Source = "modMain.ReturnBlankFKBankAccount"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Function

  Public Function GetDatabaseName(ByRef rstrDatabaseName As String) As Boolean
    'Get string for configured database name.
    'Returns empty string in event of error.

    Dim blnOK As Boolean
    Dim strReturnValue As String
    strReturnValue = ""

    On Error GoTo GetDatabaseName_Err

    blnOK = False
    rstrDatabaseName = ""

    If GetINIFileString(My.Application.Info.DirectoryPath & "\datafiles\payroll.ini", "Database", "DatabaseName", strReturnValue) Then

      'Return string
      rstrDatabaseName = strReturnValue
      blnOK = True
    End If
    GetDatabaseName = blnOK

GetDatabaseName_Exit:
    Exit Function

GetDatabaseName_Err:
    With Err()
      If UCase(.Source) = UCase(My.Application.Info.Title) Then
        'If not then don't change it; leave it pointing at the original source of the raise
        .Source = "modMain.GetDatabaseName"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Function

  ''' <summary>
  ''' The year comes from the first four characters, so "2017-2018" gives 2017. Error 429 is retried
  ''' by re-registering PAYE1718.DLL, as in Initialise.
  ''' </summary>
  Public Function GetTaxCode(ByVal vstrTaxYear As String) As String
    Dim intLoadCount As Integer
    Dim objPAYEX As BELDAVO.PAYEX
    intLoadCount = 0
    On Error GoTo GetTaxCode_Err

    GetTaxCode = ""

    objPAYEX = New BELDAVO.PAYEX
    With objPAYEX
      .TaxYear = CInt(VB.Left(vstrTaxYear, 4))
      .PAYErr = 32767
      .PayDate = 0
      .Tax()
      GetTaxCode = .EmergencyTaxCode
    End With

GetTaxCode_Exit:
    Exit Function

GetTaxCode_Err:
    With Err()
      Select Case Err.Number
        Case 429 'activeX component can't create object
          Dim pstrComponentFolder As String
          pstrComponentFolder = "c:\TALMEVIK DLLs\"
          'see if DLLs are in c:\TALMEVIK DLLs directory
          If VB.Dir(pstrComponentFolder) = vbNullString Then
            'if no TALMEVIK DLLs directory, try the current directory
            pstrComponentFolder = My.Application.Info.DirectoryPath & "\"
          End If
          intLoadCount = intLoadCount + 1
          If intLoadCount > 5 Then
            If VB.UCase(.Source) = "Company Import" Then
              'If not then don't change it; leave it pointing at the original source of the raise
              .Source = "modMain.GetTaxCode"
            End If
            DisplayErrorMessage(Err())
            End
          Else
            'un- and re-register DLLs and try again
            Call Shell(GetSystemDir() & "\regsvr32.exe /u /s " & Chr(34) & pstrComponentFolder & "PAYE1718.DLL" & Chr(34), AppWinStyle.MinimizedFocus)
            Call Shell(GetSystemDir() & "\regsvr32.exe /s " & Chr(34) & pstrComponentFolder & "PAYE1718.DLL" & Chr(34), AppWinStyle.MinimizedFocus)
            Resume
          End If
        Case Else
          If VB.UCase(.Source) = "Company Import" Then
            'If not then don't change it; leave it pointing at the original source of the raise
            .Source = "modMain.GetTaxCode"
          End If
          .Raise(Err.Number, .Source, Err.Description)
      End Select
    End With
  End Function

  Public Function GetSystemDir() As String
    'Get System Directory of currently running version of Windows
    'added 19 Oct 2000
    '11 Jul 2001 - Change the Len(sDir) function so that it doesn't try
    'to get length of a variant!
    Dim nLength As Short
    Dim lngDirLen As Integer
    Dim sDir As New VB6.FixedLengthString(255)

    sDir.Value = Space$(255) 'Set Aside Memory Space
    lngDirLen = Len(sDir.Value) 'Get Length Of Space
    nLength = GetSystemDirectory(sDir.Value, lngDirLen)
    ' GetSystemDirectory ends the path with a null character inside the 255-character buffer, and
    ' the text before it is the directory.
    GetSystemDir = Microsoft.VisualBasic.Left(sDir.Value, InStr(1, sDir.Value, Chr(0)) - 1)

  End Function

  Public Function GetUserID(ByRef rstrUserID As String, Optional ByVal vstrINIFileName As String = "payroll.ini", Optional ByVal vstrINIFileLocation As String = "") As Boolean
    'Get string for configured user id.
    'if missing or invalid return GU.

    Dim blnOK As Boolean
    Dim strReturnValue As String
    strReturnValue = ""

    On Error GoTo GetUserID_Err

    blnOK = False
    rstrUserID = ""
    If vstrINIFileLocation = "" Then
      vstrINIFileLocation = My.Application.Info.DirectoryPath & "\datafiles\"
    End If

    If GetINIFileString(vstrINIFileLocation & vstrINIFileName, "Database", "UserID", strReturnValue) Then

      'Return string
      rstrUserID = strReturnValue
      blnOK = True
    End If
    GetUserID = blnOK

GetUserID_Exit:
    Exit Function

GetUserID_Err:
    With Err()
      If UCase(.Source) = UCase(My.Application.Info.Title) Then
        'If not then don't change it; leave it pointing at the original source of the raise
        .Source = "modMain.GetUserID"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Function

  Public Function GetDataSource(ByRef rstrDataSource As String, Optional ByVal vstrINIFileName As String = "payroll.ini", Optional ByVal vstrINIFileLocation As String = "") As Boolean
    'Get string for configured data source (the SQL Server instance).

    Dim blnOK As Boolean
    Dim strReturnValue As String
    strReturnValue = ""

    On Error GoTo GetDataSource_Err

    blnOK = False
    rstrDataSource = ""
    If vstrINIFileLocation = "" Then
      vstrINIFileLocation = My.Application.Info.DirectoryPath & "\datafiles\"
    End If

    If GetINIFileString(vstrINIFileLocation & vstrINIFileName, "Database", "Datasource", strReturnValue) Then

      'Return string
      rstrDataSource = strReturnValue
      blnOK = True
    End If
    GetDataSource = blnOK

GetDataSource_Exit:
    Exit Function

GetDataSource_Err:
    With Err()
      If UCase(.Source) = UCase(My.Application.Info.Title) Then
        'If not then don't change it; leave it pointing at the original source of the raise
        .Source = "modMain.GetDataSource"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Function

  Public Function GetAuthentication(ByRef rstrAuthentication As String, Optional ByVal vstrINIFileName As String = "payroll.ini", Optional ByVal vstrINIFileLocation As String = "") As Boolean
    'Get string for configured authentication.
    'if missing or invalid return NT.

    Dim blnOK As Boolean
    Dim strReturnValue As String
    strReturnValue = ""

    On Error GoTo GetAuthentication_Err

    blnOK = False
    rstrAuthentication = ""
    If vstrINIFileLocation = "" Then
      vstrINIFileLocation = My.Application.Info.DirectoryPath & "\datafiles\"
    End If

    If GetINIFileString(vstrINIFileLocation & vstrINIFileName, "Database", "Authentication", strReturnValue) Then

      'Return string
      rstrAuthentication = strReturnValue
      blnOK = True
    End If
    GetAuthentication = blnOK

GetAuthentication_Exit:
    Exit Function

GetAuthentication_Err:
    With Err()
      If UCase(.Source) = UCase(My.Application.Info.Title) Then
        'If not then don't change it; leave it pointing at the original source of the raise
        .Source = "modMain.GetAuthentication"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Function

  ''' <summary>
  ''' True only for letters A–Z in either case, so spaces, hyphens and apostrophes make it False. An
  ''' empty string returns True.
  ''' </summary>
  Public Function IsAlpha(ByVal vstrText As String) As Boolean
    'return True only if the input contains letters otherwise return False
    '16 Nov 2001 - Assume that the string is alpha only if proved otherwise
    '02 Apr 2010 Changed to allow input to parse all

    Dim lngI As Integer

    On Error GoTo IsAlpha_Err

    IsAlpha = True

    For lngI = 0 To vstrText.Length - 1
      If "ABCDEFGHIJKLMNOPQRSTUVWXYZ".Contains(vstrText.ToUpper.Substring(lngI, 1)) = False Then
        IsAlpha = False
        Exit For
      End If
    Next lngI

IsAlpha_Exit:
    Exit Function

IsAlpha_Err:
    With Err()
      If UCase(.Source) = UCase(My.Application.Info.Title) Then
        'If not then don't change it; leave it pointing at the original source of the raise
        .Source = "modMain.IsAlpha"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Function

End Module
