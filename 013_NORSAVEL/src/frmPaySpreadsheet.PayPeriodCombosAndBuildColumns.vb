Imports VB = Microsoft.VisualBasic

Imports ADODB
Imports VELRERIX

Partial Friend Class frmPaySpreadsheet
    Inherits System.Windows.Forms.Form
    ' Declare variables used as properties.

    ''' <summary>
    ''' Sets only cboStart; the matching end value is set in PopulatePayWmCombos. On error the
    ''' function raises instead of returning False, so True is the only value a caller sees.
    ''' </summary>
    Public Function SetPayPeriod(ByVal vstrPayFrequency As String, ByRef rlngMostPopularPayPeriod As Integer) As Boolean
        ' Set the period combos to the most popular value for the current company/employee.
        ' Also return the most popular value
        ' 
        ' Requires: vstrPayFrequency - e.g. "Weekly", "Mnonthly" etc.
        '           rlngMostPopularPayPeriod - reference variable for most popular value for given frequency.  If 0 then
        '                                      this will relate to the current pay period that the user is entering
        ' Output:   rlngMostPopularPayPeriod - holds the most popular value (or a default value if 0)

        ' 1. Get most popular value for given pay frequency for current employee/company.
        ' 2. Validate popular value given pay frequency and set to default if invalid: or
        '       - check validity given frequency is monthly, 2-weekly or 4-weekly.
        ' 3. Set pay period combo to this value
        ' 4. (Return popular value to calling procedure)

        Dim objMain As frmMain
        Dim enmPayAction As qgPayActionEnum

        On Error GoTo PROC_ERR

        ' frmMain must be open with a node selected in tvwCompany. Otherwise the member access
        ' below fails and the error is re-raised from PROC_ERR.
        objMain = CType(System.Windows.Forms.Application.OpenForms("frmMain"), frmMain)

        ' 1. Get most popular value for given pay frequency for current employee/company.
        If LeftString(objMain.tvwCompany.SelectedNode.Name, 3) = "Emp" Then
            ' An employee node uses that employee's last pay period directly. Any other node asks
            ' for the most popular period for the frequency.
            rlngMostPopularPayPeriod = gobjGlobalData.CurrentEmployee.LastPayWM
        Else
            GetMostPopularPayPeriodForPayFreq(vstrPayFrequency, rlngMostPopularPayPeriod, enmPayAction, 0)
        End If

        ' 2. Validate popular value given pay frequency and set to default if invalid:
        Select Case vstrPayFrequency
            Case "Monthly"
                ' Monthly periods must lie in 1 to 12. Anything outside, including 0 from an empty
                ' lookup, becomes period 1.
                If rlngMostPopularPayPeriod < 1 Or rlngMostPopularPayPeriod > 12 Then
                    rlngMostPopularPayPeriod = 1 'as default set  apay frequency of 1
                End If
            Case "Weekly"
                ' Weekly has only a lower bound here, so a value such as 53 passes through
                ' unchanged.
                If rlngMostPopularPayPeriod < 1 Then
                    rlngMostPopularPayPeriod = 1 'as default set a pay frequency of 1
                End If
            Case "2-weekly"
                ' A value below 1 becomes 2, the first entry of a 2-weekly list stepped by 2.
                If rlngMostPopularPayPeriod < 1 Then
                    rlngMostPopularPayPeriod = 2 'as default set a pay frequency of 2
                End If
                ' Detects an odd period by looking for a decimal point in the text of the
                ' quotient. For example, 26 / 2 = 13 is kept, while 25 / 2 = 12.5 is reset to 2.
                ' This keeps the value on the even entries the 2-weekly combo holds.
                If InStr(rlngMostPopularPayPeriod / 2, ".") <> 0 Then
                    rlngMostPopularPayPeriod = 2
                End If
            Case "4-weekly"
                If rlngMostPopularPayPeriod < 1 Then
                    rlngMostPopularPayPeriod = 4
                End If
                ' Same test for multiples of 4. For example, 52 / 4 = 13 is kept, while 50 / 4 =
                ' 12.5 is reset to 4.
                If InStr(rlngMostPopularPayPeriod / 4, ".") <> 0 Then
                    rlngMostPopularPayPeriod = 4
                End If
        End Select

        ' 3. Set pay period combo to this value
        Me.cboStart.Text = CStr(rlngMostPopularPayPeriod)

        ' 4. Return popular value to calling procedure
        SetPayPeriod = True

PROC_EXIT:

        objMain = Nothing
        Exit Function

PROC_ERR:

        ' The source is renamed only for errors raised in this assembly, so errors from other
        ' components keep their own source. The error is then re-raised to the caller.
        If Err.Source = My.Application.Info.AssemblyName Then Err.Source = "frmPaySpreadsheet.SetPayPeriod"
        Err.Raise(Err.Number, Err.Source, Err.Description, Nothing, Nothing)

    End Function


    ''' <summary>
    ''' Expects the combos to be filled already by PopulateStartEndPeriods, because the 12-item
    ''' check below reads cboEnd.Items.
    ''' </summary>
    Public Function PopulatePayWmCombos() As Boolean
        ' Purpose : Gets most popular value for current employee/pay frequency and sets payperiod to newest pay wm.

        ' 1.  Get most popular pay period for this pay frequency (eg 26 for 2-weekly frequency etc.)
        ' 2.  Max pay period number should be removed (read from last) from table of pay period specifications for combos (eg if there are 26
        '     pay periods for 2-weekly frequency then period number - the first digit retrieved from the table - should not exceed 2 (which
        '           has to be subsequently divided by 2 retrieving 26).
        ' 3.  Pass most recent period
        ' 4.  Set newest pay period to start and end combos via SetPayPeriod procedure

        Dim objClsLUPayFrequencys As clsLUPayFrequencys
        Dim lngMostPopularPayPeriod As System.Int32
        Dim lngPayFrequency As Integer
        Dim objMain As frmMain
        Dim blnOK As Boolean

        On Error GoTo PROC_ERR

        objMain = CType(System.Windows.Forms.Application.OpenForms("frmMain"), frmMain)

        blnOK = False

        ' 1. Get most popular pay period for this pay frequency
        If LeftString(objMain.tvwCompany.SelectedNode.Name, 3) = "Emp" Then
            ' An employee node uses the employee's own pay frequency. Any other node uses the
            ' company's.
            lngPayFrequency = (gobjGlobalData.CurrentEmployee.FKLUPayFrequency)
        Else
            lngPayFrequency = (gobjGlobalData.CurrentCompany.FKLUPayFrequency)
        End If

        objClsLUPayFrequencys = New clsLUPayFrequencys
        If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", lngPayFrequency, objClsLUPayFrequencys) Then
            ' Item(1) is the first entry of the lookup result. If the lookup fails,
            ' lngMostPopularPayPeriod stays 0 and cboEnd falls back to "1" below.
            Call SetPayPeriod(objClsLUPayFrequencys.Item(1).PayFrequency, lngMostPopularPayPeriod)
        End If

        ' 2.  Max pay period number should be removed (read from last) from table of pay period specifications for combos (eg if there are 26
        '     pay periods for 2-weekly frequency then period number - the first digit retrieved from the table - should not exceed 2 (which
        '           has to be subsequently divided by 2 retrieving 26).
        ' 3.  Pass most recent period
        ' 4.  Set newest pay period to start and end combos
        If lngMostPopularPayPeriod > 0 Then
            ' A 12-item end list is the monthly list. A period above 12 cannot be shown in it, so
            ' the end defaults to 1. For example, weekly period 40 becomes "1".
            If cboEnd.Items.Count = 12 And lngMostPopularPayPeriod > 12 Then
                Me.cboEnd.Text = "1"
            Else
                Me.cboEnd.Text = CStr(lngMostPopularPayPeriod)
            End If
        Else
            Me.cboEnd.Text = "1"
        End If

PROC_EXIT:

        objMain = Nothing
        Exit Function

PROC_ERR:

        If Err.Source = My.Application.Info.AssemblyName Then Err.Source = "frmPaySpreadsheet.PopulatePayWmCombos"
        Err.Raise(Err.Number, Err.Source, Err.Description, Nothing, Nothing)

    End Function

    Public Function PopulateStartEndPeriods(ByVal iStep As Short, ByVal iTimePeriod As Short) As String
        '****************************************************************************
        'Purpose: Each cbo (start and end) is set to blank and the items in the drop
        '         down(s) are removed.  The values are then added to the drop down(s).
        '
        'Comment: iStep is an increment amount (the values are then stepped by this
        '         amount). iTimePeriod is the last period number that is added.
        '****************************************************************************

        Dim iPeriodNo As Short

        On Error GoTo PROC_ERR

        'Populate combos with correct frequency
        Me.cboStart.Items.Clear()
        Me.cboEnd.Items.Clear()

        ' iStep must be positive. A step of 0 never ends the loop, and a negative step adds
        ' nothing. Values run iStep, 2*iStep and so on up to iTimePeriod. For example, step 2 to
        ' 52 gives 2, 4 … 52 (26 items). Step 4 to 50 stops at 48.
        For iPeriodNo = iStep To iTimePeriod Step iStep

            ' Str puts a leading space before positive numbers. LTrim strips it so the item text
            ' matches the CStr values later written to .Text.
            Me.cboStart.Items.Add(LTrim(Str(iPeriodNo)))
            Me.cboEnd.Items.Add(LTrim(Str(iPeriodNo)))

        Next

PROC_EXIT:
        Exit Function

PROC_ERR:

        If Err.Source = My.Application.Info.AssemblyName Then Err.Source = "frmPaySpreadsheet.PopulateStartEndPeriods"
        Err.Raise(Err.Number, Err.Source, Err.Description, Nothing, Nothing)

    End Function

    ''' <summary>
    ''' rrstPay is always replaced by a new read-only recordset. Whatever the caller passed in is
    ''' not reused. The result is that of TorteTecSelectRecordset.
    ''' </summary>
    Public Function BuildrstPay(ByRef rrstPay As Recordset, ByVal vlngPKCompany As Integer) As Boolean
        '*******************************************************************************
        'Purpose: Builds the SQL in order to retrieve PAY
        '         records for the current paper spreadsheet report
        '
        'Output : Saves original data from the database into rrstPay;
        '         parameter passed int is expected to be empty; and the function
        '         returns True if a records have been loaded into rrstPay.
        'Writes : rrstPay - added
        '
        'Ref.   : HRPRO-718
        '*******************************************************************************

        Dim strSQL As String
        Dim strWhereSQL As String
        Dim strOrderBySQL As String

        On Error GoTo SUB_ERR

        BuildrstPay = False
        strWhereSQL = ""
        strOrderBySQL = ""
        
        gObjReportValues.CompanyId = vlngPKCompany

        strSQL = GetSQL("qryPaySS", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure) 'HRPRO-718

        ' The employee-only and company-wide reports differ only in this first clause. The
        ' remaining clauses are shared.
        If EmployeeOnly Then
            BuildWhereSQL(strWhereSQL, "01", strSQL)
        Else
            BuildWhereSQL(strWhereSQL, "18", strSQL)
        End If

        BuildWhereSQL(strWhereSQL, "03", strSQL)
        BuildWhereSQL(strWhereSQL, "02", strSQL)
        BuildWhereSQL(strWhereSQL, "06", strSQL)
        BuildWhereSQL(strWhereSQL, "41", strSQL)
        BuildWhereSQL(strWhereSQL, "35", strSQL)

        ' The configuration decides which of two date clauses filters the pay records.
        If gobjGlobalData.CurrentConfiguration.UseSystemDate Then
            BuildWhereSQL(strWhereSQL, "67", strSQL)

        Else
            BuildWhereSQL(strWhereSQL, "04", strSQL)
        End If

        ' Sorting by staff name takes precedence over staff number when both are set.
        If (gobjGlobalData.CurrentCompany.SortByStaffName = True) Then
            strOrderBySQL = " ORDER BY strSurname,strForenames"
        Else
            If (gobjGlobalData.CurrentCompany.SortByStaffNumber = True) Then
                strOrderBySQL = " ORDER BY strStaffNo"
            End If
        End If

        If gobjGlobalData.CurrentCompany.SortByCurrentTaxPeriod Then
            ' lngPayWM is added as a secondary key after the name or staff-number order chosen
            ' above, or as the only key when neither is chosen.
            If Len(strOrderBySQL) > 0 Then
                strOrderBySQL = strOrderBySQL & " ,lngPayWM"
            Else
                strOrderBySQL = " ORDER BY lngPayWM"
            End If
        End If

        ' The WHERE clauses must come before ORDER BY.
        strSQL = strSQL & strWhereSQL & strOrderBySQL
        rrstPay = New Recordset
        rrstPay.LockType = LockTypeEnum.adLockReadOnly
        BuildrstPay = gobjVELRERIX.TorteTecSelectRecordset(strSQL, rrstPay, LockTypeEnum.adLockReadOnly)

SUB_EXIT:

        Exit Function

SUB_ERR:

        ' Only errors whose source is "NORSAVEL" (any case) are renamed to this method. Others
        ' keep their source when re-raised.
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmPaySpreadsheet.BuildrstPay"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description, Nothing, Nothing)
    End Function

    Public Function BuildOneSpreadsheetAdditions(ByRef rstrAdditions As String, ByVal vlngPKPay As Integer, ByRef rdblAdditionValues As Double) As Boolean
        '*******************************************************************************
        'Purpose: Builds the SQL in order to retrieve only added/deducted
        '         records for the current pay record.
        '
        'Output : Adds the amounts of the retrieved records to rdblAdditionValues
        'Writes : rdblAdditionValues - added
        '
        'Ref.   : HRPRO-718
        '*******************************************************************************

        Dim rrstPayAdditionDeductions As Recordset
        Dim strWherePayAdditionDeductionSQL As String
        Dim strSQL As String

        On Error GoTo SUB_ERR

        BuildOneSpreadsheetAdditions = False
        strWherePayAdditionDeductionSQL = ""

        gObjReportValues.FKPay = vlngPKPay
        strSQL = GetSQL("qryPayAdditionDeductionSS", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure) 'HRPRO-718

        BuildWhereSQL(strWherePayAdditionDeductionSQL, "44", strSQL) 'cmbHistoricalAdditions, cmbHistoricalDeductions
        BuildWhereSQL(strWherePayAdditionDeductionSQL, "61", strSQL) '1 added/2 deducted
        strSQL = strSQL & strWherePayAdditionDeductionSQL

        rrstPayAdditionDeductions = New Recordset
        rrstPayAdditionDeductions.LockType = LockTypeEnum.adLockReadOnly
        BuildOneSpreadsheetAdditions = gobjVELRERIX.TorteTecSelectRecordset(strSQL, rrstPayAdditionDeductions, LockTypeEnum.adLockReadOnly)

        ' rdblAdditionValues is added to, never reset here. The caller must zero it between pay
        ' records. With no rows the total is left unchanged.
        If rrstPayAdditionDeductions.RecordCount > 0 Then

            rrstPayAdditionDeductions.MoveFirst()

            Do While rrstPayAdditionDeductions.EOF = False

                ' The running total goes through FormatString with a two-decimal mask after every
                ' row. Any rounding therefore happens per row, and the text is converted back to
                ' Double on assignment.
                rdblAdditionValues = FormatString(CStr(rdblAdditionValues + rrstPayAdditionDeductions.Fields("dblAmount").Value), "################0.00")
                rrstPayAdditionDeductions.MoveNext()

            Loop

        End If

SUB_EXIT:

        Exit Function

SUB_ERR:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmPaySpreadsheet.BuildOneSpreadsheetAdditions"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description, Nothing, Nothing)
    End Function

    Public Function BuildAEOs(ByRef rstrAEOs As String, ByVal vlngPKPay As Integer) As Boolean
        '********************************************************************************
        ' Procedure : BuildAEOs
        '
        ' Purpose   : Get the Additional Earnings Order total from the PAY table for this employee
        '             except for the currently selected payrun and add it to the opening balance.
        '
        '********************************************************************************

        Dim dblAEOs As Double
        Dim rrstPay As Recordset
        Dim strSQLMain As String
        Dim strWhereMainSQL As String

        On Error GoTo PROC_ERR

        BuildAEOs = False
        strWhereMainSQL = ""

        ' Unlike the additions and deductions totals, this total starts at 0 on every call.
        dblAEOs = 0

        gObjReportValues.FKPay = vlngPKPay
        strSQLMain = GetSQL("qryPayAEOSS", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure) 'HRPRO-718

        BuildWhereSQL(strWhereMainSQL, "45", strSQLMain)

        strSQLMain = strSQLMain & strWhereMainSQL

        rrstPay = New Recordset
        rrstPay.LockType = LockTypeEnum.adLockReadOnly
        BuildAEOs = gobjVELRERIX.TorteTecSelectRecordset(strSQLMain, rrstPay, LockTypeEnum.adLockReadOnly)

        If rrstPay.RecordCount > 0 Then

            rrstPay.MoveFirst()

            Do While rrstPay.EOF = False

                dblAEOs = dblAEOs + rrstPay.Fields("dblAmount").Value
                rrstPay.MoveNext()

            Loop

        End If

        ' Always assigned, so no rows gives "0.00".
        rstrAEOs = FormatString(CStr(dblAEOs), "0.00")

PROC_EXIT:

        Exit Function

PROC_ERR:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmPaySpreadsheet.BuildAEOs"
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description, Nothing, Nothing)

    End Function

    Public Function BuildHoliday(ByRef rstrHolidays As String, ByVal vlngPKPay As Integer) As Boolean
        '******************************************************************************
        'Purpose: Get the Holiday Pay Entitlement total from the PAY table for this employee
        '         except for the currently selected payrun and add it to the opening balance.
        '
        'Returns: rstrHolidays - holiday taken, accrued and adjustment, separated by comma
        '******************************************************************************

        Dim dblHolidayAdjust As Double

        Dim rrstPay As Recordset
        Dim strSQLMain As String
        Dim strWhereMainSQL As String
        Dim dblHolidayAccrued As Double
        Dim dblhalidayTaken As Double

        On Error GoTo PROC_ERR

        BuildHoliday = False
        strWhereMainSQL = ""

        dblHolidayAdjust = 0
        dblHolidayAccrued = 0 'Bug2541
        dblhalidayTaken = 0 'Bug2541

        gObjReportValues.FKPay = vlngPKPay
        strSQLMain = GetSQL("qryPayHolidaySS", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure) 'HRPRO-718

        BuildWhereSQL(strWhereMainSQL, "143", strSQLMain) 'cmbCarriedBack

        strSQLMain = strSQLMain & strWhereMainSQL

        rrstPay = New Recordset
        rrstPay.LockType = LockTypeEnum.adLockReadOnly
        BuildHoliday = gobjVELRERIX.TorteTecSelectRecordset(strSQLMain, rrstPay, LockTypeEnum.adLockReadOnly)

        If rrstPay.RecordCount > 0 Then 'Bug2541

            rrstPay.MoveFirst()

            Do While rrstPay.EOF = False

                dblHolidayAccrued = dblHolidayAccrued + rrstPay.Fields("dblHolidayPayCreditsAccruedThisPeriod").Value 'Bug2541
                dblhalidayTaken = dblhalidayTaken + rrstPay.Fields("dblHolidayPayCreditsTaken").Value 'Bug2541
                dblHolidayAdjust = dblHolidayAdjust + rrstPay.Fields("dblHolidayCreditsAdjustment").Value
                rrstPay.MoveNext()

            Loop

        End If

        ' The order is taken, accrued, adjustment, which is not the order the variables are
        ' declared in. Readers of this string must split it in that order. For example: "3,1.5,0".
        rstrHolidays = CStr(dblhalidayTaken) & "," & CStr(dblHolidayAccrued) & "," & CStr(dblHolidayAdjust) 'Bug2541

PROC_EXIT:

        Exit Function

PROC_ERR:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmPaySpreadsheet.BuildHoliday"
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description, Nothing, Nothing)

    End Function

    Public Function BuildPensions(ByRef rstrPensions As String, ByVal vlngPKPay As Integer, ByRef rcolPensionfunds As clsPensionFunds, vcolPens As Collection) As Boolean
        '********************************************************************************
        'Description:   Retrieves the pension values of the current pay record and
        '               appends the totals for each pension column to rstrPensions.
        'Output:- True if records were retrieved, False otherwise
        '********************************************************************************

        Dim iLoop As Integer
        Dim rrstPay As Recordset
        Dim strSQLMain As String
        Dim strWhereMainSQL As String
        Dim arrtotalPensions() As Double


        On Error GoTo PROC_ERR

        BuildPensions = False
        strWhereMainSQL = ""

        gObjReportValues.FKPay = vlngPKPay
        strSQLMain = GetSQL("qryPayPensionSS", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure) 'HRPRO-718

        BuildWhereSQL(strWhereMainSQL, "63", strSQLMain)

        strSQLMain = strSQLMain & strWhereMainSQL

        rrstPay = New Recordset
        rrstPay.LockType = LockTypeEnum.adLockReadOnly
        BuildPensions = gobjVELRERIX.TorteTecSelectRecordset(strSQLMain, rrstPay, LockTypeEnum.adLockReadOnly)

        If rrstPay.RecordCount > 0 Then

            rrstPay.MoveFirst()

            ' Gives indexes 0 to Count. Only 1 to Count are read below, one slot per header in
            ' vcolPens.
            ReDim arrtotalPensions(vcolPens.Count)

            Do While rrstPay.EOF = False

                Call ReturnPensionValue(vcolPens, arrtotalPensions, CDbl(rrstPay.Fields("dblMPEE").Value), CDbl(rrstPay.Fields("dblMPER").Value), CStr(rrstPay.Fields("strPensionFundName").Value), CDbl(rrstPay.Fields("dblEmpAVCValue").Value))

                rrstPay.MoveNext()

            Loop

            For iLoop = 1 To vcolPens.Count

                ' rstrPensions is appended to, so the caller passes an empty string. Any earlier
                ' text would end up inside the row.
                rstrPensions = rstrPensions & FormatString(CStr(arrtotalPensions(iLoop)), "0.00") & ","

            Next

            ' The row starts with a comma so it can be joined directly after the preceding CSV
            ' fields. For example, 3 columns give ",12.00,0.00,3.50".
            If Len(rstrPensions) > 0 Then
                'Remember to remove surplus comma from the end of the string
                rstrPensions = "," & LeftString(rstrPensions, Len(rstrPensions) - 1)
            Else
                rstrPensions = ""
            End If

        Else

            For iLoop = 1 To vcolPens.Count
                rstrPensions = rstrPensions & "0.00,"
            Next iLoop

            ' With no pension rows, the same number of "0.00" columns is written so every CSV row
            ' keeps the header's column count. With no pension columns the string stays as passed.
            If Len(rstrPensions) > 0 Then
                rstrPensions = "," & LeftString(rstrPensions, Len(rstrPensions) - 1)
            End If

        End If

        rrstPay.Close()

PROC_EXIT:

        Exit Function

PROC_ERR:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmPaySpreadsheet.BuildPensions"
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description, Nothing, Nothing)

    End Function

    Public Function BuildOneSpreadsheetPensions(ByRef rstrDeductions As String, ByVal vlngPKPay As Integer, ByRef dblPensionEE As Double, ByRef dblPensionER As Double, ByRef rdblEmpAVCValue As Double) As Boolean
        '******************************************************************************
        'Description:   Retrieves the pension values of the current pay record and
        '               adds them to the EE, ER and EE AVC totals.
        'Output:- True if records were retrieved, False otherwise
        '******************************************************************************

        Dim rrstPay As Recordset
        Dim strSQLMain As String
        Dim strWhereMainSQL As String

        On Error GoTo PROC_ERR

        BuildOneSpreadsheetPensions = False
        strWhereMainSQL = ""

        gObjReportValues.FKPay = vlngPKPay
        strSQLMain = GetSQL("qryPayPensionSS", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure) 'HRPRO-718

        BuildWhereSQL(strWhereMainSQL, "63", strSQLMain)

        strSQLMain = strSQLMain & strWhereMainSQL

        rrstPay = New Recordset
        rrstPay.LockType = LockTypeEnum.adLockReadOnly
        BuildOneSpreadsheetPensions = gobjVELRERIX.TorteTecSelectRecordset(strSQLMain, rrstPay, LockTypeEnum.adLockReadOnly)

        ' The three ByRef totals accumulate across calls. They are never reset here.
        If rrstPay.RecordCount > 0 Then

            rrstPay.MoveFirst()

            Do While rrstPay.EOF = False

                dblPensionEE = CDbl(dblPensionEE + rrstPay.Fields("dblMPEE").Value)
                dblPensionER = CDbl(dblPensionER + rrstPay.Fields("dblMPER").Value)
                rdblEmpAVCValue = CDbl(rdblEmpAVCValue + rrstPay.Fields("dblEmpAVCValue").Value)

                rrstPay.MoveNext()

            Loop

        End If

PROC_EXIT:

        Exit Function

PROC_ERR:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmPaySpreadsheet.BuildOneSpreadsheetPensions"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description, Nothing, Nothing)

    End Function

    Public Function BuildOneSpreadsheetDeductions(ByRef rstrDeductions As String, ByVal vlngPKPay As Integer, ByRef dblDeductionValues As Double) As Boolean
        '********************************************************************************
        'Description: Retrieves the deducted records of the current pay record and
        '             adds their amounts to dblDeductionValues.
        '********************************************************************************

        Dim rrstPayAdditionDeductions As Recordset
        Dim strWherePayAdditionDeductionSQL As String
        Dim strSQL As String

        On Error GoTo PROC_ERR

        BuildOneSpreadsheetDeductions = False
        strWherePayAdditionDeductionSQL = ""

        gObjReportValues.FKPay = vlngPKPay
        strSQL = GetSQL("qryPayAdditionDeductionSS", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure) 'HRPRO-718

        BuildWhereSQL(strWherePayAdditionDeductionSQL, "44", strSQL) 'cmbHistoricalAdditions, cmbHistoricalDeductions
        ' Uses the same stored query as the additions. Only this clause differs ("62" here, "61"
        ' for additions).
        BuildWhereSQL(strWherePayAdditionDeductionSQL, "62", strSQL) '1 added/2 deducted
        strSQL = strSQL & strWherePayAdditionDeductionSQL
        rrstPayAdditionDeductions = New Recordset
        rrstPayAdditionDeductions.LockType = LockTypeEnum.adLockReadOnly
        BuildOneSpreadsheetDeductions = gobjVELRERIX.TorteTecSelectRecordset(strSQL, rrstPayAdditionDeductions, LockTypeEnum.adLockReadOnly)

        If rrstPayAdditionDeductions.RecordCount > 0 Then

            rrstPayAdditionDeductions.MoveFirst()

            Do While rrstPayAdditionDeductions.EOF = False

                dblDeductionValues = CDbl(dblDeductionValues + rrstPayAdditionDeductions.Fields("dblAmount").Value)
                rrstPayAdditionDeductions.MoveNext()

            Loop

        End If

PROC_EXIT:

        Exit Function

PROC_ERR:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmPaySpreadsheet.BuildOneSpreadsheetDeductions"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description, Nothing, Nothing)

    End Function

    Public Function BuildAdditionCol(ByRef rcolAdds As Collection, ByRef rcolAdditions As clsAdditionDeductions) As Boolean
        'Purpose:  Populates an empty collection with relevant additions header values based on parameter array
        'Inputs:   rcolAdds - empty collection
        '          rarrAdditions - parameter array to hold all additions linked to payroll
        'Requires: Amends to Additions table to be reflected on _Default collection.

        Dim objAddDed As clsAdditionDeduction

        On Error GoTo PROC_ERR

        ' A new collection replaces whatever the caller passed, so earlier headers are discarded.
        rcolAdds = New Collection

        For Each objAddDed In rcolAdditions.CollectionObj
            'Replace any commas that occur in the name of the additions or deductions with
            'empty string so that the CSV format for the spreadsheets works properly.
            'Fault 2083
            rcolAdds.Add(Replace(objAddDed.Description, ",", ""))

            If objAddDed.GrossUp = True Then
                ' A gross-up addition produces a second header column. The value row must supply a
                ' value for it in the same position.
                rcolAdds.Add(Replace(objAddDed.Description & " (Gross)", ",", ""))
            End If

        Next

PROC_EXIT:

        Exit Function

PROC_ERR:

        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmPaySpreadsheet.BuildAdditionCol"
        Err.Raise(Err.Number, Err.Source, Err.Description, Nothing, Nothing)
    End Function

    Public Function BuildPensionCol(ByRef rcolPens As Collection, ByRef rcolPensionfunds As clsPensionFunds) As Boolean
        'Purpose:  Populates an empty collection with relevant pension header values based on parameter collection
        'Inputs:   rcolPens - collection
        '          rcolPensionfunds - collection of pension funds linked to payroll
        'Requires: Amends to Pension fund table to be reflected in _Default collection.

        Dim objPens As clsPensionFund

        On Error GoTo PROC_ERR

        rcolPens = New Collection

        For Each objPens In rcolPensionfunds.CollectionObj
            'Replace any commas that occur in the name of the additions or deductions with
            'empty string so that the CSV format for the spreadsheets works properly.
            'Fault 2083
            rcolPens.Add(Replace(objPens.PensionFundName, ",", "") & " EE")
            ' Each fund yields three headers in the order EE, AVC EE, ER. For example, 2 funds
            ' give 6 columns, and vcolPens.Count sizes the pension totals in BuildPensions.
            rcolPens.Add(Replace(objPens.PensionFundName, ",", "") & " AVC EE")
            rcolPens.Add(Replace(objPens.PensionFundName, ",", "") & " ER")
        Next

PROC_EXIT:

        Exit Function

PROC_ERR:

        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmPaySpreadsheet.BuildPensionCol"
        Err.Raise(Err.Number, Err.Source, Err.Description, Nothing, Nothing)
    End Function

    Public Function BuildDeductionCol(ByRef rcolDeds As Collection, ByRef rcolDeductions As clsAdditionDeductions) As Boolean
        'Purpose:  Populates an empty collection with relevant deductions header values based on parameter array
        'Inputs:   rcolDeds - empty collection
        '          rcolDeductions - collection of Deductions linked to payroll
        'Requires: Amends to Deductions table to be reflected in _Default collection.

        Dim objAddDed As clsAdditionDeduction

        On Error GoTo PROC_ERR

        ' A new collection replaces whatever the caller passed. Each deduction yields one header,
        ' with no gross column.
        rcolDeds = New Collection

        For Each objAddDed In rcolDeductions.CollectionObj
            'Replace any commas that occur in the name of the additions or deductions with
            'empty string so that the CSV format for the spreadsheets works properly.
            'Fault 2083
            rcolDeds.Add(Replace(objAddDed.Description, ",", ""))
        Next

PROC_EXIT:

        Exit Function

PROC_ERR:

        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmPaySpreadsheet.BuildDeductionCol"
        Err.Raise(Err.Number, Err.Source, Err.Description, Nothing, Nothing)
    End Function

End Class
