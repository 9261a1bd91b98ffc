' Shared helpers for the report selection forms. They build the comma-separated selection code for
' the current report, style and fill form controls, store per-user printer settings, and look up
' departments, divisions, locations, pay frequencies and companies through the gobjVELRERIX data
' layer. Much of the code reads or writes the shared globals gObjReportValues and gobjGlobalData,
' so the current report, company, employee and user must be loaded before these helpers are
' called. RunTestReport drives a chain of CreateDummy functions, each inserting one row and
' handing its key to the next, then restores the saved report values and passes every key to
' DeleteDummyRecords. Database settings and the SQL Server delay are read from payroll.ini in the
' datafiles folder beside the executable, and errors are shown in a message box, logged to
' ERRORLOG.TXT, or re-raised with the procedure name as their source.
Option Strict Off
Option Explicit On
Imports VELRERIX
Imports VELRERIX.clsQTACBL
Imports GalneRen1718
Imports GalneRen1718.modTypes
Imports GalneRen1718.modEnums
Imports GalneRen1718.modGeneric
Imports GalneRen1718.modConsts
Imports GalneRen1718.modRegistry
Imports GalneRen1718.modDlgStruct
Imports BELDAVO
Imports System.Math
Imports System.Reflection
Imports System.Windows
Imports ADODB
Module modselection
'================================================================================
' DESCRIPTION:  Contains all miscellaneous code relating to the selection form
'               - no need for the code to reside within the report form itself,
'                 which would need to be duplicated in each.
'--------------------------------------------------------------------------------
Const mstr_MODULE_NAME As String = "modselection"
Const mstr_CURRENCY_FORMAT As String = "################0.00"

'--------------------------------------------------------------------------------
Public Function SetSectionDescription(vlngSection As Integer, ByRef rstrDescription As String) As Boolean
'--------------------------------------------------------------------------------

    Const LW_SOURCE As String = mstr_MODULE_NAME & ".SetSectionDescription"

    ' Any error shows its description and number in a message box, and the function then returns
    ' False, because the jump to ExitProc skips the line that sets True.
    On Error GoTo ErrLabel

    Dim lobjSection As clsSections

    'Fault 4301
    lobjSection = New clsSections

    ' The section is looked up by key into a fresh collection, and only its first row is read;
    ' when the lookup fails, rstrDescription keeps whatever text the caller passed in.
    If gobjVELRERIX.TorteTecSelectEntity("Section", vlngSection, lobjSection) Then
        rstrDescription = lobjSection.Item(1).Description
    End If
    ' The -99 check runs after the lookup, so this key always yields the fixed text, whatever the
    ' lookup returned. For example, passing -99 gives All Sections.
    If vlngSection = -99 Then
        rstrDescription = "All Sections"
    End If

    lobjSection = Nothing

    ' True is returned even when no section was found, so the result only tells the caller that no
    ' error occurred.
    SetSectionDescription = True

    Exit Function

ErrLabel:
    Call MsgBox(Err.Description + "  " + CStr(Err.Number))
    Resume ExitProc

ExitProc:

End Function

''' <summary>
''' Builds a dotted version string from the running application's version. The major part is used as
''' it is, while minor, build and revision each go through FormatString with the pattern 00.
''' </summary>
Public Function EXEVersionFull() As String
    
    Const LW_SOURCE As String = mstr_MODULE_NAME & ".EXEVersionFull"
    
    On Error GoTo ErrLabel

    EXEVersionFull = My.Application.Info.Version.Major & "." & FormatString(My.Application.Info.Version.Minor, "00") & "." & FormatString(My.Application.Info.Version.Build, "00") & "." & FormatString(My.Application.Info.Version.Revision, "00")
    
    Exit Function
    
ErrLabel:
    ' The error is passed on to the caller; the source is replaced by this procedure's name only
    ' when its upper-cased text equals mstr_MODULE_NAME.
    With Err
        If UCase(.Source) = mstr_MODULE_NAME Then
            .Source = LW_SOURCE
        End If
        .Raise(.Number, .Source, .Description)
    End With
    
End Function
    
''' <summary>
''' The creators are nested so that each one receives the key produced by the one before it: the
''' contact key goes into the company, the company key into the employee, the employee key into the
''' pay and the pay key into the PayNI row. Whichever stage returns False, the code after the nest
''' still restores the report values and asks DeleteDummyRecords to remove whatever was created.
''' </summary>
Public Function RunTestReport() As Boolean
'--------------------------------------------------------------------------------
' Description: Used to allow user to test a report for error-checking.  It does
'              this by inserting dummy record data into the database
'
' Modification history:
'
' Date        Description
' 08/04/2003  Created - Fault 5909
'--------------------------------------------------------------------------------

    Const LW_SOURCE As String = mstr_MODULE_NAME & ".RunTestReport"
    
    On Error GoTo ErrLabel
    
    Dim lobjReportValues As clsReportValues
    Dim llngPKContact As Integer
    Dim llngPKCompany As Integer
    Dim llngPKEmployee As Integer
    Dim llngPKPayNI As Integer
    Dim llngPKPay As Integer
    Dim llngPKEmployeeBF As Integer
    Dim llngPKEmployeePFCurr As Integer
    Dim llngPFReportInclude As Integer
    Dim llngSavedEmployee As Integer
    Dim llngSavedCompany As Integer
    
    'save current values
    llngSavedEmployee = gObjReportValues.EmployeeId
    ' The dummy key variables start at zero and are filled by the ByRef create calls below. Those
    ' keys are passed to DeleteDummyRecords, and the saved keys are written back.
    llngSavedCompany = gObjReportValues.CompanyId
    
    'create a dummy contact record
    If CreateDummyContact(llngPKContact) Then
        'create a dummy company record
        If CreateDummyCompany(llngPKCompany, llngPKContact) Then
            'create a dummy employee record
            If CreateDummyEmployee(llngPKEmployee, llngPKCompany) Then
                'create a dummy pay record
                If CreateDummyPay(llngPKPay, llngPKEmployee) Then
                    ' CreateDummyPayNI takes the pay key first and returns the new PayNI key
                    ' through its second argument, the reverse order of the other creators.
                    If CreateDummyPayNI(llngPKPay, llngPKPayNI) Then
                        
                        ' From here on, errors in this procedure no longer go to ErrLabel. An
                        ' error raised below therefore leaves the function without restoring the
                        ' saved report values and without deleting the dummy rows.
                        On Error GoTo 0
                        
                        ' Only report ids 33 and 163 also get a dummy EmployeeBF row, and its
                        ' result is not checked. For every other report, llngPKEmployeeBF is still
                        ' 0 when it reaches DeleteDummyRecords.
                        If gObjReportValues.ReportId = 33 Or gObjReportValues.ReportId = 163 Then
                            Call CreateDummyEmployeeBF(llngPKEmployeeBF, llngPKEmployee)
                        End If
                        
                        lobjReportValues = New clsReportValues
                        With lobjReportValues
                            .EmployeeId = llngPKEmployee
                            .ReportId = gObjReportValues.ReportId
                            
                            .DummyReport = True
                            .PrintPreview = False
                            
                        End With 'lobjReportValues

                        lobjReportValues = Nothing
                        
                    End If
                End If
            End If
        End If
    End If
    
    ' The restore runs after the nest whether or not a creator failed. BuildReportSelectionCode
    ' reads gObjReportValues.ReportId, which this procedure never changes, so the code rebuilt
    ' here is the one for the report under test.
    With gObjReportValues
        .DummyReport = False
        .SelectionCode = BuildReportSelectionCode()
        .EmployeeId = llngSavedEmployee
        .CompanyId = llngSavedCompany
    End With
    
    'remove dummy records from database
    Call DeleteDummyRecords(llngPKPayNI, llngPKPay, llngPKEmployee, llngPKCompany, llngPKEmployeeBF, llngPKContact, llngPKEmployeePFCurr)
    
    ' True is returned whenever no error was raised, even when a creator returned False and the
    ' chain stopped early.
    RunTestReport = True
    
    Exit Function
    
' Errors caught before the handler was switched off are re-raised. The source becomes this
' procedure's name only when it equals the assembly name.
ErrLabel:
    With Err
        If .Source = My.Application.Info.AssemblyName Then
            .Source = LW_SOURCE
        End If
        .Raise(.Number, .Source, .Description)
    End With
    
End Function

''' <summary>
''' Switches a combo box between a display look and an editable look. The Simple style keeps the
''' list from dropping down, and TabStop False keeps keyboard focus off it. Any other
''' qgControlTypeEnum value leaves the control unchanged but still returns True.
''' </summary>
Public Function ShowControlColourcbo(ByRef rctlCurrent As System.Windows.Forms.ComboBox, vlngControlType As qgControlTypeEnum) As Boolean
'--------------------------------------------------------------------------------

    On Error GoTo PROC_ERR

    Select Case vlngControlType
        Case qgControlTypeEnum.qgGreyedControl:
    
            With rctlCurrent
                .DropDownStyle = ComboBoxStyle.Simple
                .TabStop = False
                .ForeColor = ColorTranslator.FromOle(glng_COLOUR_DISPLAY_FOREGROUND)
                .BackColor = ColorTranslator.FromOle(&HFFC0FF)
            End With 'rctlCurrent
            
        Case qgControlTypeEnum.qgEnabledControl:
        
            With rctlCurrent
                .DropDownStyle = ComboBoxStyle.DropDownList
                .TabStop = True
            
                .ForeColor = ColorTranslator.FromOle(glng_COLOUR_EDIT_FOREGROUND)
                .BackColor = ColorTranslator.FromOle(glng_COLOUR_EDIT_BACKGROUND)
            End With 'rctlCurrent

    End Select

    ShowControlColourcbo = True

PROC_EXIT:
    Exit Function

' Errors are shown in a message box, and the function returns False because the jump to PROC_EXIT
' skips the True assignment.
PROC_ERR:
    MsgBox(Err.Description & "  " & CStr(Err.Number))
    Resume PROC_EXIT

End Function

''' <summary>
''' Uses the same two looks as the combo box version, but a text box is locked with ReadOnly instead
''' of a drop-down style, so its text can still be selected while greyed.
''' </summary>
Public Function ShowControlColourTextBox(ByRef rctlCurrent As System.Windows.Forms.TextBox, vlngControlType As qgControlTypeEnum) As Boolean
'--------------------------------------------------------------------------------

    On Error GoTo PROC_ERR

    Select Case vlngControlType
        Case qgControlTypeEnum.qgGreyedControl:
    
            With rctlCurrent
                
                .ReadOnly = True
                .TabStop = False
            
                .ForeColor = ColorTranslator.FromOle(glng_COLOUR_DISPLAY_FOREGROUND)
                .BackColor = ColorTranslator.FromOle(&HFFC0FF)
            End With 'rctlCurrent
            
        Case qgControlTypeEnum.qgEnabledControl:
        
            With rctlCurrent
                .ReadOnly = False
                .TabStop = True
            
                .ForeColor = ColorTranslator.FromOle(glng_COLOUR_EDIT_FOREGROUND)
                .BackColor = ColorTranslator.FromOle(glng_COLOUR_EDIT_BACKGROUND)
            End With 'rctlCurrent

    End Select

    ShowControlColourTextBox = True

PROC_EXIT:
    Exit Function

PROC_ERR:
    MsgBox(Err.Description & "  " & CStr(Err.Number))
    Resume PROC_EXIT

End Function

''' <summary>
''' Fills the start and end period combo boxes with the same periods, running from iStep to
''' iTimePeriod in steps of iStep. For example, iStep 4 and iTimePeriod 13 give 4, 8 and 12 in both
''' lists; 13 is left out because the next step would pass it.
''' </summary>
Public Sub PopulateStartEndPeriods(iStep As Short, iTimePeriod As Short, ByRef rcboStart As System.Windows.Forms.ComboBox, ByRef rcboEnd As System.Windows.Forms.ComboBox)
'--------------------------------------------------------------------------------

    On Error GoTo ErrLabel
    
    Dim iPeriod As Short

    'Clear the lists
    rcboStart.Items.Clear()
    rcboEnd.Items.Clear()

    ' gObjReportValues can be Nothing here, so it is tested before its ReportId is read. For
    ' report ids 33 and 163, only the start list gets an extra leading entry of 0, added as a
    ' number rather than as text like the rest.
    If Not gObjReportValues Is Nothing Then
        If gObjReportValues.ReportId = 33 Or gObjReportValues.ReportId = 163 Then
            rcboStart.Items.Add(0)
        End If
    End If

    'Populate combo boxes from "Step" - "Time Period"
    iPeriod = iStep
    
    For iPeriod = iStep To iTimePeriod Step iStep
        ' Str puts a leading space before positive numbers and LTrim removes it, so period 4 is
        ' added as the text 4.
        rcboStart.Items.Add(LTrim(Str(iPeriod)))
        rcboEnd.Items.Add(LTrim(Str(iPeriod)))
    Next

    Exit Sub
    
' On error a message box is shown and the procedure stops, so the lists may be left partly filled.
ErrLabel:
    Call MsgBox(Err.Description + "  " + CStr(Err.Number))
    Resume ExitProc

ExitProc:

End Sub

''' <summary>
''' Picks the form icon and the help file by the current variant; both files are read from the
''' executable's folder. Variants not listed leave the icon and the help namespace as they were.
''' There is no error handler, so a missing icon file raises straight to the caller, and the help
''' namespace for that variant is then not set.
''' </summary>
Public Function DisplayFormIcon(ByRef rfrmCurrent As System.Windows.Forms.Form, ByRef robjHelpProvider1 As System.Windows.Forms.HelpProvider) As Boolean
'--------------------------------------------------------------------------------

    With rfrmCurrent
        Select Case gobjGlobalData.CurrentVariant.VariantType
            Case qgVariantQtac:
                rfrmCurrent.Icon = New System.Drawing.Icon(My.Application.Info.DirectoryPath + "\QTAC.ico")
                robjHelpProvider1.HelpNamespace = (My.Application.Info.DirectoryPath + "\QtacHelp.chm")
            Case qgVariantCalriVia:
                rfrmCurrent.Icon = New System.Drawing.Icon(My.Application.Info.DirectoryPath + "\diamond.ico")
                robjHelpProvider1.HelpNamespace = (My.Application.Info.DirectoryPath + "\CalriViaHelp.chm")
            Case qgVariantGalralia:
                rfrmCurrent.Icon = New System.Drawing.Icon(My.Application.Info.DirectoryPath + "\Galralia.ico")
                robjHelpProvider1.HelpNamespace = (My.Application.Info.DirectoryPath + "\GalraliaPayHelp.chm")
        End Select
    End With 'rfrmCurrent

    DisplayFormIcon = True

End Function

''' <summary>
''' Saves the current user's printer, duplex, paper bin and paper size for one report. The Printer
''' row is created first when the printer name is not yet stored. The value returned comes from the
''' last database write, which is the UserReportPrinter update or insert.
''' </summary>
Public Function SaveUserReportPrinters(vstrPrinterName As String, vlngKReport As Long, vlngDuplex As Long, vlngPaperBinPaperBin As Long, vlngPaperSize As Long) _
    As Boolean
'--------------------------------------------------------------------------------
    'Fault 4969
    
    Const LW_SOURCE As String = mstr_MODULE_NAME & ".SaveUserReportPrinters"
    
    On Error GoTo ErrLabel

    Dim lintPrinter As Integer
    Dim llngPKUserReportPrinter As Integer

    'Fault 4969
    Dim lobjPrinter As clsPrinter
    Dim lcolUserReportPrinters As clsUserReportPrinters
    Dim lobjUserReportPrinter As clsUserReportPrinter

    'Fault 3768
    lintPrinter = gobjVELRERIX.TorteTecReturnPrinterPK(vstrPrinterName)
    
    ' A key of 0 from TorteTecReturnPrinterPK is treated as meaning the name is not in the Printer
    ' table.
    If lintPrinter = 0 Then
        'this printer does not currently exist on the database
        'don't save as a default printer, but save the printer itself so we can pick it up next time
        
        'insert a record into the Printer table
        lobjPrinter = New clsPrinter
        lobjPrinter.DeviceName = vstrPrinterName
        lobjPrinter.DefaultPrinter = False
        
        ' This result is overwritten by the UserReportPrinter write below, so the outcome of the
        ' Printer insert is not returned on its own.
        SaveUserReportPrinters = gobjVELRERIX.TorteTecInsertEntity("Printer", lobjPrinter)
        
        ' The key is looked up again after the insert, so the new Printer row can be linked to the
        ' setting below.
        lintPrinter = gobjVELRERIX.TorteTecReturnPrinterPK(vstrPrinterName)
        
    End If

    ' The existing setting is found from the current user's key and the report key, and only the
    ' first row the select returns is updated.
    llngPKUserReportPrinter = gobjVELRERIX.TorteTecReturnUserReportPrinterPK(gobjGlobalData.CurrentUser.PKUser, vlngKReport)
    lcolUserReportPrinters = New clsUserReportPrinters
    '
    If gobjVELRERIX.TorteTecSelectEntity("UserReportPrinter", llngPKUserReportPrinter, lcolUserReportPrinters) Then
        'record already exists on the database, so update it
        lcolUserReportPrinters.Item(1).FKPrinter = lintPrinter
        lcolUserReportPrinters.Item(1).FKReport = vlngKReport
        lcolUserReportPrinters.Item(1).Duplex = vlngDuplex

        ' A paper bin or paper size of 0 or less means no choice, so on update the stored value is
        ' kept, while duplex is always written. For example, paper size 0 with bin 7 changes the
        ' printer, report, duplex and bin but keeps the stored paper size.
        If vlngPaperBinPaperBin > 0 Then
            lcolUserReportPrinters.Item(1).PaperBin = vlngPaperBinPaperBin
        End If

        If vlngPaperSize > 0 Then
            lcolUserReportPrinters.Item(1).PaperSize = vlngPaperSize
        End If
        '
        SaveUserReportPrinters = gobjVELRERIX.TorteTecUpdateEntity("UserReportPrinter", lcolUserReportPrinters.Item(1))
                
    Else
        'insert a new record
        lobjUserReportPrinter = New clsUserReportPrinter
        ' A new row is owned by the current user. Paper bin and size are set only when positive;
        ' otherwise they are left as the new object has them.
        With lobjUserReportPrinter
            .FKPrinter = lintPrinter
            .FKReport = vlngKReport
            .FKUser = gobjGlobalData.CurrentUser.PKUser

            .Duplex = vlngDuplex

            If vlngPaperBinPaperBin > 0 Then
                .PaperBin = vlngPaperBinPaperBin
            End If

            If vlngPaperSize > 0 Then
                .PaperSize = vlngPaperSize
            End If
        End With 'lobjUserReportPrinter
        '
        SaveUserReportPrinters = gobjVELRERIX.TorteTecInsertEntity("UserReportPrinter", lobjUserReportPrinter)
    End If

    lobjUserReportPrinter = Nothing
    lcolUserReportPrinters = Nothing

    Exit Function

' Errors are re-raised with this procedure's name as the source when the source was the assembly
' name.
ErrLabel:
    With Err
        If .Source = My.Application.Info.AssemblyName Then
            .Source = LW_SOURCE
        End If
        .Raise(.Number, .Source, .Description)
    End With

End Function

Public Function CreateDummyCompany(ByRef rlngPKCompany As Integer, vlngPKContact As Integer) As Boolean
'--------------------------------------------------------------------------------
' Description: Creates a "fake" company record for use when reports are being tested
'
' Modification history:
'
' Date        Description
' 08/04/2003  Created - Fault 5909
'--------------------------------------------------------------------------------

    Const LW_SOURCE As String = mstr_MODULE_NAME & ".CreateDummyCompany"
    
    On Error GoTo ErrLabel
    
    Dim lobjCompany As clsCompany
    Dim lcolCompanys As clsCompanys
    
    Dim lcolSections As clsSections
    Dim llngSectionKey As Integer
    
    Dim lcolReports As clsReports
    Dim lcolTaxDistricts As clsTaxDistricts

    CreateDummyCompany = False
    
    lobjCompany = New clsCompany
    
    lcolSections = New clsSections

    ' The first Section row the select returns is used. If the select fails, llngSectionKey stays
    ' 0 and that 0 is stored in FKSection.
    If gobjVELRERIX.TorteTecSelectEntities("Section", FIELDS_KEY_AND_DISPLAY_TEXT, lcolSections) Then
        llngSectionKey = lcolSections.Item(1).PKSection
    End If

    With lobjCompany
        .CompanyName = New String("X", 20)
        .Address1 = New String("X", 20)
        .Address2 = New String("X", 20)
        .Address3 = New String("X", 20)
        .Address4 = New String("X", 20)
        .TaxRef = New String("X", 15)
        .Postcode = "XX99 9XX"
        .FontSize = 10
        .FKSection = llngSectionKey
        .FKContact = vlngPKContact
        ' The bank account, BACS file format and pay frequency keys are copied from
        ' gobjGlobalData.CurrentCompany, so a current company must be loaded before this runs;
        ' only the contact key comes from the caller.
        .FKBankAccount = gobjGlobalData.CurrentCompany.FKBankAccount
        .FKLUBACSFileFormat = gobjGlobalData.CurrentCompany.FKLUBACSFileFormat
        .FKLUPayFrequency = gobjGlobalData.CurrentCompany.FKLUPayFrequency

        lcolReports = New clsReports
        CreateDummyCompany = gobjVELRERIX.TorteTecSelectEntities("Report", FIELDS_KEY_AND_DISPLAY_TEXT, lcolReports)
        ' Item(1) is read whether or not the select succeeded, so an empty Report table raises
        ' here. The select result stored just above is replaced by the insert's result below.
        .FKPayslipReport = lcolReports.Item(1).PKReport

        lcolTaxDistricts = New clsTaxDistricts

        ' The tax district is set only when the select succeeds, and then it is the first row
        ' returned; otherwise FKTaxDistrict keeps the value a new clsCompany starts with.
        If gobjVELRERIX.TorteTecSelectEntities("TaxDistrict", FIELDS_KEY_AND_DISPLAY_TEXT, lcolTaxDistricts) Then
            .FKTaxDistrict = lcolTaxDistricts.Item(1).PKTaxDistrict
        End If

    End With 'lobjCompany
    
    'save to database
    CreateDummyCompany = False
    If gobjVELRERIX.TorteTecInsertEntity("Company", lobjCompany) Then
        'return PK to calling procedure
        lcolCompanys = New clsCompanys
        ' The new key is taken from whatever row TorteTecSelectEntityLatest returns, so this relies
        ' on the newest Company row being the one just inserted.
        If gobjVELRERIX.TorteTecSelectEntityLatest("Company", FIELDS_KEY_ONLY, lcolCompanys) Then
            rlngPKCompany = lcolCompanys.Item(1).PKCompany
            CreateDummyCompany = True
        End If
    End If
    
    ' False is returned when the insert or the key lookup failed; in that case rlngPKCompany
    ' keeps the value it came in with.
    
    Exit Function
    
' Errors, including the one raised when the Report collection is empty, are re-raised with this
' procedure's name as the source when the source was the assembly name.
ErrLabel:
    With Err
        If .Source = My.Application.Info.AssemblyName Then
            .Source = LW_SOURCE
        End If
        .Raise(.Number, .Source, .Description)
    End With

End Function

Public Function CreateDummyEmployee(ByRef rlngPKEmployee As Integer, vlngPKCompany As Integer) As Boolean
'--------------------------------------------------------------------------------
' Description: Creates a "fake" employee record for use when reports are being tested
'
' Modification history:
'
' Date        Description
' 08/04/2003  Created - Fault 5909
'--------------------------------------------------------------------------------

    Const LW_SOURCE As String = mstr_MODULE_NAME & ".CreateDummyEmployee"
    
    On Error GoTo ErrLabel
    
    Dim lobjEmployee As clsEmployee
    Dim lcolEmployees As clsEmployees

    CreateDummyEmployee = False
    
    lobjEmployee = New clsEmployee
    
    With lobjEmployee
        .Surname = New String("X", 20)
        .Forenames = New String("X", 20)
        .Address1 = New String("X", 20)
        .Address2 = New String("X", 20)
        .Address3 = New String("X", 20)
        .Address4 = New String("X", 20)
        .StaffNo = New String("9", 20)
        .NINumber = "XX999999X"
        .Postcode = "XX99 9XX"
        .LeaveDate = "01/01/99"
        .HolsAllowance = 99
        .CurTaxAtWM = 9
        .CurTaxCode = 9
        .DOB = "01/01/99"
        .JoinDate = "01/01/99"
        
        'Fault 6151
        .FKCompany = vlngPKCompany
        '
        .FKBankAccount = gobjGlobalData.CurrentEmployee.FKBankAccount
        ' The department, division, location, lookup and bank keys are copied from
        ' gobjGlobalData.CurrentEmployee, so a current employee must be loaded first; only the
        ' company key comes from the caller.
        .FKDepartment = gobjGlobalData.CurrentEmployee.FKDepartment
        .FKDivision = gobjGlobalData.CurrentEmployee.FKDivision
        .FKLocation = gobjGlobalData.CurrentEmployee.FKLocation
        .FKLUNICode = gobjGlobalData.CurrentEmployee.FKLUNICode
        .FKLUPaymentMethod = gobjGlobalData.CurrentEmployee.FKLUPaymentMethod
        .FKLUPayrollStatus = gobjGlobalData.CurrentEmployee.FKLUPayrollStatus
        .FKLUTitle = gobjGlobalData.CurrentEmployee.FKLUTitle
        .FKLUVPDBName = gobjGlobalData.CurrentEmployee.FKLUVPDBName
        .FKLUPayFrequency = gobjGlobalData.CurrentEmployee.FKLUPayFrequency
        
    End With 'lobjEmployee
    
    'save to database
    If gobjVELRERIX.TorteTecInsertEntity("Employee", lobjEmployee) Then
        'return PK to calling procedure
        lcolEmployees = New clsEmployees
        ' The new key is read back as the latest Employee row, so it relies on the newest row
        ' being the one just inserted. If the insert or the read fails, rlngPKEmployee keeps its
        ' incoming value.
        If gobjVELRERIX.TorteTecSelectEntityLatest("Employee", FIELDS_KEY_ONLY, lcolEmployees) Then
            rlngPKEmployee = lcolEmployees.Item(1).PKEmployee
        End If
    End If
    
    ' True is set whenever no error was raised, even if the insert failed. RunTestReport then
    ' carries on with whatever employee key it already held.
    CreateDummyEmployee = True
    
    Exit Function
    
ErrLabel:
    With Err
        If .Source = My.Application.Info.AssemblyName Then
            .Source = LW_SOURCE
        End If
        .Raise(.Number, .Source, .Description)
    End With

End Function

Public Function CreateDummyPay(ByRef rlngPKPay As Integer, vlngPKEmployee As Integer) As Boolean
'--------------------------------------------------------------------------------
' Description: Creates a "fake" pay record for use when reports are being tested
'
' Modification history:
'
' Date        Description
' 08/04/2003  Created - Fault 5909
'--------------------------------------------------------------------------------

    Const LW_SOURCE As String = mstr_MODULE_NAME & ".CreateDummyPay"
    
    On Error GoTo ErrLabel
    
    Dim lobjPay As clsPay
    Dim lcolPays As clsPays
    
    Dim lcolLUTaxYears As New clsLUTaxYears
    
    CreateDummyPay = False
    
    lobjPay = New clsPay
    
    ' The tax year lookup is loaded into the collection created at its declaration, and its first
    ' entry is used for FKLUTaxYear below.
    SelectLUTaxYearRecords(lcolLUTaxYears)
    
    With lobjPay
        .FKEmployee = vlngPKEmployee
        .FKDepartment = gobjGlobalData.CurrentEmployee.FKDepartment
        .FKDivision = gobjGlobalData.CurrentEmployee.FKDivision
        .FKLocation = gobjGlobalData.CurrentEmployee.FKLocation
        .FKLUNICode = gobjGlobalData.CurrentEmployee.FKLUNICode
        ' The pay frequency is taken from the current company, while the other keys come from the
        ' current employee.
        .FKLUPayFrequency = gobjGlobalData.CurrentCompany.FKLUPayFrequency
        .FKLUPaymentMethod = gobjGlobalData.CurrentEmployee.FKLUPaymentMethod

        .FKLUTaxYear = lcolLUTaxYears(1).PKLUTaxYear
        
        .BasicHrs = 99
        .BasicPay = 9999.99
        .BasicRate = 9.99
        .BFNIEarnings = 9999
        .CalculateStudentLoan = False
        .CFPeriods = 9
        .CFRound = 9
        .CreationDate = "01/01/99"
        .CumulativeTaxBasis = False
        .Director = False
        .DirectorDate = "01/01/99"
        .ExactNICMethod = False
        .GrossPay = 9999
        .GrossToNet = True
        .HolDays = 99
        .KTaxUnpaid = 9999
        .NetPay = 9999
        .NICars = 9999
        .NIEeRebate = 00
        .NIEeRefund = 9999
        .NIER = 9999
        .NIErRebate = 00
        .NIErRefund = 9999
        .NITotal = 9999
        .NoWksPay = 9
        .OtherDeductions = 9999
        .P45GP = 9999
        .P45Tax = 9999
        .PayCF = 9999
        .PayDate = "01/01/99"
        .PayForPeriod = 9999
        .PayStatus = 1
        .PayWM = 9
        .PensionDeductions = 99
        .QPayMode = True
        .SLoanDedn = 9999
        .SMP = 9999
        .SMPReclaim = 9
        .SSP = 9999
        .SSPDays = 9
        .Tax = 9999
        .TaxCode = "XX"
        .TaxCredits = 9999
        .TaxGrs = 9999
        .TaxWM = 9
        
    End With 'lobjPay
    
    'save to database
    If gobjVELRERIX.TorteTecInsertEntity("Pay", lobjPay) Then
        'return PK to calling procedure
        lcolPays = New clsPays
        ' As with the other creators, the key is read from the latest Pay row, and rlngPKPay is
        ' left unchanged when the insert or the read fails.
        If gobjVELRERIX.TorteTecSelectEntityLatest("Pay", FIELDS_KEY_ONLY, lcolPays) Then
            rlngPKPay = lcolPays.Item(1).PKPay
        End If
    End If
    
    ' True is returned whenever no error was raised, whether or not a key was filled.
    CreateDummyPay = True
    
    Exit Function
    
ErrLabel:
    With Err
        If .Source = My.Application.Info.AssemblyName Then
            .Source = LW_SOURCE
        End If
        .Raise(.Number, .Source, .Description)
    End With

End Function

''' <summary>
''' Removes the dummy rows from child to parent: PayNI before the Pay it points at, Pay and
''' EmployeeBF before their Employee, Employee before its Company, and Company before its Contact.
''' </summary>
Public Function DeleteDummyRecords(vlngPKPayNI As Integer, vlngPKPay As Integer, vlngPKEmployee As Integer, vlngPKCompany As Integer, vlngPKEmployeeBF As Integer, vlngPKContact As Integer, vlngPKEmployeePFCurr As Integer) As Boolean
'--------------------------------------------------------------------------------
' Description: Deletes dummy records inserted to allow report-testing
'
' Modification history:
'
' Date        Description
' 08/04/2003  Created - Fault 5909
'--------------------------------------------------------------------------------
    
    Const LW_SOURCE As String = mstr_MODULE_NAME & ".DeleteDummyRecords"
    
    On Error GoTo ErrLabel
    
    Dim lobjPayNI As clsPayNIs
    Dim lobjPay As clsPays
    Dim lobjEmployee As clsEmployees
    Dim lobjCompany As clsCompanys
    Dim lobjContact As clsContacts
    Dim lobjEmployeeBF As clsEmployeeBFs

    'delete PayNI record
    lobjPayNI = New clsPayNIs
    ' Each row is deleted only when the select by its key succeeds, so a stage that never ran is
    ' skipped whenever the select finds nothing for its key.
    If gobjVELRERIX.TorteTecSelectEntity("PayNI", vlngPKPayNI, lobjPayNI) Then
        DeleteDummyRecords = gobjVELRERIX.TorteTecDeleteEntity("PayNI", lobjPayNI.Item(1))
    End If
    'delete Pay Record
    lobjPay = New clsPays
    If gobjVELRERIX.TorteTecSelectEntity("Pay", vlngPKPay, lobjPay) Then
        DeleteDummyRecords = gobjVELRERIX.TorteTecDeleteEntity("Pay", lobjPay.Item(1))
    End If
    'delete EmployeeBF Record
    lobjEmployeeBF = New clsEmployeeBFs
    If gobjVELRERIX.TorteTecSelectEntity("EmployeeBF", vlngPKEmployeeBF, lobjEmployeeBF) Then
        DeleteDummyRecords = gobjVELRERIX.TorteTecDeleteEntity("EmployeeBF", lobjEmployeeBF.Item(1))
    End If
    'delete Employee record
    lobjEmployee = New clsEmployees
    If gobjVELRERIX.TorteTecSelectEntity("Employee", vlngPKEmployee, lobjEmployee) Then
        DeleteDummyRecords = gobjVELRERIX.TorteTecDeleteEntity("Employee", lobjEmployee.Item(1))
    End If
    'delete Company record
    lobjCompany = New clsCompanys
    If gobjVELRERIX.TorteTecSelectEntity("Company", vlngPKCompany, lobjCompany) Then
        DeleteDummyRecords = gobjVELRERIX.TorteTecDeleteEntity("Company", lobjCompany.Item(1))
    End If
    'delete Contact record
    lobjContact = New clsContacts
    If gobjVELRERIX.TorteTecSelectEntity("Contact", vlngPKContact, lobjContact) Then
        DeleteDummyRecords = gobjVELRERIX.TorteTecDeleteEntity("Contact", lobjContact.Item(1))
    End If
    
    ' The result is that of the last delete that ran; if no select succeeded, it stays False.
    Exit Function
    
ErrLabel:
    With Err
        If .Source = My.Application.Info.AssemblyName Then
            .Source = LW_SOURCE
        End If
        .Raise(.Number, .Source, .Description)
    End With

End Function

Public Function CreateDummyPayNI(vlngPKPay As Integer, ByRef rlngPKPayNI As Integer) As Boolean
'--------------------------------------------------------------------------------
' Description: Creates a "fake" PayNI record for use when reports are being tested
'
' Modification history:
'
' Date        Description
' 08/04/2003  Created - Fault 5909
'--------------------------------------------------------------------------------

    Const LW_SOURCE As String = mstr_MODULE_NAME & ".CreateDummyPayNI"
    
    On Error GoTo ErrLabel
    
    Dim lobjPayNI As clsPayNI
    Dim lcolPayNIs As clsPayNIs
    
    CreateDummyPayNI = False
    
    lobjPayNI = New clsPayNI
    
    ' The NI code key is copied from the current employee, and the pay key comes from the caller.
    With lobjPayNI
        .FKPay = vlngPKPay
        .FKLUNICode = gobjGlobalData.CurrentEmployee.FKLUNICode

        .AboveUELEarn = 9999
        .BFAboveUELEarn = 9999
        .BFCOutContributions = 9999
        .BFCOutEarn = 9999
        .BFEeT2ErTEarn = 9999
        .BFErT2UELEarn = 9999
        .BFET2UELEarn = 9999
        .BFET2UAP = 9999
        .BFUAP2UEL = 9999
        .BFLEL2EeTEarn = 9999
        .BFLEL2ETEarn = 9999
        .BFNIEarnings = 9999
        .BFNIEE = 9999
        .BFNIER = 9999
        .BFNIGrs = 9999
        .BFNITotal = 9999
        .NIEarnings = 9999
        .NITotal = 9999
        .NIER = 9999
        .NIEE = 9999

    End With 'lobjPayNI
    
    'save to database
    If gobjVELRERIX.TorteTecInsertEntity("PayNI", lobjPayNI) Then
        'return PK to calling procedure
        lcolPayNIs = New clsPayNIs
        ' The key of the latest PayNI row is returned; rlngPKPayNI is unchanged when the insert or
        ' the read fails.
        If gobjVELRERIX.TorteTecSelectEntityLatest("PayNI", FIELDS_KEY_ONLY, lcolPayNIs) Then
            rlngPKPayNI = lcolPayNIs.Item(1).PKPayNI
        End If
    End If
    
    ' True is returned whenever no error was raised, as with the other creators.
    CreateDummyPayNI = True
    
    Exit Function
    
ErrLabel:
    With Err
        If .Source = My.Application.Info.AssemblyName Then
            .Source = LW_SOURCE
        End If
        .Raise(.Number, .Source, .Description)
    End With

End Function

Public Function CreateDummyEmployeeBF(ByRef rlngPKEmployeeBF As Integer, vlngPKEmployee As Integer) As Boolean
'--------------------------------------------------------------------------------
' Description: Creates a "fake" employeeBF record for use when reports are being tested
'
' Modification history:
'
' Date        Description
' 08/04/2003  Created - Fault 5909
'--------------------------------------------------------------------------------

    Const LW_SOURCE As String = mstr_MODULE_NAME & ".CreateDummyEmployeeBF"
    
    On Error GoTo ErrLabel
    
    Dim lobjEmployeeBF As clsEmployeeBF
    Dim lcolEmployeeBFs As clsEmployeeBFs
    
    CreateDummyEmployeeBF = False
    
    lobjEmployeeBF = New clsEmployeeBF
    
    With lobjEmployeeBF
        ' Only the employee key and two amounts are set; every other field keeps the value a new
        ' clsEmployeeBF starts with.
        .FKEmployee = vlngPKEmployee
        .GP = 9999
        .Tax = 9999
    End With 'lobjEmployeeBF
    
    'save to database
    If gobjVELRERIX.TorteTecInsertEntity("EmployeeBF", lobjEmployeeBF) Then
        'return PK to calling procedure
        lcolEmployeeBFs = New clsEmployeeBFs
        If gobjVELRERIX.TorteTecSelectEntityLatest("EmployeeBF", FIELDS_KEY_ONLY, lcolEmployeeBFs) Then
            rlngPKEmployeeBF = lcolEmployeeBFs.Item(1).PKEmployeeBF
        End If
    End If
    
    ' True is returned whenever no error was raised; rlngPKEmployeeBF is filled only when both the
    ' insert and the latest-row read succeed.
    CreateDummyEmployeeBF = True
    
    Exit Function
    
ErrLabel:
    With Err
        If .Source = My.Application.Info.AssemblyName Then
            .Source = LW_SOURCE
        End If
        .Raise(.Number, .Source, .Description)
    End With

End Function

''' <summary>
''' Tells callers whether printer values are kept for a report: each id listed in the first Case
''' gives True, and every other id gives False.
''' </summary>
Public Function PrinterValuesSavedForReport(vlngReportId As Integer) As Boolean
'--------------------------------------------------------------------------------
    'Fault 4969

    On Error GoTo ErrLabel

    Select Case vlngReportId
    
    Case qgrpt_PayslipPlainPaper, qgrpt_P11, qgrpt_P14, qgrpt_P60, qgrpt_PayrollBACS, qgrpt_P11_D, qgrpt_P11_MultiCo, qgrpt_P06, qgrpt_P11_NI, qgrpt_PayProcessing, qgrpt_NETBACS, _
         qgrpt_EMPGROSS_NET, qgrpt_EMPGROSS_NET_PaymentType, qgrpt_BACSClosed, qgrpt_LitBACS, qgrpt_BACS_NET_GROSS, qgrpt_BACS_MultiCo, qgrpt_NiProcessing, _
         qgrpt_LoanProcessing, qgrpt_LOAN_NET_GROSS, qgrpt_Loans, qgrpt_BACS_DISK, qgrpt_BACS_DISK_MultiCo, qgrpt_P14P60, qgrpt_BACS_Declaration, qgrpt_Journal, qgrpt_VPBACS:
        
            PrinterValuesSavedForReport = True

        Case Else
        
            PrinterValuesSavedForReport = False

    End Select
    
    Exit Function
    
' The handler shows the standard error message, and the function returns False because its result
' is never set on this path.
ErrLabel:

    DisplayErrorMessage(Err)
    
End Function

Public Sub SelectMaskedEditText(ByRef rMaskEdBox As System.Windows.Forms.MaskedTextBox, Optional ByVal vlngCurrentTabNumber As Integer = 0)
'--------------------------------------------------------------------------------
' Description: selects all text in a masked edit control and saves the control
'              name and current tab page number
'--------------------------------------------------------------------------------

    With rMaskEdBox
        .SelectAll()
    End With 'rMaskEdBox

    'check to see if this is a tab control
    'to avoid recording lastcontrol when tab control receives focus
    If Left(UCase(rMaskEdBox.Name), 3) = "TAB" Then Exit Sub

    ' The name and tab number overwrite the previous values in the shared global data. A control
    ' whose name starts with TAB, in any letter case, has already left without recording anything.
    gobjGlobalData.LastControlName = rMaskEdBox.Name
    gobjGlobalData.LastTab = vlngCurrentTabNumber

End Sub

Public Function FormatNumber_Renamed(ByRef ctlCurrent As System.Windows.Forms.TextBox, ByVal vlngDecimalPlaces As Integer) As Boolean
'--------------------------------------------------------------------------------
' Description: Formats a textbox to display a number with the correct number of
'              decimal places and a trailing zero
'
' Arguments:
'
' Name              Type      Description
' ctlCurrent        control   control to be formatted
' vlngDecimalPlaces integer   number of decimal places to be displayed
'--------------------------------------------------------------------------------

    Dim iFound As Boolean
    Dim strFormat As String
    Dim strText As String

    On Error GoTo ErrLabel

    strFormat = ""
    
    ' Two characters of MaxLength are held back for the leading digit and the point, so the # run
    ' is MaxLength minus decimals minus 2. For example, MaxLength 10 with 2 decimals gives
    ' ######0.00. MaxLength 3 with 2 decimals would go negative, so decimals drop to 0 and the
    ' pattern stays empty.
    If ctlCurrent.MaxLength - (vlngDecimalPlaces + 2) < 0 Then
        vlngDecimalPlaces = 0
    Else
        strFormat = New String("#", ctlCurrent.MaxLength - (vlngDecimalPlaces + 2))
    End If

    ' With 0 decimals no 0. part is added, so the pattern is only the # run.
    If vlngDecimalPlaces > 0 Then
        strFormat = strFormat & "0."
        strFormat = strFormat & New String("0", vlngDecimalPlaces)
    End If

    'start off with any leading zeros, e.g. 0123.45
    strText = ctlCurrent.Text

    'check if we have an initial decimal
    If Left(strText, 1) = "." Or strText = "" Then
        ' Text that starts with a point gets a leading zero, so .5 becomes 0.5. A lone point, text
        ' that is still not numeric, and an empty box all become 0.
        If Left(strText, 1) = "." And Len(strText) > 1 Then
            'add a leading zero
            strText = "0" & strText
            If Not IsNumericNet(strText) Then
                strText = 0
            End If
        Else
            strText = 0
        End If
    End If

    iFound = False
    While Not iFound

        ' Leading zeros are stripped one at a time, but a zero directly before the point and a
        ' single 0 are kept. For example, 007.5 becomes 7.5, while 0.5 and 0 stay as they are.
        If Left(strText, 1) = "0" And Not Mid(strText, 2, 1) = "." And Len(strText) > 1 Then
            strText = Right(strText, Len(strText) - 1)
        Else
            iFound = True
        End If

    End While

    With ctlCurrent
        .TextAlign = HorizontalAlignment.Right
        'Fault 3824 - display a zero when the textbox empty
        .Text = FormatString(strText, strFormat)
    End With 'ctlCurrent

    FormatNumber_Renamed = True

    Exit Function

' Errors are re-raised, and the source is reported as FormatNumber rather than this function's own
' name.
ErrLabel:
    With Err
        If UCase(.Source) = mstr_MODULE_NAME Then
            .Source = mstr_MODULE_NAME & ".FormatNumber"
        End If
        .Raise(.Number, .Source, .Description)
    End With
End Function

Public Sub SelectText(ByRef robjTextBox As System.Windows.Forms.TextBox, Optional ByVal vlngCurrentTabNumber As Integer = 0)
'--------------------------------------------------------------------------------
' Description: selects all text in a text box control and saves the control
'              name and current tab page number
'--------------------------------------------------------------------------------
    robjTextBox.SelectAll()

    'check to see if this is a tab control
    'to avoid recording lastcontrol when tab control receives focus
    If Left(UCase(robjTextBox.Name), 3) = "TAB" Then Exit Sub

    ' Uses the same rule as SelectMaskedEditText: text boxes whose names start with TAB are
    ' selected but not recorded.
    gobjGlobalData.LastControlName = robjTextBox.Name
    gobjGlobalData.LastTab = vlngCurrentTabNumber

End Sub

''' <summary>
''' Unlike DisplayErrorMessage, this reads gobjGlobalData.ApplicationTitle without checking for
''' Nothing, so the global data must already exist.
''' </summary>
Public Sub DisplayInformationMessage(ByVal vstrInformationMessage As String)
'--------------------------------------------------------------------------------

    MsgBox(vstrInformationMessage, MsgBoxStyle.Exclamation, gobjGlobalData.ApplicationTitle)

End Sub

Public Sub DisplayErrorMessage(ByVal vobjErr As ErrObject)
'--------------------------------------------------------------------------------
' Description: Displays a standard error message
'
' Arguments:
'
' Name          Type        Description
' vobjErr       ErrObject   error object
'--------------------------------------------------------------------------------

    Const LW_SOURCE As String = mstr_MODULE_NAME & ".DisplayErrorMessage"

    Dim strError As String
    
    With vobjErr
        
        ' The variant text picks one of three help-desk messages. When gobjGlobalData is Nothing,
        ' the Case Else message is used.
        Select Case If(gobjGlobalData Is Nothing, "", gobjGlobalData.AppVariant)
        
            Case "GALRALIA":
                strError = "Problem description: " & Err.Description & vbNewLine & "Problem occurred in: " & .Source & vbNewLine & vbNewLine & "Please note this information then contact the help desk on 01632 960001."
                
            Case "CALRIVIA":
                strError = "Problem description: " & Err.Description & vbNewLine & "Problem occurred in: " & .Source & vbNewLine & vbNewLine & "Please note this information then contact the help desk on 01632 960002."
            
            Case Else:
                strError = "Problem description: " & Err.Description & vbNewLine & "Problem occurred in: " & .Source & vbNewLine & vbNewLine & "Please note this information then contact the help desk on 01632 960003."
            
        End Select
        
    End With
        
    ' The timestamp line is put in front before logging, so it appears both in ERRORLOG.TXT and in
    ' the message box.
    strError = " *** An error occurred at " & Now() & " *** " & vbNewLine & strError
    
    'Write the Error Message to ERRORLOG.TXT in the Datafiles directory.
    WriteErrorLog(strError)
    ' The title falls back to the assembly's title while the global data has not been created.
    If IsNothing(gobjGlobalData) Then
        MsgBox(strError, MsgBoxStyle.Critical, My.Application.Info.Title)
    Else
        MsgBox(strError, MsgBoxStyle.Critical, gobjGlobalData.ApplicationTitle)
    End If

End Sub

Public Function WriteErrorLog(ByVal strErrorText As String) As Boolean
    'Used to Write error Messages to the ERRORLOG.TXT file in DataFiles Folder.
    'Fault 6800
    Dim strAppPath As String
    Dim sw2 As System.IO.StreamWriter

    Try
        ' The log is opened in append mode, so each call adds a blank line, the text and two lines
        ' holding a single space after what is already there. The datafiles folder must already
        ' exist; otherwise the open fails and control goes to the Catch.
        strAppPath = My.Application.Info.DirectoryPath + "\datafiles\ERRORLOG.TXT"
        sw2 = New System.IO.StreamWriter(strAppPath, True)
        sw2.WriteLine()
        sw2.WriteLine(strErrorText)
        sw2.WriteLine(" ")
        sw2.WriteLine(" ")
        sw2.Close()

    Catch ex As Exception
        ' A failure to write is reported in a message box rather than raised, so logging does not
        ' stop the error display that follows.
        If ex.InnerException Is Nothing Then
            MsgBox(ex.Message.ToString())
        Else
            MsgBox(ex.Message.ToString() + vbCrLf + ex.InnerException.ToString())
        End If
    Finally
        ' Finally sets True on every path, so the result does not show whether the write worked.
        WriteErrorLog = True
    End Try


End Function

Public Function GetPayFreqPK(vlngindex As Integer, ByRef rstrPayFreq As String) As Boolean
'--------------------------------------------------------------------------------
' Description: Returns the pay frequency description of the pay frequency index passed in
'
' Arguments:
' Name                  Type        Description
' vlngIndex             Integer     Index
' rstrPayFreq           String      Description
'
' Modifications:
'
' Date      Description
' 06-Jun-01 Fault 3120: Add function
'--------------------------------------------------------------------------------

    On Error GoTo ErrLabel

    ' Only the four listed frequencies are mapped. Any other index leaves rstrPayFreq unchanged
    ' and returns False.
    Select Case vlngindex
    Case qgPayFreqWeekly
        rstrPayFreq = "Weekly"
        GetPayFreqPK = True

    Case qgPayFreq2Weekly
        rstrPayFreq = "2-weekly"
        GetPayFreqPK = True

    Case qgPayFreq4Weekly
        rstrPayFreq = "4-weekly"
        GetPayFreqPK = True
    
    Case qgPayFreqMonthly
        rstrPayFreq = "Monthly"
        GetPayFreqPK = True
    
End Select

    Exit Function
    
ErrLabel:
    With Err
        If .Source = My.Application.Info.AssemblyName Then
            .Source = mstr_MODULE_NAME & ".GetPayFreqPK"
        End If
        .Raise(.Number, .Source, .Description)
    End With

End Function

''' <summary>
''' Returns the comma-separated selection code for gObjReportValues.ReportId. Each report starts
''' from a fixed list of codes, and some append more codes according to the report flags
''' (GlobalReport, DisablePayFreq, SSRS, PrintFromCalculation) and the global Bureau, Specialist and
''' configuration flags.
''' </summary>
Public Function BuildReportSelectionCode() As String
'--------------------------------------------------------------------------------

	'Fault 5962 - select code
	
    Const LW_SOURCE As String = mstr_MODULE_NAME & ".BuildReportSelectionCode"

    'build the in clause for selection
    Dim strInString As String
    Dim ctlTreeView As TreeView
    Dim frmOpen As Form
    Dim colForms As System.Windows.Forms.FormCollection
    Dim strTvwNodeName As String

    Dim strSelectionCode As String

    strSelectionCode = ""

    ctlTreeView = New System.Windows.Forms.TreeView

    On Error GoTo ErrLabel

    ' The first Case that lists the report id decides the code. Later codes are appended with a
    ' leading comma, so the order inside the string follows the order of the appends.
    Select Case gObjReportValues.ReportId

    Case qgrpt_PayslipPlainPaper ' produces a payslip
                                 ' if not using Systemdate then use paydate
        strSelectionCode = "02" '02 = paydate has an effect

    Case qgrpt_P11
        strSelectionCode = "02"

    Case qgrpt_P14
        strSelectionCode = "02"

    Case qgrpt_P60
        strSelectionCode = "02"

    Case qgrpt_PayrollBACS
        strSelectionCode = "02"

    Case qgrpt_P11_D, qgrpt_P11_NI
        strSelectionCode = "02,35"

    Case qgrpt_P11_MultiCo
        strSelectionCode = "02"

    Case qgrpt_P06 ' 05 = only needs taxyear
        strSelectionCode = "02,01,03,06,05,09,18,35"

    Case qgrpt_NETBACS
        strSelectionCode = "02,03,06,05,09,18"

    ' Worked example: with DisablePayFreq False, GlobalReport True and Bureau True this gives
    ' 02,18,34,35,39,36,05,50,70; with GlobalReport False it gives 02,18,34,35,39,36,05,01.
    Case qgrpt_EMPGROSS_NET, qgrpt_EMPGROSS_NET_PaymentType
        strSelectionCode = "02,18,34,35,39" ' 34 = all employees must receive a payment during selection period to be printed
        If Not gObjReportValues.DisablePayFreq Then
            strSelectionCode = strSelectionCode & ",36,05" ' 36 paysfrequcriteria
        End If

        If gObjReportValues.GlobalReport Then   'does this report include the 'Global' part of selection(ie based on alpha sort order)
            strSelectionCode = strSelectionCode & ",50" 'Is it a Global report or a single company report- varies how it is calculated & displayed
            If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                strSelectionCode = strSelectionCode & ",70" 'Bureau switch is passed if global and bureau
            End If                                          'mode to show different header and sum model
        Else
            strSelectionCode = strSelectionCode & ",01" 'sort order
        End If
                                          
    Case qgrpt_BACSClosed
        strSelectionCode = "02,18,35,39" 'The paydate is used in the Global BACS report
        If Not gObjReportValues.DisablePayFreq Then
            strSelectionCode = strSelectionCode & ",36,05" ' 36 paysfrequcriteria
        End If

        If gObjReportValues.GlobalReport Then   'does this report include the 'Global' part of selection(ie based on alpha sort order)
            strSelectionCode = strSelectionCode & ",50" 'Is it a Global report or a single company report- varies how it is calculated & displayed
            If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                strSelectionCode = strSelectionCode & ",70" 'Bureau switch is passed if global and bureau
            End If                                          'mode to show different header and sum model
        Else
            strSelectionCode = strSelectionCode & ",01"        'sort order
        End If
            
    
    Case qgrpt_LitBACS
        strSelectionCode = "02,18,34,35,39" ' 34 = all employees must receive a payment during selection period to be printed
        If Not gObjReportValues.DisablePayFreq Then
            strSelectionCode = strSelectionCode & ",36,05" ' 36 paysfrequcriteria
        End If

        ' Unlike the two cases above, a Specialist user gets the global codes here even when
        ' GlobalReport is False.
        If gObjReportValues.GlobalReport Or gobjGlobalData.Specialist Then   'does this report include the 'Global' part of selection(ie based on alpha sort order) - Fault 4003
            strSelectionCode = strSelectionCode & ",50" 'Is it a Global report or a single company report- varies how it is calculated & displayed
            If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                strSelectionCode = strSelectionCode & ",70" 'Bureau switch is passed if global and bureau
            End If                                          'mode to show different header and sum model
        Else
            strSelectionCode = strSelectionCode & ",01" 'sort order
        End If
    
    Case qgrptNiProcessing
        strSelectionCode = "02,01,03,04,14,35"
    
        ' PrintFromCalculation chooses between two endings that never appear together: ,06,09,18
        ' when it is False and ,37 when it is True.
        If Not gObjReportValues.PrintFromCalculation Then
            strSelectionCode = strSelectionCode & ",06,09,18"
        Else
            strSelectionCode = strSelectionCode & ",37"
        End If
    
    Case qgrptLoanProcessing
        strSelectionCode = "02,39,33"
    
    Case qgrpt_BACS_NET_GROSS, qgrpt_BACS_MultiCo
        'New Parameter 09 added so all employees can be included as
        'Complete employee data is required to produce the BACS disk
        'New Parameter 05 added Proofing report requires paydate.
        strSelectionCode = "02,03,10,18,19,09,05,06,35"

        ' Global runs append ,50,51, plus ,70,129 for bureau or specialist users; single-company
        ' runs append ,01 instead.
        If gObjReportValues.GlobalReport Then
            strSelectionCode = strSelectionCode & ",50,51"
            If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                strSelectionCode = strSelectionCode & ",70,129"
            End If
        Else 'Fault 7357
            strSelectionCode = strSelectionCode & ",01"  'Sort Order - Fault 4806
        End If
    
        ' The date code follows the global or single-company codes: ,67 when the configuration
        ' uses the system date and ,04 otherwise. For example, a non-bureau single-company run
        ' without the system date gives 02,03,10,18,19,09,05,06,35,01,04.
        If gobjGlobalData.CurrentConfiguration.UseSystemDate Then
            strSelectionCode = strSelectionCode & ",67"
        Else
            strSelectionCode = strSelectionCode & ",04"
        End If
        ' Bureau or specialist users running for a single company get ,72 added after the date
        ' code.
        If (gobjGlobalData.Bureau Or gobjGlobalData.Specialist) And (Not gObjReportValues.GlobalReport) Then
            strSelectionCode = strSelectionCode & ",72" 'added if bureau to base code on currency of paying company - Fault 7274
        End If

    Case qgrpt_LOAN_NET_GROSS 'Fault 4003
        strSelectionCode = "02,01,03,04,06,18,09,19,35"
    
    Case qgrpt_BACSClosedMulti
        strSelectionCode = "02,03,04,06,09,18,38,20"

    Case qgrpt_Loans
        strSelectionCode = "02,03,04,06,09,18,38,20"

    Case qgrpt_BACS_DISK
        strSelectionCode = "02,03,04,06,18,38,20"

    Case qgrpt_BACS_DISK_MultiCo
        strSelectionCode = "02,03,04,06,12,18,38,20"

    Case qgrpt_P14P60
        'Parameter 05 is required to determine correct disable status
        strSelectionCode = "02,03,06,05,18,38,40,15"

        ' The company flag chooses between ,41 and ,20, so exactly one of them is present; ,50 and
        ' the date code follow.
        If gobjGlobalData.CurrentCompany.BacsReportIncOpenedEmp Then
            strSelectionCode = strSelectionCode & ",41" 'Only include Expected Payments
            '20 added to selectioncode when ForceP14P60OnClose not forced
        Else
            strSelectionCode = strSelectionCode & ",20"
        End If

        If gObjReportValues.GlobalReport Then   'does this report include the 'Global' part of selection
            strSelectionCode = strSelectionCode & ",50"
        End If

        If gobjGlobalData.CurrentConfiguration.UseSystemDate Then
            strSelectionCode = strSelectionCode & ",67"
        Else
            strSelectionCode = strSelectionCode & ",04"
        End If

    Case qgrpt_BACS_Declaration
        strSelectionCode = "02,03,04,06,09,18,38,20"

    Case qgrpt_Journal
        strSelectionCode = "02,03,04,06,09,18,38,20"

    Case qgrpt_VPBACS
        'Fault 5262
        'don't include taxdist or tax ref - this is a single company report
        strSelectionCode = "02,03,06,09,05,33,35,15,88"

        If gobjGlobalData.CurrentConfiguration.UseSystemDate Then
            strSelectionCode = strSelectionCode & ",67"
        Else
            strSelectionCode = strSelectionCode & ",04"
        End If
        If gObjReportValues.GlobalReport Then
            strSelectionCode = strSelectionCode & ",50"
        End If
        

    Case qgrpt_Split_BACS_Payment
        'Fault 8175
        strSelectionCode = "02,03,04,06,08,05,18,35,38,41"
        If gobjGlobalData.EmpAddDedAnalysis Then
            strSelectionCode = strSelectionCode & ",01"
        End If

    Case qgrPt_VPBACS_LocationSplit
        strSelectionCode = "02,03,04,05,06,09,33,35,38"

    ' Here the global branch adds 06, and only the single-company branch adds 02,01, so global
    ' runs start without 02.
    Case qgrpt_VPBACS_MultiCo
        'Fault 4821
        strSelectionCode = "03,05,19,09,35,102,18"
        If gObjReportValues.GlobalReport Then
            strSelectionCode = strSelectionCode & ",50,56,06"
            If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                strSelectionCode = strSelectionCode & ",70"
            End If
        Else
            strSelectionCode = strSelectionCode & ",02,01"
        End If

        ' SSRS runs get ,99 after the global or single-company codes, for example
        ' 03,05,19,09,35,102,18,02,01,99 for a single company.
        If gObjReportValues.SSRS Then
            strSelectionCode = strSelectionCode & ",99"
        End If

    Case qgrptMultiCoJournal
        'Fault 4086
        strSelectionCode = "02,09,35,05,89"

    Case qgrpt_VPBACS_LocGroupSplit
        strSelectionCode = "02,19,59,05,03,136,41,146,18"

        If gObjReportValues.GlobalReport Then
            strSelectionCode = strSelectionCode & ",50,55"
            If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                strSelectionCode = strSelectionCode & ",70"
            End If
        Else
            strSelectionCode = strSelectionCode & ",01"
        End If

    Case qgrpt_VPBACS_LocBandGrpSplit
        ' This case builds the whole string from the bureau test alone: 70,138 for bureau or
        ' specialist users and 138 otherwise.
        If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
            strSelectionCode = "70,138"
        Else
            strSelectionCode = "138"
        End If

    Case qgrpt_Payroll_Cheque_Summary
        strSelectionCode = "02,03,04,06,07,10,18,19,09,05,35"

        If gObjReportValues.GlobalReport Then
            strSelectionCode = strSelectionCode & ",50,51"
            If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                strSelectionCode = strSelectionCode & ",70,129"
            End If
        Else
            strSelectionCode = strSelectionCode & ",01"
        End If

        If (gobjGlobalData.Bureau Or gobjGlobalData.Specialist) And (Not gObjReportValues.GlobalReport) Then
            strSelectionCode = strSelectionCode & ",72" 'bureau added - Fault 7274
        End If

    Case qgrpt_VPBACS_LocGroupAnalysis
        strSelectionCode = "02,03,04,06,12,18,38,20"

    Case qgrpt_VPBACS_CC_LocGroupSplit
        strSelectionCode = "02,03,04,06,12,18,38,20"

    Case qgrpt_VPBACS_JnlLocGrpSplit
        strSelectionCode = "02,03,04,06,10,18,19,09,05,35"

        If gObjReportValues.GlobalReport Then
            strSelectionCode = strSelectionCode & ",50,51"
            If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                strSelectionCode = strSelectionCode & ",70,129"
            End If
        Else
            strSelectionCode = strSelectionCode & ",01"
        End If

        If (gobjGlobalData.Bureau Or gobjGlobalData.Specialist) And (Not gObjReportValues.GlobalReport) Then
            strSelectionCode = strSelectionCode & ",72"
        End If

    Case qgrpt_VPBACS_JnLocBandGrpSplit
        strSelectionCode = "02,03,04,06,10,18,19,09,05,35"

        If gObjReportValues.GlobalReport Then
            strSelectionCode = strSelectionCode & ",50,51"
            If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                strSelectionCode = strSelectionCode & ",70,129"
            End If
        Else
            strSelectionCode = strSelectionCode & ",01"
        End If

        If (gobjGlobalData.Bureau Or gobjGlobalData.Specialist) And (Not gObjReportValues.GlobalReport) Then
            strSelectionCode = strSelectionCode & ",72"
        End If

    Case qgrptYTDSalary
        strSelectionCode = "02" 'only requires last Paydate

    Case qgrptLvrsPrtByDate
        strSelectionCode = "14,19,35"

    Case qgrptMultiCoLoan
        'blank clause 

    Case qgrptPayDetByEMp
        strSelectionCode = "02,03,06,18,05,09"
        '02 = no employee subselection
        '03 = no empbf balance carry forward
        '06 = no outstanding pays
        '18 = only include employees with Payment Method of Cheque
        '05 = taxyear restriction
        '09 = include all employees and not just paid ones

    Case qgrpt_Borrowing_Email

        'qgrpt_BorrowingRecovered report run in multicompany selection mode
    Case qgrpt_BorrowingRecovered
        strSelectionCode = "02,03,04,06,18,38,20"

        'qgrpt_EmployeeLoanOutstanding report run in multicompany selection mode
    Case qgrpt_EmployeeLoanOutstanding
        strSelectionCode = "02,01,06,20" 'No delayed selection map

        '-Local selection only
    Case qgrptEmployeeBanking
        strSelectionCode = "02,01,06"

        'Fault 5536 - Changed to 03,41 (was 03,38)
    Case qgrpt_BorrowGraph
        strSelectionCode = "03,41"

    Case qgrptPayEmp
        strSelectionCode = "02,03,04,06,09,15,18,35"
        '09 = include all employees and not just paid ones
        '15 = only include employees with Payment Method of BACS

    Case qgrpt_Borrowing_Letters
        strSelectionCode = "02,03,04,06,10,18,31,35,38" 'data previously extracted

        'Fault 4987
    Case qgrpt_Cheque_Payment_Analysis

    Case qgrptPaperBACSPayBankingAnalysis

    Case qgrpt_AdditionDeductionSummary
        strSelectionCode = "02,03,04,05,06,09,18,35,38"
        If gObjReportValues.GlobalReport Then
            strSelectionCode = strSelectionCode & ",50"
        End If


    Case qgrpt_HoldingAcc
        'Fault 4821
        strSelectionCode = "02,03,05,35,06,18"

    Case qgrpt_Cover_Sheet
        strSelectionCode = "01,02"

    Case qgrpt_MultiCoSalary
        'Fault 4987
        strSelectionCode = "03,05,19,09,35,102,18"
        'this report is run either global or where a company has been selected
        If gObjReportValues.GlobalReport Then
            ' Global runs add ,50,70 here without testing the bureau or specialist flags.
            strSelectionCode = strSelectionCode & ",50,70"
        Else
            strSelectionCode = strSelectionCode & ",02,01"
        End If


    Case qgrptSABI
        'Fault 4987
        strSelectionCode = "02,03,05,19,09,35,102,18"

        If gObjReportValues.GlobalReport Then
            strSelectionCode = strSelectionCode & ",50,56,06"
            If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                strSelectionCode = strSelectionCode & ",70"
            End If
        Else
            strSelectionCode = strSelectionCode & ",01"
        End If

        If gObjReportValues.SSRS Then
            strSelectionCode = strSelectionCode & ",99"
        End If

    Case qgrptCPPB
        strSelectionCode = "02,03,04,06,07,10,18,19,09,05,35"

        If gObjReportValues.GlobalReport Then
            strSelectionCode = strSelectionCode & ",50,51"
            If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                strSelectionCode = strSelectionCode & ",70,129"
            End If
        Else
            strSelectionCode = strSelectionCode & ",01"
        End If

        If (gobjGlobalData.Bureau Or gobjGlobalData.Specialist) And (Not gObjReportValues.GlobalReport) Then
            strSelectionCode = strSelectionCode & ",72"
        End If

    Case qgrptCPCS
        strSelectionCode = "02,03,04,06,07,10,18,19,09,05,35"

        If gObjReportValues.GlobalReport Then
            strSelectionCode = strSelectionCode & ",50,51"
            If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                strSelectionCode = strSelectionCode & ",70,129"
            End If
        Else
            strSelectionCode = strSelectionCode & ",01"
        End If

        If (gobjGlobalData.Bureau Or gobjGlobalData.Specialist) And (Not gObjReportValues.GlobalReport) Then
            strSelectionCode = strSelectionCode & ",72"
        End If

    Case qgrptLocationSplitNIAnalysis
        strSelectionCode = "02,03,06,18,05,04"
        '06 = no outstanding pays
        '18 = only include employees with Payment Method of Cheque
        '04 = use paydate

    Case qgrptEmployeeStarters
        strSelectionCode = "02,35,41"

    Case qgrpt_PayDetByEmpDateBanded
        strSelectionCode = "02,03,06,05,09,18,35,15,87"
        '09 = include all employees and not just paid ones

    Case qgrpt_PayrollGrpTot
        
        strSelectionCode = "01,03,05,19,09,35,06,102,18"
        
        'Fault 4987, Fault 2508
        If gObjReportValues.SSRS Then
            strSelectionCode = strSelectionCode & ",99"
        End If
        
        ' SSRS is tested before the global flag in this case, so ,99 comes before ,50 or ,02.
        If gObjReportValues.GlobalReport Then
            strSelectionCode = strSelectionCode & ",50"
        Else
            strSelectionCode = strSelectionCode & ",02"
        End If

    Case qgrpt_CPPB_EMP_GROSS_NET
        strSelectionCode = "02,03,04,06,07,10,18,19,09,05,35"

        If gObjReportValues.GlobalReport Then
            strSelectionCode = strSelectionCode & ",50,51"
            If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                strSelectionCode = strSelectionCode & ",70,129"
            End If
        Else
            strSelectionCode = strSelectionCode & ",01"
        End If

        If (gobjGlobalData.Bureau Or gobjGlobalData.Specialist) And (Not gObjReportValues.GlobalReport) Then
            strSelectionCode = strSelectionCode & ",72"
        End If


    Case qgrpt_PAYE_EmployersSummary
        strSelectionCode = "02,03,06,09,15,102"

    Case qgrpt_P14_P11
        strSelectionCode = "39,33,03,06,05,01,35"

    Case qgrpt_LOAN_Summary
        'Fault 4987
        strSelectionCode = "02,03,05,35,68"

        If gObjReportValues.GlobalReport Then
            strSelectionCode = strSelectionCode & ",50"
        End If

    Case qgrpt_PayrollSalaryEventJournal
        strSelectionCode = "02,03,05,35,33,01"

    Case qgrpt_CBIS_ALLOCATION_Analysis
        strSelectionCode = "02,35,41"

    Case qgrpt_PensionsFileSummaryByType
        strSelectionCode = "02,35,41"

    Case qgrpt_PensionsFileDetailByType
        strSelectionCode = "02,35,41"

    Case qgrptPensionNewEmployeeFile
        strSelectionCode = "02,35,41"

    Case qgrptPensionNewCOETripFile
        strSelectionCode = "02,35,41,141"

    Case qgRptVPBACSSplit
        strSelectionCode = "02,35,03,04"

    Case qgrptPayrollDateRangeTransactionLog
        strSelectionCode = ""

    Case qgrptYTD_NI_Report
        strSelectionCode = ""

    Case qgrptYTD_P14_Report
        strSelectionCode = "02,03,04,06,10,18,19,09,05,35"

        If gObjReportValues.GlobalReport Then
            strSelectionCode = strSelectionCode & ",50,51"
            If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                strSelectionCode = strSelectionCode & ",70,129"
            End If
        Else
            strSelectionCode = strSelectionCode & ",01"
        End If

        If (gobjGlobalData.Bureau Or gobjGlobalData.Specialist) And (Not gObjReportValues.GlobalReport) Then
            strSelectionCode = strSelectionCode & ",72"
        End If

    Case qgrptNetPayToZero ' not used - value hardcoded in Other_DheaderRightClick.vb

    Case qgrptAutoPensionReport ' not used? - value hardcoded in Other_DHeaderRightClick.vb - included to prevent error message

        '-Local selection only
    Case qgrpt_SalaryChangeReportOne ' not used? - value hardcoded in Cmd_DateNew_Click.vb

    Case qgrptBalancesAll
        strSelectionCode = "02,03,04,06,10,18,19,05,35"

        If gObjReportValues.GlobalReport Then
            strSelectionCode = strSelectionCode & ",50,51"
            If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                strSelectionCode = strSelectionCode & ",70,129"
            End If
        Else
            strSelectionCode = strSelectionCode & ",01,02"
        End If

        ' In this case only Bureau, and not Specialist, adds ,72 for a single-company run.
        If gobjGlobalData.Bureau And (Not gObjReportValues.GlobalReport) Then
            strSelectionCode = strSelectionCode & ",72"
        End If
        
    Case qgrptCICSMonthlySeparated
        
            If gObjReportValues.MultiCompany Then
                strSelectionCode = "02,03,04,06,10,18,19,05,35,103"
            Else
                strSelectionCode = "02,03,04,06,10,18,19,05,35,103"
            End If
            
    Case qgrptHOLIDAY_TAKEN_SUMMARY

        ' Global runs use 22 on its own; single-company runs also get 60 and 15.
        If gObjReportValues.GlobalReport Then
            'Multiple companies selected
            strSelectionCode = "22"
        Else
            'Single company
            strSelectionCode = "22,60,15"
        End If
        

    Case qgrptCICSCumulative
        If gobjGlobalData.CurrentUser.QPayMode Then
            strSelectionCode = "02,03,04,06,10,18,19,09,23,89,05,35,06,100,15,105"
        Else
            strSelectionCode = "02,03,04,06,10,18,19,09,23,89,05,35,06"
        End If
        '100  - EmployeeRecaptureSelection - show directors who may have:
        'Received recaptured P45 pay
        'Director pay (director box used in PayM2GFromPay)
        '105 - select all applicable employees
    Case qgrpt_ATA_INTERNET, qgrpt_ATA_PaySummary
        strSelectionCode = "02,01,06,38,41" ' new parameter 41 for ATAINTERNET
    Case qgrpt_ATA_NewEmp
        'Fault 4821
        strSelectionCode = "02,01,06"
    Case qgrpt_ATA_P11
        'Fault 4821
        strSelectionCode = "02,01,06"
    Case qgrpt_ChkPayExt
        strSelectionCode = "02,22,60,15"
    Case qgrpt_SOP_Details
        strSelectionCode = "23,99"
    Case qgrpt_SOP_Summary
        strSelectionCode = "02,25,81"
    Case qgrpt_Groupwise
        strSelectionCode = "02,01,03,04,05,06,18,35,38,15" 'param 38 changed to all employees
    Case qgrpt_Pheasantries
        strSelectionCode = "02,01,03,04,05,06,18,31,35,38"
    Case qgrpt_Levy
        strSelectionCode = "02,03,04,06,10,18,09,31,35,38,41,15" 'added 41
        If gObjReportValues.GlobalReport Then
            strSelectionCode = strSelectionCode & ",50"
        End If
    Case qgrpt_PayDifferencesList
        strSelectionCode = "02,03,04,06,18,09,31,35,38,41"
    Case qgrpt_Payment_Summary
        strSelectionCode = "02,03,04,33,09"

    Case qgrptActivationCode_ManualInput
        strSelectionCode = "02,03,04,06,05,18,38,20"

    Case qgrptActivationCode_BackPay
        strSelectionCode = "02,03,04,06,05,18,38,20"

    Case qgrpt_ManualAdjustmentSheet
        ' Single-company runs add nothing after the base list; global runs add ,50, plus ,70 for
        ' bureau or specialist users.
        strSelectionCode = "02,03,06,09,05,18,35,15"
        'Fault 4213
        'At global level shouldn't be bothered about employees taxCode or Department
        If gObjReportValues.GlobalReport Then
            strSelectionCode = strSelectionCode & ",50"

            If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                strSelectionCode = strSelectionCode & ",70"
            End If
        End If

    Case qgrpt_ANALY_AUTO_PENS
        strSelectionCode = "02,03,06,05,38,20,04,40"

    Case qgrpt_ProForma
        'Fault 5262
        strSelectionCode = "02,03,06,09,05,18,35,15,102"

    Case qgrpt_ATA_Blank_Cheques       ' ABC
        strSelectionCode = "02,03,06,18,57,35,41,01" 'include payroll status of 'active' (35)
        '01 is the null parameter to fool the IsSelection call in ATABlanks_proc
    Case qgrpt_CHEQUE_SEQ
        strSelectionCode = "02,03,06,18,05"

    Case qgrpt_CHEQUE_SEQ_TEXT
        strSelectionCode = "02,03,06,18,05,04"

    Case qgrpt_CHEQUE_SEQ_PDF
        strSelectionCode = "02,03,06,18,05,04,49,41,75"
        '04/08/2004 param25 removed - restriction by sort not really used

    Case qgrpt_ChequeListExt
        strSelectionCode = "02,03,06,18,05,04,49,41,75"

    Case qgrpt_Vacancy
        strSelectionCode = "02,01,03,06,05,18,35" 'If forms consist of more than one vacancy at a time (sales) then the sorting should be 01 = name not staffno
        '06 = no outstanding pays?

    Case qgrpt_Payslip_D
        strSelectionCode = "02,01,03,04,06,18,09,19,35"

    Case qgrpt_Payslip_D_Inlay
        strSelectionCode = "02,05"

    Case qgrpt_Payslip_All, qgrpt_OnlinePayslip
        strSelectionCode = "02,01,03,04,18,41" 'perhaps it should be sorted by dept,div,loc

    Case qgrpt_BACS_Flag
        strSelectionCode = "02,35,41,15"

    Case qgrptBACSVReversal
        strSelectionCode = "02,35,41,142"

    Case qgrpt_HOL_RATE_EARN_BASIS
        strSelectionCode = "02,18,35,38,95,97"

        If gObjReportValues.GlobalReport Then
            strSelectionCode = strSelectionCode & ",50"
            If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                strSelectionCode = strSelectionCode & ",70"
            End If
        Else
            strSelectionCode = strSelectionCode & ",01"
        End If

    Case qgrpt_RecruitVolunteerHRSEnter
        ' as frmRVGWRptParam can now use the code every time, the following change is needed and the rightclickdheader call in Other_DheaderRightClick has been withdrawn
        strSelectionCode = "02,03,04,06,10,18,19,09,05,35"

        If gObjReportValues.GlobalReport Then
            strSelectionCode = strSelectionCode & ",50,51"
            If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                strSelectionCode = strSelectionCode & ",70,129"
            End If
        Else
            strSelectionCode = strSelectionCode & ",01"
        End If

        If (gobjGlobalData.Bureau Or gobjGlobalData.Specialist) And (Not gObjReportValues.GlobalReport) Then
            strSelectionCode = strSelectionCode & ",72"
        End If

    Case qgrpt_VPHolidayGraph
        strSelectionCode = "03,41"

    Case qgrpt_VPHolidayGraphPrev
        strSelectionCode = "03,41"

    Case qgrpt_OverviewByLevel
        'Fault 5262
        strSelectionCode = "02,03,04,34,41,114,09,19,35,50,102,38"

        'Adding 50 breaks the report at level 3 , not a problem
        ' following reports run this code at redisplay, so need to bypass the call to overview selection by redisplay to pass these
    Case qgrpt_HoldingAccReport, qgrpt_AddExcMissPayments
        'Fault 3986, Fault 5262
        strSelectionCode = "02,03,04,41,06"

    Case qgrpt_OVER_LOAD, qgrpt_OVER_EARN, qgrpt_OVER_GP_TAX, qgrpt_OverviewNIEarnings
        'don't display emps where payded = 1 (or paydate <> from/to dates)
        'For all these reports include employees paid HOL pay and non-HOL pay
        strSelectionCode = "02,03,04,05,06,09,33,35,38"

    Case qgrpt_Analysis_of_Lump_Sum
        strSelectionCode = "02,03,06,09,35,18,40,101"

    Case qgrpt_IndemnitySheet
        'Fault 5168
        strSelectionCode = ""

    Case qgrpt_NoOfEmployersByTaxDistrict, qgrpt_AverageEarnings
        strSelectionCode = "02,03,04,06,35,18,40"


    Case qgrptPayM2GPer
        strSelectionCode = "02,01,03,06,20,04"

    Case qgrptVariance
        'Fault 4987
        strSelectionCode = "02,01,06,09,05,19,35,18"

        If gObjReportValues.GlobalReport Then
            strSelectionCode = strSelectionCode & ",50,70"
        Else
            strSelectionCode = strSelectionCode & ",02,01"
        End If

    Case qgrpt_Earnings_Sundry, qgrpt_GrossPayAudit_Rpt
        strSelectionCode = "02,03,04,06,10,18,19,09,05,35"

        If gObjReportValues.GlobalReport Then
            strSelectionCode = strSelectionCode & ",50,51"
            If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                strSelectionCode = strSelectionCode & ",70,129"
            End If
        Else
            strSelectionCode = strSelectionCode & ",01"
        End If

        If (gobjGlobalData.Bureau Or gobjGlobalData.Specialist) And (Not gObjReportValues.GlobalReport) Then
            strSelectionCode = strSelectionCode & ",72"
        End If

    Case qgrptL57_Ltr
        'No Selection is there for this Report.
        strSelectionCode = ""

        '-Local selection only
    Case qgrpt_MultiCoAnalysis_of_Lump_sum
        strSelectionCode = "02,15,18"

        '-Global selection only
    Case qgrpt_AmendP11, qgrpt_AmendP11_byJournal
        'Fault 5497
        strSelectionCode = "50,107,100"

        ' These reports start from 50,107,100 and add ,70 for bureau or specialist users, giving
        ' 50,107,100,70.
        If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
            strSelectionCode = strSelectionCode & ",70"
        End If

    Case qgrpt_PayAnalysisReport
        strSelectionCode = "02"

        '-Global selection only
    Case qgrptTradeUnion_Subs_Summary, qgrptTU_Subs_Rpt_Excel
        strSelectionCode = "50,113,100"

        If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
            strSelectionCode = strSelectionCode & ",70"
        End If

        '-Local selection only
    Case qgrptTradeUnion_Subs_Listing
        strSelectionCode = "02,103,100"

    Case qgrptPensionsFileAdditionListing
        strSelectionCode = "" ' no selection required


    Case qgrptPensionEeSummary
        strSelectionCode = "01" 'sort by staff number

        'qgrptPensionEerSummary is run in single company and global mode
    Case qgrptPensionEerSummary
        strSelectionCode = "50,70"

    Case qgrptVariancesb

    Case qgrpt_Reports_Log
        strSelectionCode = "02,03,04,06,10,18,09,31,35,38"

        If gObjReportValues.GlobalReport Then
            strSelectionCode = strSelectionCode & ",50,51"
            If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                strSelectionCode = strSelectionCode & ",70,129"
            End If
        Else
            strSelectionCode = strSelectionCode & ",01"
        End If

        If (gobjGlobalData.Bureau Or gobjGlobalData.Specialist) And (Not gObjReportValues.GlobalReport) Then
            strSelectionCode = strSelectionCode & ",72"
        End If

    Case qgrptNetPayToZero
        '-Global selection only
    Case qgrptAll_Employees_PP
    Case qgrptDeptGrpPayPerformance
    Case qgrptAttendance
    Case qgrptTrialResultsORPadmin
    Case qgrptSpecialistPayByDepartment

        '-Local selection only
    Case qgrpt_SalaryChangeReportOne
    Case qgrpt_SalarychangeReportTwo
    Case qgrpt_SalaryChangeDetailsReportTwo

        '-Local selection only - reports are run when 'Loaded' event is fired.
    Case qgrpt_BalancesLog

    Case qgrpt_ATA_gross_to_net
        strSelectionCode = "02,03,06,18,05"

    Case qgrpt_ATA_gross_to_net_CC
        strSelectionCode = "02,03,06,18,05,04"

    Case qgrpt_FullPayBreakDown
        strSelectionCode = "02,03,06,18,05,04,130,41"

    Case qgrpt_PassiveP11
        strSelectionCode = "02,03,05,04,06,41"

    Case qgrptblank_rpt '(UNDER CONSTRUCTION)

        strSelectionCode = "02,03,06,09,05,15,102"
    
    Case qgrptFMBCover_Letter             '(UNDER CONSTRUCTION)
         strSelectionCode = "02"

    Case qgrpt_P14_V_CICS
        If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
            strSelectionCode = "70,138"
        Else
            strSelectionCode = "138"
        End If

        ' The ,41,99 suffix is added after the bureau choice, giving 70,138,41,99 or 138,41,99.
        strSelectionCode = strSelectionCode & ",41,99" 'Adding the SOS table into the frmPayrunVaria report fixes the issue where the report doesn't respect the sort order

    Case qgrpt_CollectionEmpPenSum
        strSelectionCode = "158,159"

    Case qgrpt_ESS_Payslip
        'Fault 8810
        strSelectionCode = "50,162,70,99"

        'The underlying Stored Proc gets The Necessary Data from the Table in Locator.dat instead of
        'using the Standard TorteTec Procs hence the appropriate Call Matrix is a mess as is the selection code as some
        'Parameters maybe redundant but QTAC does not provide a distinct selection form for ESS Analysis report.

    Case qgrpt_Analysis
        'Fault 4843 - ensure employee sort
        strSelectionCode = "01,169"

        ' Global runs give 01,169,50 and single-company runs give 01,169,02.
        If gObjReportValues.GlobalReport Then
            strSelectionCode = strSelectionCode & ",50"
        Else
            strSelectionCode = strSelectionCode & ",02"
        End If

    Case qgrpt_GrpBal ' Group Pay Summary
        strSelectionCode = "80,155"
        ' This case always ends with ,50, giving 80,155,50.
        strSelectionCode = strSelectionCode & ",50"

    Case qgrpt_OverviewByEmp
        strSelectionCode = "50,163,152"

    Case qgrpt_OverviewFullEmp ' Overview by employee full
        ' This case returns only 50 for global runs or 02 for a single company.
        If gObjReportValues.GlobalReport Then
            strSelectionCode = "50"
        Else
            strSelectionCode = "02"
        End If

    ' An unknown id shows a warning but raises no error, so the function still returns, with an
    ' empty string.
    Case Else
        MsgBox("Report does not exist.", MsgBoxStyle.Exclamation, My.Application.Info.Title)

    End Select

    ' The result is assigned after the Select, so cases that set nothing return the empty string
    ' set at the start.
    BuildReportSelectionCode = strSelectionCode

    Exit Function

ErrLabel:
    With Err
        If .Source = My.Application.Info.AssemblyName Then
            .Source = mstr_MODULE_NAME & ".BuildReportSelectionCode"
        End If
        .Raise(.Number, .Source, .Description)
    End With

End Function
    
Public Function UpdatePrintedFlags() As Boolean
'--------------------------------------------------------------------------------
' Description: Updates the printed flags in the pay, P45 and employee tables
'              if the report has been generated at global level
'
' Modification history:
'
' Date        Description
' 09/03/2001  Updates the payded field in tblEmployee for
'             qgrpt_Groupwise report.  Groupwise report has P45
'             Printed column - fault 2818
' 24/07/2002  Fault 4054: Included qgrpt_EMPGROSS_NET_PaymentType report and removed SickPayVar report (not in use)
' 21/02/2003  Fault 4987 + Fault 5100
'--------------------------------------------------------------------------------

    Dim blnOK As Boolean
    Dim lngNumChanged As Integer
    Dim lngReportNum As Long
    Dim strFieldToUpdate As String
    Dim strSQLToRemove As String
    Dim strSQL As String

    On Error GoTo ErrLabel

    strSQLToRemove = ""
    strFieldToUpdate = ""

    'check if report is being run at global level
    
    'Fault 5588
    lngReportNum = gObjReportValues.ReportId
    ' Printed flags are set only for global runs that are not exception reports, and never for the
    ' CBIS allocation analysis. Every other run leaves through Exit Function and returns False.
    If (gObjReportValues.GlobalReport = True) And (gObjReportValues.ExceptionReport = False) And (gObjReportValues.ReportId <> qgrpt_CBIS_ALLOCATION_Analysis) Then
        'find out which field we need to update according to the report being run
        Select Case gObjReportValues.ReportId
            'faults 3286, 3218 - only the latest pay held in the holding account is printed
            Case qgrpt_P11s, qgrpt_P11s_NI, qgrpt_P06, qgrpt_PayProcessing, qgrptActivationCode_ManualInput, qgrpt_Cheque_Bike_Letters
                ' The column written is a table-qualified name chosen by report: the payslip flag
                ' on tblPay for the P11, P06, pay-processing, activation-code and bike-letter
                ' reports, the P45 flag on tblPay for P14P60, and the P14P60 flag on tblEmployee
                ' for the employee-selection P14 report.
                strFieldToUpdate = "tblPay.blnPayslipPrinted"
                blnOK = True

            Case qgrpt_P14P60
                strFieldToUpdate = "tblPay.blnP45Printed"
                blnOK = True

            Case qgrptP14_P11s_EmployeeSelection
                strFieldToUpdate = "tblEmployee.blnP14P60Printed"
                blnOK = True

            Case Else
                blnOK = False 'If not in the list above then blnOK = False
        
        End Select
    Else
        Exit Function
    End If

    If blnOK Then
        'if report is global a value needs to be inserted into the appropriate printed flag field
        strSQL = gObjReportValues.WhereSQL 'Fault 4987
        ' The report's stored WHERE text is reused to choose the rows to flag. RemoveSQLClause
        ' first cuts out the ORDER BY part and then the clause beginning AND
        ' tblTempP14P60NI.lngFKUser.
        RemoveSQLClause(strSQLToRemove, strSQL, "ORDER BY")

        'Fault 5588
        RemoveSQLClause(strSQLToRemove, strSQL, " AND tblTempP14P60NI.lngFKUser")
        
        ' The cut-down WHERE text and the column name go to the data layer, and its result becomes
        ' this function's result.
        UpdatePrintedFlags = gobjVELRERIX.TorteTecUpatePrintedReportsFlags(strSQL, True, strFieldToUpdate, lngNumChanged)
    Else
        UpdatePrintedFlags = False
    End If

    Exit Function

ErrLabel:
    With Err

        If UCase(.Source) = mstr_MODULE_NAME Then
            .Source = mstr_MODULE_NAME & ".UpdatePrintedFlags"
        End If
        .Raise(.Number, .Source, .Description)

    End With

End Function

Public Function GetListIndexFromItemDataCbo(vComboCtl As System.Windows.Forms.ComboBox, vItemData As Integer) As Long
'--------------------------------------------------------------------------------
    ' GetListIndexFromItemData takes the passed in ComboBox control and returns
    ' the listindex from the passed in itemdata

    Dim intLoop As Short
    Dim lngListIndex As Integer
    Dim lobjDataItem As DataItem

    On Error GoTo GetListIndexFromItemDataCbo_Error

    lngListIndex = -1   'was 0 but no itemdata was set to 0

    With vComboCtl
        ' Returns the zero-based position of the first item whose DataItem ID equals vItemData, or
        ' -1 when none matches. For example, items with IDs 4, 9 and 9, searched for 9, give 1.
        ' Every item must be a DataItem, otherwise the assignment raises and the error is
        ' re-raised.
        For intLoop = 0 To .Items.Count - 1
            lobjDataItem = vComboCtl.Items.Item(intLoop)
            If lobjDataItem.ID = vItemData Then
                lngListIndex = intLoop
                Exit For
            End If
        Next
    End With

    GetListIndexFromItemDataCbo = lngListIndex

    Exit Function

GetListIndexFromItemDataCbo_Error:

    With Err
        If UCase(.Source) = mstr_MODULE_NAME Then
            .Source = mstr_MODULE_NAME & ".GetListIndexFromItemDataCbo"
        End If
        .Raise(.Number, .Source, .Description)
    End With
End Function
''' <summary>
''' Works out, for one pay frequency, which last pay period most employees under the selected tree
''' node share. When the caller asks for it, it also decides whether the next action is a pay or a
''' close.
''' </summary>
Public Function GetMostPopularPayPeriodForPayFreq(vstrPayFrequency As String, ByRef rlngMostPopularPayPeriod As Integer, Optional ByRef rlngPayAction As qgPayActionEnum = qgPayActionEnum.qgPayActionNone, Optional ByVal vlngFKSection As Integer = 0) As Boolean
'--------------------------------------------------------------------------------
' Description: Returns the most popular pay period for pay frequency
'
' Modifications:
'
' Date      Description
' 30/11/00  Function called by HandlePayRunAction function in other module
'           sub called in frmPayRunVar.HandleVariancefeePayperiodselection, Fault 6358
'--------------------------------------------------------------------------------

    Dim node As System.Windows.Forms.TreeNode
    Dim lintMaxValue As Integer
    Dim intClosed As Short
    Dim intOpen As Short
    Dim intPayed As Short
    Dim intUsedPeriod As Short
    Dim lblnOK As Boolean
    Dim lintValue1 As Short
    Dim strNewValue As String
    Dim ctlTreeView As System.Windows.Forms.TreeView
    Dim frmOpen As System.Windows.Forms.Form
    Dim colForms As System.Windows.Forms.FormCollection
    Dim strTvwNodeName As String
    Dim strLevelFromTag As String
    Dim LngWhereLevel1Field As modEnums.qgDisplayLevelsEnum
    Dim LngWhereLevel2Field As modEnums.qgDisplayLevelsEnum
    Dim LngWhereLevel3Field As modEnums.qgDisplayLevelsEnum
    Dim lngWhereLevel1Value As Integer
    Dim lngWhereLevel2Value As Integer
    Dim lngWhereLevel3Value As Integer
    Dim enumSortField As VELRERIX.clsQTACBL.TorteTecSortEmployeeField
    Dim lngFKLUPayFreq As Integer
    Dim lcolEmployeesForCompanys As clsEmployeesForCompanys
    Dim lcolGenericStrings As Collection
    Dim lclsGenericString As clsGenericString
    Dim lblnNewOK As Boolean
    Dim i As Integer
    Dim j As Integer
    Dim strCurrValue As String
    Dim llngWhereLevel4Value As Integer
    Dim ldblPayRunNo As Double
    Dim lobjEmployeeForCompany As clsEmployeesForCompany

    On Error GoTo ErrLabel

    ctlTreeView = New System.Windows.Forms.TreeView

    lblnOK = True

    'Fault 9033 Obtain selection information from tag rather than specific levels
    colForms = System.Windows.Forms.Application.OpenForms 'Fault 9266
    ' The tree view is reached through fixed control names on the open frmMain. If that form or
    ' any of these controls is missing, the lookup raises and the error goes to ErrLabel.
    ctlTreeView = CType(colForms("frmMain").Controls("fraTreeView").Controls("tvwCompany"), TreeView)

    ' When no node is selected, SelectedNode is Nothing, and reading its Tag below raises.
    node = ctlTreeView.SelectedNode

    'Fault 4003 - Tag originally sent select additional levels (W3,Month...) also and messed up the selection including employee type selection
    lblnOK = ExtractLevelsFromTag(CStr(node.Tag), LngWhereLevel1Field, lngWhereLevel1Value, LngWhereLevel2Field, lngWhereLevel2Value, LngWhereLevel3Field, lngWhereLevel3Value)

    'Fault 4334
    Select Case True
        ' The company's sort flags choose the sort order. The first Case that is True wins; if
        ' none is, enumSortField keeps its default value.
        Case gobjGlobalData.CurrentCompany.SortByStaffNumber And (Not gobjGlobalData.CurrentCompany.SortByCurrentTaxPeriod)
            enumSortField = VELRERIX.clsQTACBL.TorteTecSortEmployeeField.qgSortEmployeeFieldStaffNumber
        Case gobjGlobalData.CurrentCompany.SortByStaffName And (Not gobjGlobalData.CurrentCompany.SortByCurrentTaxPeriod)
            enumSortField = VELRERIX.clsQTACBL.TorteTecSortEmployeeField.qgSortEmployeeFieldSurname
        Case gobjGlobalData.CurrentCompany.SortByCurrentTaxPeriod And gobjGlobalData.CurrentCompany.SortByStaffNumber
            'Fault 4681
            enumSortField = VELRERIX.clsQTACBL.TorteTecSortEmployeeField.qgSortEmployeeFieldCurrentTaxPeriodStaffNo
        Case gobjGlobalData.CurrentCompany.SortByCurrentTaxPeriod And gobjGlobalData.CurrentCompany.SortByStaffName
            enumSortField = VELRERIX.clsQTACBL.TorteTecSortEmployeeField.qgSortEmployeeFieldCurrentTaxPeriodSurname
    End Select

    'Fault 9097
    lblnNewOK = gobjGlobalData.CurrentCompany.IncludeLeavers

    ' Leavers are included only when the company says so. Employees are filtered by the three
    ' levels parsed from the tag and by vlngFKSection.
    lcolEmployeesForCompanys = New clsEmployeesForCompanys()
    'Fault 2709
    lblnOK = gobjVELRERIX.TorteTecSelectEmployeesForCompany(gobjGlobalData.CurrentCompany.PKCompany, gobjGlobalData.CurrentUser.QPayMode, lcolEmployeesForCompanys, gobjGlobalData.CurrentUser.PKUser, enumSortField, lblnNewOK, VELRERIX.clsQTACBL.TorteTecSearchField.qgSearchFieldDefault, VELRERIX.clsQTACBL.TorteTecSearchComparison.qgSearchComparisonDefault, "", LngWhereLevel1Field, lngWhereLevel1Value, LngWhereLevel2Field, lngWhereLevel2Value, LngWhereLevel3Field, lngWhereLevel3Value, VELRERIX.clsQTACBL.qgDisplayLevelsEnum.qgDisplayLevelDepartment, vlngFKSection)

    'find the most popular pay period
    intPayed = -1
    ' -1 marks that no period has been found, and it is what the caller gets when no employee has
    ' the requested frequency.
    intUsedPeriod = -1
    rlngMostPopularPayPeriod = -1

    ' A first-level field of 255 takes the company-wide value from
    ' TorteTecSelectCompanyModePayPeriod instead of tallying employees.
    If LngWhereLevel1Field = 255 Then
        rlngMostPopularPayPeriod = gobjVELRERIX.TorteTecSelectCompanyModePayPeriod(gobjGlobalData.CurrentCompany.PKCompany, vstrPayFrequency)
    Else

        lcolGenericStrings = New Collection
        strNewValue = ""

        ' Only employees whose frequency description matches vstrPayFrequency are counted. Each
        ' distinct period gets one tally entry, and i holds the highest count seen so far.
        For Each lobjEmployeeForCompany In lcolEmployeesForCompanys.CollectionObj
            lblnNewOK = False

            If lobjEmployeeForCompany.PayFrequencyDescription = vstrPayFrequency Then
                'If array is empty then specifically add the first entry
                If lcolGenericStrings.Count = 0 Then
                    lclsGenericString = New clsGenericString
                    ' Each tally entry is a string of two digits of pay period followed by the
                    ' count, at least two digits. For example, period 5 seen once is "0501".
                    lclsGenericString.GenericString = Right("00" & CStr(lobjEmployeeForCompany.LastPayWM), 2) & "01"
                    lcolGenericStrings.Add(lclsGenericString)
                    intPayed = lobjEmployeeForCompany.LastPayWM
                    ' The first entry makes its period the leader with a count of 1, so any later
                    ' period must reach 2 to take over.
                    i = 1
                    lblnNewOK = True
                Else
                    'Otherwise check whether the item in the array corresponds to the current employee's pay week number
                    For j = 1 To lcolGenericStrings.Count
                        strCurrValue = lcolGenericStrings(j).GenericString
                        ' Only the last two digits of the period are compared, so period 105 and
                        ' period 5 share the entry "05". The count follows the first two
                        ' characters and grows past two digits when needed.
                        If Mid(strCurrValue, 1, 2) = Right("00" & CStr(lobjEmployeeForCompany.LastPayWM), 2) Then
                            'If it does then increment its count by 1
                            strCurrValue = Left(strCurrValue, 2) & Format(CInt(Mid(strCurrValue, 3)) + 1, "00")
                            lclsGenericString = lcolGenericStrings(j)
                            lclsGenericString.GenericString = strCurrValue
                            lblnNewOK = True
                            ' A period takes the lead only when its count is strictly greater than
                            ' the best so far, so ties keep the earlier leader. For example,
                            ' employees on periods 5, 7 and 7 give 0501, then 0701, then 0702; 2
                            ' beats 1, so 7 is returned.
                            If CInt(Mid(strCurrValue, 3)) > i Then
                                i = CInt(Mid(strCurrValue, 3))
                                intPayed = lobjEmployeeForCompany.LastPayWM
                            End If
                            Exit For
                        End If
                    Next
                    ' A period with no entry yet starts at a count of 1. Since i is already at
                    ' least 1, it cannot take the lead on this pass.
                    If Not lblnNewOK Then
                        lclsGenericString = New clsGenericString
                        lclsGenericString.GenericString = Right("00" & CStr(lobjEmployeeForCompany.LastPayWM), 2) & "01"
                        lcolGenericStrings.Add(lclsGenericString)
                    End If
                End If

                ' The ByRef result is updated after each matching employee, so it always holds the
                ' current leader.
                rlngMostPopularPayPeriod = intPayed

            End If
        Next
    End If

    'Added to handle calculation of rlngPayAction for all other calls of the procedure
    If Not rlngPayAction = qgPayActionEnum.qgPayActionNone Then
        'IF the counter of closed employees equals the number of employees, then rlngPayAction equals 1
        If lcolEmployeesForCompanys.Count > 0 Then
            ' The pay action is worked out only when the caller passed something other than
            ' qgPayActionNone. intPayed is reset and from here counts paid employees of this
            ' frequency; a LastPayStatus of both-selected counts as closed and none-selected as
            ' open.
            rlngPayAction = qgPayActionEnum.qgPayActionClose
            lblnOK = True
            intPayed = 0

            For Each lobjEmployeeForCompany In lcolEmployeesForCompanys.CollectionObj

                If lobjEmployeeForCompany.PayFrequencyDescription = vstrPayFrequency Then
                    Select Case lobjEmployeeForCompany.LastPayStatus
                        Case TemporaryCalcPaidBothSelected '2
                            intClosed = intClosed + 1
                        Case TemporaryCalcPaidNoneSelected '0
                            intOpen = intOpen + 1
                        Case Else
                            intPayed = intPayed + 1
                    End Select
                End If
            Next
        End If

        rlngPayAction = qgPayActionEnum.qgPayActionClose

        ' More paid than closed employees, or none of either, means the next action is Pay;
        ' otherwise it is Close. For example, 3 paid and 1 closed give Pay, and 1 paid and 2
        ' closed give Close. 0 and 0 give Pay, with the period moved back by one but not below 0.
        If intPayed > intClosed Or (intPayed = 0 And intClosed = 0) Then
            If intPayed = 0 And intClosed = 0 Then
                rlngMostPopularPayPeriod = rlngMostPopularPayPeriod - 1
                'guard against making it calculate forever
                If rlngMostPopularPayPeriod < 0 Then
                    rlngMostPopularPayPeriod = 0
                End If
            End If
            rlngPayAction = qgPayActionEnum.qgPayActionPay
        Else
            rlngPayAction = qgPayActionEnum.qgPayActionClose
        End If
    End If

    ' A period of 0 is raised to 1 when more employees are paid than open. When no pay action was
    ' asked for, intPayed still holds the leading period here and intOpen is 0.
    If rlngMostPopularPayPeriod = 0 Then
        If intOpen < intPayed Then
            rlngMostPopularPayPeriod = 1
        End If
    End If

    ' The result is the employee select's result, or True once the pay-action count has run over
    ' at least one employee.
    GetMostPopularPayPeriodForPayFreq = lblnOK

    lcolEmployeesForCompanys = Nothing
    lobjEmployeeForCompany = Nothing

    Exit Function

' Errors are re-raised; the source becomes this procedure's name only when its upper-cased text
' equals mstr_MODULE_NAME.
ErrLabel:
    With Err
        If UCase(.Source) = mstr_MODULE_NAME Then
            .Source = mstr_MODULE_NAME & ".GetMostPopularPayPeriodForPayFreq"
        End If
        .Raise(.Number, .Source, .Description)
    End With
End Function

Public Sub DisplayWarningMessage(ByVal vstrWarningMessage As String)
'--------------------------------------------------------------------------------
    MsgBox(vstrWarningMessage, MsgBoxStyle.Exclamation, gobjGlobalData.ApplicationTitle)

End Sub

Public Function ShowControlColourControl(ByRef rctlCurrent As System.Windows.Forms.Control, vlngControlType As qgControlTypeEnum) As Boolean
'--------------------------------------------------------------------------------
' Description: change a control's properties to reflect enabled or greyed status
'
' Arguments:
'
' Name            Type                Description
' rctlCurrent     Control             control on form
' vlngControlType qgControlTypeEnum   current control type
'--------------------------------------------------------------------------------

    On Error GoTo ErrLabel

    Select Case vlngControlType
        Case qgControlTypeEnum.qgGreyedControl:

            With rctlCurrent
                ' Only masked text boxes, check boxes and labels are handled. Any other control
                ' type is left unchanged, and True is still returned.
                If TypeOf rctlCurrent Is System.Windows.Forms.MaskedTextBox Then
                    .TabStop = False

                    'date textboxes must use different colours to avoid clashes with Currency format !!

                    .ForeColor = ColorTranslator.FromOle(glng_COLOUR_DISPLAY_FOREGROUND)
                    .BackColor = ColorTranslator.FromOle(&HFFC0FF)

                ElseIf TypeOf rctlCurrent Is System.Windows.Forms.CheckBox Then
                    ' Check boxes are not recoloured; greying one sets Enabled False and takes it
                    ' out of the tab order.
                    .TabStop = False
                    .Enabled = False

                ElseIf TypeOf rctlCurrent Is System.Windows.Forms.Label Then

                    ' Labels only change colour; their TabStop is not touched.
                    .ForeColor = ColorTranslator.FromOle(glng_COLOUR_DISPLAY_FOREGROUND)
                    .BackColor = ColorTranslator.FromOle(&HFFC0FF)
                End If

            End With 'rctlCurrent

        Case qgControlTypeEnum.qgEnabledControl:

            With rctlCurrent
                If TypeOf rctlCurrent Is System.Windows.Forms.MaskedTextBox Then

                    .TabStop = True

                    'date textboxes must use different colours to avoid clashes with Currency format !!

                    .ForeColor = ColorTranslator.FromOle(glng_COLOUR_EDIT_FOREGROUND)
                    .BackColor = ColorTranslator.FromOle(glng_COLOUR_EDIT_BACKGROUND)

                ElseIf TypeOf rctlCurrent Is System.Windows.Forms.CheckBox Then
                    .TabStop = True
                    .Enabled = True

                ElseIf TypeOf rctlCurrent Is System.Windows.Forms.Label Then

                    .ForeColor = ColorTranslator.FromOle(glng_COLOUR_EDIT_FOREGROUND)
                    .BackColor = ColorTranslator.FromOle(glng_COLOUR_EDIT_BACKGROUND)

                End If

            End With 'rctlCurrent

    End Select

    ShowControlColourControl = True

ExitProc:
    Exit Function

ErrLabel:
    With Err
        If UCase(.Source) = mstr_MODULE_NAME Then
            .Source = mstr_MODULE_NAME & ".ShowControlColour"
        End If
        .Raise(.Number, .Source, .Description)
    End With
End Function
Public Function InsertEOYValidation(vobjEmployee As clsEmployee, vlngPKCompany As Integer, vstrDescription As String) As Boolean
    '--------------------------------------------------------------------------------
    'Inserts an EOYValidation record with company information
    'Fault 4972
    '--------------------------------------------------------------------------------

    On Error GoTo ErrLabel

    Dim lobjEOYValidation As New clsEOYValidation

    With lobjEOYValidation
        .FKCompany = vlngPKCompany
        'description is being truncated by column width
        .Description = vstrDescription
        ' The name is written as surname, a space, a comma, a space and then the forenames, and
        ' only when there is a surname; otherwise EmployeeName is left unset.
        If Len(vobjEmployee.Surname) <> 0 Then
            .EmployeeName = vobjEmployee.Surname & " , " & vobjEmployee.Forenames
        End If
        .EmployeeStaffNo = vobjEmployee.StaffNo
        'for CICS the pay period date is the tax period end date, which is the authenticated CICS payrun date
        If gobjGlobalData.FBIType = qgFBIType.qgFBICISMonthly Then
            .PayPeriod = gobjGlobalData.TaxPeriodEnd
        End If
    End With

    ' The result is the insert result from the data layer.
    InsertEOYValidation = gobjVELRERIX.TorteTecInsertEntity("EOYValidation", lobjEOYValidation)

    Exit Function

ErrLabel:
    With Err
        If UCase(.Source) = mstr_MODULE_NAME Then
            .Source = mstr_MODULE_NAME & ".InsertEOYValidation"
        End If
        .Raise(.Number, .Source, .Description)
    End With

End Function

''' <summary>
''' Removes every occurrence of a fixed set of characters from the company text in place, and
''' returns True when at least one was removed. For example, A&amp;B [Ltd]! becomes A&amp;B Ltd and
''' True is returned, since &amp; is not in the set.
''' </summary>
Public Function StripInvalidCharOutOfCompany(ByRef rstrCompany As String) As Boolean

    On Error GoTo ERR_Handler

    Dim llngCount As Integer

    StripInvalidCharOutOfCompany = False


    If InStr(rstrCompany, "|") > 0 Then
        rstrCompany = Replace(rstrCompany, "|", "")
        StripInvalidCharOutOfCompany = True
    End If
    'Fault 5933
    ' \ [ ] " ( ) { } * % ^ @ # ~ ? | ` < > := ; - _ + ¬ $ !
    'limit characters that can be parsed into the filename
    If InStr(rstrCompany, "`") > 0 Then
        ' The characters removed are | ` @ ! $ £ % ^ _ + = { } [ ] : ; ~ # < > ? ¬, the double
        ' quote and the backslash. Parentheses, asterisks, hyphens, ampersands and forward slashes
        ' are kept.
        rstrCompany = Replace(rstrCompany, "`", "")
        StripInvalidCharOutOfCompany = True
    End If
    If InStr(rstrCompany, "@") > 0 Then
        rstrCompany = Replace(rstrCompany, "@", "")
        StripInvalidCharOutOfCompany = True
    End If
    If InStr(rstrCompany, "!") > 0 Then
        rstrCompany = Replace(rstrCompany, "!", "")
        StripInvalidCharOutOfCompany = True
    End If
    If InStr(rstrCompany, "$") > 0 Then
        rstrCompany = Replace(rstrCompany, "$", "")
        StripInvalidCharOutOfCompany = True
    End If
    If InStr(rstrCompany, "£") > 0 Then
        rstrCompany = Replace(rstrCompany, "£", "")
        StripInvalidCharOutOfCompany = True
    End If
    If InStr(rstrCompany, "%") > 0 Then
        rstrCompany = Replace(rstrCompany, "%", "")
        StripInvalidCharOutOfCompany = True
    End If
    If InStr(rstrCompany, "^") > 0 Then
        rstrCompany = Replace(rstrCompany, "^", "")
        StripInvalidCharOutOfCompany = True
    End If
    If InStr(rstrCompany, "_") > 0 Then
        rstrCompany = Replace(rstrCompany, "_", "")
        StripInvalidCharOutOfCompany = True
    End If
    If InStr(rstrCompany, "+") > 0 Then
        rstrCompany = Replace(rstrCompany, "+", "")
        StripInvalidCharOutOfCompany = True
    End If
    If InStr(rstrCompany, "=") > 0 Then
        rstrCompany = Replace(rstrCompany, "=", "")
        StripInvalidCharOutOfCompany = True
    End If
    If InStr(rstrCompany, "{") > 0 Then
        rstrCompany = Replace(rstrCompany, "{", "")
        StripInvalidCharOutOfCompany = True
    End If
    If InStr(rstrCompany, "}") > 0 Then
        rstrCompany = Replace(rstrCompany, "}", "")
        StripInvalidCharOutOfCompany = True
    End If
    If InStr(rstrCompany, "[") > 0 Then
        rstrCompany = Replace(rstrCompany, "[", "")
        StripInvalidCharOutOfCompany = True
    End If
    If InStr(rstrCompany, "]") > 0 Then
        rstrCompany = Replace(rstrCompany, "]", "")
        StripInvalidCharOutOfCompany = True
    End If
    If InStr(rstrCompany, ":") > 0 Then
        rstrCompany = Replace(rstrCompany, ":", "")
        StripInvalidCharOutOfCompany = True
    End If
    If InStr(rstrCompany, ";") > 0 Then
        rstrCompany = Replace(rstrCompany, ";", "")
        StripInvalidCharOutOfCompany = True
    End If
    If InStr(rstrCompany, "~") > 0 Then
        rstrCompany = Replace(rstrCompany, "~", "")
        StripInvalidCharOutOfCompany = True
    End If
    If InStr(rstrCompany, "#") > 0 Then
        rstrCompany = Replace(rstrCompany, "#", "")
        StripInvalidCharOutOfCompany = True
    End If
    If InStr(rstrCompany, "<") > 0 Then
        rstrCompany = Replace(rstrCompany, "<", "")
        StripInvalidCharOutOfCompany = True
    End If
    If InStr(rstrCompany, ">") > 0 Then
        rstrCompany = Replace(rstrCompany, ">", "")
        StripInvalidCharOutOfCompany = True
    End If
    If InStr(rstrCompany, "?") > 0 Then
        rstrCompany = Replace(rstrCompany, "?", "")
        StripInvalidCharOutOfCompany = True
    End If
    If InStr(rstrCompany, "¬") > 0 Then
        rstrCompany = Replace(rstrCompany, "¬", "")
        StripInvalidCharOutOfCompany = True
    End If
    If InStr(rstrCompany, """") > 0 Then
        rstrCompany = Replace(rstrCompany, """", "")
        StripInvalidCharOutOfCompany = True
    End If
    If InStr(rstrCompany, "\") > 0 Then
        rstrCompany = Replace(rstrCompany, "\", "")
        StripInvalidCharOutOfCompany = True
    End If


    Exit Function


ERR_Handler:
    With Err
        If .Source = My.Application.Info.AssemblyName Then
            .Source = mstr_MODULE_NAME & ".StripInvalidCharOutOfCompany"
        End If
        .Raise(.Number, .Source, .Description)
    End With

End Function

Public Function SelectPrinterRecords(ByRef rcolPrinters As clsPrinters) As Boolean

    On Error GoTo ERR_Handler

    ' A Nothing collection is replaced with a new one, so the caller's variable always holds a
    ' collection when the select runs.
    If rcolPrinters Is Nothing Then
        rcolPrinters = New clsPrinters
    End If
    SelectPrinterRecords = gobjVELRERIX.TorteTecSelectEntities("Printer", FIELDS_KEY_AND_DISPLAY_TEXT, rcolPrinters)

    Exit Function

ERR_Handler:
    With Err
        If UCase(.Source) = mstr_MODULE_NAME Then
            .Source = mstr_MODULE_NAME & ".SelectPrinterRecords"
        End If
        .Raise(.Number, .Source, .Description)
    End With


End Function

Public Function IdentifyPrinterRecord(vstrPrinter As String, vcolPrinters As clsPrinters, ByRef rlngFKPrinter As Integer) As Boolean

    On Error GoTo ERR_Handler

    Dim llngCount As Integer
    Dim llngFKPrinter As Integer
    Dim lstrPrinter As String
    Dim lobjPrinter As clsPrinter
    Dim llngStartPos As Integer

    IdentifyPrinterRecord = False

    rlngFKPrinter = -1
    ' Only the requested name is trimmed; the stored DeviceName is compared as it is, ignoring
    ' letter case. The first match wins, and -1 with False comes back when nothing matches.
    lstrPrinter = Trim(vstrPrinter)
    For llngCount = 1 To vcolPrinters.Count
        lobjPrinter = vcolPrinters(llngCount)
        If UCase(lobjPrinter.DeviceName) = UCase(lstrPrinter) Then
            rlngFKPrinter = lobjPrinter.PKPrinter
            IdentifyPrinterRecord = True
            Exit For
        End If
        lobjPrinter = Nothing
    Next llngCount

    Exit Function

ERR_Handler:
    With Err
        If UCase(.Source) = mstr_MODULE_NAME Then
            .Source = mstr_MODULE_NAME & ".IdentifyPrinterRecord"
        End If
        .Raise(.Number, .Source, .Description)
    End With


End Function

Public Function IdentifyReportRecord(vlngReportId As Integer, vcolReports As clsReports, ByRef rlngFKReport As Integer) As Boolean

    On Error GoTo ERR_Handler

    Dim lobjReport As clsReport
    Dim llngCount As Integer
    Dim llngFKReport As Integer

    IdentifyReportRecord = False

    rlngFKReport = -1
    For llngCount = 1 To vcolReports.Count
        lobjReport = vcolReports(llngCount)
        ' Report numbers are compared as text. The first match gives the key, and -1 with False
        ' comes back when no report has this number.
        If UCase(CStr(lobjReport.ReportNumber)) = UCase(CStr(vlngReportId)) Then
            rlngFKReport = lobjReport.PKReport
            IdentifyReportRecord = True
            Exit For
        End If
        lobjReport = Nothing
    Next llngCount

    Exit Function

ERR_Handler:
    With Err
        If UCase(.Source) = mstr_MODULE_NAME Then
            .Source = mstr_MODULE_NAME & ".IdentifyReportRecord"
        End If
        .Raise(.Number, .Source, .Description)
    End With


End Function

Public Function SelectReportRecords(ByRef rcolReports As clsReports) As Boolean

    On Error GoTo ERR_Handler

    ' A Nothing collection is replaced with a new one before the select, as in
    ' SelectPrinterRecords.
    If rcolReports Is Nothing Then
        rcolReports = New clsReports
    End If
    SelectReportRecords = gobjVELRERIX.TorteTecSelectEntities("Report", FIELDS_KEY_AND_DISPLAY_TEXT, rcolReports)

    Exit Function

ERR_Handler:
    With Err
        If UCase(.Source) = mstr_MODULE_NAME Then
            .Source = mstr_MODULE_NAME & ".SelectReportRecords"
        End If
        .Raise(.Number, .Source, .Description)
    End With

End Function

Public Function CreateDummyContact(ByRef rlngPKContact As Integer) As Boolean
'--------------------------------------------------------------------------------

    On Error GoTo ErrLabel

    Dim lobjContact As clsContact
    Dim lcolContacts As clsContacts
    Dim lblnOK As Boolean

    lobjContact = New clsContact

    ' Only the title key is set, copied from the current employee.
    lobjContact.FKLUTitle = gobjGlobalData.CurrentEmployee.FKLUTitle
    lblnOK = gobjVELRERIX.TorteTecInsertEntity("Contact", lobjContact)

    'find out what the PK for this contact is
    lcolContacts = New clsContacts
    ' The key is read from the latest Contact row whether or not the insert succeeded; the
    ' function's result is the insert result only.
    If gobjVELRERIX.TorteTecSelectEntityLatest("Contact", FIELDS_KEY_ONLY, lcolContacts) Then

        rlngPKContact = lcolContacts.Item(1).PKContact

    End If

    lobjContact = Nothing
    lcolContacts = Nothing

    CreateDummyContact = lblnOK

    Exit Function

ErrLabel:
    With Err
        If UCase(.Source) = mstr_MODULE_NAME Then
            .Source = mstr_MODULE_NAME & ".CreateDummyContact"
        End If
        .Raise(.Number, .Source, .Description)
    End With
End Function

''' <summary>
''' Returns the SELECT part of a stored procedure's text as a single line, read through sp_helptext.
''' When the procedure is not found, or no row contains a SELECT, the result is an empty string.
''' </summary>
Public Function GetSQL(ByVal vstrQueryName As String, ByRef rcnn As ADODB.Connection, Optional ByVal vlngProcedureType As qgProcedureTypeEnum = qgProcedureTypeEnum.qgProcedureTypeStoredProcedure) As String
'--------------------------------------------------------------------------------
' Description: Returns the SQL for a query object or stored procedure
'
' Arguments:
' Name                Type        Description
' vstrQueryName       string      name of query to be processed
' rcnn                Connection  database connection
' vlngProcedureType   integer     type of procedure to be performed
'
' Modifications:
'
' Date          Description
' 27/07/01      Fault 3759: Ensure the arguments passed in are
'               passed by value
'--------------------------------------------------------------------------------

    Dim rcmdProcedure As ADODB.Command
    Dim lngPosition As Integer
    Dim lngCount As Integer
    Dim larrstrLine() As String

    rcmdProcedure = New ADODB.Command

    Dim strDatabaseName As String = ""
    Dim strDatabasePath As String = ""
    Dim strDataSource As String = ""

    On Error GoTo ErrLabel

    GetDatabaseName(strDatabaseName)
    GetDatabasePath(strDatabasePath)
    GetDataSource(strDataSource)

    Dim strSQL As String = ""
    Dim lblnGetSQL As Boolean
    Dim lrecQueryDef As ADODB.Recordset
    Dim blnInSelectClause As Boolean

    blnInSelectClause = False

    lrecQueryDef = New ADODB.Recordset

    ' Single quotes in the name are doubled so the name stays inside the quoted literal of the
    ' exec.
    If gobjVELRERIX.TorteTecSelectRecordset("exec sp_helptext '" & Replace(vstrQueryName, "'", "''") & "'", lrecQueryDef, 1) Then

        If lrecQueryDef.BOF And lrecQueryDef.EOF Then

            'SQL statement not found

        Else

            lrecQueryDef.MoveFirst()

            Do While Not lrecQueryDef.EOF

                ' sp_helptext returns the procedure text as rows in a Text column; reading stops
                ' at the first row that begins with GO.
                If Left(lrecQueryDef.Fields.Item("Text").Value, 2) = "GO" Then
                    Exit Do
                End If
                'To handle complex stored procedures (vertical polling amongst others)
                lngPosition = InStr(1, lrecQueryDef.Fields.Item("Text").Value, "SELECT ")
                ' The first row containing SELECT followed by a space, matched case-sensitively,
                ' starts the capture at that word, so rows before it, such as the CREATE line, are
                ' dropped. A later row that also contains SELECT is appended only from that word
                ' on.
                If lngPosition > 0 Then

                    'if we find the SELECT statement then start building the strSQL variable

                    blnInSelectClause = True

                    strSQL = strSQL & Mid(lrecQueryDef.Fields.Item("Text").Value, lngPosition)

                ElseIf blnInSelectClause Then

                    'concatenate substrings of strSQL in the stored procedure
                    'Fault 3535: no line feed is added, as it would put the CR/LF into
                    'the middle of a string value, therefore not valid SQL.
                    strSQL = strSQL & lrecQueryDef.Fields.Item("Text").Value

                End If

                lrecQueryDef.MoveNext()

            Loop

        End If

    End If

    'Removes the characters stored showing where the linefeeds were in the original code.
    strSQL = Trim(strSQL)
    ' Trim runs before the line breaks are replaced, so the spaces left by trailing CR and LF
    ' stay. For example, the rows SELECT a and FROM t; each ending in CR LF give SELECT a, two
    ' spaces, FROM t and two more spaces. Every semicolon is removed, including any inside string
    ' literals.
    strSQL = Replace(strSQL, Chr(10), " ")
    strSQL = Replace(strSQL, Chr(13), " ")
    strSQL = Replace(strSQL, ";", "")

    GetSQL = strSQL

    Exit Function

ErrLabel:
    With Err
        If .Source = My.Application.Info.AssemblyName Then
            .Source = mstr_MODULE_NAME & ".GetSQL"
        End If
        .Raise(.Number, .Source, .Description)
    End With

End Function
Public Function GetDatabasePath(ByRef rstrDatabasePath As String) As Boolean

    Dim objReader As IO.StreamReader = Nothing
    Dim strLine As String
    Dim strDBPath As String = ""

    Try
        ' Reads datafiles\payroll.ini beside the executable line by line and takes the rest of the
        ' first line that starts exactly with Databasepath=, letter case included. For example,
        ' Databasepath=D1 gives D1.
        If IO.File.Exists(My.Application.Info.DirectoryPath + "\datafiles\payroll.ini") = True Then
            objReader = New IO.StreamReader(My.Application.Info.DirectoryPath + "\datafiles\payroll.ini")

            Do While objReader.Peek <> -1

                strLine = objReader.ReadLine()

                ' Lines shorter than the 13-character key are skipped, since Substring would raise
                ' on them.
                If strLine.Length >= 13 Then

                    If strLine.Substring(0, 13) = "Databasepath=" Then
                        strDBPath = strLine.Substring(13)
                        Exit Do
                    End If

                End If

            Loop

        End If

    Catch ex As Exception
        Throw

    Finally
        If objReader IsNot Nothing Then
            objReader.Dispose()
            objReader.Close()
        End If
        objReader = Nothing
        ' Finally writes the result even while an error is being re-thrown. On a normal return the
        ' function gives True, and a missing file or key just leaves the string empty.
        rstrDatabasePath = strDBPath
        GetDatabasePath = True
    End Try

End Function
Public Function GetDatabaseName(ByRef rstrDatabaseName As String) As Boolean

    Dim objReader As IO.StreamReader = Nothing
    Dim strLine As String
    Dim strDBName As String = ""

    Try
        If IO.File.Exists(My.Application.Info.DirectoryPath + "\datafiles\payroll.ini") = True Then
            objReader = New IO.StreamReader(My.Application.Info.DirectoryPath + "\datafiles\payroll.ini")

            Do While objReader.Peek <> -1

                strLine = objReader.ReadLine()

                If strLine.Length >= 13 Then

                    If strLine.Substring(0, 13) = "DatabaseName=" Then
                        strDBName = strLine.Substring(13)
                        ' Every .mdf in the value is removed, with case counting, so
                        ' DatabaseName=Payroll.mdf gives Payroll while Payroll.MDF stays as it is.
                        strDBName = strDBName.Replace(".mdf", "")
                        Exit Do
                    End If

                End If

            Loop

        End If

    Catch ex As Exception
        Throw

    Finally
        If objReader IsNot Nothing Then
            objReader.Dispose()
            objReader.Close()
        End If
        objReader = Nothing
        rstrDatabaseName = strDBName
        GetDatabaseName = True
    End Try

End Function
Public Function GetDataSource(ByRef rstrDataSource As String) As Boolean

    Dim objReader As IO.StreamReader
    Dim strLine As String
    Dim strDBSource As String = ""

    objReader = Nothing

    Try
        If IO.File.Exists(My.Application.Info.DirectoryPath + "\datafiles\payroll.ini") = True Then
            objReader = New IO.StreamReader(My.Application.Info.DirectoryPath + "\datafiles\payroll.ini")

            Do While objReader.Peek <> -1

                strLine = objReader.ReadLine()

                ' Uses the same reading as GetDatabasePath, but the key Datasource= is 11
                ' characters long.
                If strLine.Length >= 11 Then

                    If strLine.Substring(0, 11) = "Datasource=" Then
                        strDBSource = strLine.Substring(11)
                        Exit Do
                    End If

                End If

            Loop

        End If

    Catch ex As Exception
        Throw

    Finally
        If objReader IsNot Nothing Then
            objReader.Dispose()
            objReader.Close()
        End If
        objReader = Nothing
        rstrDataSource = strDBSource
        GetDataSource = True
    End Try

End Function
Public Function EXEMajorMinorVersion(ByRef rlngMinorVersion As Integer, Optional ByRef rlngPrivatePart As Long = 0) As String

    On Error GoTo ErrLabel

    Dim lstrCurrentDir As String
    Dim lstrEXEName As String
    Dim lstrEXEFullPath As String
    Dim lstrNewVersion As String
    Dim lstrVersion As String
    Dim lstrMajor As String
    Dim lstrMinor As String
    Dim lstrPrivate As String
    Dim lstrBuild As String


    Dim lstrMessage As String
    Dim lstrFilePath As String
    Dim objFileVersion As FileVersionInfo

    'get EXE name and current dir
    lstrCurrentDir = My.Application.Info.DirectoryPath

    ' The version is read from the file named after the assembly with .EXE in the application
    ' folder. If that file is missing, GetVersionInfo raises and the error is re-raised.
    lstrEXEName = My.Application.Info.AssemblyName & ".EXE"
    lstrEXEFullPath = lstrCurrentDir & "\" & lstrEXEName


    objFileVersion = FileVersionInfo.GetVersionInfo(lstrEXEFullPath)

    lstrMajor = objFileVersion.FileMajorPart
    lstrMinor = objFileVersion.FileMinorPart
    lstrPrivate = objFileVersion.FilePrivatePart
    lstrBuild = objFileVersion.FileBuildPart

    rlngPrivatePart = objFileVersion.FilePrivatePart

    ' The minor part goes through FormatString with 000 and is stored in an Integer under Option
    ' Strict Off. The returned string uses the pattern 00 instead, joined to the major part with a
    ' point.
    rlngMinorVersion = FormatString(lstrMinor, "000")

    lstrNewVersion = lstrMajor & "." & FormatString(lstrMinor, "00")

    EXEMajorMinorVersion = lstrNewVersion

    Exit Function

ErrLabel:
    With Err
        If UCase(.Source) = mstr_MODULE_NAME Then
            .Source = mstr_MODULE_NAME & ".EXEMajorMinorVersion"
        End If
        .Raise(.Number, .Source, .Description)
    End With

End Function

''' <summary>
''' Finds the pay frequency for the employees under the given levels by taking the first employee
''' the select returns. That frequency's lookup key is passed back through vlngFKLUPayFreq.
''' </summary>
Public Function ReturnLevelPayFrequency(vlngWhereLevel1Field As modEnums.qgDisplayLevelsEnum, vlngWhereLevel1Value As Integer, vlngWhereLevel2Field As modEnums.qgDisplayLevelsEnum, vlngWhereLevel2Value As Integer, vlngWhereLevel3Field As modEnums.qgDisplayLevelsEnum, vlngWhereLevel3Value As Integer, vlngPKCompany As Integer, Optional ByVal vlngFKSection As Integer = 0, Optional ByRef vlngFKLUPayFreq As Long = qgPayFrequencyEnum.qgPayFrequencyWeekly) As Integer
'--------------------------------------------------------------------------------
    'Fault 3757
    'Fault 3524  - Reworked so that the Frequency is determined by employee

    Dim lintPayFreq As Integer, lintValue As Integer
    Dim lblnOK As Boolean, lblnFilter As Boolean
    Dim lcolEmployeesForCompanys As clsEmployeesForCompanys
    Dim lcolLUPayFrequencys As clsLUPayFrequencys
    Dim lintLoop As Integer, lintMaxValue As Integer
    Dim enumSortField As VELRERIX.clsQTACBL.TorteTecSortEmployeeField
    Dim lobjEmployeeForCompany As clsEmployeesForCompany
    Dim lintlUEmpPayFrequency As Integer
    Dim lstrLUEmpPayFrequency As String
    Dim lstrPayFrequency As String
    Dim lintStartVal As Integer, lintEndVal As Integer
    Dim lintStart As Integer, lintEnd As Integer
    Dim lintCount As Integer, lintBFPayFreq As Integer
    Dim lintLUEmpPayFreq As Integer, lblnFirstFilter As Boolean

    'Fault 4972 + Fault 4933

    'Fault 3524
    On Error GoTo ErrLabel

    lcolEmployeesForCompanys = New clsEmployeesForCompanys

    Select Case True
        Case gobjGlobalData.CurrentCompany.SortByStaffNumber And (Not gobjGlobalData.CurrentCompany.SortByCurrentTaxPeriod)
            enumSortField = VELRERIX.clsQTACBL.TorteTecSortEmployeeField.qgSortEmployeeFieldStaffNumber
        Case gobjGlobalData.CurrentCompany.SortByStaffName And (Not gobjGlobalData.CurrentCompany.SortByCurrentTaxPeriod)
            enumSortField = VELRERIX.clsQTACBL.TorteTecSortEmployeeField.qgSortEmployeeFieldSurname
        Case gobjGlobalData.CurrentCompany.SortByCurrentTaxPeriod And gobjGlobalData.CurrentCompany.SortByStaffNumber
            enumSortField = VELRERIX.clsQTACBL.TorteTecSortEmployeeField.qgSortEmployeeFieldCurrentTaxPeriodStaffNo
        Case gobjGlobalData.CurrentCompany.SortByCurrentTaxPeriod And gobjGlobalData.CurrentCompany.SortByStaffName
            enumSortField = VELRERIX.clsQTACBL.TorteTecSortEmployeeField.qgSortEmployeeFieldCurrentTaxPeriodSurname
    End Select

    'Fault 9097
    lblnOK = gobjVELRERIX.TorteTecSelectEmployeesForCompany(gobjGlobalData.CurrentCompany.PKCompany, gobjGlobalData.CurrentUser.QPayMode, lcolEmployeesForCompanys, gobjGlobalData.CurrentUser.PKUser, enumSortField, gobjGlobalData.CurrentCompany.IncludeLeavers, VELRERIX.clsQTACBL.TorteTecSearchField.qgSearchFieldDefault, VELRERIX.clsQTACBL.TorteTecSearchComparison.qgSearchComparisonDefault, "", vlngWhereLevel1Field, vlngWhereLevel1Value, vlngWhereLevel2Field, vlngWhereLevel2Value, vlngWhereLevel3Field, vlngWhereLevel3Value, VELRERIX.clsQTACBL.qgDisplayLevelsEnum.qgDisplayLevelDepartment, vlngFKSection)

    ' When the select fails or finds no employees, the function returns 0 and vlngFKLUPayFreq
    ' keeps the value passed in.
    If lblnOK And lcolEmployeesForCompanys.Count > 0 Then

        ' ReturnPayFrequency reads this employee again by key to turn its frequency text into the
        ' enum.
        lintPayFreq = ReturnPayFrequency(lcolEmployeesForCompanys.Item(1).PKEmployee)
        lstrPayFrequency = lcolEmployeesForCompanys.Item(1).PayFrequencyDescription


        lcolLUPayFrequencys = New clsLUPayFrequencys
        If gobjVELRERIX.TorteTecSelectEntitiesLookup("LUPayFrequency", FIELDS_KEY_AND_DISPLAY_TEXT, lcolLUPayFrequencys, False, False) Then

            'lintPayFreq now derived from employee record
            'find its lookup PK
            For lintLoop = 1 To lcolLUPayFrequencys.Count
                ' Lookup rows are matched on the exact description text; if several match, the
                ' last one wins.
                If lstrPayFrequency = lcolLUPayFrequencys(lintLoop).PayFrequency Then
                    vlngFKLUPayFreq = lcolLUPayFrequencys(lintLoop).PKLUPayFrequency
                End If
            Next lintLoop

        End If

        For Each lobjEmployeeForCompany In lcolEmployeesForCompanys.CollectionObj
            'is the PayFrequencyDescription the one specified?
            If lstrPayFrequency <> lobjEmployeeForCompany.PayFrequencyDescription Then
                lintlUEmpPayFrequency = -1
            End If
        Next

    End If

    ReturnLevelPayFrequency = lintPayFreq
    

    Exit Function

ErrLabel:
    With Err
        If UCase(.Source) = mstr_MODULE_NAME Then
            .Source = mstr_MODULE_NAME & ".ReturnLevelPayFrequency"
        End If
        .Raise(.Number, .Source, .Description)
    End With
End Function
Public Function ReturnPayFrequency(vlngPKEmployee As Integer) As qgPayFrequencyEnum
'--------------------------------------------------------------------------------
' Description: Returns the monthly/weekly info from the given employee record
'
'
' Arguments:
'
' Name              Type        Description
' vlngPKEmployee    Integer     PK of employee record
'
'
'--------------------------------------------------------------------------------
    Dim lcolEmployees As clsEmployees
    Dim lintPayFreq As qgPayFrequencyEnum
    Dim lcolLUPayFrequencys As clsLUPayFrequencys

    ' There is no error handler here, so errors from the data layer go straight to the caller.
    lintPayFreq = qgPayFrequencyEnum.qgPayFrequencyNone

    lcolEmployees = New clsEmployees
    If gobjVELRERIX.TorteTecSelectEntity("Employee", vlngPKEmployee, lcolEmployees) Then

        lcolLUPayFrequencys = New clsLUPayFrequencys
        If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", lcolEmployees.Item(1).FKLUPayFrequency, lcolLUPayFrequencys) Then

            ' The lookup text is compared in upper case, so Monthly and MONTHLY map alike. Unknown
            ' text, a missing employee or a missing lookup row gives qgPayFrequencyNone.
            Select Case UCase(lcolLUPayFrequencys.Item(1).PayFrequency)
                Case "MONTHLY"
                    lintPayFreq = qgPayFrequencyEnum.qgPayFrequencyMonthly
                Case "WEEKLY"
                    lintPayFreq = qgPayFrequencyEnum.qgPayFrequencyWeekly
                Case "2-WEEKLY"
                    lintPayFreq = qgPayFrequencyEnum.qgPayFrequency2Weekly
                Case "4-WEEKLY"
                    lintPayFreq = qgPayFrequencyEnum.qgPayFrequency4Weekly
                Case "QUARTERLY"
                    lintPayFreq = qgPayFrequencyEnum.qgPayFrequencyQuarterly
                Case "HALF-YEARLY"
                    lintPayFreq = qgPayFrequencyEnum.qgPayFrequencyHalfYearly
                Case "ANNUAL"
                    lintPayFreq = qgPayFrequencyEnum.qgPayFrequencyAnnually
                Case Else
                    lintPayFreq = qgPayFrequencyEnum.qgPayFrequencyNone
            End Select
        End If
    End If
    lcolLUPayFrequencys = Nothing

    ReturnPayFrequency = lintPayFreq

End Function
Public Function ReturnCompaniesUserCanView(ByRef rcolCompanys As clsCompanys) As Boolean
'--------------------------------------------------------------------------------

    On Error GoTo ErrLabel

    rcolCompanys = New clsCompanys

    ' The caller's collection is always replaced. Bureau and specialist users see only companies
    ' in their current section; other users get the companies their user key allows.
    If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
        ReturnCompaniesUserCanView = gobjVELRERIX.TorteTecSelectCompaniesUserCanViewBySection(gobjGlobalData.CurrentUser.PKUser, rcolCompanys, gobjGlobalData.CurrentUser.FKCurrentSection)
    Else
        ReturnCompaniesUserCanView = gobjVELRERIX.TorteTecSelectCompaniesUserCanView(gobjGlobalData.CurrentUser.PKUser, rcolCompanys)
    End If

    Exit Function

ErrLabel:
    With Err
        If UCase(.Source) = mstr_MODULE_NAME Then
            .Source = mstr_MODULE_NAME & ".ReturnCompaniesUserCanView"
        End If
        .Raise(.Number, .Source, .Description)
    End With
End Function

Public Function ReturnDeptDivLoc(vlngWhereLevel1Field As Integer, vlngWhereLevel1Value As Integer, vlngWhereLevel2Field As Integer, vlngWhereLevel2Value As Integer, vlngWhereLevel3Field As Integer, vlngWhereLevel3Value As Integer, ByRef rstrDepartment As String, ByRef rstrDivision As String, ByRef rstrLocation As String) As Boolean
'------------------------------------------------------

    On Error GoTo ErrLabel
    ' The three level pairs go through ReturnLevelValue in order, each filling the output that
    ' matches its field. If two levels name the same field the later one wins, and an output that
    ' no level names keeps the caller's value.
    ReturnLevelValue(vlngWhereLevel1Field, vlngWhereLevel1Value, rstrDepartment, rstrDivision, rstrLocation)
    ReturnLevelValue(vlngWhereLevel2Field, vlngWhereLevel2Value, rstrDepartment, rstrDivision, rstrLocation)
    ReturnLevelValue(vlngWhereLevel3Field, vlngWhereLevel3Value, rstrDepartment, rstrDivision, rstrLocation)
    ReturnDeptDivLoc = True

    Exit Function

ErrLabel:
    With Err
        If UCase(.Source) = mstr_MODULE_NAME Then
            .Source = mstr_MODULE_NAME & ".ReturnDeptDivLoc"
        End If
        .Raise(.Number, .Source, .Description)
    End With
End Function

Public Function ReturnLevelValue(vlngWhereLevelField As Integer, vlngWhereLevelValue As Integer, ByRef rstrDepartment As String, ByRef rstrDivision As String, ByRef rstrLocation As String) As Boolean
'-----------------------------------------------------------------------------------------------

    On Error GoTo ErrLabel

    Select Case vlngWhereLevelField

        Case modEnums.qgDisplayLevelsEnum.qgDisplayLevelDepartment
            ' A positive key whose description comes back empty is shown as (None); a key of 0 or
            ' less keeps the empty text. Fields other than department, division and location
            ' change nothing.
            rstrDepartment = ReturnLevelDescription(modEnums.qgDisplayLevelsEnum.qgDisplayLevelDepartment, vlngWhereLevelValue)
            'check the PK against what is entered into the database
            If rstrDepartment = "" And vlngWhereLevelValue > 0 Then
                rstrDepartment = "(None)"
            End If

        Case modEnums.qgDisplayLevelsEnum.qgDisplayLevelDivision
            rstrDivision = ReturnLevelDescription(modEnums.qgDisplayLevelsEnum.qgDisplayLevelDivision, vlngWhereLevelValue)
            'check the PK against what is entered into the database
            If rstrDivision = "" And vlngWhereLevelValue > 0 Then
                rstrDivision = "(None)"
            End If

        Case modEnums.qgDisplayLevelsEnum.qgDisplayLevelLocation
            rstrLocation = ReturnLevelDescription(modEnums.qgDisplayLevelsEnum.qgDisplayLevelLocation, vlngWhereLevelValue)
            'check the PK against what is entered into the database
            If rstrLocation = "" And vlngWhereLevelValue > 0 Then
                rstrLocation = "(None)"
            End If

    End Select

    ReturnLevelValue = True

    Exit Function

ErrLabel:
    With Err
        If UCase(.Source) = mstr_MODULE_NAME Then
            .Source = mstr_MODULE_NAME & ".ReturnLevelValue"
        End If
        .Raise(.Number, .Source, .Description)
    End With
End Function
Public Function ReturnLevelDescription(vlngLevel As modEnums.qgDisplayLevelsEnum, vlngPKLevel As Integer) As String
'------------------------------------------------------------------------------
' Description: Returns the Department/Division/Location for the given primary key and level
'
'
' Arguments:
'
' Name          Type        Description
' vlngLevel     Integer     Level to be returned
' vlngPKLevel   Integer     PK of record
'
'------------------------------------------------------------------------------
    Dim lstrLevel As String
    Dim lcolDivisions As clsDivisions
    Dim lcolDepartments As clsDepartments
    Dim lcolLocations As clsLocations

    lstrLevel = ""

    On Error GoTo ErrLabel

    ' An empty string is returned when the level is not one of the three or when no row has that
    ' key.
    Select Case vlngLevel
        Case modEnums.qgDisplayLevelsEnum.qgDisplayLevelDivision
            lcolDivisions = New clsDivisions
            If gobjVELRERIX.TorteTecSelectEntity("Division", vlngPKLevel, lcolDivisions) Then
                lstrLevel = lcolDivisions.Item(1).DivisionName
            End If
        Case modEnums.qgDisplayLevelsEnum.qgDisplayLevelDepartment
            lcolDepartments = New clsDepartments
            If gobjVELRERIX.TorteTecSelectEntity("Department", vlngPKLevel, lcolDepartments) Then
                lstrLevel = lcolDepartments.Item(1).DepartmentName
            End If
        Case modEnums.qgDisplayLevelsEnum.qgDisplayLevelLocation
            lcolLocations = New clsLocations
            If gobjVELRERIX.TorteTecSelectEntity("Location", vlngPKLevel, lcolLocations) Then
                lstrLevel = lcolLocations.Item(1).LocationName
            End If
    End Select

    lcolDivisions = Nothing
    lcolDepartments = Nothing
    lcolLocations = Nothing

    ReturnLevelDescription = lstrLevel

    Exit Function

ErrLabel:
    With Err
        If UCase(.Source) = mstr_MODULE_NAME Then
            .Source = mstr_MODULE_NAME & ".ReturnLevelDescription"
        End If
        .Raise(.Number, .Source, .Description)
    End With
End Function


Public Function GetUserID(ByRef rstrUserID As String, Optional vstrINIFileName As String = "payroll.ini", Optional vstrINIFileLocation As String = "") As Boolean

' Description: Returns the user id to use in the Payroll Dat File

    Dim blnFoundUserID As Boolean
    Dim strUserID As String = ""

    On Error GoTo ErrLabel

    blnFoundUserID = False
    rstrUserID = ""

    ' The location is joined to the file name without adding a separator, so a location passed in
    ' must end with a backslash.
    If vstrINIFileLocation = "" Then
        vstrINIFileLocation = My.Application.Info.DirectoryPath & "\datafiles\"
    End If

    'Fault 6218
    If GetINIFileString(vstrINIFileLocation & vstrINIFileName, "Database", "UserID", strUserID) Then
        rstrUserID = strUserID
        blnFoundUserID = True
    End If

    GetUserID = blnFoundUserID

    Exit Function

ErrLabel:

    With Err
        ' Here the source is compared with the application title, not the module name, before the
        ' procedure name is put in.
        If UCase(.Source) = UCase(My.Application.Info.Title) Then
            .Source = mstr_MODULE_NAME & ".GetUserID"
        End If
        .Raise(.Number, .Source, .Description)
    End With

End Function

''' <summary>
''' Starts a Windows service when it is stopped and waits for it to run. A service in any other
''' state is left alone, and True is returned.
''' </summary>
Public Function StartServiceIfStopped(vstrService As String) As Boolean
'--------------------------------------------------------------------------------

    Dim srvController As System.ServiceProcess.ServiceController
    Dim lngCount As Long
    Dim lngDelay As Long

    srvController = New System.ServiceProcess.ServiceController
    StartServiceIfStopped = True

    srvController.ServiceName = vstrService

    ' These status message boxes appear only when a developer-message folder exists beside the
    ' executable.
    If IO.Directory.Exists(My.Application.Info.DirectoryPath & "\QTAC DEV MSG") Then MsgBox("The SQL service " & vstrService & " status is currently set to: " & srvController.Status)

    ' Status is read outside the Try, so a service name that does not exist raises straight to the
    ' caller.
    If srvController.Status = ServiceProcess.ServiceControllerStatus.Stopped Then

        If IO.Directory.Exists(My.Application.Info.DirectoryPath & "\QTAC DEV MSG") Then MsgBox("The SQL service has stopped. Attempting to restart the service.")

        Try

            srvController.Start()
            ' This blocks until the service reports Running or the connection timeout passes.
            srvController.WaitForStatus(ServiceProcess.ServiceControllerStatus.Running, TimeSpan.FromSeconds(glng_CONNECTION_TIMEOUT))

            'the delay is stored in the payroll.ini file
            'We initialise the delay to 3 in case there is no entry in payroll.ini

            lngDelay = 3

            ' The delay count starts at 3. If the ini read reports success, the value it leaves in
            ' lngDelay is multiplied by 10000; for example, a stored 2 gives 20000 passes of the
            ' loop below.
            If GetINIFileString(My.Application.Info.DirectoryPath & "\datafiles\payroll.ini", "Database", "SQLServerDelay", lngDelay) Then lngDelay = lngDelay * 10000

            ' Each pass waits without a timeout until the service reports Running.
            For lngCount = 1 To lngDelay
                srvController.WaitForStatus(ServiceProcess.ServiceControllerStatus.Running)
            Next lngCount

            If IO.Directory.Exists(My.Application.Info.DirectoryPath & "\QTAC DEV MSG") Then MsgBox("The service status is now running")

        Catch e As Exception
            ' Any exception while starting or waiting, including the timeout from the first wait,
            ' makes the function return False instead of raising.
            StartServiceIfStopped = False

            If IO.Directory.Exists(My.Application.Info.DirectoryPath & "\QTAC DEV MSG") Then
                MsgBox("Could not start the " & vstrService & " service.")
                MsgBox(e.Message.ToString() + If(e.InnerException Is Nothing, "", e.InnerException.ToString))
            End If

        End Try

    End If

    ' The controller is disposed on every path that reaches here.
    srvController.Dispose()
    Return StartServiceIfStopped

End Function

Public Function SelectLUTaxYearRecords(ByRef rcolLUTaxYears As clsLUTaxYears) As Boolean
'--------------------------------------------------------------------------------

    On Error GoTo ERR_Handler

    ' CreateDummyPay relies on this fill and uses the first tax year in the collection.
    If rcolLUTaxYears Is Nothing Then
        rcolLUTaxYears = New clsLUTaxYears
    End If
    SelectLUTaxYearRecords = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUTaxYear", FIELDS_KEY_AND_DISPLAY_TEXT, rcolLUTaxYears, False, False)

    Exit Function

ERR_Handler:
    With Err
        If UCase(.Source) = mstr_MODULE_NAME Then
            .Source = mstr_MODULE_NAME & ".SelectLUTaxYearRecords"
        End If
        .Raise(.Number, .Source, .Description)
    End With

End Function

Public Function ExtractLevelsFromTag(vstrTag As String, ByRef rlngWhereLevel1Field As modEnums.qgDisplayLevelsEnum, ByRef rlngWhereLevel1Value As Integer, ByRef rlngWhereLevel2Field As modEnums.qgDisplayLevelsEnum, ByRef rlngWhereLevel2Value As Integer, ByRef rlngWhereLevel3Field As modEnums.qgDisplayLevelsEnum, ByRef rlngWhereLevel3Value As Integer) As Boolean
'--------------------------------------------------------------------------------
    'Fault 4528
    Dim lintLoop As Integer, lintValue As Integer

    On Error GoTo ErrLabel

    ' Reads up to six comma-terminated numbers from the tag, in the order field 1, value 1, field
    ' 2, value 2, field 3, value 3. For example, 1,12,2,7,3,9, fills all six. A number with no
    ' comma after it is not read, and its argument keeps the caller's value.
    For lintLoop = 1 To 6

        'Fault 3660 - each value is taken up to the next comma of the tag
        lintValue = InStr(1, vstrTag, ",")

        If lintValue > 0 Then
            Select Case lintLoop
                Case 1
                    ' CInt raises for text that is not a number, and the error is re-raised with
                    ' this procedure as its source.
                    rlngWhereLevel1Field = CInt(Left(vstrTag, lintValue - 1))
                Case 2
                    rlngWhereLevel1Value = CInt(Left(vstrTag, lintValue - 1))
                Case 3
                    rlngWhereLevel2Field = CInt(Left(vstrTag, lintValue - 1))
                Case 4
                    rlngWhereLevel2Value = CInt(Left(vstrTag, lintValue - 1))
                Case 5
                    rlngWhereLevel3Field = CInt(Left(vstrTag, lintValue - 1))
                Case 6
                    rlngWhereLevel3Value = CInt(Left(vstrTag, lintValue - 1))
            End Select

            ' The local copy of the tag is cut just past the comma used, so the next pass reads
            ' the next number.
            vstrTag = Mid(vstrTag, lintValue + 1)

        End If

    Next lintLoop

    ' True is returned whenever no error occurred, even if the tag held fewer than six numbers.
    ExtractLevelsFromTag = True
    Exit Function

ErrLabel:
    With Err
        If UCase(.Source) = mstr_MODULE_NAME Then
            .Source = mstr_MODULE_NAME & ".ExtractLevelsFromTag"
        End If
        .Raise(.Number, .Source, .Description)
    End With
End Function

End Module
