Option Strict Off
Option Explicit On

Imports VELRERIX
Partial Module modMain

    ''' <summary>
    ''' Only the report ids listed in the Case return True. Any other id returns False.
    ''' </summary>
    Public Function PrinterValuesSavedForReport(vlngReportId As Integer) As Boolean

        On Error GoTo PrinterValuesSavedForReport_Error

        Select Case vlngReportId

            Case 15, 16, 31, 33, 35, 38, 83, 91, 92, 93, 114, 120, 122, 123, 134, 135, 161, 162, 163, 167, 171

                PrinterValuesSavedForReport = True

            Case Else

                PrinterValuesSavedForReport = False

        End Select

PrinterValuesSavedForReport_Exit:
        Exit Function

PrinterValuesSavedForReport_Error:

        With Err
            ' Only a source still set to the project name is replaced, so an error raised deeper
            ' down keeps the name of where it began.
            If UCase(.Source) = "NORSAVEL" Then .Source = "modMain.PrinterValuesSavedForReport"
            DisplayErrorMessage(Err)
        End With

        Resume PrinterValuesSavedForReport_Exit

    End Function

    Public Function CalculateQualifyingDays(vlngBinaryQualifyingDays As Integer) As Integer

        'takes value derived from CalculateBinaryQualifyingDays and uses it to caluclate qualifying days,
        'returning the value in QualifyingDays

        Dim lngCount As Integer
        Dim lngQualifyingDayStartValue As Integer
        Dim lngQualifyingDayEndValue As Integer

        On Error GoTo CalculateQualifyingDays_Error

        CalculateQualifyingDays = 0
        'loop thru doing comparison. Once value of binary value being assessed is equal (or less than) that base on date and binary value being assessed,
        'add one to number of qualifying days (QualifyingDays),
        'take the qualifying days base value from the binary value being assessed and return this to BinaryQualyfingDays,
        'if value of BinaryQualifyingDays is now zero exit loop

        For lngCount = 7 To 0 Step -1
            ' Each pass tests one bit, highest first. A value between 2^(n-1) and 2^n has that bit
            ' set, so it is counted and removed. For 1 to 127 the result is the number of set
            ' bits. For example, 5 (binary 101) matches at n=3 leaving 1, then at n=1 leaving 0,
            ' giving 2 days.
            lngQualifyingDayStartValue = 2 ^ (lngCount - 1)
            lngQualifyingDayEndValue = 2 ^ lngCount
            'NB loop through using a value (lngCount) no less that 0, where 2 ^ lngCount = 1
            If vlngBinaryQualifyingDays > 0 And vlngBinaryQualifyingDays >= lngQualifyingDayStartValue And vlngBinaryQualifyingDays <= lngQualifyingDayEndValue Then
                'binary qualifyingdays value that you are comparing with is sitting between the binary value being assessed and the previous one,
                'therefore it qualifies that lngCount is a qualifying day
                CalculateQualifyingDays = CalculateQualifyingDays + 1
                'take qualifyingday value from vlngBinaryQualifyingDays
                vlngBinaryQualifyingDays = vlngBinaryQualifyingDays - (2 ^ (lngCount - 1))
                'if value of binaryqualifyingdays is now zero exit loop
                If vlngBinaryQualifyingDays = 0 Then Exit For
            End If
        Next

CalculateQualifyingDays_Exit:
        Exit Function

CalculateQualifyingDays_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "modMain.CalculateQualifyingDays"
            DisplayErrorMessage(Err)
        End With

        Resume CalculateQualifyingDays_Exit

    End Function

    Public Function LoadCompanyFrm() As Boolean

        Dim frmCompany As frmCompany

        On Error GoTo LoadCompanyFrm_Error

        frmCompany = New frmCompany

        With frmCompany


            ' ShowDialog is modal, so the function returns only after the form closes.
            .ShowDialog()

        End With

        frmCompany = Nothing

        LoadCompanyFrm = True

LoadCompanyFrm_Exit:
        Exit Function

LoadCompanyFrm_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "modMain.LoadCompanyFrm"
            ' Unlike the handlers that only display the error, this one raises it again to the
            ' caller.
            .Raise(.Number, .Source, .Description)

        End With

        Resume LoadCompanyFrm_Exit

    End Function

    ''' <summary>
    ''' Copies the current employee's SMP, SAP and SPP records into the current pay, in that order,
    ''' and saves each record back.
    ''' </summary>
    Public Function CalculateAbsences() As Boolean

        'checks to see if there are previous absences that need to be taken into account,
        'and if so adjusts them accordingly.

        'called from MLIProcessPay

        Dim blnOK As Boolean
        Dim colEmployeeSMPs As clsEmployeeSMPs
        Dim colEmployeeSAPs As clsEmployeeSAPs
        Dim colEmployeeSPPs As clsEmployeeSPPs
        Dim objEmployeeSMP As clsEmployeeSMP
        Dim objEmployeeSAP As clsEmployeeSAP
        Dim objEmployeeSPP As clsEmployeeSPP
        Dim frmMainInstance As frmMain

        On Error GoTo CalculateAbsences_Error

        With Application.OpenForms

            ' frmMain must be open. Otherwise frmMainInstance is Nothing and the first copy call
            ' raises, which the handler passes on.
            frmMainInstance = .Item("frmMain")

        End With

        'check to see if Employee had a previous SMP period which is in the process of being paid
        colEmployeeSMPs = New clsEmployeeSMPs

        blnOK = gobjVELRERIX.TorteTecSelectEntityByFK("EmployeeSMP", "Employee", gobjGlobalData.CurrentEmployee.PKEmployee, colEmployeeSMPs)

        For Each objEmployeeSMP In colEmployeeSMPs.CollectionObj

            ' Each record is saved after it is copied into the pay, so any change the copy makes
            ' to it is stored.
            Call frmMainInstance.CopyEmpSMPToPaySMP(objEmployeeSMP)

            blnOK = gobjVELRERIX.TorteTecUpdateEntity("EmployeeSMP", objEmployeeSMP)

        Next

        colEmployeeSAPs = New clsEmployeeSAPs

        'check to see if Employee had a previous sap period
        blnOK = gobjVELRERIX.TorteTecSelectEntityByFK("EmployeeSAP", "Employee", gobjGlobalData.CurrentEmployee.PKEmployee, colEmployeeSAPs)

        For Each objEmployeeSAP In colEmployeeSAPs.CollectionObj

            Call frmMainInstance.CopyEmpSAPToPaySAP(objEmployeeSAP)

            blnOK = gobjVELRERIX.TorteTecUpdateEntity("EmployeeSAP", objEmployeeSAP)

        Next

        'check to see if Employee had a previous spp period
        colEmployeeSPPs = New clsEmployeeSPPs

        blnOK = gobjVELRERIX.TorteTecSelectEntityByFK("EmployeeSPP", "Employee", gobjGlobalData.CurrentEmployee.PKEmployee, colEmployeeSPPs)

        For Each objEmployeeSPP In colEmployeeSPPs.CollectionObj

            Call frmMainInstance.CopyEmpSPPToPaySPP(objEmployeeSPP)

            blnOK = gobjVELRERIX.TorteTecUpdateEntity("EmployeeSPP", objEmployeeSPP)

        Next

        frmMainInstance = Nothing

CalculateAbsences_Exit:
        Exit Function

CalculateAbsences_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "modMain.CalculateAbsences"
            .Raise(.Number, .Source, .Description)

        End With

        Resume CalculateAbsences_Exit

    End Function

    Public Function EmployeeBF() As Boolean

        Dim blnOK As Boolean

        Dim colEmployeesForCompanys As clsEmployeesForCompanys

        Dim colCompanies As clsCompanys

        Dim frmEmployeeBF As frmEmployeeBF

        On Error GoTo EmployeeBF_Error

        colCompanies = New clsCompanys

        blnOK = ReturnCompaniesUserCanView(colCompanies)

        With colCompanies

            ' Companies are checked before employees, so the message names the first thing
            ' missing.
            If .Count > 0 Then

                colEmployeesForCompanys = New clsEmployeesForCompanys

                blnOK = gobjVELRERIX.TorteTecSelectEmployeesForCompany(gobjGlobalData.CurrentCompany.PKCompany, True, colEmployeesForCompanys)

                With colEmployeesForCompanys

                    If .Count > 0 Then

                        frmEmployeeBF = New frmEmployeeBF

                        With frmEmployeeBF

                            ' -1 means no employee is current. The form receives the value
                            ' unchanged.
                            If gobjGlobalData.CurrentEmployee.PKEmployee = -1 Then

                                .StartPKEmployee = -1

                            Else

                                .StartPKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee

                            End If

                            .ShowDialog()

                        End With

                        frmEmployeeBF = Nothing

                    Else

                        DisplayInformationMessage("No Employee details exist for this company." & vbNewLine & vbNewLine & _
                                "Employee BF Details can only be input once an Employee's details have been entered.")

                    End If

                End With

            Else

                DisplayInformationMessage("No Companies have been defined" & vbNewLine & vbNewLine & "Employee BF Details can only be entered once a Company has been defined")

            End If

        End With

        colEmployeesForCompanys = Nothing
        colCompanies = Nothing

        ' True is returned even when only a message was shown.
        EmployeeBF = True

EmployeeBF_Exit:
        Exit Function

EmployeeBF_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "modMain.EmployeeBF"
            .Raise(.Number, .Source, .Description)

        End With

        Resume EmployeeBF_Exit

    End Function

    Public Function ReturnPayDateFor4Weekly(vlngPayWm As Integer, colCompanyFourWeeks As clsCompanyFourWeeks) As Date

        Dim objFourWeek As clsCompanyFourWeek

        On Error GoTo ReturnPayDateFor4Weekly_Error

        ' 1/1/1800 is returned when no entry has this week number, so callers must test for it.
        ReturnPayDateFor4Weekly = #1/1/1800#

        For Each objFourWeek In colCompanyFourWeeks.CollectionObj

            ' The first entry with a matching week number wins.
            If objFourWeek.WeekNumber = vlngPayWm Then

                ReturnPayDateFor4Weekly = objFourWeek.PayDate

                Exit For

            End If

        Next

ReturnPayDateFor4Weekly_Exit:
        Exit Function

ReturnPayDateFor4Weekly_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "modMain.ReturnPayDateFor4Weekly"
            .Raise(.Number, .Source, .Description)

        End With

        Resume ReturnPayDateFor4Weekly_Exit

    End Function

    Public Function CheckHolCredAnniversary() As Boolean

        'checks to see if @ payday occurs in month = start date,
        'if it then subsequently occurs in preceding 4 weeks display warning
        Dim blnWarningGiven As Boolean

        Dim datCountDown As Date
        Dim strHolidayStart As String
        Dim objEmployee As clsEmployee
        Dim frmMainInstance As frmMain

        On Error GoTo CheckHolCredAnniversary_Error

        With Application.OpenForms

            frmMainInstance = .Item("frmMain")

        End With

        objEmployee = gobjGlobalData.CurrentEmployee

        ' Joining day and month, e.g. "15/06/" for a join date of 15/06/2010.
        strHolidayStart = Left(FormatString(objEmployee.JoinDate, "dd/MM/yyyy"), 6)
        ' 29 February has no date in most years. 28 February is used instead so the string can
        ' become a date in any year.
        If strHolidayStart = "29/02/" Then strHolidayStart = "28/02/"
        ' The anniversary is placed in the pay date's year, e.g. "15/06/" with pay date 01/06/2024
        ' gives 15/06/2024, or in the following year once that date has passed.
        datCountDown = strHolidayStart & Right(FormatString(frmMainInstance.Pay.PayDate, "dd/MM/yyyy"), 4)
        If datCountDown < frmMainInstance.Pay.PayDate Then datCountDown = DateAdd(DateInterval.Year, 1, datCountDown)

        If objEmployee.HolidayGPPer > 0 Then

            If gobjGlobalData.CurrentCompany.DisableHolCreditWarning = False Then

                ' Both ends are exclusive. For an anniversary of 15/06/2024 the warning covers pay
                ' dates 19/05/2024 to 14/06/2024.
                If (frmMainInstance.Pay.PayDate < datCountDown) And (frmMainInstance.Pay.PayDate > DateAdd(DateInterval.WeekOfYear, -4, datCountDown)) Then

                    If gobjGlobalData.BureauBulkPay = False Then

                        DisplayWarningMessage(objEmployee.Forenames & " " & objEmployee.Surname & " is approaching their Holiday Year End.")

                    End If
                    ' This is set even in bureau bulk pay, where the message is suppressed, so the
                    ' caller still learns the warning applied.
                    blnWarningGiven = True

                End If

            End If

        End If

        objEmployee = Nothing
        frmMainInstance = Nothing

CheckHolCredAnniversary_Exit:
        ' The result is taken from blnWarningGiven here, so it is False unless the date window
        ' matched.
        CheckHolCredAnniversary = blnWarningGiven

        Exit Function
CheckHolCredAnniversary_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "modMain.CheckHolCredAnniversary"
            .Raise(.Number, .Source, .Description)

        End With

        Resume CheckHolCredAnniversary_Exit


    End Function

    Public Function SetHolidayWhenEmployeeChanged() As Boolean

        Dim objCurrentPayHoliday As clsPayHoliday
        Dim dblTotalHolsTakenThisaYear As Double
        Dim frmMainInstance As frmMain

        On Error GoTo SetHolidayWhenEmployeeChanged_Error

        'note : doing this once the holiday records have been updated ensures that the CFHolsTaken
        'value stored there as BFHolsTaken is picked up and any hols taken are addded to it

        With Application.OpenForms

            frmMainInstance = .Item("frmMain")

        End With

        ' For example, 5 days brought forward with holiday records taking 2 and 1.5 days gives
        ' CFHolsTaken of 8.5.
        If gobjGlobalData.CurrentEmployee.HolDaysChanged Then

            With frmMainInstance

                For Each objCurrentPayHoliday In .PayHolidays.CollectionObj

                    ' Every holiday record gets the employee's brought-forward figures, replacing
                    ' what the pay held.
                    objCurrentPayHoliday.BFHolidayTaken = gobjGlobalData.CurrentEmployee.HolsTaken

                    objCurrentPayHoliday.HolsAllowance = gobjGlobalData.CurrentEmployee.HolsAllowance

                    'keep track of the number of holidays taken this year
                    dblTotalHolsTakenThisaYear = dblTotalHolsTakenThisaYear + objCurrentPayHoliday.HolidayTaken

                Next

                'set CFHolsTaken to to the total of the Employees BF hols taken and those taken this year - this is then used when calculating holiday
                .Pay.CFHolsTaken = gobjGlobalData.CurrentEmployee.HolsTaken + dblTotalHolsTakenThisaYear

            End With

        End If

        'set any holiday accrued
        If gobjGlobalData.CurrentEmployee.HolCreditsChanged Then

            With frmMainInstance

                ' Credits go to the first holiday record only. The collection is 1-based and must
                ' hold at least one record here.
                .PayHolidays.Item(1).BFHolidayPayCreditsAccrued = gobjGlobalData.CurrentEmployee.CFHolidayCreditsAccrued

                .PayHolidays.Item(1).HolidayGPPer = gobjGlobalData.CurrentEmployee.HolidayGPPer

            End With

        End If

        SetHolidayWhenEmployeeChanged = True

        frmMainInstance = Nothing

SetHolidayWhenEmployeeChanged_Exit:
        Exit Function

SetHolidayWhenEmployeeChanged_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "modMain.SetHolidayWhenEmployeeChanged"
            .Raise(.Number, .Source, .Description)

        End With

        Resume SetHolidayWhenEmployeeChanged_Exit

    End Function

    Public Function RemoveColPayItemsByPayFreq(ByRef rcolPays As clsPays) As Boolean

        'removes any pay records with status qgPayStatusNotSelected.
        'this could be as a result of pay period selection, block mode pay process etc.

        Dim lngOriginalPayCount As Integer
        Dim lngLoop As Integer
        Dim lngRowsToDelete() As Integer
        Dim lngRowsToDeleteCount As Integer

        On Error GoTo RemoveColPayItemsByPayFreq_Error

        ' Slot 0 stays unused. Flagged rows are stored from index 1, so UBound equals the number
        ' of rows to remove.
        ReDim lngRowsToDelete(0)

        lngOriginalPayCount = rcolPays.Count

        For lngLoop = 1 To lngOriginalPayCount

            ' Status 4 marks a pay as not selected.
            If rcolPays.Item(lngLoop).PayStatus = 4 Then

                lngRowsToDeleteCount = lngRowsToDeleteCount + 1

                ReDim Preserve lngRowsToDelete(lngRowsToDeleteCount)

                lngRowsToDelete(lngRowsToDeleteCount) = lngLoop

            End If

        Next

        If lngRowsToDeleteCount > 0 Then

            ' Removing from the highest index down keeps the stored lower indexes pointing at the
            ' same items. For example, rows 2 and 5 are removed as 5, then 2.
            For lngLoop = UBound(lngRowsToDelete) To 1 Step -1

                rcolPays.Remove(lngRowsToDelete(lngLoop))

            Next

        End If

RemoveColPayItemsByPayFreq_Exit:
        Exit Function

RemoveColPayItemsByPayFreq_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "modMain.RemoveColPayItemsByPayFreq"
            .Raise(.Number, .Source, .Description)

        End With

        Resume RemoveColPayItemsByPayFreq_Exit

    End Function

    ''' <summary>
    ''' Finds the last pay week or month shared by the most employees on the given pay frequency.
    ''' When rlngPayAction is not None, it also decides whether the next step is to pay or to close.
    ''' </summary>
    Public Function GetMostPopularPayPeriodForPayFreq(ByVal vstrPayFrequency As String, ByRef rlngMostPopularPayPeriod As Integer, Optional ByRef rlngPayAction As qgPayActionEnum = qgPayActionEnum.qgPayActionNone, Optional ByVal vlngFKSection As Integer = 0) As Boolean

        Dim blnKeepSeperate As Boolean
        Dim strAdjustedPayPeriod As String

        Dim blnAdjustedPayPeriodFound As Boolean
        Dim lngLoop As Integer
        Dim colPayPeriods As Collection
        Dim colObjEmployeesForCompanys As clsEmployeesForCompanys
        Dim objEmployeesForCompany As clsEmployeesForCompany
        Dim lngEmployeeCount As Integer
        Dim clsGenericString As clsGenericString
        Dim strPayPeriodToCheck As String
        Dim blnOK As Boolean

        Dim lngCompletedEmployees As Integer

        Dim lngOpenPeriods As Integer

        Dim lngMostPopularPayPeriod As Integer
        Dim lngMostPopularPayPeriodCount As Integer

        Dim tvwWrkBoard As New System.Windows.Forms.TreeView
        Dim nodWrkNode As System.Windows.Forms.TreeNode
        Dim lngDisplayLevel As qgDisplayLevelsEnum
        Dim lngDisplayLevelValue As Integer
        Dim lngPayrollGroupDisplayLevel As qgDisplayLevelsEnum
        Dim lngPayrollGroupDisplayLevelValue As Integer
        Dim lngPensionSchemeDisplayLevel As qgDisplayLevelsEnum
        Dim lngPensionSchemeDisplayLevelValue As Integer

        On Error GoTo GetMostPopularPayPeriodForPayFreq_Error

        blnOK = True

        With Application.OpenForms

            ' frmMain must be open and hold this control path. Otherwise the lookup raises and the
            ' handler passes the error on.
            tvwWrkBoard = .Item("frmMain").Controls("fraTreeView").Controls("tvwCompany")

        End With

        'Call the function for identifying tag values within the selected node
        nodWrkNode = tvwWrkBoard.SelectedNode()

        ' With no selected node, reading Tag raises and the handler passes the error on.
        blnOK = ExtractLevelsFromTag(nodWrkNode.Tag, lngDisplayLevel, lngDisplayLevelValue, lngPayrollGroupDisplayLevel, lngPayrollGroupDisplayLevelValue, lngPensionSchemeDisplayLevel, lngPensionSchemeDisplayLevelValue)

        Dim lngSortBy As clsQTACBL.TorteTecSortEmployeeField

        ' The first true case wins. If none matches, lngSortBy keeps its default value.
        Select Case True
            Case gobjGlobalData.CurrentCompany.SortByStaffNumber And Not gobjGlobalData.CurrentCompany.SortByCurrentTaxPeriod
                lngSortBy = clsQTACBL.TorteTecSortEmployeeField.qgSortStaffNumber
            Case gobjGlobalData.CurrentCompany.SortByStaffName And Not gobjGlobalData.CurrentCompany.SortByCurrentTaxPeriod
                lngSortBy = clsQTACBL.TorteTecSortEmployeeField.qgSortStaffName
            Case gobjGlobalData.CurrentCompany.SortByCurrentTaxPeriod And gobjGlobalData.CurrentCompany.SortByStaffNumber
                lngSortBy = clsQTACBL.TorteTecSortEmployeeField.qgSortTaxPeriodStaffNumber
            Case gobjGlobalData.CurrentCompany.SortByCurrentTaxPeriod And gobjGlobalData.CurrentCompany.SortByStaffName
                lngSortBy = clsQTACBL.TorteTecSortEmployeeField.qgSortTaxPeriodStaffName
        End Select

        blnAdjustedPayPeriodFound = False

        'get the employee details for the current company
        colObjEmployeesForCompanys = New clsEmployeesForCompanys
        blnOK = gobjVELRERIX.TorteTecSelectEmployeesForCompany(gobjGlobalData.CurrentCompany.PKCompany, gobjGlobalData.CurrentUser.QPayMode, colObjEmployeesForCompanys, gobjGlobalData.CurrentUser.PKUser, lngSortBy, blnAdjustedPayPeriodFound, , , , lngDisplayLevel, lngDisplayLevelValue, lngPayrollGroupDisplayLevel, lngPayrollGroupDisplayLevelValue, lngPensionSchemeDisplayLevel, lngPensionSchemeDisplayLevelValue, , vlngFKSection)

        'intitialise the most popular pay period
        lngMostPopularPayPeriod = -1
        rlngMostPopularPayPeriod = -1

        ' A display level value of -1 takes the company-wide period from the business layer
        ' instead of counting employees.
        If lngDisplayLevelValue = -1 Then

            rlngMostPopularPayPeriod = gobjVELRERIX.TorteTecSelectCompanyModePayPeriod(gobjGlobalData.CurrentCompany.PKCompany, vstrPayFrequency)

        Else

            'use a collection to hold the unique values for processing
            colPayPeriods = New Collection

            ' Each entry is a two-digit period followed by the employee count, two digits or more.
            ' For example, period 7 held by 3 employees is "0703".
            strAdjustedPayPeriod = ""

            'loop round each matching pay frequency item for the current company
            For Each objEmployeesForCompany In colObjEmployeesForCompanys.CollectionObj

                blnKeepSeperate = False

                If objEmployeesForCompany.PayFrequencyDescription = vstrPayFrequency Then

                    If colPayPeriods.Count = 0 Then
                        clsGenericString = New clsGenericString
                        'pay period string is the 2 digit pay week/month followed by a count of employees of 2 digits or more
                        clsGenericString.GenericString = Right("00" & objEmployeesForCompany.LastPayWM, 2) & "01"
                        colPayPeriods.Add(clsGenericString)

                        'set mostpoular pay period to the first record for the company and set popularity level
                        lngMostPopularPayPeriod = objEmployeesForCompany.LastPayWM
                        lngMostPopularPayPeriodCount = 1
                        blnKeepSeperate = True
                    Else
                        'cycle through collection until the pay period is found
                        For lngLoop = 1 To colPayPeriods.Count
                            strPayPeriodToCheck = colPayPeriods(lngLoop).GenericString

                            If Mid(strPayPeriodToCheck, 1, 2) = Right("00" & objEmployeesForCompany.LastPayWM, 2) Then

                                'add 1 to the count of employees for this pay period
                                strPayPeriodToCheck = Left(strPayPeriodToCheck, 2) & Format(CInt(Mid(strPayPeriodToCheck, 3)) + 1, "00")
                                clsGenericString = colPayPeriods(lngLoop)
                                clsGenericString.GenericString = strPayPeriodToCheck
                                blnKeepSeperate = True

                                'set the most popular pay period if the current one is higher than all others within the collection
                                If CInt(Mid(strPayPeriodToCheck, 3)) > lngMostPopularPayPeriodCount Then

                                    ' The test is strictly greater, so on a tie the period that
                                    ' reached the count first stays most popular. For example,
                                    ' count 2 for week 5 then count 2 for week 6 leaves week 5.
                                    lngMostPopularPayPeriodCount = CInt(Mid(strPayPeriodToCheck, 3))

                                    lngMostPopularPayPeriod = objEmployeesForCompany.LastPayWM
                                End If
                                Exit For
                            End If
                        Next

                        If blnKeepSeperate = False Then
                            'pay period not yet in the collection so add it with a count of 1
                            clsGenericString = New clsGenericString
                            clsGenericString.GenericString = Right("00" & objEmployeesForCompany.LastPayWM, 2) & "01"
                            colPayPeriods.Add(clsGenericString)
                        End If
                    End If

                    ' This is written inside the loop, so the caller's value tracks the running
                    ' leader. It stays -1 when no employee has this frequency.
                    rlngMostPopularPayPeriod = lngMostPopularPayPeriod

                End If

            Next

        End If

        'Check to see if there are employees detected that are not closed, and to do this subsequently checks for employees which have already been closed
        If (Not rlngPayAction = qgPayActionEnum.qgPayActionNone) Then

            If colObjEmployeesForCompanys.Count > 0 Then

                rlngPayAction = qgPayActionEnum.qgPayActionClose

                blnOK = True

                For Each objEmployeesForCompany In colObjEmployeesForCompanys.CollectionObj

                    If objEmployeesForCompany.PayFrequencyDescription = vstrPayFrequency Then

                        ' Status 2 counts as completed, 0 as open, and any other status as still
                        ' awaiting payment.
                        If objEmployeesForCompany.LastPayStatus = 2 Then

                            lngCompletedEmployees = lngCompletedEmployees + 1

                        ElseIf objEmployeesForCompany.LastPayStatus = 0 Then

                            'specific case setting pay status to open is when re-opening the pay run in order to correct the pay run

                            lngOpenPeriods = lngOpenPeriods + 1

                        Else

                            lngEmployeeCount = lngEmployeeCount + 1

                        End If

                    End If

                Next

            End If

            ' Pay is chosen when more employees are awaiting payment than are completed. For
            ' example, 3 waiting with 1 completed gives Pay, while 2 waiting with 2 completed
            ' gives Close. If none are waiting or completed, the period steps back by one, not
            ' below 0, and Pay is chosen.
            If lngEmployeeCount > lngCompletedEmployees Or (lngEmployeeCount = 0 And lngCompletedEmployees = 0) Then

                If lngEmployeeCount = 0 And lngCompletedEmployees = 0 Then

                    rlngMostPopularPayPeriod = rlngMostPopularPayPeriod - 1

                    If rlngMostPopularPayPeriod < 0 Then

                        rlngMostPopularPayPeriod = 0

                    End If

                End If
                rlngPayAction = qgPayActionEnum.qgPayActionPay

            Else

                rlngPayAction = qgPayActionEnum.qgPayActionClose

            End If

        End If

        'set the default for a brand new companys pay run for a pay freq
        If rlngMostPopularPayPeriod = 0 Then

            ' Period 0 becomes 1 only when fewer employees are open than are awaiting payment.
            If lngOpenPeriods < lngEmployeeCount Then

                rlngMostPopularPayPeriod = 1

            End If

        End If

        colObjEmployeesForCompanys = Nothing
        objEmployeesForCompany = Nothing

        GetMostPopularPayPeriodForPayFreq = blnOK

GetMostPopularPayPeriodForPayFreq_Exit:
        Exit Function

GetMostPopularPayPeriodForPayFreq_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "modMain.GetMostPopularPayPeriodForPayFreq"
            .Raise(.Number, .Source, .Description)
        End With
        Resume GetMostPopularPayPeriodForPayFreq_Exit

    End Function

End Module
