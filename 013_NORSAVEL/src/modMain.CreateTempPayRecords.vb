' Builds the temporary pay rows used while an employee is selected, and answers some lookup
' questions for the main form. GetPayDate turns a week or month number into a pay date, using
' either the company's own pay calendar or the period calendar of the selected tax year.
' CreateTempPayRecord makes sure an employee row exists, inserts the Pay row held by frmMain and
' returns its new key. That key is then passed to CreateTempAdditionRecord,
' CreateTempPensionRecord and CreateTempDeductionRecord, which attach frmMain's child rows to it.
' Each new key is found by reading back the newest row by received timestamp right after the
' insert, and AnyLeaversInSel uses the selected tree node, with ExtractLevelsFromTag for level
' nodes, to ask whether anyone in that selection has left.
Option Strict Off
Option Explicit On

Imports VELRERIX

Partial Module modMain

    '-------------------- 02/10/2008 Hot Fix 066 --------------------------- START
    Public Function GetPayDate(ByRef vlngPayWm As Integer) As Date
        ' Purpose : Use the supplied WM to see if there any pay dates coming up.
        '---------------------------- 31/07/2005 Generics  ------------------------
        '' Method: Get Company, then get frequency, Get levels, then get WM
        ''------------------------------ 31 July 2005 Generics  ---------------------'

        On Error GoTo PROC_ERR

        Const PROCEDURE_NAME = "GetPayDate"

        Dim blnOK As Boolean

        Dim rclsCompanyFourWeeks As clsCompanyFourWeeks
        Dim rclsCompanyMonths As clsCompanyMonths
        Dim rclsCompanyTwoWeeks As clsCompanyTwoWeeks
        Dim rclsCompanyWeeks As clsCompanyWeeks
        Dim rclsPeriodMonths As clsPeriodMonths
        Dim rclsPeriodWeeks As clsPeriodWeeks
        ' The result starts as DateNotDefined(), so a week or month number with no matching row
        ' returns that value unchanged; the two-weekly and four-weekly fallbacks below treat 1
        ' January 1800 as "first search found nothing".
        Dim rdatPayDate As Date = DateNotDefined()
        Dim rclsCompanyFourWeek As clsCompanyFourWeek
        Dim rclsCompanyMonth As clsCompanyMonth
        Dim rclsCompanyTwoWeek As clsCompanyTwoWeek
        Dim rclsCompanyWeek As clsCompanyWeek
        Dim rclsPeriodMonth As clsPeriodMonth
        Dim rclsPeriodWeek As clsPeriodWeek

        ' The company's own calendar is used in QPay mode, or outside it when the first tax year
        ' in the combo is selected and a real company (key not -1) is current; every other case
        ' reads the period calendar of the tax year picked in the combo.
        If gobjGlobalData.CurrentUser.QPayMode Or (Not gobjGlobalData.CurrentUser.QPayMode _
                            And frmMDI.cboTaxYear.SelectedIndex = 0 And Not gobjGlobalData.CurrentCompany.PKCompany = -1) Then

            ' Check the company has a paydate frequency stored because we can't do anything until that is set.
            Select Case gobjGlobalData.PayFrequency
                ' Two-weekly takes the pay date of the first row whose WeekNumber equals the
                ' requested WM, and retries once with the next number, so asking for week 27 when
                ' no row 27 exists returns the date stored for week 28.
                Case qgPayFrequencyEnum.qgPayFrequency2Weekly
                    rclsCompanyTwoWeeks = New clsCompanyTwoWeeks
                    blnOK = gobjVELRERIX.TorteTecSelectCompanyTwoWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, rclsCompanyTwoWeeks)
                    If blnOK Then
                        ' For each week number lets see if there is an appropriate PayDate
                        For Each rclsCompanyTwoWeek In rclsCompanyTwoWeeks.CollectionObj
                            If rclsCompanyTwoWeek.WeekNumber = vlngPayWm Then
                                rdatPayDate = rclsCompanyTwoWeek.PayDate
                                Exit For
                            End If
                        Next
                        '' NB At the transition point between leap year switching, we may not have a payday match. If so, then go to the next one.
                        If rdatPayDate = #1/1/1800# Then
                            ' For each week number lets see if there is an appropriate PayDate
                            For Each rclsCompanyTwoWeek In rclsCompanyTwoWeeks.CollectionObj
                                If rclsCompanyTwoWeek.WeekNumber = vlngPayWm + 1 Then
                                    rdatPayDate = rclsCompanyTwoWeek.PayDate
                                    Exit For
                                End If
                            Next
                        End If

                    End If


                Case qgPayFrequencyEnum.qgPayFrequency4Weekly
                    rclsCompanyFourWeeks = New clsCompanyFourWeeks
                    blnOK = gobjVELRERIX.TorteTecSelectCompanyFourWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, rclsCompanyFourWeeks)
                    If blnOK Then
                        ' The four-weekly match is done by ReturnPayDateFor4Weekly; each time it
                        ' yields 1 January 1800 the next week number is tried, up to three more,
                        ' so WM 10 can resolve to the date for 11, 12 or 13 and stays unset only
                        ' if all four miss.
                        rdatPayDate = ReturnPayDateFor4Weekly(vlngPayWm, rclsCompanyFourWeeks)
                        '' NB At the transition point between leap year switching, we may not have a payday match. If so, then go to the next one.
                        If rdatPayDate = #1/1/1800# Then
                            rdatPayDate = ReturnPayDateFor4Weekly(vlngPayWm + 1, rclsCompanyFourWeeks)
                            If rdatPayDate = #1/1/1800# Then
                                rdatPayDate = ReturnPayDateFor4Weekly(vlngPayWm + 2, rclsCompanyFourWeeks)
                                If rdatPayDate = #1/1/1800# Then
                                    rdatPayDate = ReturnPayDateFor4Weekly(vlngPayWm + 3, rclsCompanyFourWeeks)
                                End If
                            End If
                        End If
                    End If

                ' Weekly takes an exact WeekNumber match only; an unmatched number leaves the
                ' initial value as the result.
                Case qgPayFrequencyEnum.qgPayFrequencyWeekly
                    rclsCompanyWeeks = New clsCompanyWeeks
                    blnOK = gobjVELRERIX.TorteTecSelectCompanyWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, rclsCompanyWeeks)
                    If blnOK Then
                        ' For each week number lets see if there is an appropriate PayDate
                        For Each rclsCompanyWeek In rclsCompanyWeeks.CollectionObj
                            If rclsCompanyWeek.WeekNumber = vlngPayWm Then
                                rdatPayDate = rclsCompanyWeek.PayDate
                                Exit For
                            End If
                        Next

                    End If

                ' Any frequency not listed above, monthly included, is matched against the
                ' company's month rows by MonthNumber with no fallback.
                Case Else
                    rclsCompanyMonths = New clsCompanyMonths
                    blnOK = gobjVELRERIX.TorteTecSelectCompanyMonthsForCompany(gobjGlobalData.CurrentCompany.PKCompany, rclsCompanyMonths)
                    If blnOK Then
                        ' For each week number lets see if there is an appropriate PayDate
                        For Each rclsCompanyMonth In rclsCompanyMonths.CollectionObj
                            If rclsCompanyMonth.MonthNumber = vlngPayWm Then
                                rdatPayDate = rclsCompanyMonth.PayDate
                                Exit For
                            End If
                        Next

                    End If

            End Select
        Else

            Dim rlngPKTaxYear As Integer
            ' The selected combo item is cast to DataItem and its ID is used as the tax year key,
            ' so this branch needs an item to be selected for the Items lookup to succeed.
            With CType(frmMDI.cboTaxYear.Items(frmMDI.cboTaxYear.SelectedIndex), DataItem)
                rlngPKTaxYear = CInt(.ID)
            End With

            Select Case gobjGlobalData.PayFrequency
                ' All three week-based frequencies share the tax year's week periods here, and
                ' there is no next-week retry as on the company calendar path.
                Case qgPayFrequencyEnum.qgPayFrequency2Weekly, qgPayFrequencyEnum.qgPayFrequency4Weekly, qgPayFrequencyEnum.qgPayFrequencyWeekly
                    rclsPeriodWeeks = New clsPeriodWeeks
                    blnOK = gobjVELRERIX.TorteTecSelectPeriodWeeksForTaxYear(rlngPKTaxYear, rclsPeriodWeeks)
                    If blnOK Then
                        ' For each week number lets see if there is an appropriate PayDate
                        For Each rclsPeriodWeek In rclsPeriodWeeks.CollectionObj
                            If rclsPeriodWeek.WeekNumber = vlngPayWm Then
                                rdatPayDate = rclsPeriodWeek.PayDate
                                Exit For
                            End If
                        Next

                    End If

                Case Else
                    rclsPeriodMonths = New clsPeriodMonths
                    blnOK = gobjVELRERIX.TorteTecSelectPeriodMonthsForTaxYear(rlngPKTaxYear, rclsPeriodMonths)
                    If blnOK Then
                        ' For each week number lets see if there is an appropriate PayDate
                        For Each rclsPeriodMonth In rclsPeriodMonths.CollectionObj
                            If rclsPeriodMonth.MonthNumber = vlngPayWm Then
                                rdatPayDate = rclsPeriodMonth.PayDate
                                Exit For
                            End If
                        Next

                    End If

            End Select

        End If

        ' Now return the value
        GetPayDate = rdatPayDate

        rclsCompanyMonths = Nothing
        rclsCompanyMonth = Nothing
        rclsCompanyWeeks = Nothing
        rclsCompanyWeek = Nothing
        rclsCompanyTwoWeeks = Nothing
        rclsCompanyTwoWeek = Nothing
        rclsCompanyFourWeeks = Nothing
        rclsCompanyFourWeek = Nothing
        rclsPeriodMonths = Nothing
        rclsPeriodMonth = Nothing
        rclsPeriodWeeks = Nothing
        rclsPeriodWeek = Nothing

        Exit Function

' Errors whose source is "NORSAVEL" are relabelled as modMain.<procedure>, then re-raised with the
' same number and description. Every procedure here ends this way, so callers always get the error
' rather than a return value.
PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modMain." & PROCEDURE_NAME
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Inserts the Pay row held on frmMain for the current employee and returns its new key in
    ''' vlngPKPay, first creating an employee row outside QPay mode when none is stored yet. Returns
    ''' True only when the Pay insert and its read-back both succeed; rblnPayRecordExists reports
    ''' whether a pay for the same Pay At WM was already stored, and rlngPKEmployee is set only
    ''' outside QPay mode.
    ''' </summary>
    Public Function CreateTempPayRecord(ByRef vlngPKPay As Integer, _
    ByRef rlngPKEmployee As Integer, ByRef rblnPayRecordExists As Boolean) As Boolean
        ' Purpose   : Add the blank, default record to the Pay table when we first select an employee
        '             so that the currently selected employee(s) show all that employees e/ns
        '             They will be deleted when the employee is unselected. Add employee if required.

        Dim blnOK As Boolean
        Dim blnDirector As Boolean
        Dim rclsEmployees As clsEmployees
        Dim rclsPays As clsPays
        Dim rlngIndex As Long
        Dim rstrSurname As String, rstrNINumber As String
        Dim rstrMessage As String, rstrStaffNo As String
        Dim rstrCalcTypeName As String = ""
        '--- For Library Migration ---- 
        Dim vobjFrms As FormCollection
        Dim vfrmMain As frmMain

        On Error GoTo PROC_ERR

        Const PROCEDURE_NAME = "CreateTempPayRecord"

        ' frmMain is found by name among the open forms; its txtPayAtWM text, Pay object and child
        ' collections are the inputs for this and the Create functions that follow.
        vobjFrms = Application.OpenForms()
        vfrmMain = vobjFrms.Item("frmMain")

        blnOK = False
        rblnPayRecordExists = False
        rclsPays = New clsPays
        ' All Pay rows of the current employee are loaded so the requested week or month can be
        ' checked for an existing entry.
        blnOK = gobjVELRERIX.TorteTecSelectPayForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, rclsPays)

        ' 04/11/2005
        ' Check if a pay record for that Pay At Week/Month for that employee has already been entered. 
        ' If so we just exit so as not streame the data. 
        For rlngIndex = 1 To rclsPays.Count
            With rclsPays(rlngIndex)

                ' The txtPayAtWM text goes through CDbl, so non-numeric text raises an error that
                ' ends up in the handler below.
                If .TaxWM = CDbl(vfrmMain.txtPayAtWM.Text) Then
                    rblnPayRecordExists = True
                    ' In QPay mode an existing pay for that WM ends the function with False and
                    ' nothing inserted; outside QPay mode the loop is left with rlngIndex still on
                    ' the matched row so that row can be deleted next.
                    CreateTempPayRecord = False
                    ' Point 6002 UKP conversion check. If not q-pay mode we do start using this function however we must not exit here.
                    If gobjGlobalData.CurrentUser.QPayMode Then
                        Exit Function
                    Else
                        Exit For
                    End If

                End If

            End With
        Next

        ' Outside QPay mode the stored pay at the same WM is deleted, using the position kept by
        ' Exit For, and the new one is inserted in its place further down.
        If rblnPayRecordExists And Not gobjGlobalData.CurrentUser.QPayMode Then
            ' Point 6002 UKP Conversion. This was added previously NB We are not deleting anything that belongs to other employees.

            blnOK = gobjVELRERIX.TorteTecDeleteEntity("Pay", rclsPays(rlngIndex))

        End If

        ' An employee key of -1 means no stored employee yet; outside QPay mode one is created
        ' from the form's values so the new Pay row has an owner.
        If Not gobjGlobalData.CurrentUser.QPayMode And gobjGlobalData.CurrentEmployee.PKEmployee = -1 Then

            ' The entered surname, NI number, director flag, staff number and payslip message are
            ' kept across SetCyneTecDefaultEmployee and put back after it.
            rstrSurname = gobjGlobalData.CurrentEmployee.Surname
            rstrNINumber = gobjGlobalData.CurrentEmployee.NINumber
            blnDirector = gobjGlobalData.CurrentEmployee.Director
            rstrStaffNo = gobjGlobalData.CurrentEmployee.StaffNo
            rstrMessage = vfrmMain.Pay.PayslipMessage

            vfrmMain.SetCyneTecDefaultEmployee()

            vfrmMain.fraResults.Visible = True

            gobjGlobalData.CurrentEmployee.StaffNo = rstrStaffNo
            gobjGlobalData.CurrentEmployee.Surname = rstrSurname
            gobjGlobalData.CurrentEmployee.NINumber = rstrNINumber
            gobjGlobalData.CurrentEmployee.Director = blnDirector
            vfrmMain.Pay.PayslipMessage = rstrMessage

            ' The variant picks the label for a blank surname: a Pastel variant with no surname
            ' entered is saved as "Pastel Calculation", while a variant not listed leaves the
            ' label empty and gives " Calculation" with a leading space.
            Select Case gobjGlobalData.CurrentVariant.VariantType
                Case GalneRen.Payroll.Enums.VariantType.TALMEVIK
                    rstrCalcTypeName = "TALMEVIK"
                Case modEnums.qgAppVariantEnum.qgAppVariantDDPay
                    rstrCalcTypeName = "DD"
                Case GalneRen.Payroll.Enums.VariantType.Galralia
                    rstrCalcTypeName = "Galralia"
                Case GalneRen.Payroll.Enums.VariantType.Pastel
                    rstrCalcTypeName = "Pastel"
            End Select

            If gobjGlobalData.CurrentEmployee.Surname = "" Then
                gobjGlobalData.CurrentEmployee.Surname = rstrCalcTypeName & " Calculation"
            End If

            ' After the insert, the newest Employee row by received timestamp is read back and
            ' taken as the one just inserted; its key goes to rlngPKEmployee and the object
            ' replaces the current employee, so the Pay row below picks up the new key.
            If gobjVELRERIX.TorteTecInsertEntity("Employee", gobjGlobalData.CurrentEmployee) Then

                rclsEmployees = New clsEmployees
                Dim blnOK1 As Boolean = gobjVELRERIX.TorteTecSelectEntityLatest("Employee", clsQTACBL.TorteTecFieldSelectionEnum.ByDateTimeReceivedStamp, rclsEmployees)
                If blnOK1 Then
                    rlngPKEmployee = rclsEmployees(1).PKEmployee
                End If

                gobjGlobalData.CurrentEmployee = rclsEmployees(1)

            End If

        ElseIf Not gobjGlobalData.CurrentUser.QPayMode And Not gobjGlobalData.CurrentEmployee.PKEmployee = -1 Then
            ' An employee already stored just passes its key back to the caller.
            rlngPKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee
        End If

        ' FKEmployee is taken from the current employee in every mode, so in the new-employee case
        ' it carries the key read back above.
        vfrmMain.Pay.FKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee

        vfrmMain.Pay.PrintAssistantRecord = True

        blnOK = False
        ' The Pay key is found the same way as the employee key, by reading back the latest Pay
        ' row; if the insert fails blnOK stays False and vlngPKPay is left unchanged.
        If gobjVELRERIX.TorteTecInsertEntity("Pay", vfrmMain.Pay) Then
            rclsPays = New clsPays
            blnOK = gobjVELRERIX.TorteTecSelectEntityLatest("pay", clsQTACBL.TorteTecFieldSelectionEnum.ByDateTimeReceivedStamp, rclsPays)
            If blnOK Then
                vlngPKPay = rclsPays(1).PKPay
            End If

        End If
        vfrmMain = Nothing
        Return blnOK

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modMain." & PROCEDURE_NAME
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    ''' <summary>
    ''' Attaches each addition in frmMain.PayAdditions to the pay with key vlngPKPay and returns
    ''' their new keys in rlngPKPayAddition, in collection order. With no additions it returns False
    ''' and leaves the array untouched, and otherwise the result reflects only the read-back for the
    ''' last item.
    ''' </summary>
    Public Function CreateTempAdditionRecord(ByVal vlngPKPay As Integer, ByRef rlngPKPayAddition() As Integer) As Boolean

        '-------------- 18/02/2010 - Codebase hot fix ------------------------
        'Function default values
        CreateTempAdditionRecord = False
        Dim blnOK As Boolean
        Dim rclsPayAdditionDeductions As clsPayAdditionDeductions
        Dim rlngIndex As Integer
        '--- For Library Migration ---- 
        Dim vobjFrms As FormCollection
        Dim vfrmMain As frmMain

        On Error GoTo PROC_ERR

        Const PROCEDURE_NAME = "CreateTempAdditionRecord"

        vobjFrms = Application.OpenForms()
        vfrmMain = vobjFrms.Item("frmMain")

        '---------------------- 31/07/2005 Generic ------------------------------
        If vfrmMain.PayAdditions.Count > 0 Then

            ' The array is sized zero-based to the count: three additions give slots 0 to 2,
            ' filled in order through rlngIndex.
            ReDim rlngPKPayAddition(vfrmMain.PayAdditions.Count - 1)

            For Each rclsPayAdditionDeduction As clsPayAdditionDeduction In vfrmMain.PayAdditions.CollectionObj

                ' FKPay is set on the object inside frmMain's collection itself before it is
                ' inserted, linking it to the new pay row.
                rclsPayAdditionDeduction.FKPay = vlngPKPay
                blnOK = gobjVELRERIX.TorteTecInsertEntity("PayAdditionDeduction", rclsPayAdditionDeduction)

                rclsPayAdditionDeductions = New clsPayAdditionDeductions
                ' The insert result is overwritten, so only the read-back of the latest
                ' PayAdditionDeduction row decides the return value and whether a key is stored; a
                ' failed read-back leaves that slot at zero while rlngIndex still advances,
                ' keeping keys in line with item positions.
                blnOK = gobjVELRERIX.TorteTecSelectEntityLatest("PayAdditionDeduction", clsQTACBL.TorteTecFieldSelectionEnum.ByDateTimeReceivedStamp, rclsPayAdditionDeductions)
                CreateTempAdditionRecord = blnOK
                If CreateTempAdditionRecord Then
                    rlngPKPayAddition(rlngIndex) = rclsPayAdditionDeductions(1).PKPayAdditionDeduction
                End If
                rlngIndex = rlngIndex + 1
            Next

        End If

        vfrmMain = Nothing

        Exit Function

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modMain." & PROCEDURE_NAME
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    ''' <summary>
    ''' Same pattern as CreateTempAdditionRecord, applied to frmMain.PayPensionFunds: each fund is
    ''' linked to vlngPKPay, written as a PayPensionFund row, and its key is returned in
    ''' rlngPKPayPension.
    ''' </summary>
    Public Function CreateTempPensionRecord(ByVal vlngPKPay As Integer, ByRef rlngPKPayPension() As Integer) As Boolean

        '-------------- 18/02/2010 - Codebase hot fix ------------------------

        'Function default values
        CreateTempPensionRecord = False
        Dim blnOK As Boolean
        '********************************************************
        '15/07/2009 - Hot Fix 135 - New code added
        '********************************************************
        Dim rclsPayPensionFunds As clsPayPensionFunds
        Dim rlngIndex As Integer
        Dim vobjFrms As FormCollection
        Dim vfrmMain As frmMain

        On Error GoTo PROC_ERR

        Const PROCEDURE_NAME = "CreateTempPensionRecord"

        vobjFrms = Application.OpenForms()
        vfrmMain = vobjFrms.Item("frmMain")

        '---------------------- 31/07/2005 Generic ------------------------------
        If vfrmMain.PayPensionFunds.Count > 0 Then

            ReDim rlngPKPayPension(vfrmMain.PayPensionFunds.Count - 1)

            For Each rclsPayPensionFund As clsPayPensionFund In vfrmMain.PayPensionFunds.CollectionObj

                rclsPayPensionFund.FKPay = vlngPKPay

                blnOK = gobjVELRERIX.TorteTecInsertEntity("PayPensionFund", rclsPayPensionFund)

                rclsPayPensionFunds = New clsPayPensionFunds
                blnOK = gobjVELRERIX.TorteTecSelectEntityLatest("PayPensionFund", clsQTACBL.TorteTecFieldSelectionEnum.ByDateTimeReceivedStamp, rclsPayPensionFunds)

                CreateTempPensionRecord = blnOK

                If CreateTempPensionRecord Then
                    rlngPKPayPension(rlngIndex) = rclsPayPensionFunds(1).PKPayPensionFund
                End If

                rlngIndex = rlngIndex + 1

            Next


        End If

        ' This repeats the last read-back result; with no pension funds blnOK is still False, so
        ' False is returned.
        CreateTempPensionRecord = blnOK
        vfrmMain = Nothing
        Exit Function

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modMain." & PROCEDURE_NAME
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    ''' <summary>
    ''' Same pattern for frmMain.PayDeductions; deductions are written to the PayAdditionDeduction
    ''' entity just like additions, so both key arrays come from the same table.
    ''' </summary>
    Public Function CreateTempDeductionRecord(ByVal vlngPKPay As Integer, ByRef rlngPKPayDeduction() As Integer) As Boolean

        '-------------- 18/02/2010 - Codebase hot fix ------------------------

        'Function default values
        CreateTempDeductionRecord = False
        Dim blnOK As Boolean
        Dim rclsPayAdditionDeductions As clsPayAdditionDeductions
        Dim rlngIndex As Integer
        Dim vobjFrms As FormCollection
        Dim vfrmMain As frmMain

        On Error GoTo PROC_ERR

        Const PROCEDURE_NAME = "CreateTempDeductionRecord"

        vobjFrms = Application.OpenForms()
        vfrmMain = vobjFrms.Item("frmMain")

        '---------------------- 31/07/2005 Generic ------------------------------
        If vfrmMain.PayDeductions.Count > 0 Then

            ReDim rlngPKPayDeduction(vfrmMain.PayDeductions.Count - 1)

            For Each rclsPayAdditionDeduction As clsPayAdditionDeduction In vfrmMain.PayDeductions.CollectionObj

                rclsPayAdditionDeduction.FKPay = vlngPKPay

                blnOK = gobjVELRERIX.TorteTecInsertEntity("PayAdditionDeduction", rclsPayAdditionDeduction)

                rclsPayAdditionDeductions = New clsPayAdditionDeductions
                blnOK = gobjVELRERIX.TorteTecSelectEntityLatest("PayAdditionDeduction", clsQTACBL.TorteTecFieldSelectionEnum.ByDateTimeReceivedStamp, rclsPayAdditionDeductions)

                CreateTempDeductionRecord = blnOK

                If CreateTempDeductionRecord Then

                    rlngPKPayDeduction(rlngIndex) = rclsPayAdditionDeductions(1).PKPayAdditionDeduction

                End If

                rlngIndex = rlngIndex + 1
            Next

        End If

        ' With no deductions blnOK is still False here, so False is returned and the array is left
        ' untouched.
        CreateTempDeductionRecord = blnOK
        vfrmMain = Nothing
        Exit Function

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modMain." & PROCEDURE_NAME
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    '06/02/2006 Generic
    Public Function ExtractLevelsFromTag(ByVal vstrTag As String, ByRef rlngWhereLevel1Field As qgDisplayLevelsEnum, ByRef rlngWhereLevel1Value As Integer, ByRef rlngWhereLevel2Field As qgDisplayLevelsEnum, ByRef rlngWhereLevel2Value As Integer, ByRef rlngWhereLevel3Field As qgDisplayLevelsEnum, ByRef rlngWhereLevel3Value As Integer) As Boolean

        ' Purpose : Extract required levels fields/values from the Tag property
        Dim rlngCount As Integer, rlngSeperatorPosition As Integer

        On Error GoTo PROC_ERR

        Const PROCEDURE_NAME = "ExtractLevelsFromTag"

        ' Reads up to six comma-terminated integers from the tag in the order level 1 field, level
        ' 1 value, level 2 field, level 2 value, level 3 field, level 3 value; for example
        ' "2,15,3,8,1,4," gives field 2 value 15, field 3 value 8 and field 1 value 4.
        For rlngCount = 1 To (3 * 2)

            rlngSeperatorPosition = InStr(1, vstrTag, ",")

            ' A token is read only when a comma follows it; once no comma is left the remaining
            ' passes do nothing, so outputs not reached keep whatever the caller passed in and
            ' text after the last comma is not parsed.
            If rlngSeperatorPosition > 0 Then

                Select Case rlngCount
                    Case 1
                        ' CInt on a non-numeric token raises an error that goes to the handler
                        ' below.
                        rlngWhereLevel1Field = CInt(Left(vstrTag, rlngSeperatorPosition - 1))
                    Case 2
                        rlngWhereLevel1Value = CInt(Left(vstrTag, rlngSeperatorPosition - 1))
                    Case 3
                        rlngWhereLevel2Field = CInt(Left(vstrTag, rlngSeperatorPosition - 1))
                    Case 4
                        rlngWhereLevel2Value = CInt(Left(vstrTag, rlngSeperatorPosition - 1))
                    Case 5
                        rlngWhereLevel3Field = CInt(Left(vstrTag, rlngSeperatorPosition - 1))
                    Case 6
                        rlngWhereLevel3Value = CInt(Left(vstrTag, rlngSeperatorPosition - 1))
                End Select

                ' The consumed token and its comma are dropped so the next pass finds the next
                ' separator from the start of the string.
                vstrTag = Mid(vstrTag, rlngSeperatorPosition + 1)

            End If

        Next

        ' True is returned on every path that finishes; a bad tag shows up only as a raised error.
        ExtractLevelsFromTag = True

        Exit Function

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modMain." & PROCEDURE_NAME
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    '08/09/2004
    Public Function AnyLeaversInSel() As Boolean

        On Error GoTo PROC_ERR

        Const PROCEDURE_NAME = "AnyLeaversInSel"

        Dim blnOK As Boolean, rlngSeperatorPosition As Integer, rstrPath As String
        Dim rnoSelectedNode As System.Windows.Forms.TreeNode
        Dim rlngWhereLevel1Field As qgDisplayLevelsEnum
        Dim rlngWhereLevel1Value As Integer, rlngWhereLevel2Field As qgDisplayLevelsEnum
        Dim rlngWhereLevel2Value As Integer, rlngWhereLevel3Field As qgDisplayLevelsEnum
        Dim rlngWhereLevel3Value As Integer
        Dim vobjFrms As FormCollection 'For Migration 
        Dim vfrmMain As frmMain 'For Migration 
        Dim rstrKey As String 'For Migration 
        vobjFrms = Application.OpenForms()
        vfrmMain = vobjFrms.Item("frmMain")

        ' A node must be selected, since its Name decides the scope: "Com" checks the current
        ' company, "Emp" the current employee, and names starting with "Level" the employees under
        ' that level of the current company.
        rstrKey = vfrmMain.tvwCompany.SelectedNode.Name
        Select Case Left(rstrKey, 3)
            Case "Com"
                blnOK = AreEmployeesLeaversForCompany(gobjGlobalData.CurrentCompany.PKCompany)
            Case "Emp"
                blnOK = IsEmployeeLeft(gobjGlobalData.CurrentEmployee.PKEmployee)
            Case Else
                If Left(vfrmMain.tvwCompany.SelectedNode.Name, 5) = "Level" Then
                    rnoSelectedNode = vfrmMain.tvwCompany.SelectedNode
                    rlngSeperatorPosition = InStr(1, rnoSelectedNode.FullPath, "\")
                    rstrPath = Mid(rnoSelectedNode.FullPath, rlngSeperatorPosition + 1)
                    ' The level node's Tag holds the field/value pairs; the parse result is
                    ' overwritten by the next call, so only AreEmployeesLeaversForLevel decides
                    ' the answer.
                    blnOK = ExtractLevelsFromTag(rnoSelectedNode.Tag, rlngWhereLevel1Field, rlngWhereLevel1Value, rlngWhereLevel2Field, rlngWhereLevel2Value, rlngWhereLevel3Field, rlngWhereLevel3Value)

                    blnOK = AreEmployeesLeaversForLevel(rlngWhereLevel1Field, rlngWhereLevel1Value, rlngWhereLevel2Field, rlngWhereLevel2Value, rlngWhereLevel3Field, rlngWhereLevel3Value, gobjGlobalData.CurrentCompany.PKCompany)
                End If
        End Select

        ' A node name that matches none of the prefixes leaves blnOK False, so the answer is no
        ' leavers.
        AnyLeaversInSel = blnOK
        vfrmMain = Nothing 'For Migration
        Exit Function

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modMain." & PROCEDURE_NAME
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    '08/09/2004
    Private Function AreEmployeesLeaversForCompany(ByVal vlngPKCompany As Integer) As Boolean
        ' Purpose : Check if ANY of the Employees for this Company are leavers ...

        On Error GoTo PROC_ERR

        Const PROCEDURE_NAME = "UpdatePayForCompany"

        Dim blnOK As Boolean
        Dim rclsEmployeesForCompanys As clsEmployeesForCompanys
        Dim rclsEmployeeForCompany As clsEmployeesForCompany

        AreEmployeesLeaversForCompany = False
        rclsEmployeesForCompanys = New clsEmployeesForCompanys
        ' Employees are fetched for the given company with the current QPay mode flag passed to
        ' the lookup.
        blnOK = gobjVELRERIX.TorteTecSelectEmployeesForCompany(vlngPKCompany, _
         gobjGlobalData.CurrentUser.QPayMode, rclsEmployeesForCompanys)


        If blnOK Then
            For Each rclsEmployeeForCompany In rclsEmployeesForCompanys.CollectionObj

                'Checks every employee in the company. All these employees have been put into the cllection through the found in search for companies with or without the ruff on stuff.
                blnOK = IsEmployeeLeft(rclsEmployeeForCompany.PKEmployee)

                ' The scan stops at the first leaver, so True means at least one employee has
                ' left; False covers both no leavers and a failed employee lookup.
                If blnOK Then
                    Exit For
                End If
            Next rclsEmployeeForCompany

        End If

        Return blnOK

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modMain." & PROCEDURE_NAME
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

End Module
