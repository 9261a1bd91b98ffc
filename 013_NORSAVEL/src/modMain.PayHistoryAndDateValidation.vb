' Helper routines for the payroll main module. They detect pay history changes within a pay
' period, flag factored additions, block actions while other users are logged on, validate tax
' weeks and dates, and map pay frequency text and dates to period numbers. Others read the
' previous year's installed version, run a hidden report, and fetch the companies and section
' names the current user can see. Most state is shared through gobjGlobalData, the gobjVELRERIX
' data layer and the tax year text in frmMDI.cboTaxYear, whose first four characters give the tax
' year's starting year. Every function uses an On Error handler that tags the error's Source with
' its own name and re-raises it to the caller.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports NORSAVEL.modEnums
Imports NORSAVEL.modGeneric
Imports System.Windows.Forms
Imports Microsoft.Office.Interop
Imports System.IO
Imports NORSAVEL.modRevisionArrearsProcessing
Imports NORSAVEL.modChildBenefit
Imports NORSAVEL.modDeclarations
Imports VELRERIX
Imports TelreNia1718
Imports BELDAVO
Imports BRASAVEL
Imports Microsoft.VisualBasic
Imports DORVAVO
Imports System.Diagnostics
Imports System.Net.Mail
Imports System.ServiceProcess
Imports ADODB
Imports GalneRen1718
Imports NORSAVEL.modFunctions
Imports QuataFen
Imports SysaVio
Imports SolviDex
Imports NorteTor
Imports System.Security.Permissions
Imports BackupAndRestore1718

Partial Module modMain


    ''' <summary>
    ''' Returns True when any pay history record for the employee starts strictly after the period's
    ''' first day and on or before its last day. For a seven-day period, a record starting on the
    ''' first day doesn't count, but one starting on the third day does.
    ''' </summary>
    Private Function PayHistoryChange(vlngPKEmployee As Integer, vlngPayWm As Integer) As Boolean

        Dim pdtmStart As Date
        Dim pdtmEnd As Date

        On Error GoTo PROC_ERR

        PayHistoryChange = False

        ' The period boundaries compared below come from this call for the given pay week or
        ' month.
        Call ReturnPayPeriodStartAndEnd(vlngPayWm, vlngPKEmployee, pdtmStart, pdtmEnd)
        Dim pobjPayHistorys As New clsPayHistorys

        ' If the select fails, the loop is skipped and the result stays False.
        If gobjVELRERIX.TorteTecSelectPayHistoryByEmployee(pobjPayHistorys, vlngPKEmployee) Then
            Dim pintloop As Integer

            For pintloop = 1 To pobjPayHistorys.Count
                Dim pobjPayHistory As VELRERIX.clsPayHistory = pobjPayHistorys(pintloop)
                ' VB's And evaluates both comparisons. The loop doesn't stop at a match, so later
                ' records can't reset the result.
                If pobjPayHistory.StartDate > pdtmStart And pobjPayHistory.StartDate <= pdtmEnd Then
                    PayHistoryChange = True
                End If

                pobjPayHistory = Nothing
            Next

        End If

        Exit Function


PROC_ERR:

        Dim perr As ErrObject

        perr = Err

        With perr
            ' Only a Source still equal to "NORSAVEL" (in any case) is renamed. The innermost
            ' procedure that catches the error names itself, and outer handlers re-raise without
            ' overwriting it. The number and description are kept.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.PayHistoryChange"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function

    ''' <summary>
    ''' True as soon as one of the employee's additions or deductions refers to a definition with a
    ''' positive Multiplier and a zero OptionalRate. For example, Multiplier 1.5 with OptionalRate 0
    ''' counts, but Multiplier 1.5 with OptionalRate 10 does not.
    ''' </summary>
    Private Function EmployeeHasFactoredAdditions(vlngPKEmployee As Integer) As Boolean

        On Error GoTo PROC_ERR

        EmployeeHasFactoredAdditions = False

        Dim pobjEmployeeAdditions As New clsEmployeeAdditionDeductions
        Dim pobjAdditionDeductions As New clsAdditionDeductions

        Call gobjVELRERIX.TorteTecSelectEmployeeAdditions(vlngPKEmployee, pobjEmployeeAdditions)
        If pobjEmployeeAdditions.Count > 0 Then
            For Each pobjEmployeeAddition As VELRERIX.clsEmployeeAdditionDeduction In pobjEmployeeAdditions.CollectionObj

                gobjVELRERIX.TorteTecSelectEntity("AdditionDeduction", pobjEmployeeAddition.FKAdditionDeduction, pobjAdditionDeductions)
                ' Only the first item of each lookup's result is tested. An empty result is
                ' skipped rather than raising an error.
                If pobjAdditionDeductions.Count > 0 Then
                    If pobjAdditionDeductions.Item(1).Multiplier > 0 And pobjAdditionDeductions.Item(1).OptionalRate = 0 Then
                        EmployeeHasFactoredAdditions = True
                        Exit For
                    End If
                End If
            Next
        End If

        Exit Function

PROC_ERR:

        Dim perr As ErrObject

        perr = Err

        With perr
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.EmployeeHasFactoredAdditions"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function

    ''' <summary>
    ''' Lists every logged-on user other than the current one, matching names without regard to
    ''' case, and shows them in a warning naming vstrAction. Returns True when that warning was
    ''' shown, so the caller can refuse the action.
    ''' </summary>
    Public Function ShowOtherLoggedOnUsers(vstrAction As String, colUsers As clsUsers) As Boolean

        On Error GoTo PROC_ERR

        Dim pobjTempUser As VELRERIX.clsUser
        Dim pstrCurrentUser As String
        Dim pstrOtherUsers As String

        ' With no current user the name stays empty. The check further down then excludes
        ' everyone, so the function returns False.
        If gobjGlobalData.CurrentUser Is Nothing Then
            pstrCurrentUser = ""
        Else
            pstrCurrentUser = UCase(gobjGlobalData.CurrentUser.UserName)
        End If

        pstrOtherUsers = ""

        ' A collection holding a single user is not examined at all, so the result is False even
        ' if that user is someone else.
        If colUsers.Count > 1 Then
            For Each pobjTempUser In colUsers.CollectionObj
                With pobjTempUser
                    If .LoggedOn Then
                        If pstrCurrentUser <> "" Then
                            If UCase(.UserName) <> pstrCurrentUser Then
                                pstrOtherUsers += "*  " & .UserName & vbCrLf
                            End If
                        End If
                    End If

                End With
            Next

            ' The list only becomes non-empty when at least one other logged-on user was found.
            ' Otherwise no message appears.
            If pstrOtherUsers <> "" Then
                pstrOtherUsers = "The following other " & _
                                 "Users are currently logged on:" & vbNewLine & vbNewLine & pstrOtherUsers & vbNewLine & _
                                 "These Users must log off before " & vstrAction & " can be performed."

                MsgBox(pstrOtherUsers, MsgBoxStyle.Exclamation, gobjGlobalData.CurrentVariant.ApplicationTitle)
                ShowOtherLoggedOnUsers = True
            Else
                ShowOtherLoggedOnUsers = False
            End If
        Else
            ShowOtherLoggedOnUsers = False
        End If

        pobjTempUser = Nothing

        Exit Function

PROC_ERR:

        Dim perr As ErrObject

        perr = Err

        With perr
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.ShowOtherLoggedOnUsers"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function

    ''' <summary>
    ''' Returns True when the company select for the current user and current section succeeds, and
    ''' otherwise keeps the default False. A missing CurrentUser raises an error that goes to the
    ''' handler.
    ''' </summary>
    Public Function EnableCompanyIndex(ByRef rcmdCompanyNext As Windows.Forms.Button, ByRef rcmdCompanyPrevious As Windows.Forms.Button) As Boolean

        On Error GoTo PROC_ERR
        Dim pobjCompanys As New clsCompanys

        If gobjVELRERIX.TorteTecSelectCompaniesUserCanViewBySection(gobjGlobalData.CurrentUser.PKUser, pobjCompanys, gobjGlobalData.CurrentUser.FKCurrentSection) Then
            EnableCompanyIndex = True
        End If

        Exit Function

PROC_ERR:

        Dim perr As ErrObject

        perr = Err

        With perr
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.EnableCompanyIndex"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function

    ''' <summary>
    ''' Checks a tax week against the range and step allowed for the pay frequency, shows a message
    ''' and returns False on failure. Frequencies other than the three cases pass unchecked with
    ''' True.
    ''' </summary>
    Public Function ValidateWeeklyTaxPeriod(vlngTaxWeek As Integer, vlngPayFrequency As qgPayFrequency) As Boolean

        On Error GoTo PROC_ERR

        ValidateWeeklyTaxPeriod = True

        ' Select Case True runs only the first case whose expression is True.
        Select Case True

            Case vlngPayFrequency = qgPayFrequency.qgTwoWeekly

                If vlngTaxWeek < 1 Or vlngTaxWeek > 53 Then
                    Call DisplayValidationMessage("The Tax week must be between 1 and 53")
                    ValidateWeeklyTaxPeriod = False
                End If

            Case vlngPayFrequency = qgPayFrequency.qgFourWeekly

                If vlngTaxWeek < 2 Or vlngTaxWeek > 54 Then
                    Call DisplayValidationMessage("The Tax week must be between 2 and 54")
                    ValidateWeeklyTaxPeriod = False
                Else
                    ' The / operator gives a fractional result that Int truncates. Week 7 gives
                    ' 3.5 against 3 and is rejected, while week 8 gives 4 against 4 and passes, so
                    ' the valid weeks are 2, 4, and so on up to 54.
                    If (vlngTaxWeek / 2) <> Int(vlngTaxWeek / 2) Then
                        Call DisplayValidationMessage("The Tax week must be between 2 and 54 in 2 week increments")
                        ValidateWeeklyTaxPeriod = False
                    End If
                End If

            Case vlngPayFrequency = qgPayFrequency.qgMonthly

                If vlngTaxWeek < 4 Or vlngTaxWeek > 56 Then
                    Call DisplayValidationMessage("The Tax week must be between 4 and 56")
                    ValidateWeeklyTaxPeriod = False
                Else
                    ' The same test with a step of 4. Week 10 gives 2.5 against 2 and is rejected,
                    ' week 12 passes, and the valid weeks are 4, 8, and so on up to 56.
                    If (vlngTaxWeek / 4) <> Int(vlngTaxWeek / 4) Then
                        Call DisplayValidationMessage("The Tax week must be between 4 and 56 in 4 week increments")
                        ValidateWeeklyTaxPeriod = False
                    End If
                End If

        End Select

        Exit Function

PROC_ERR:

        Dim perr As ErrObject

        perr = Err

        With perr
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.ValidateWeeklyTaxPeriod"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function

    ''' <summary>
    ''' Fills rlngPayPeriod with a week or month number for the frequency and returns True unless an
    ''' error occurs. Two- and four-weekly, and weekly with UseSystemDate, count weeks from the tax
    ''' year start. Monthly with UseSystemDate uses today's date. Any other case falls back to the
    ''' main form's text box.
    ''' </summary>
    Public Function GetPayWMFromPayslipDate(vdtmDateToCheck As Date, _
                                            vlngPayFrequency As qgPayFrequencyEnum, _
                                            ByRef rlngPayPeriod As Integer) As Boolean

        On Error GoTo PROC_ERR
        Dim pdtmDate As System.DateTime
        ' Only the monthly branch reads pdtmDate, so a monthly period follows the system date
        ' rather than vdtmDateToCheck.
        pdtmDate = Today
        Dim pfrmNewMain As frmMain
        Dim pcolForms As FormCollection

        pcolForms = Application.OpenForms
        ' Only the final fallback branch reads this form, so the other branches work without it.
        pfrmNewMain = pcolForms("frmMain")

        GetPayWMFromPayslipDate = True

        'if this is a weekly processing company then 
        If (vlngPayFrequency = qgPayFrequencyEnum.qgPayFrequency2Weekly Or vlngPayFrequency = qgPayFrequencyEnum.qgPayFrequency4Weekly) Then
            'the periods are defined in terms of the previous Saturday - the first day of the Payroll Tax Year
            rlngPayPeriod = Int((DateValue(vdtmDateToCheck).ToOADate() - DateSerial(Left(frmMDI.cboTaxYear.Text, 4), 4, 6).ToOADate) / 7) + 1
            ' The line above counts whole weeks since the tax year start, built by DateSerial as
            ' month 4, day 6 of the year in cboTaxYear. Dates 0 to 6 days after it give week 1,
            ' and a date 13 days after gives Int(13/7)+1 = 2. A computed week 53 is then remapped
            ' to 54 for two-weekly or 56 for four-weekly.
            If vlngPayFrequency = qgPayFrequencyEnum.qgPayFrequency2Weekly And rlngPayPeriod = 53 Then rlngPayPeriod = 54
            If vlngPayFrequency = qgPayFrequencyEnum.qgPayFrequency4Weekly And rlngPayPeriod = 53 Then rlngPayPeriod = 56
        Else
            'if this is a monthly processing company then
            If vlngPayFrequency = qgPayFrequencyEnum.qgPayFrequencyMonthly And gobjGlobalData.CurrentConfiguration.UseSystemDate Then
                'the periods are defined in terms of the date being
                'processed within the Payroll Tax Year
                rlngPayPeriod = Month(DateValue(pdtmDate))
                ' Converts the calendar month to a tax month. January to March become 10 to 12.
                ' April becomes 13 only when today's year equals the last four characters of
                ' cboTaxYear; otherwise April to December become 1 to 9.
                If rlngPayPeriod < 4 Or (rlngPayPeriod = 4 And Year(DateValue(pdtmDate)) = Right(frmMDI.cboTaxYear.Text, 4)) Then
                    rlngPayPeriod = rlngPayPeriod + 9
                Else
                    rlngPayPeriod = rlngPayPeriod - 3
                End If

                'if the date is earlier in the month than the 6th then this
                'change of month code will facilitate the HMRC rule that
                'you can work the payroll/make the end of month posting/pay
                'the employee until the 5th of the following month.
                If DatePart(DateInterval.Day, DateValue(pdtmDate)) < 6 Then
                    ' On days 1 to 5 the period drops by one, so the 3rd of May gives 2 - 1 = 1
                    ' instead of 2.
                    rlngPayPeriod = rlngPayPeriod - 1
                End If

            Else
                ' Weekly uses the supplied date with the same week count as above, but without the
                ' week-53 remap.
                If vlngPayFrequency = qgPayFrequencyEnum.qgPayFrequencyWeekly And gobjGlobalData.CurrentConfiguration.UseSystemDate Then
                    'the periods are defined in terms of the previous Friday - the first day of the Payroll Tax Year
                    rlngPayPeriod = Int((DateValue(vdtmDateToCheck).ToOADate() - DateSerial(Left(frmMDI.cboTaxYear.Text, 4), 4, 6).ToOADate) / 7) + 1
                Else
                    ' The text box value is used only when it is numeric and above zero, converted
                    ' implicitly from text. Otherwise rlngPayPeriod keeps whatever the caller
                    ' passed in.
                    If IsNumericNet(pfrmNewMain.txtPayAtWM.Text) Then
                        If pfrmNewMain.txtPayAtWM.Text > 0 Then
                            rlngPayPeriod = pfrmNewMain.txtPayAtWM.Text
                        End If
                    End If
                End If
            End If
        End If
        pfrmNewMain = Nothing

        Exit Function

PROC_ERR:

        Dim perr As ErrObject

        perr = Err

        With perr
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.GetPayWMFromPayslipDate"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function

    ''' <summary>
    ''' Tests the leaving date against three tax years: the current start year Y, then Y+1, then
    ''' Y-6. Only if all three fail are the two range messages considered. A date outside those
    ''' three years still passes when its calendar year lies between Y-6 and Y+1.
    ''' </summary>
    Public Function ValidateLeavingDate(vdatLeaving As Date, _
                                        ByRef rstrMsg As String, _
                                        ByRef rblnContinue As Boolean, _
                                        vstrCurrentTaxYear As String) As Boolean

        'checks to ensure that leaving date is within the current tax year

        On Error GoTo ValidateLeavingDate_Error

        ValidateLeavingDate = True

        Dim pstrTaxYear As String

        pstrTaxYear = Left(frmMDI.cboTaxYear.Text, 4)


        If Not IsDateWithinTaxYear(pstrTaxYear, vdatLeaving) Then
            'to cope with 6 years of backdating we also need to test for against the previous years date ranges
            pstrTaxYear = CInt(pstrTaxYear) + 1
            If Not IsDateWithinTaxYear(pstrTaxYear, vdatLeaving) Then
                pstrTaxYear = CInt(pstrTaxYear) - 7

                If Not IsDateWithinTaxYear(pstrTaxYear, vdatLeaving) Then
                    ' The string year is converted implicitly for the comparison. The literal date
                    ' tested here is exempted from the six-year message.
                    If Year(vdatLeaving) < pstrTaxYear And vdatLeaving <> #1/1/1800# Then
                        rstrMsg = "Leave date is more than 6 years ago."
                        ValidateLeavingDate = False
                    End If

                    ' The year is reset to Y so the upper limit is measured from the current tax
                    ' year, not from Y-6.
                    pstrTaxYear = Left(frmMDI.cboTaxYear.Text, 4)

                    ' A leaving date whose calendar year is Y+2 or later fails here.
                    If Year(vdatLeaving) > CInt(pstrTaxYear) + 1 Then
                        rstrMsg = "Leaving Date should be earlier than (or equal to) next tax year."
                        ValidateLeavingDate = False
                    End If

                End If

            End If
        End If

        Exit Function

ValidateLeavingDate_Error:
        Dim perr As ErrObject
        perr = Err

        With perr
            ' This handler compares against the assembly name case-sensitively rather than against
            ' the upper-cased "NORSAVEL" literal.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modMain.ValidateLeavingDate"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function

    ''' <summary>
    ''' Applies three checks to the director start date, and each failure overwrites rstrMsg, so the
    ''' message reports the last failure found. Joining and leaving dates are compared only when
    ''' they parse. An unparseable director date makes CDate raise an error, which the handler
    ''' re-raises.
    ''' </summary>
    Public Function ValidateDirectorDate(vstrJoinedDate As String, _
                                         vstrDateLeft As String, _
                                         vstrDirectorDate As String, _
                                         ByRef rstrMsg As String, _
                                         vstrCurrentTaxYear As String) As Boolean

        'checks to ensure that director date is within the current tax year

        On Error GoTo ValidateDirectorDate_Error

        ValidateDirectorDate = True

        If IsDate(vstrJoinedDate) Then
            If CDate(vstrDirectorDate) < CDate(vstrJoinedDate) Then
                rstrMsg = "Director Start Date is before Date of Joining"
                ValidateDirectorDate = False
            End If
        End If

        If IsDate(vstrDateLeft) Then
            If CDate(vstrDirectorDate) > CDate(vstrDateLeft) Then
                rstrMsg = "Director Start Date is after Date of Leaving"
                ValidateDirectorDate = False
            End If
        End If

        ' Unlike ValidateLeavingDate, this reads the tax year from the parameter rather than from
        ' cboTaxYear.
        If Not IsDateWithinTaxYear(vstrCurrentTaxYear, CDate(vstrDirectorDate)) Then
            rstrMsg = "Director Start Date must be within current tax year."
            ValidateDirectorDate = False
        End If

        Exit Function

ValidateDirectorDate_Error:
        Dim perr As ErrObject
        perr = Err

        With perr
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modMain.ValidateDirectorDate"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function

    ''' <summary>
    ''' Maps an exact frequency string onto gobjGlobalData.PayFrequency. An unmatched string leaves
    ''' the global unchanged and still returns True.
    ''' </summary>
    Public Function SetGlobalPayFrequency(vstrPayFrequency As String) As Boolean

        'sets gobjGlobalData.PayFrequency according to the supplied parameter

        On Error GoTo SetPayFrequency_Error

        SetGlobalPayFrequency = True

        Select Case vstrPayFrequency

            Case "WEEKLY"
                gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyWeekly

            Case "2-WEEKLY"
                gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequency2Weekly

            Case "4-WEEKLY"
                gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequency4Weekly

            Case "MONTHLY"
                gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyMonthly

            Case "QUARTERLY"
                gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyQuarterly

            Case "HALF-YEARLY"
                gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyHalfYearly

            Case "ANNUAL"
                gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyAnnually

        End Select

        Exit Function

SetPayFrequency_Error:
        Dim perr As ErrObject
        perr = Err

        With perr
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modMain.SetGlobalPayFrequency"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function

    ''' <summary>
    ''' Builds an install folder from the product name minus its last eight characters plus a
    ''' previous-year suffix. If that folder is absent, a second fixed folder name is tried. Returns
    ''' True with the major and minor parts of the executable's file version, or False if neither
    ''' folder exists.
    ''' </summary>
    Public Function ReturnPreviousYearVersionNumber(ByRef rstrVersionMajor As String, ByRef rstrVersionMinor As String) As Boolean

        'retrieves the version number of the most recent previous tax year application (if exists) and returns both the major and the minor verion numbers
        On Error GoTo ReturnPreviousYearVersionNumber_Error

        Dim pstrProgramFilesFolder As String
        Dim pObjFileVersionInfo As FileVersionInfo
        Dim lstrTemp As String
        Dim pstrProgramName As String
        Dim pstrPreviousYYMM As String

        ' If ProductName is shorter than eight characters, the length passed to Left is negative
        ' and Left raises an error.
        pstrProgramName = Left(My.Application.Info.ProductName, Len(My.Application.Info.ProductName) - 8)
        pstrPreviousYYMM = "1617"


        pstrProgramFilesFolder = "C:\Program files\" & pstrProgramName & pstrPreviousYYMM & "\"
        ' The trailing backslash is removed for the existence test. Only the folder is checked, so
        ' a missing executable makes GetVersionInfo raise an error that goes to the handler.
        If Directory.Exists(Left(pstrProgramFilesFolder, Len(pstrProgramFilesFolder) - 1)) = True Then
            pObjFileVersionInfo = FileVersionInfo.GetVersionInfo(pstrProgramFilesFolder & pstrProgramName & pstrPreviousYYMM & ".exe")
            lstrTemp = pObjFileVersionInfo.FileVersion
            ' Successive GetNextStr calls on lstrTemp supply the major part and then the minor
            ' part.
            rstrVersionMajor = GetNextStr(lstrTemp, ".")
            rstrVersionMinor = GetNextStr(lstrTemp, ".")
            ReturnPreviousYearVersionNumber = True
            Exit Function
        End If

        pstrProgramFilesFolder = "C:\Program files\Beldenex" & pstrPreviousYYMM & "\"
        If Directory.Exists(Left(pstrProgramFilesFolder, Len(pstrProgramFilesFolder) - 1)) = True Then
            pObjFileVersionInfo = FileVersionInfo.GetVersionInfo(pstrProgramFilesFolder & "Beldenex" & pstrPreviousYYMM & ".exe")
            lstrTemp = pObjFileVersionInfo.FileVersion
            rstrVersionMajor = GetNextStr(lstrTemp, ".")
            rstrVersionMinor = GetNextStr(lstrTemp, ".")
            rstrVersionMinor = rstrVersionMinor & "99" 'Beldenex packages are of the form 1511.2.499 but Talmevik packages are of the form 1617.2.0499, this ensures that the comparator doesn't think the two spp's are of the same
            ReturnPreviousYearVersionNumber = True
            Exit Function
        End If

        ' Neither folder exists, so the ByRef version strings are left as the caller passed them.
        ReturnPreviousYearVersionNumber = False
        Exit Function

ReturnPreviousYearVersionNumber_Error:

        Dim perr As ErrObject
        perr = Err

        With perr
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.ReturnPreviousYearVersionNumber"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With


    End Function

    ''' <summary>
    ''' Selects the most recently modified company and, if it has a key, runs report 6 through
    ''' InitReport with reports hidden and selection code "02". The report viewer is then closed.
    ''' HideReports is reset in the handler too, so an error doesn't leave reports hidden.
    ''' </summary>
    Public Function LoadReport() As Boolean

        On Error GoTo PROC_ERR

        Dim pobjCompanys As New clsCompanys

        With gobjVELRERIX

            If .TorteTecSelectEntityLatest("Company", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgFieldModificationDateandTime, pobjCompanys) Then

                ' Item(1) is read only after the select reported success.
                If Not IsDBNull(pobjCompanys.Item(1).PKCompany) Then

                    gobjGlobalData.HideReports = True

                    Dim pobjReportValues As New clsReportValues

                    pobjReportValues.CompanyId = pobjCompanys.Item(1).PKCompany

                    pobjReportValues.ReportId = 6
                    pobjReportValues.PrintPreview = True     'so that PrepareStopTimeReport knows it is not going direct to the printer

                    ' gObjReportValues refers to the same object, so SelectionCode, set after this
                    ' line, is still visible through the global when InitReport runs.
                    gObjReportValues = pobjReportValues

                    pobjReportValues.SelectionCode = "02"   ' Process only In;extrs condition requires this selection code.
                    Call InitReport(pobjReportValues, Nothing)

                    gobjGlobalData.HideReports = False

                    ' This clears only the local reference; gObjReportValues still holds the
                    ' object.
                    pobjReportValues = Nothing
                    frmReportViewer.Close()

                End If

            End If

        End With
        ' This runs even when no company was selected and the report never ran.
        frmReportViewer = Nothing
        Exit Function

PROC_ERR:

        Dim perr As ErrObject

        perr = Err

        With perr
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.LoadReport"
            End If

            gobjGlobalData.HideReports = False

            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function

    ''' <summary>
    ''' Replaces the caller's collection with a new one and fills it. Bureau or specialist users get
    ''' only companies in their current section, and everyone else gets every company they can view.
    ''' </summary>
    Public Function ReturnCompaniesUserCanView(ByRef rcolCompanys As clsCompanys) As Boolean
        Dim pblnReturn As Boolean

        On Error GoTo PROC_ERR

        rcolCompanys = New clsCompanys
        If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
            pblnReturn = gobjVELRERIX.TorteTecSelectCompaniesUserCanViewBySection(gobjGlobalData.CurrentUser.PKUser, rcolCompanys, gobjGlobalData.CurrentUser.FKCurrentSection)
        Else
            pblnReturn = gobjVELRERIX.TorteTecSelectCompaniesUserCanView(gobjGlobalData.CurrentUser.PKUser, rcolCompanys)
        End If

        ' Returning here keeps execution from falling into the handler.
        Return pblnReturn

PROC_ERR:

        Dim perr As ErrObject

        perr = Err

        With perr
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.ReturnCompaniesUserCanView"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function

    ''' <summary>
    ''' Recordset variant of the company lookup. vblnAllCompanies lifts the section restriction even
    ''' for bureau or specialist users. Only the section query passes the CompRefInCompCbo setting.
    ''' </summary>
    Public Function ReturnCompaniesUserCanViewFaster(ByRef rRst As ADODB.Recordset, Optional ByVal vblnAllCompanies As Boolean = False) As Boolean

        On Error GoTo PROC_ERR

        rRst = New ADODB.Recordset
        If (gobjGlobalData.Bureau Or gobjGlobalData.Specialist) And Not vblnAllCompanies Then
            Return gobjVELRERIX.TorteTecSelectCompaniesUserCanViewBySectionRst(gobjGlobalData.CurrentUser.PKUser, rRst, gobjGlobalData.CurrentUser.FKCurrentSection, gobjGlobalData.CurrentConfiguration.CompRefInCompCbo)
        Else
            Return gobjVELRERIX.TorteTecSelectCompaniesUserCanViewRst(gobjGlobalData.CurrentUser.PKUser, rRst)
        End If


PROC_ERR:

        Dim perr As ErrObject

        perr = Err

        With perr
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.ReturnCompaniesUserCanViewFaster"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function

    ''' <summary>
    ''' Looks up a section's description. The value -99 always yields "All Sections", overriding the
    ''' lookup. If the lookup fails, rstrDescription keeps its incoming value, and the function
    ''' returns True unless an error is raised.
    ''' </summary>
    Public Function SetSectionDescription(vlngSection As Integer, ByRef rstrDescription As String) As Boolean

        On Error GoTo PROC_ERR

        Dim colSections As New clsSections

        If gobjVELRERIX.TorteTecSelectEntity("Section", vlngSection, colSections) Then
            rstrDescription = colSections.Item(1).Description
        End If

        If vlngSection = -99 Then rstrDescription = "All Sections"

        SetSectionDescription = True

        Exit Function

PROC_ERR:

        Dim perr As ErrObject

        perr = Err

        With perr
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.SetSectionDescription"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function


End Module
