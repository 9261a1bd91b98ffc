' Copies pay-level holiday and absence items into the employee's holiday and absence rows, records
' auto-enrolment "pension contributions ended" history, shows outstanding pay pension issues, and
' tests whether a join or leave date falls inside a company pay period. The routines rely on
' shared form and global state: mObjPay for the current pay key, mcolEmployeePensionFunds for the
' employee's funds, and gobjGlobalData for the current employee, company and configuration. Most
' routines use the same On Error handler. It renames an error whose source is "NORSAVEL" to the
' routine's own name and raises it again to the caller.
#Region " Imports "

Imports VELRERIX
Imports VELRERIX.mTableRelationships
Imports VELRERIX.mTableProfiles
Imports BRASAVEL
Imports TelreNia1718
Imports DORVAVO.Datasets.Standard
Imports GalneRen.Generic.Constants
Imports VELRERIX.clsEmployee
Imports VELRERIX.clsPay
Imports VELRERIX.clsPayCalendar
Imports BRASAVEL.clsMessage
Imports VELRERIX.clsLUAEArrangement
Imports VELRERIX.clsPayRecord
Imports VELRERIX.clsLUPensionFund
Imports VELRERIX.clsLUConditionsOfService
Imports VELRERIX.clsPensionTypeConditionsOfService
Imports VELRERIX.clsPPSHistory

#End Region

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Members "

    '   clsPay : Pay Class object
    '   clsEmployeePensionFund Collection : Collection of EmployeePensionFund Objects

#End Region

    ''' <summary>
    ''' Looks up the employee holiday row keyed by the pay holiday's FKEmployeeHoliday, updating it
    ''' if found or building a new row if not, then saves it through clsEmployeeHoliday.SaveRow.
    ''' rintPKRowInserted is passed by reference straight to SaveRow, which fills it.
    ''' </summary>
    Private Function CopyPayHolidaytoEmployeeHoliday(ByVal vobjPayHoliday As VELRERIX.clsPayHoliday, _
                                ByRef rintPKRowInserted As Integer) As Boolean

        '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
        ' Purpose : This routine will create or update an Employee Holiday item based
        '           upon the  values in the Pay Holiday item 
        '
        ' Inputs  : clsPayHoliday
        '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~

        Dim blnReturn As Boolean = True
        Dim objPayHoliday As VELRERIX.clsPayHoliday
        Dim udtEmployeeHoliday As dstEmployeeHoliday.tblEmployeeHolidayRow
        Dim dtbEmployeeHoliday As New dstEmployeeHoliday.tblEmployeeHolidayDataTable
        Dim dalEmployeeHoliday As New clsEmployeeHoliday
        Dim mcolMessages As List(Of clsBLLMessage)

        mcolMessages = New List(Of clsBLLMessage)

        'PRQA S 1040 1
        On Error GoTo Err_Handler

        ' The result stays True unless SaveRow fails. When the feature set is not 1, nothing is
        ' read or saved and the function still returns True.
        CopyPayHolidaytoEmployeeHoliday = True

        ' Get Holiday record
        ' Code to insert Pay Holiday into Employee Holiday - TALMEVIK-377
        If gobjGlobalData.CurrentConfiguration.EnumFeatureSet = 1 Then
            objPayHoliday = vobjPayHoliday

            ' The lookup fills dtbEmployeeHoliday, and the first row is taken as the match. On an
            ' existing row only the actual pay credits taken are overwritten; the entitled credits
            ' field is set only on a new row.
            If dalEmployeeHoliday.GetEmployeeHolidayRow(CInt(vobjPayHoliday.FKEmployeeHoliday), dtbEmployeeHoliday) Then
                udtEmployeeHoliday = dtbEmployeeHoliday(0)

                'update actual
                udtEmployeeHoliday.dblActualHolidayPayCreditsTaken = objPayHoliday.HolidayPayCreditsTaken

            Else
                'Employee Holiday not found
                'insert element
                udtEmployeeHoliday = dtbEmployeeHoliday.NewRow

                ' A new row is linked to the employee currently held in global data, not to any
                ' employee key carried by the pay holiday.
                udtEmployeeHoliday.lngFKEmployee = CInt(gobjGlobalData.CurrentEmployee.PKEmployee)

                'holiday credit entitlement
                udtEmployeeHoliday.dblHolidayPayCreditsTaken = objPayHoliday.HolidayPayCreditsTaken

            End If

            'Start Date
            If objPayHoliday.StartDate > clsDefaultColumnValues.dtm_DEFAULT_VALUE Then
                ' A start date that is not later than the default column value is stored as that
                ' default, so an unset or earlier date always saves as the default. The end date
                ' below follows the same rule.
                udtEmployeeHoliday.dtmStartDate = objPayHoliday.StartDate
            Else
                udtEmployeeHoliday.dtmStartDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE
            End If

            'End Date
            If objPayHoliday.EndDate > clsDefaultColumnValues.dtm_DEFAULT_VALUE Then
                udtEmployeeHoliday.dtmEndDate = objPayHoliday.EndDate
            Else
                udtEmployeeHoliday.dtmEndDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE
            End If

            ' The holiday kind is chosen in order: an hours holiday stores hours taken, then a
            ' positive HolidayGPPer marks the row as credits without storing any taken amount,
            ' otherwise days taken are stored. For example, HolidayHours False with HolidayGPPer 0
            ' gives a days row.
            If objPayHoliday.HolidayHours Then
                'holiday taken (hours)
                udtEmployeeHoliday.dblHolidayHoursTaken = objPayHoliday.HolidayTaken
                'TFS20595 - if holiday type holiday then set absence
                udtEmployeeHoliday.lngenmAbsenceType = CInt(GalneRen.Payroll.Enums.AbsenceType.HolidayHours)
            ElseIf objPayHoliday.HolidayGPPer > 0 Then
                'If user is enabled for GPP then what will have been uploaded will be in £ and the default type
                udtEmployeeHoliday.lngenmAbsenceType = CInt(GalneRen.Payroll.Enums.AbsenceType.HolidayCredits)
            Else
                'holiday taken (days)
                udtEmployeeHoliday.dblHolidayTaken = objPayHoliday.HolidayTaken
                'TFS20595 - if holiday type holiday then set absence
                udtEmployeeHoliday.lngenmAbsenceType = CInt(GalneRen.Payroll.Enums.AbsenceType.HolidayDays)
            End If

            objPayHoliday = Nothing

            ' If the save fails, the first message in the returned list is shown as a warning and
            ' the function returns False.
            If Not dalEmployeeHoliday.SaveRow(udtEmployeeHoliday, rintPKRowInserted, mcolMessages) Then
                DisplayWarningMessage(mcolMessages(0).MessageDescription)
                CopyPayHolidaytoEmployeeHoliday = False
            End If

        End If

Exit_Here:

        Exit Function

' Copies the current error, tags it with this routine's name when the source is "NORSAVEL", and
' raises it again so the caller receives it.
Err_Handler:
        Dim objError As ErrObject
        objError = Err
        If UCase$(objError.Source) = "NORSAVEL" Then objError.Source = "frmMain.CopyPayHolidaytoEmployeeHoliday"
        objError.Raise(Err.Number, objError.Source, Err.Description)
        objError = Nothing

        Resume Exit_Here

    End Function

    ''' <summary>
    ''' Writes an auto-enrolment "pension contributions ended" history entry for each auto-enrolment
    ''' fund whose end date is set and not after the pay reference end date. rblnCommitTransaction
    ''' is passed by reference to SetAutoEnrolHistory, so that call can change the caller's commit
    ''' flag.
    ''' </summary>
    Private Sub setPensionContributionsEnded(ByVal vdtmPayReferenceStartDate As Date, ByVal vdtmPayReferenceEndDate As Date, ByRef rblnCommitTransaction As Boolean)

        '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
        ' Purpose : If the Pension End Date falls within the Pay Period then update the AP001 History
        '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~

        'PRQA S 1040 2
        On Error GoTo Err_Handler

        ' When no pension fund collection has been loaded, the routine does nothing.
        If Not mcolEmployeePensionFunds Is Nothing Then

            ' Each item is late bound as Object, so PensionEndDate and AEPension are resolved at
            ' run time.
            For Each objEmployeePensionFund As Object In mcolEmployeePensionFunds.CollectionObj
                ' Only auto enrolment pensions that have an end date
                If (objEmployeePensionFund.PensionEndDate > clsDefaultColumnValues.dtm_DEFAULT_VALUE) And (objEmployeePensionFund.AEPension = True) Then

                    ' Does End Date fall within the Pay reference period
                    If CDate2Julian(objEmployeePensionFund.PensionEndDate) >= CDate2Julian(vdtmPayReferenceStartDate) And CDate2Julian(objEmployeePensionFund.PensionEndDate) <= CDate2Julian(vdtmPayReferenceEndDate) Then
                        ' set AP001 History
                        SetAutoEnrolHistory(rblnCommitTransaction, vdtmPayReferenceStartDate, GalneRen.AutoEnrolment.Enums.Activities.PensionContributionsEnded, mObjPay.PKPay, CDate(objEmployeePensionFund.PensionEndDate))
                    Else
                        ' This branch catches end dates before the reference start, which were not
                        ' written in an earlier period. It writes history only if
                        ' HasPensionBeenEnded reports no ending yet for the current employee. For
                        ' a period of 6 April to 5 May, an end date of 20 April is always written,
                        ' 1 March is written only if not already ended, and 10 May is skipped.
                        If CDate2Julian(objEmployeePensionFund.PensionEndDate) <= CDate2Julian(vdtmPayReferenceEndDate) Then
                            ' If PensionEndDate is less than the Current Pay Reference End Date
                            ' Check if PensionEndDate has already been processed.
                            If HasPensionBeenEnded(gobjGlobalData.CurrentEmployee.PKEmployee) = False Then
                                ' set AP001 History
                                SetAutoEnrolHistory(rblnCommitTransaction, vdtmPayReferenceStartDate, GalneRen.AutoEnrolment.Enums.Activities.PensionContributionsEnded, mObjPay.PKPay, CDate(objEmployeePensionFund.PensionEndDate))
                            End If
                        End If
                    End If
                End If
            Next objEmployeePensionFund

        End If

Exit_Here:

        Exit Sub

Err_Handler:
        Dim objError As ErrObject
        objError = Err
        If UCase$(objError.Source) = "NORSAVEL" Then objError.Source = "frmMain.setPensionContributionsEnded"
        objError.Raise(Err.Number, objError.Source, Err.Description)
        objError = Nothing

        Resume Exit_Here

    End Sub


    ''' <summary>
    ''' Mirrors the holiday copy for absences. It fetches the employee absence row by the pay
    ''' absence's FKEmployeeAbsence, overwrites its dates and description or builds a new row, and
    ''' saves through clsEmployeeAbsence.SaveRow. It returns True unless the save fails, and does
    ''' nothing when the feature set is not 1.
    ''' </summary>
    Private Function CopyPayAbsencetoEmployeeAbsence(ByVal vobjPayAbsence As VELRERIX.clsPayAbsence, ByRef rintPKRowInserted As Integer) As Boolean

        '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
        ' Purpose : This routine will create or update an Employee Absence item based
        '           upon the  values in the Pay Absence item 
        '
        ' Inputs  : clsPayAbsence
        '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~

        Dim blnReturn As Boolean = True
        Dim objPayAbsence As VELRERIX.clsPayAbsence
        Dim udtEmployeeAbsence As dstEmployeeAbsence.tblEmployeeAbsenceRow
        Dim dtbEmployeeAbsence As New dstEmployeeAbsence.tblEmployeeAbsenceDataTable
        Dim dalEmployeeAbsence As New clsEmployeeAbsence
        Dim mcolMessages As List(Of clsBLLMessage)

        mcolMessages = New List(Of clsBLLMessage)

        'PRQA S 1040 1
        On Error GoTo Err_Handler

        CopyPayAbsencetoEmployeeAbsence = True

        ' Get Absence record
        ' Code to insert Pay Absence into Employee Absence - TALMEVIK-1028
        If gobjGlobalData.CurrentConfiguration.EnumFeatureSet = 1 Then
            objPayAbsence = vobjPayAbsence

            ' When the row exists, only start date, end date and description change, and its
            ' absence type is kept.
            If dalEmployeeAbsence.GetEmployeeAbsenceRow(CInt(vobjPayAbsence.FKEmployeeAbsence), dtbEmployeeAbsence) Then
                udtEmployeeAbsence = dtbEmployeeAbsence(0)

                'update actual
                udtEmployeeAbsence.dtmAbsenceStartDate = objPayAbsence.AbsenceStartDate
                udtEmployeeAbsence.dtmAbsenceEndDate = objPayAbsence.AbsenceEndDate
                udtEmployeeAbsence.strAbsenceDescription = objPayAbsence.AbsenceDescription
            Else
                'Employee Absence not found
                'insert element
                udtEmployeeAbsence = dtbEmployeeAbsence.NewRow

                udtEmployeeAbsence.dtmAbsenceStartDate = objPayAbsence.AbsenceStartDate
                udtEmployeeAbsence.dtmAbsenceEndDate = objPayAbsence.AbsenceEndDate
                udtEmployeeAbsence.strAbsenceDescription = objPayAbsence.AbsenceDescription

                ' A new row takes the employee key from global data rather than from the pay
                ' absence.
                udtEmployeeAbsence.lngFKEmployee = CInt(gobjGlobalData.CurrentEmployee.PKEmployee)

                'Absence Type - TFS 10298 Part (ii) and 10680 Part (b)
                If objPayAbsence.AbsenceAuthorised Then
                    ' The absence type is set only when inserting: authorised absences become
                    ' AuthorisedHoliday, all others mint_RTI_OFF.
                    udtEmployeeAbsence.lngenmAbsenceType = CInt(GalneRen.Payroll.Enums.AbsenceType.AuthorisedHoliday)
                Else
                    udtEmployeeAbsence.lngenmAbsenceType = mint_RTI_OFF
                End If
            End If

            objPayAbsence = Nothing

            ' On a failed save the first returned message is shown and the result becomes False.
            If Not dalEmployeeAbsence.SaveRow(udtEmployeeAbsence, rintPKRowInserted, mcolMessages) Then
                DisplayWarningMessage(mcolMessages(0).MessageDescription)
                CopyPayAbsencetoEmployeeAbsence = False
            End If

        End If

Exit_Here:

        Exit Function

' The error is re-raised with this routine's name as source when the source was "NORSAVEL".
Err_Handler:
        Dim objError As ErrObject
        objError = Err
        If UCase$(objError.Source) = "NORSAVEL" Then objError.Source = "frmMain.CopyPayAbsencetoEmployeeAbsence"
        objError.Raise(Err.Number, objError.Source, Err.Description)
        objError = Nothing

        Resume Exit_Here

    End Function

    ''' <summary>
    ''' Asks clsPayPensionFund for the current pay's outstanding pension issues, passing an employee
    ''' label such as "Forenames Surname (StaffNo)". It then shows all returned issues in one
    ''' warning. Any exception is thrown again to the caller.
    ''' </summary>
    Private Function SavePayUserNotifications()

        Dim objPayPensionFund As New BRASAVEL.clsPayPensionFund
        Dim dtbPayPensionFund As New dstPayPensionFund.tblPayPensionFundDataTable
        Dim dsrPayPensionFund As dstPayPensionFund.tblPayPensionFundRow
        Dim strAvailableIssue As String = ""
        Dim objAvailableIssues As New List(Of String)
        Dim strIssues As String = ""

        Try

            ' Get open, un-archived, auto enrolment user notifications for the pay pension fund records and save to the pay pension fund record.
            If objPayPensionFund.GetListOfPayPensionIssuesByFKPay(mObjPay.PKPay, gobjGlobalData.CurrentEmployee.Forenames & " " & gobjGlobalData.CurrentEmployee.Surname & " (" & gobjGlobalData.CurrentEmployee.StaffNo & ")", objAvailableIssues) Then
                ' Issues are joined with a newline between each pair, so three issues give three
                ' lines with no trailing newline.
                For Each strAvailableIssue In objAvailableIssues
                    If strIssues.Length > 0 Then
                        strIssues = strIssues & vbNewLine & strAvailableIssue
                    Else
                        strIssues = strAvailableIssue
                    End If
                Next

                ' Show warning message for each pay pension fund record that has outstanding AE notifications.
                DisplayWarningMessage(strIssues)
            End If


        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Returns True only when the join date falls inside the company pay period selected by the
    ''' period number and pay frequency. Both ends of the period are included. The result is False
    ''' when either lookup fails or the date lies outside the period.
    ''' </summary>
    Public Function StarterInPeriod(ByVal vintPeriod As Integer, ByVal vlngFKLUPayFrequency As Integer, ByVal vdtmJoinDate As Date) As Boolean

        '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
        ' Purpose : function to check for a Starter being in period
        '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~

        Dim colLUPayFrequencys As clsLUPayFrequencys
        Dim objCompanyFourWeeks As clsCompanyFourWeeks
        Dim objCompanyMonths As clsCompanyMonths
        Dim objCompanyTwoWeeks As clsCompanyTwoWeeks
        Dim objCompanyWeeks As clsCompanyWeeks
        Dim strPayFrequency As String = ""
        Dim objCompanyFourWeek As VELRERIX.clsCompanyFourWeek
        Dim objCompanyMonth As VELRERIX.clsCompanyMonth
        Dim objCompanyTwoWeek As VELRERIX.clsCompanyTwoWeek
        Dim objCompanyWeek As VELRERIX.clsCompanyWeek
        Dim blnReturn As Boolean = False

        'PRQA S 1040 1
        On Error GoTo Err_Handler

        ' Get Pay Period Start/End Date for current Period and Pay Frequency ID
        colLUPayFrequencys = New clsLUPayFrequencys
        ' Loads the pay frequency lookup by its key. The collection is read from index 1, so the
        ' first loaded item supplies the frequency name.
        If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", vlngFKLUPayFrequency, colLUPayFrequencys) Then

            strPayFrequency = colLUPayFrequencys(1).PayFrequency

            ' The name is matched in upper case: "WEEKLY", "2-WEEKLY" and "4-WEEKLY" use week
            ' tables, and every other name falls through to the company month table.
            Select Case strPayFrequency.ToUpper
                Case "WEEKLY"

                    objCompanyWeeks = New clsCompanyWeeks
                    If gobjVELRERIX.TorteTecSelectEntityByFK("CompanyWeek", "Company", CInt(gobjGlobalData.CurrentCompany.PKCompany), objCompanyWeeks, "") Then
                        ' The period number is used directly as the index into the company's
                        ' weeks, so weekly period 3 selects the third loaded week.
                        objCompanyWeek = objCompanyWeeks(vintPeriod)
                        If vdtmJoinDate >= objCompanyWeek.WeekStartDate And vdtmJoinDate <= objCompanyWeek.WeekEndDate Then
                            blnReturn = True
                        End If
                    End If

                Case "2-WEEKLY"

                    objCompanyTwoWeeks = New clsCompanyTwoWeeks
                    If gobjVELRERIX.TorteTecSelectEntityByFK("CompanyTwoWeek", "Company", CInt(gobjGlobalData.CurrentCompany.PKCompany), objCompanyTwoWeeks, "") Then
                        ' A two-weekly period number is divided by 2 to index the two-week table,
                        ' so period 4 selects entry 2.
                        objCompanyTwoWeek = objCompanyTwoWeeks(vintPeriod / 2)
                        If vdtmJoinDate >= objCompanyTwoWeek.WeekStartDate And vdtmJoinDate <= objCompanyTwoWeek.WeekEndDate Then
                            blnReturn = True
                        End If
                    End If

                Case "4-WEEKLY"

                    objCompanyFourWeeks = New clsCompanyFourWeeks
                    If gobjVELRERIX.TorteTecSelectEntityByFK("CompanyFourWeek", "Company", CInt(gobjGlobalData.CurrentCompany.PKCompany), objCompanyFourWeeks, "") Then
                        ' A four-weekly period number is divided by 4, so period 8 selects entry 2
                        ' of the four-week table.
                        objCompanyFourWeek = objCompanyFourWeeks(vintPeriod / 4)
                        If vdtmJoinDate >= objCompanyFourWeek.WeekStartDate And vdtmJoinDate <= objCompanyFourWeek.WeekEndDate Then
                            blnReturn = True
                        End If
                    End If

                Case Else

                    ' Any frequency not matched above indexes the company months by the period
                    ' number as given, so period 5 selects the fifth month.
                    objCompanyMonths = New clsCompanyMonths
                    If gobjVELRERIX.TorteTecSelectEntityByFK("CompanyMonth", "Company", CInt(gobjGlobalData.CurrentCompany.PKCompany), objCompanyMonths, "") Then
                        objCompanyMonth = objCompanyMonths(vintPeriod)
                        If vdtmJoinDate >= objCompanyMonth.MonthStartDate And vdtmJoinDate <= objCompanyMonth.MonthEndDate Then
                            blnReturn = True
                        End If
                    End If

            End Select


        End If

Exit_Here:

        ' blnReturn keeps its initial False unless a period range check succeeded.
        Return blnReturn

' Copies the error, tags it with this routine's name when its source is "NORSAVEL", and raises it
' again.
Err_Handler:
        Dim objError As ErrObject
        objError = Err  ' Copy the current err object
        If UCase$(objError.Source) = "NORSAVEL" Then objError.Source = "frmMain.StarterInPeriod"
        objError.Raise(Err.Number, objError.Source, Err.Description)
        objError = Nothing

        Resume Exit_Here

    End Function

    ''' <summary>
    ''' Applies the same period lookup as StarterInPeriod to a leave date. It returns True only when
    ''' that date lies inclusively between the selected period's start and end dates, and False when
    ''' either lookup fails.
    ''' </summary>
    Public Function LeaverInPeriod(ByVal vintPeriod As Integer, ByVal vlngFKLUPayFrequency As Integer, ByVal vdtmLeaveDate As Date) As Boolean

        '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
        ' Purpose : function to check for a Leaver being in period
        '
        ' Inputs  : Period Number
        '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~

        Dim colLUPayFrequencys As clsLUPayFrequencys
        Dim objCompanyFourWeeks As clsCompanyFourWeeks
        Dim objCompanyMonths As clsCompanyMonths
        Dim objCompanyTwoWeeks As clsCompanyTwoWeeks
        Dim objCompanyWeeks As clsCompanyWeeks
        Dim strPayFrequency As String = ""
        Dim objCompanyFourWeek As VELRERIX.clsCompanyFourWeek
        Dim objCompanyMonth As VELRERIX.clsCompanyMonth
        Dim objCompanyTwoWeek As VELRERIX.clsCompanyTwoWeek
        Dim objCompanyWeek As VELRERIX.clsCompanyWeek
        Dim blnReturn As Boolean = False

        'PRQA S 1040 1
        On Error GoTo Err_Handler

        ' Get Pay Period Start/End Date for current Period and Pay Frequency ID
        colLUPayFrequencys = New clsLUPayFrequencys
        ' The frequency name again comes from the first item of the lookup collection.
        If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", vlngFKLUPayFrequency, colLUPayFrequencys) Then

            strPayFrequency = colLUPayFrequencys(1).PayFrequency

            Select Case strPayFrequency.ToUpper
                Case "WEEKLY"

                    objCompanyWeeks = New clsCompanyWeeks
                    If gobjVELRERIX.TorteTecSelectEntityByFK("CompanyWeek", "Company", CInt(gobjGlobalData.CurrentCompany.PKCompany), objCompanyWeeks, "") Then
                        objCompanyWeek = objCompanyWeeks(vintPeriod)
                        If vdtmLeaveDate >= objCompanyWeek.WeekStartDate And vdtmLeaveDate <= objCompanyWeek.WeekEndDate Then
                            blnReturn = True
                        End If
                    End If

                Case "2-WEEKLY"

                    objCompanyTwoWeeks = New clsCompanyTwoWeeks
                    If gobjVELRERIX.TorteTecSelectEntityByFK("CompanyTwoWeek", "Company", CInt(gobjGlobalData.CurrentCompany.PKCompany), objCompanyTwoWeeks, "") Then
                        ' Two-weekly periods are halved before indexing, so period 6 selects entry
                        ' 3.
                        objCompanyTwoWeek = objCompanyTwoWeeks(vintPeriod / 2)
                        If vdtmLeaveDate >= objCompanyTwoWeek.WeekStartDate And vdtmLeaveDate <= objCompanyTwoWeek.WeekEndDate Then
                            blnReturn = True
                        End If
                    End If

                Case "4-WEEKLY"

                    objCompanyFourWeeks = New clsCompanyFourWeeks
                    If gobjVELRERIX.TorteTecSelectEntityByFK("CompanyFourWeek", "Company", CInt(gobjGlobalData.CurrentCompany.PKCompany), objCompanyFourWeeks, "") Then
                        objCompanyFourWeek = objCompanyFourWeeks(vintPeriod / 4)
                        If vdtmLeaveDate >= objCompanyFourWeek.WeekStartDate And vdtmLeaveDate <= objCompanyFourWeek.WeekEndDate Then
                            blnReturn = True
                        End If
                    End If

                Case Else

                    objCompanyMonths = New clsCompanyMonths
                    If gobjVELRERIX.TorteTecSelectEntityByFK("CompanyMonth", "Company", CInt(gobjGlobalData.CurrentCompany.PKCompany), objCompanyMonths, "") Then
                        ' Non-weekly frequencies read the company month at the given period index,
                        ' comparing against its month start and end dates.
                        objCompanyMonth = objCompanyMonths(vintPeriod)
                        If vdtmLeaveDate >= objCompanyMonth.MonthStartDate And vdtmLeaveDate <= objCompanyMonth.MonthEndDate Then
                            blnReturn = True
                        End If
                    End If

            End Select


        End If

Exit_Here:

        Return blnReturn

' Re-raises the error with this routine's name as source when the source was "NORSAVEL".
Err_Handler:
        Dim objError As ErrObject
        objError = Err  ' Copy the current err object
        If UCase$(objError.Source) = "NORSAVEL" Then objError.Source = "frmMain.LeaverInPeriod"
        objError.Raise(Err.Number, objError.Source, Err.Description)
        objError = Nothing

        Resume Exit_Here

    End Function

End Class
