' Launches the standalone year-end, last-year remigration, company import and Pastel migration
' executables. It also holds payroll helpers that record report pay anomalies, find a payslip date
' for a pay period and test whether a date falls inside a pay period. Each launcher checks that
' its executable is on disk and starts it. If the started process reports it is responding, the
' launcher closes frmMDI; otherwise it shows a warning. The date helpers read the tax year from
' the text of frmMDI.cboTaxYear and the company from gobjGlobalData, so both must be set before
' they are called. Every error handler here re-raises the error to the caller instead of handling
' it locally.
Option Strict Off
Option Explicit On

Imports ADODB
Imports System.Data.SqlClient
Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports BRASAVEL
Imports DORVAVO
Imports NORMEVEX
Imports System.IO
Imports System.Xml.Serialization

Partial Module modMain
    ''' ******************************************************************************
    ''' * Public function to execute the QTACYearEnd1617T1718.exe.
    ''' ******************************************************************************
    Public Function DataConversionYearEnd() As Boolean

        ' Any run-time error jumps to the handler at the end of the function, which raises it
        ' again to the caller.
        On Error GoTo DataConversionYearEnd_Error

        Dim strError As String = ""
        Dim lstrPayrollYearEndEXE As String = ""
        Dim lstrPastYearTaxSystemPath As String = ""
        Dim lstrPastYearTaxSystemDBPath As String = ""
        Dim lobjProgram As Process

        ' Dir returns an empty string when no file matches, so this branch runs when the
        ' executable is not beside the running application. It first seeds gobjGlobalData.FilePath
        ' and FileName with the application folder and the executable name.
        If Dir(My.Application.Info.DirectoryPath & "\QTACYearEnd1617T1718.exe", FileAttribute.Normal) = "" Then
            gobjGlobalData.FilePath = My.Application.Info.DirectoryPath
            gobjGlobalData.FileName = "QTACYearEnd1617T1718.exe"
            ' The file name field and its label are disabled, and ShowDialog blocks until the form
            ' closes, so the check below reads whatever gobjGlobalData.FilePath holds afterwards.
            With New frmSelectFolder
                .txtFileName.Enabled = False
                .lblFileName.Enabled = False
                .Text = "Select Location of QTACYearEnd1617T1718.exe"
                .ShowDialog()
            End With
            ' The executable is looked for again in gobjGlobalData.FilePath. If it is still
            ' absent, the user is warned and the function exits before SkipBackup is changed.
            If Dir(gobjGlobalData.FilePath & "\QTACYearEnd1617T1718.exe", FileAttribute.Normal) = "" Then
                strError = "QTACYearEnd1617T1718.exe has not been found at the selected location."
                modGeneric.DisplayWarningMessage(strError)
                Exit Function
            End If
            ' lstrPayrollYearEndEXE holds a folder, not a full file path; the executable name is
            ' appended where it is launched below.
            lstrPayrollYearEndEXE = gobjGlobalData.FilePath
        Else
            lstrPayrollYearEndEXE = My.Application.Info.DirectoryPath
        End If

        ' SkipBackup stays True through the launch and any frmMDI.Close call, and is set back to
        ' False only after them.
        gobjGlobalData.SkipBackup = True

        'Execute the Process (Run the QTACYearEnd1617T1718.exe from the selected directory)
        If File.Exists(lstrPayrollYearEndEXE & "\QTACYearEnd1617T1718.exe") Then
            lobjProgram = New Process
            lobjProgram = Process.Start(lstrPayrollYearEndEXE & "\QTACYearEnd1617T1718.exe")
            ' Responding is read straight after Process.Start. When it is False, the user is
            ' warned and the main window stays open; otherwise frmMDI is closed while the external
            ' program keeps running.
            If lobjProgram.Responding = False Then
                strError = "QTACYearEnd1617T1718.exe could not be run"
                modGeneric.DisplayWarningMessage(strError)
            Else
                frmMDI.Close()
            End If
        Else
            strError = "QTACYearEnd1617T1718.exe could not be run"
            modGeneric.DisplayWarningMessage(strError)
        End If

        gobjGlobalData.SkipBackup = False

        Exit Function

DataConversionYearEnd_Error:

        ' When the error came from this project (Source "NORSAVEL", compared in upper case),
        ' Source is replaced with this method's name before the error is raised again, so the
        ' caller can see where it happened. Errors from other sources keep their original Source.
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.DataConversionYearEnd"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

        Return False

    End Function

    ''' ******************************************************************************
    ''' * Public function to execute the RemigrateLastYearPay.exe.
    ''' ******************************************************************************
    Public Function RunRemigrateLastYearPay() As Boolean

        On Error GoTo RunRemigrateLastYearPay_Error

        Dim strError As String
        Dim lobjProgram As Process

        ' Same pattern as DataConversionYearEnd but without the folder dialog. The executable must
        ' sit in the application folder, and a missing file only produces a warning that names the
        ' full path.
        If Dir(My.Application.Info.DirectoryPath & "\RemigrateLastYearPay.exe", FileAttribute.Normal) <> "" Then
            lobjProgram = New Process
            lobjProgram = Process.Start(My.Application.Info.DirectoryPath & "\RemigrateLastYearPay.exe")
            ' A started process that is not responding leaves the main window open with a warning;
            ' a responding one causes frmMDI to close.
            If lobjProgram.Responding = False Then
                strError = My.Application.Info.DirectoryPath & "\RemigrateLastYearPay.exe could not be run"
                modGeneric.DisplayWarningMessage(strError)
            Else
                frmMDI.Close()
            End If
        Else
            strError = My.Application.Info.DirectoryPath & "\RemigrateLastYearPay.exe could not be found"
            modGeneric.DisplayWarningMessage(strError)
            Exit Function
        End If

        Exit Function

RunRemigrateLastYearPay_Error:

        ' Errors raised by this project are re-labelled with this method's name before being
        ' raised again, as in the other launchers.
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.RunRemigrateLastYearPay"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

        Return False

    End Function

    ''' ******************************************************************************
    ''' * Public function to execute the CompanyImport.exe.
    ''' ******************************************************************************
    Public Function DataConversionCompanyImport() As Boolean

        On Error GoTo DataConversionCompanyImport_Error

        Dim strError As String
        Dim lobjProgram As Process

        ' The file looked for is CompanyImport1718.exe in the application folder. The same
        ' sequence follows: find it, start it, check Responding and close frmMDI.
        If Dir(My.Application.Info.DirectoryPath & "\CompanyImport1718.exe", FileAttribute.Normal) <> "" Then
            lobjProgram = New Process
            lobjProgram = Process.Start(My.Application.Info.DirectoryPath & "\CompanyImport1718.exe")
            If lobjProgram.Responding = False Then
                strError = My.Application.Info.DirectoryPath & "\CompanyImport1718.exe could not be run"
                modGeneric.DisplayWarningMessage(strError)
            Else
                frmMDI.Close()
            End If
        Else
            strError = My.Application.Info.DirectoryPath & "\CompanyImport1718.exe could not be found"
            modGeneric.DisplayWarningMessage(strError)
            Exit Function
        End If

        Exit Function

DataConversionCompanyImport_Error:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.DataConversionCompanyImport"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

        Return False

    End Function

    ''' ******************************************************************************
    ''' * Public function to execute the PastelMigration.exe.
    ''' ******************************************************************************
    Public Function RunPastelMigration() As Boolean

        On Error GoTo RunPastelMigration_Error

        Dim strError As String
        Dim lobjProgram As Process

        ' PastelMigration.exe is looked for only in the application folder. When it is absent, the
        ' warning names the full path and nothing is started.
        If Dir(My.Application.Info.DirectoryPath & "\PastelMigration.exe", FileAttribute.Normal) <> "" Then
            lobjProgram = New Process
            lobjProgram = Process.Start(My.Application.Info.DirectoryPath & "\PastelMigration.exe")
            If lobjProgram.Responding = False Then
                strError = My.Application.Info.DirectoryPath & "\PastelMigration.exe could not be run"
                modGeneric.DisplayWarningMessage(strError)
            Else
                frmMDI.Close()
            End If
        Else
            strError = My.Application.Info.DirectoryPath & "\PastelMigration.exe could not be found"
            modGeneric.DisplayWarningMessage(strError)
            Exit Function
        End If

        Exit Function

RunPastelMigration_Error:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.RunPastelMigration"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

        Return False

    End Function

    ''' ******************************************************************************
    ''' * Public function to Insert a Report Pay Anomaly Record when during printing of
    ''' * the Report Pay Reports if a staff member has no level 1 or level 2 description
    ''' *
    ''' * Returns True if successful, else False
    ''' ******************************************************************************
    Public Function InsertReportPayAnomalyRecord(ByVal vstrEmployee As String, ByVal vstrStaffNumber As String, ByVal vstrAnomalyDescription As String, ByVal vstrCompanyName As String, ByVal vstrClientCode As String, Optional ByVal vstrCompanyExtended As String = "") As Boolean

        Dim lobjReportPayAnomaly As VELRERIX.clsReportPayAnomaly

        On Error GoTo InsertReportPayAnomalyRecord_Error

        ' A Nothing company name is turned into an empty string so the Length test below can run
        ' on it.
        If vstrCompanyName Is Nothing Then
            vstrCompanyName = ""
        End If

        lobjReportPayAnomaly = New VELRERIX.clsReportPayAnomaly

        With lobjReportPayAnomaly
            .StaffNumber = vstrStaffNumber
            .Employee = vstrEmployee
            .Anomaly = vstrAnomalyDescription
            ' Each text field is cut to a fixed maximum before insertion: the anomaly and the
            ' extended company name to 250 characters, the company name and client code to 50. For
            ' example, a 300-character anomaly keeps only its first 250 characters.
            If vstrAnomalyDescription.Length > 250 Then
                .Anomaly = vstrAnomalyDescription.Substring(0, 250)
            Else
                .Anomaly = vstrAnomalyDescription
            End If

            If vstrCompanyName.Length > 50 Then
                .CompanyName = vstrCompanyName.Substring(0, 50)
            Else
                .CompanyName = vstrCompanyName
            End If

            If vstrClientCode.Length > 50 Then
                .ClientCode = vstrClientCode.Substring(0, 50)
            Else
                .ClientCode = vstrClientCode
            End If

            ' vstrCompanyExtended defaults to an empty string when omitted, and that value passes
            ' through unchanged.
            If vstrCompanyExtended.Length > 250 Then
                .CompNameExtended = vstrCompanyExtended.Substring(0, 250)
            Else
                .CompNameExtended = vstrCompanyExtended
            End If

            ' The record is stamped with the primary key of the current user, read from
            ' gobjGlobalData.
            .FKUser = gobjGlobalData.CurrentUser.PKUser
        End With

        ' The function returns whatever TorteTecInsertEntity returns when it inserts the
        ' "ReportPayAnomaly" entity.
        InsertReportPayAnomalyRecord = gobjVELRERIX.TorteTecInsertEntity("ReportPayAnomaly", lobjReportPayAnomaly, -1)

        lobjReportPayAnomaly = Nothing

        Exit Function

InsertReportPayAnomalyRecord_Error:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.InsertReportPayAnomalyRecord"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

        Return False

    End Function

    ''' ******************************************************************************
    ''' * Public function to return the Pay Date for the given Pay Period from the
    ''' * various Company Pay Date Tables
    ''' *
    ''' * Returns a Date
    ''' ******************************************************************************
    Public Function GetPayslipdateForPayPeriod(ByRef vlngPayPeriod As Integer, ByRef vlngPayFrequency As qgPayFrequencyEnum) As Date

        ' lblnSuccess records whether the chosen company table loaded. Only the two-weekly and
        ' four-weekly branches check it before using the table.
        Dim lblnSuccess As Boolean
        Dim lobjCompanyFourWeeks As VELRERIX.clsCompanyFourWeeks
        Dim lobjCompanyMonths As VELRERIX.clsCompanyMonths
        Dim lobjCompanyTwoWeeks As VELRERIX.clsCompanyTwoWeeks
        Dim lobjCompanyWeeks As VELRERIX.clsCompanyWeeks
        Dim lobjCompanyTwoWeek As VELRERIX.clsCompanyTwoWeek
        Dim larrDateParts() As String

        ' The pay frequency decides which pay date table is loaded for
        ' gobjGlobalData.CurrentCompany. Weekly payrolls read the weeks table, and monthly,
        ' annual, half-yearly and quarterly payrolls read the months table.
        Select Case vlngPayFrequency
            Case qgPayFrequencyEnum.qgPayFrequencyWeekly, qgPayFrequencyEnum.qgPayFrequencyMonthly And vlngPayPeriod > 12, _
                qgPayFrequencyEnum.qgPayFrequencyAnnually And vlngPayPeriod > 12, qgPayFrequencyEnum.qgPayFrequencyHalfYearly And vlngPayPeriod > 12, _
                qgPayFrequencyEnum.qgPayFrequencyQuarterly And vlngPayPeriod > 12
                lobjCompanyWeeks = New VELRERIX.clsCompanyWeeks
                lblnSuccess = gobjVELRERIX.TorteTecSelectCompanyWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, lobjCompanyWeeks)
                ' The pay period number is passed straight to the collection's indexer, and that
                ' entry's PayDate is returned.
                GetPayslipdateForPayPeriod = lobjCompanyWeeks(vlngPayPeriod).PayDate

            Case qgPayFrequencyEnum.qgPayFrequencyMonthly, qgPayFrequencyEnum.qgPayFrequencyAnnually, qgPayFrequencyEnum.qgPayFrequencyHalfYearly, qgPayFrequencyEnum.qgPayFrequencyQuarterly
                lobjCompanyMonths = New VELRERIX.clsCompanyMonths
                lblnSuccess = gobjVELRERIX.TorteTecSelectCompanyMonthsForCompany(gobjGlobalData.CurrentCompany.PKCompany, lobjCompanyMonths)
                GetPayslipdateForPayPeriod = lobjCompanyMonths(vlngPayPeriod).PayDate

            ' Two-weekly pay dates are looked up only when the two-weeks table loads. If it does
            ' not, the function returns the default Date value.
            Case qgPayFrequencyEnum.qgPayFrequency2Weekly
                lobjCompanyTwoWeeks = New VELRERIX.clsCompanyTwoWeeks
                lblnSuccess = gobjVELRERIX.TorteTecSelectCompanyTwoWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, lobjCompanyTwoWeeks)
                If lblnSuccess = True Then

                    'Special treatment for 2 Weekly Payroll
                    If vlngPayPeriod = 53 Or vlngPayPeriod = 54 Or vlngPayPeriod = 56 Then
                        larrDateParts = New String(4) {"05", DateSeparator(), "04", DateSeparator(), Right(frmMDI.cboTaxYear.Text, 4)}
                        GetPayslipdateForPayPeriod = CDate(String.Concat(larrDateParts))

                    Else
                        'for all other pay periods
                        For Each lobjCompanyTwoWeek In lobjCompanyTwoWeeks.CollectionObj
                            If lobjCompanyTwoWeek.WeekNumber = vlngPayPeriod Then
                                GetPayslipdateForPayPeriod = lobjCompanyTwoWeek.PayDate
                                Exit For
                            End If
                        Next

                        ' A result equal to 1 January 1800 triggers a second scan for WeekNumber
                        ' period + 1, so period 7 falls back to the pay date of week 8.
                        If GetPayslipdateForPayPeriod = #1/1/1800# Then
                            For Each lobjCompanyTwoWeek In lobjCompanyTwoWeeks.CollectionObj
                                If lobjCompanyTwoWeek.WeekNumber = vlngPayPeriod + 1 Then
                                    GetPayslipdateForPayPeriod = lobjCompanyTwoWeek.PayDate
                                    Exit For
                                End If
                            Next
                        End If

                    End If

                End If

            Case qgPayFrequencyEnum.qgPayFrequency4Weekly
                lobjCompanyFourWeeks = New VELRERIX.clsCompanyFourWeeks
                lblnSuccess = gobjVELRERIX.TorteTecSelectCompanyFourWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, lobjCompanyFourWeeks)
                If lblnSuccess = True Then

                    'Special treatment for 4 Weekly Payroll
                    If vlngPayPeriod = 53 Or vlngPayPeriod = 54 Or vlngPayPeriod = 56 Then
                        larrDateParts = New String(4) {"05", DateSeparator(), "04", DateSeparator(), Right(frmMDI.cboTaxYear.Text, 4)}
                        GetPayslipdateForPayPeriod = CDate(String.Concat(larrDateParts))

                    Else
                        'for all other pay periods
                        GetPayslipdateForPayPeriod = ReturnPayDateFor4Weekly(vlngPayPeriod, lobjCompanyFourWeeks)
                        ' While the result equals 1 January 1800, the next three week numbers are
                        ' tried in turn, so period 9 falls back to 10, then 11, then 12. If all
                        ' four return that date, it is returned as the result.
                        If GetPayslipdateForPayPeriod = #1/1/1800# Then
                            GetPayslipdateForPayPeriod = ReturnPayDateFor4Weekly(vlngPayPeriod + 1, lobjCompanyFourWeeks)
                            If GetPayslipdateForPayPeriod = #1/1/1800# Then
                                GetPayslipdateForPayPeriod = ReturnPayDateFor4Weekly(vlngPayPeriod + 2, lobjCompanyFourWeeks)
                                If GetPayslipdateForPayPeriod = #1/1/1800# Then
                                    GetPayslipdateForPayPeriod = ReturnPayDateFor4Weekly(vlngPayPeriod + 3, lobjCompanyFourWeeks)
                                End If
                            End If
                        End If
                    End If

                End If

        End Select

        lobjCompanyWeeks = Nothing
        lobjCompanyMonths = Nothing

    End Function

    ''' ******************************************************************************
    ''' * Handle the changing of the Enabled Bakcground Colour so that the 
    ''' * masked edit boxes contents are highlighted.
    ''' ******************************************************************************
    Public Sub SelectMaskedEditText(ByRef rMaskEdBox As System.Windows.Forms.MaskedTextBox, Optional ByVal vlngCurrentTabNumber As Integer = 0)

        ' Selecting all the text means typing replaces the whole value when the box is entered.
        With rMaskEdBox
            .SelectAll()
        End With

        ' Controls whose names begin with "TAB", in any case, only get the selection. For all
        ' other controls, the name and the tab number are saved in gobjGlobalData as the last
        ' control and tab; the tab defaults to 0 when not passed.
        If Left(UCase(rMaskEdBox.Name), 3) = "TAB" Then
            Exit Sub
        End If
        gobjGlobalData.LastControlName = rMaskEdBox.Name
        gobjGlobalData.LastTab = vlngCurrentTabNumber

    End Sub

    ''' ******************************************************************************
    ''' * Public Function to determine whether a date supplied falls within a pay 
    ''' * period with supplied number, frequencyl.
    ''' * 
    ''' * Return a Boolean along with the Pay Period End date (rdtmPayPeriodEndDate)
    ''' ******************************************************************************
    Public Function IsDateWithinPayPeriod(ByVal vdtmDateToCheck As Date, ByVal vlngPayPeriod As Integer, ByVal vlngPayFrequency As qgPayFrequencyEnum, ByRef rdtmPayPeriodStartDate As Date, ByRef rdtmPayPeriodEndDate As Date) As Boolean

        ' The tax year runs from 6 April of the year in the first four characters of the
        ' frmMDI.cboTaxYear text to 5 April of the year in its last four characters. The day comes
        ' first in each string given to CDate.
        Dim ldtmStartofYear As Date = CDate("06" & DateSeparator() & "04" & DateSeparator() & Left(frmMDI.cboTaxYear.Text, 4))
        Dim ldtmEndofYear As Date = CDate("05" & DateSeparator() & "04" & DateSeparator() & Right(frmMDI.cboTaxYear.Text, 4))
        Dim ldtmPayPeriodStartDate As Date
        Dim ldtmPayPeriodEndDate As Date
        Dim lintDaysSinceStartofYear As Integer
        Dim lintDaysSinceStartofYear2 As Integer
        Dim lintMonthOfPayPeriod2 As Integer
        Dim lintMonthOfPayPeriod As Integer
        Dim lstrMonthOfPayPeriodYear2 As String
        Dim lstrMonthOfPayPeriodYear As String

        ' A frequency not listed below leaves both bounds at the default Date value.
        Select Case vlngPayFrequency

            ' Week-based period n ends (n - 1) * 7 + 6 days after the tax year start, and its
            ' start is pulled back so the period spans 7, 14 or 28 days. Weekly period 3 runs 20
            ' to 26 April, two-weekly period 4 runs 20 April to 3 May, and four-weekly period 4
            ' runs 6 April to 3 May.
            Case qgPayFrequencyEnum.qgPayFrequencyWeekly, qgPayFrequencyEnum.qgPayFrequency2Weekly, qgPayFrequencyEnum.qgPayFrequency4Weekly
                lintDaysSinceStartofYear = (vlngPayPeriod - 1) * 7
                lintDaysSinceStartofYear2 = (vlngPayPeriod - 1) * 7 + 6
                Select Case vlngPayFrequency
                    Case qgPayFrequencyEnum.qgPayFrequency2Weekly
                        lintDaysSinceStartofYear = lintDaysSinceStartofYear - 7
                    Case qgPayFrequencyEnum.qgPayFrequency4Weekly
                        lintDaysSinceStartofYear = lintDaysSinceStartofYear - 21
                End Select
                ldtmPayPeriodStartDate = DateAdd(DateInterval.Day, lintDaysSinceStartofYear, ldtmStartofYear)
                ldtmPayPeriodEndDate = DateAdd(DateInterval.Day, lintDaysSinceStartofYear2, ldtmStartofYear)
                ' Both bounds are capped at 5 April of the end year, so a late period such as
                ' weekly 53 ends on the last day of the tax year instead of running past it.
                If ldtmPayPeriodStartDate > ldtmEndofYear Then
                    ldtmPayPeriodStartDate = ldtmEndofYear
                End If
                If ldtmPayPeriodEndDate > ldtmEndofYear Then
                    ldtmPayPeriodEndDate = ldtmEndofYear
                End If

            ' Monthly period n starts on the 6th of month n + 3 and ends on the 5th of month n +
            ' 4, and a month past 12 wraps into the end year. Period 1 runs 6 April to 5 May,
            ' period 9 runs 6 December to 5 January of the end year, and period 10 starts on 6
            ' January of the end year.
            Case qgPayFrequencyEnum.qgPayFrequencyMonthly
                lintMonthOfPayPeriod2 = vlngPayPeriod + 3
                'if Month of Pay Period goes past Year End e.g. Period 10 = December and
                'As the Start date for the Year is in June 2016 then the first part (image) of the end date 
                'In Period 10 will be in the following year of the tail end of the tax year.
                lstrMonthOfPayPeriodYear2 = Year(ldtmStartofYear)
                If lintMonthOfPayPeriod2 > 12 Then
                    lintMonthOfPayPeriod2 = lintMonthOfPayPeriod2 - 12
                    lstrMonthOfPayPeriodYear2 = Year(ldtmEndofYear)
                End If

                lintMonthOfPayPeriod = vlngPayPeriod + 4
                'as with QTAC 12 periods within the Year if Month of Pay Period goes past Tail End
                'take the next year (of the second part of the period) otherwise take the current Year
                lstrMonthOfPayPeriodYear = Year(ldtmStartofYear)
                If lintMonthOfPayPeriod > 12 Then
                    lintMonthOfPayPeriod = lintMonthOfPayPeriod - 12
                    lstrMonthOfPayPeriodYear = Year(ldtmEndofYear)
                End If

                ' These strings put the day first, then the month and year, joined by the system
                ' date separator, so they are read as intended under a day-first date format.
                ldtmPayPeriodStartDate = CDate("06" & DateSeparator() & lintMonthOfPayPeriod2 & DateSeparator() & lstrMonthOfPayPeriodYear2)
                ldtmPayPeriodEndDate = CDate("05" & DateSeparator() & lintMonthOfPayPeriod & DateSeparator() & lstrMonthOfPayPeriodYear)

            ' Quarterly periods 3, 6 and 9 map to the first three three-month quarters counted
            ' from the literal date 06/04/2017, each ending the day before the next begins. Any
            ' other period number gives the last quarter, ending on 05/04 of 2018. These dates do
            ' not depend on the tax year selected in frmMDI.
            Case qgPayFrequencyEnum.qgPayFrequencyQuarterly
                If vlngPayPeriod = 3 Then
                    ldtmPayPeriodStartDate = CDate("06/04/2017")
                    ldtmPayPeriodEndDate = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 3, CDate("06/04/2017")))
                ElseIf vlngPayPeriod = 6 Then
                    ldtmPayPeriodStartDate = DateAdd(DateInterval.Month, 3, CDate("06/04/2017"))
                    ldtmPayPeriodEndDate = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 6, CDate("06/04/2017")))
                ElseIf vlngPayPeriod = 9 Then
                    ldtmPayPeriodStartDate = DateAdd(DateInterval.Month, 6, CDate("06/04/2017"))
                    ldtmPayPeriodEndDate = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 9, CDate("06/04/2017")))
                Else
                    ldtmPayPeriodStartDate = DateAdd(DateInterval.Month, 9, CDate("06/04/2017"))
                    ldtmPayPeriodEndDate = CDate("05" & DateSeparator() & "04" & DateSeparator() & Year(CDate("2018-04-05")))
                End If

            Case qgPayFrequencyEnum.qgPayFrequencyHalfYearly
                ' Half-yearly period 6 covers the six months from 06/04/2017, ending the day
                ' before the second half begins. Any other period number gives the second half,
                ' ending on 05/04 of 2018.
                If vlngPayPeriod = 6 Then
                    ldtmPayPeriodStartDate = CDate("06/04/2017")
                    ldtmPayPeriodEndDate = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 6, CDate("06/04/2017")))
                Else
                    ldtmPayPeriodStartDate = DateAdd(DateInterval.Month, 6, CDate("06/04/2017"))
                    ldtmPayPeriodEndDate = CDate("05" & DateSeparator() & "04" & DateSeparator() & Year(CDate("2018-04-05")))
                End If

            Case qgPayFrequencyEnum.qgPayFrequencyAnnually
                lintMonthOfPayPeriod2 = vlngPayPeriod + 3
                'if Month of Pay Period goes past Year End e.g. Period 10 = December and
                'As the Start date for the Year is in June 2016 then the first part (image) of the end date 
                'In Period 10 will be in the following year of the tail end of the tax year.
                lstrMonthOfPayPeriodYear2 = Year(ldtmStartofYear)
                If lintMonthOfPayPeriod2 > 12 Then
                    lintMonthOfPayPeriod2 = lintMonthOfPayPeriod2 - 12
                    lstrMonthOfPayPeriodYear2 = Year(ldtmEndofYear)
                End If

                lintMonthOfPayPeriod = vlngPayPeriod + 9
                'as with QTAC 12 periods within the Year if Month of Pay Period goes past Tail End
                'take the next year (of the second part of the period) otherwise take the current Year
                lstrMonthOfPayPeriodYear = Year(ldtmStartofYear)
                If lintMonthOfPayPeriod > 12 Then
                    lintMonthOfPayPeriod = lintMonthOfPayPeriod - 12
                    lstrMonthOfPayPeriodYear = Year(ldtmEndofYear)
                End If

                ' The annual period spans 06/04/2017 to 05/04 of 2018, whatever period number is
                ' passed.
                ldtmPayPeriodStartDate = CDate("06/04/2017")
                ldtmPayPeriodEndDate = CDate("05" & DateSeparator() & "04" & DateSeparator() & Year(CDate("2018-04-05")))

        End Select

        ' Both bounds are inclusive. Because the bounds carry no time of day, a check date on the
        ' end day with a later time compares greater and is reported as outside.
        If vdtmDateToCheck >= ldtmPayPeriodStartDate And vdtmDateToCheck <= ldtmPayPeriodEndDate Then
            IsDateWithinPayPeriod = True
        Else
            IsDateWithinPayPeriod = False
        End If

        ' The computed bounds are passed back through the ByRef parameters in both cases, whether
        ' or not the date fell inside the period.
        rdtmPayPeriodStartDate = ldtmPayPeriodStartDate
        rdtmPayPeriodEndDate = ldtmPayPeriodEndDate

    End Function

End Module
