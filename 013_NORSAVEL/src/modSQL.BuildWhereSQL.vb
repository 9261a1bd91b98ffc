' Appends to rstrWhere the SQL filter text for one numbered filter code. It reads the user's
' report choices from gObjReportValues and a few settings from gobjGlobalData and the main form's
' tax-year box. Most cases hand a value, a field type, a column name and a comparison word
' (bcword) to BuildSQLWhereCondition; others write SQL text directly, replace rstrWhere outright,
' or pass the text on to IRRemittancePrepSQL. A caller builds a full clause by calling once per
' code on the same rstrWhere, so the order of those calls shapes the final text. When vstrSQl
' already holds HAVING, a leading WHERE is rewritten into AND, and runtime errors are re-raised
' with this method's name as their source.
Option Strict On

Partial Module modSQL

    ''' <summary>
    ''' Returns True only where a case sets blnResult, so the result does not always show whether
    ''' rstrWhere changed. Cases such as "06", "10", "12" and "16" add conditions yet return False,
    ''' and an unmatched or empty case returns False with rstrWhere unchanged apart from the HAVING
    ''' rewrite at the end. vstrSQl is read only as text to search for HAVING, except that case
    ''' "137" passes it on when it calls this method again.
    ''' </summary>
    Function BuildWhereSQL(ByRef rstrWhere As String, ByVal vstrCode As String, ByVal vstrSQl As Object) As Boolean

        Dim blnResult As Boolean
        ' Comparison word handed to BuildSQLWhereCondition: empty for the plain form, otherwise
        ' "Not", "Between", "In"/"IN", ">", ">=" or "<=". It starts empty on every call. Cases
        ' that need the plain form again after a negation clear it explicitly, as "91", "94" and
        ' "102" do.
        Dim bcword As String = ""
        Dim strPaymentMethod As String = ""
        ' strPeriodField and strOtherPeriodField are set only by case "48", which picks one of two
        ' BACS query columns for each.
        Dim strPeriodField As String = ""
        Dim strReportName As String
        Dim strOtherPeriodField As String = ""
        ' Despite the prefix these are strings. Cases "13" and "111" build them and paste them
        ' inside CAST(... AS DATETIME).
        Dim dteStartDate As String = ""
        Dim dteEndDate As String = ""
        ' Filled only by case "66". It stays 0 for any pay frequency other than Weekly, 2-weekly
        ' and 4-weekly.
        Dim lngNoOfWeeksInTaxYear As Int32

        ' Any runtime error in the body jumps to PROC_ERR, which re-raises it, so the caller
        ' always sees the failure.
        On Error GoTo PROC_ERR
        ' Every case reads the shared gObjReportValues object. Cases "110" and "137" also write to
        ' it, and those changes outlive this call.
        With gObjReportValues
            ' Codes are compared as strings, so "01" and "1" are different codes. An unlisted code
            ' falls to Case Else and adds nothing.
            Select Case vstrCode
                Case "01"                                           ' Employee
                    ' An EmployeeId of 0 or less means no employee was chosen, so no filter is
                    ' added and False is returned.
                    If .EmployeeId > 0 Then
                        BuildSQLWhereCondition(CStr(.EmployeeId), qgFieldValueType.qgNumberField, "tblEmployee.lngPKEmployee", rstrWhere, bcword, "")
                        blnResult = True
                    End If
                Case "29"
                    ' Department, division and location each skip their filter when the key is -1
                    ' or 0, so any mix of the three may appear. They test the UNION1 alias, while
                    ' the employee test uses NOMATCH.
                    If Not .PKDepartment = -1 And Not .PKDepartment = 0 Then
                        BuildSQLWhereCondition(CStr(.PKDepartment), qgFieldValueType.qgNumberField, "UNION1.lngFKDepartment", rstrWhere, bcword, "")
                    End If
                    If Not .PKDivision = -1 And Not .PKDivision = 0 Then
                        BuildSQLWhereCondition(CStr(.PKDivision), qgFieldValueType.qgNumberField, "UNION1.lngFKDivision", rstrWhere, bcword, "")
                    End If
                    If Not .PKLocation = -1 And Not .PKLocation = 0 Then
                        BuildSQLWhereCondition(CStr(.PKLocation), qgFieldValueType.qgNumberField, "UNION1.lngFKLocation", rstrWhere, bcword, "")
                    End If
                    If .EmployeeId > 0 Then
                        BuildSQLWhereCondition(CStr(.EmployeeId), qgFieldValueType.qgNumberField, "NOMATCH.lngFKEmployee", rstrWhere, bcword, "")
                    End If
                    ' The NI code exclusion is always added, even when none of the optional
                    ' filters above applied, which is why this case always returns True.
                    bcword = "Not"
                    BuildSQLWhereCondition("0", qgFieldValueType.qgNumberField, "NOMATCH.lngFKLUNICode", rstrWhere, bcword, "")
                    blnResult = True
                Case "30"
                    ' Replaces whatever rstrWhere held with a HAVING clause, so the conditions
                    ' below filter grouped rows and text from earlier codes is discarded.
                    rstrWhere = " HAVING "
                    If .EmployeeId > 0 Then
                        BuildSQLWhereCondition(CStr(.EmployeeId), qgFieldValueType.qgNumberField, "tblPay.lngFKEmployee", rstrWhere, bcword, "")
                    End If
                    If Not .PKDepartment = -1 And Not .PKDepartment = 0 Then
                        BuildSQLWhereCondition(CStr(.PKDepartment), qgFieldValueType.qgNumberField, "tblemployee.lngFKDepartment", rstrWhere, bcword, "")
                    End If
                    If Not .PKDivision = -1 And Not .PKDivision = 0 Then
                        BuildSQLWhereCondition(CStr(.PKDivision), qgFieldValueType.qgNumberField, "tblemployee.lngFKDivision", rstrWhere, bcword, "")
                    End If
                    If Not .PKLocation = -1 And Not .PKLocation = 0 Then
                        BuildSQLWhereCondition(CStr(.PKLocation), qgFieldValueType.qgNumberField, "tblemployee.lngFKLocation", rstrWhere, bcword, "")
                    End If
                    ' Matches the QPay mode of the current employee in gobjGlobalData, so the
                    ' filter follows whichever employee is current rather than anything in the
                    ' report selection.
                    If gobjGlobalData.CurrentEmployee.QPayMode Then
                        BuildSQLWhereCondition(CStr(1), qgFieldValueType.qgBooleanField, "tblEmployee.blnQPayMode", rstrWhere, bcword, "")
                    Else
                        BuildSQLWhereCondition(CStr(0), qgFieldValueType.qgBooleanField, "tblEmployee.blnQPayMode", rstrWhere, bcword, "")
                    End If
                    ' Both exclusions are always added: NI code key 0 and pay status 4.
                    bcword = "Not"
                    BuildSQLWhereCondition("0", qgFieldValueType.qgNumberField, "tblPayNI.lngFKLUNICode", rstrWhere, bcword, "")
                    bcword = "Not"
                    BuildSQLWhereCondition("4", qgFieldValueType.qgNumberField, "tblPay.lngPayStatus", rstrWhere, bcword, "")
                    blnResult = True
                ' Cases "144", "02" and "32" test the same CompanyId against different columns:
                ' the employee's company, the company key and the NOMATCH alias. A CompanyId of 0
                ' or less adds nothing and returns False.
                Case "144"
                    If .CompanyId > 0 Then
                        BuildSQLWhereCondition(CStr(.CompanyId), qgFieldValueType.qgNumberField, "tblEmployee.lngFKCompany", rstrWhere, bcword, "")
                        blnResult = True
                    End If
                Case "02"
                    If .CompanyId > 0 Then
                        BuildSQLWhereCondition(CStr(.CompanyId), qgFieldValueType.qgNumberField, "tblCompany.lngPKCompany", rstrWhere, bcword, "")
                        blnResult = True
                    End If
                Case "32"
                    If .CompanyId > 0 Then
                        BuildSQLWhereCondition(CStr(.CompanyId), qgFieldValueType.qgNumberField, "NOMATCH.lngPKCompany", rstrWhere, bcword, "")
                        blnResult = True
                    End If
                Case "03"
                    ' An empty PayFrequency adds nothing. "Monthly" widens to a bracketed OR group
                    ' of Monthly, Quarterly, Half-Yearly and Annual, and any other value is
                    ' matched on its own.
                    If .PayFrequency <> "" Then
                        If .PayFrequency = "Monthly" Then
                            ' The opening bracket rides at the front of the first column name and
                            ' is closed by the ")" appended after the Annual term, so the four OR
                            ' terms combine into one condition against the rest of the clause.
                            BuildSQLWhereCondition("Monthly", qgFieldValueType.qgstringField, "(tblLUPayFrequency.strPayFrequency", rstrWhere, bcword, "")
                            rstrWhere = rstrWhere & " OR "
                            BuildSQLWhereCondition("Quarterly", qgFieldValueType.qgstringField, "tblLUPayFrequency.strPayFrequency", rstrWhere, bcword, "")
                            rstrWhere = rstrWhere & " OR "
                            BuildSQLWhereCondition("Half-Yearly", qgFieldValueType.qgstringField, "tblLUPayFrequency.strPayFrequency", rstrWhere, bcword, "")
                            rstrWhere = rstrWhere & " OR "
                            BuildSQLWhereCondition("Annual", qgFieldValueType.qgstringField, "tblLUPayFrequency.strPayFrequency", rstrWhere, bcword, "")
                            rstrWhere = rstrWhere & ")"
                        Else
                            BuildSQLWhereCondition(.PayFrequency, qgFieldValueType.qgstringField, "tblLUPayFrequency.strPayFrequency", rstrWhere, bcword, "")
                        End If
                        blnResult = True
                    End If
                    ' BLANKET P11D ADJUSTMENT START
                Case "36"
                    ' Same grouping as "03", but tested on the tblLUPayFrequency_1 alias of the
                    ' frequency lookup.
                    If .PayFrequency <> "" Then
                        If .PayFrequency = "Monthly" Then
                            BuildSQLWhereCondition("Monthly", qgFieldValueType.qgstringField, "(tblLUPayFrequency_1.strPayFrequency", rstrWhere, bcword, "")
                            rstrWhere = rstrWhere & " OR "
                            BuildSQLWhereCondition("Quarterly", qgFieldValueType.qgstringField, "tblLUPayFrequency_1.strPayFrequency", rstrWhere, bcword, "")
                            rstrWhere = rstrWhere & " OR "
                            BuildSQLWhereCondition("Half-Yearly", qgFieldValueType.qgstringField, "tblLUPayFrequency_1.strPayFrequency", rstrWhere, bcword, "")
                            rstrWhere = rstrWhere & " OR "
                            BuildSQLWhereCondition("Annual", qgFieldValueType.qgstringField, "tblLUPayFrequency_1.strPayFrequency", rstrWhere, bcword, "")
                            rstrWhere = rstrWhere & ")"
                        Else
                            BuildSQLWhereCondition(.PayFrequency, qgFieldValueType.qgstringField, "tblLUPayFrequency_1.strPayFrequency", rstrWhere, bcword, "")
                        End If
                        blnResult = True
                    End If
                    ' BLANKET P11D ADJUSTMENT END
                Case "04"
                    ' Needs a pay frequency. With both periods above 0, lngPayWm must lie Between
                    ' start and end; with only a start, it must equal that one period. An end with
                    ' no start adds nothing. Example: start 3 and end 6 keep periods 3 to 6
                    ' inclusive.
                    If .PayFrequency <> "" Then
                        If .TaxPeriodStart > 0 And .TaxPeriodEnd > 0 Then
                            bcword = "Between"
                            BuildSQLWhereCondition(CStr(.TaxPeriodStart), qgFieldValueType.qgNumberField, "tblpay.lngPayWm", rstrWhere, bcword, .TaxPeriodEnd)
                            blnResult = True
                        Else
                            If .TaxPeriodStart > 0 Then
                                BuildSQLWhereCondition(CStr(.TaxPeriodStart), qgFieldValueType.qgNumberField, "tblpay.lngPayWm", rstrWhere, bcword, "")
                                blnResult = True
                            End If
                        End If
                    End If
                ' Codes "05", "07", "08", "09" and "14" have no statements and leave rstrWhere and
                ' the result untouched.
                Case "05"

                Case "06"
                    ' Unless leavers are included, rows whose payroll status is Left or Deceased
                    ' are excluded. bcword is set to "Not" before each of the two calls.
                    If .IncLeavers = False Then
                        bcword = "Not"
                        BuildSQLWhereCondition("Left", qgFieldValueType.qgstringField, "tblLUPayrollStatus.strPayrollStatus ", rstrWhere, bcword, "")
                        bcword = "Not"
                        BuildSQLWhereCondition("Deceased", qgFieldValueType.qgstringField, "tblLUPayrollStatus.strPayrollStatus ", rstrWhere, bcword, "")
                    End If
                Case "07"

                Case "08"

                Case "09"

                Case "10"
                    ' The "Not" word is assigned even when PrintZeroNetPay is True, but no call
                    ' follows in that case, so nothing is added.
                    bcword = "Not"
                    If gobjGlobalData.CurrentCompany.PrintZeroNetPay = False Then
                        BuildSQLWhereCondition("0", qgFieldValueType.qgNumberField, "tblPay.dblNetPay", rstrWhere, bcword, "")
                    End If
                Case "14"

                Case "12"
                    ' strPaymentMethod starts empty, and only GetPaymentMethod can change it
                    ' before it becomes the filter value. The method filtered on therefore comes
                    ' from that call, not from gObjReportValues.
                    GetPaymentMethod(strPaymentMethod)
                    BuildSQLWhereCondition(strPaymentMethod, qgFieldValueType.qgstringField, "tblLUPaymentMethod.strPaymentMethod", rstrWhere, bcword, "")
                Case "13"
                    strReportName = "HMRC Remittance Report"
                    ' A start period above 12 appends only a closing bracket and no date range.
                    ' Periods up to 12 turn the start and end periods into a pay-date range below.
                    If .TaxPeriodStart > 12 Then
                        rstrWhere = rstrWhere & ")"
                        Exit Select
                    Else
                        ' Start text has the form n/06/yyyy. Periods below 9 add 3 and take the
                        ' first four characters of the tax-year box; periods above 9 subtract 9
                        ' and take its last four. Example: period 1 gives "4/06/" with the first
                        ' year, and period 10 gives "1/06/" with the second.
                        If .TaxPeriodStart < 9 Then
                            dteStartDate = CStr(.TaxPeriodStart + 3) & "/06/" & Left(frmMDI.cboTaxYear.Text, 4)
                        Else
                            If .TaxPeriodStart > 9 Then
                                dteStartDate = CStr(.TaxPeriodStart - 9) & "/06/" & Right(frmMDI.cboTaxYear.Text, 4)
                            End If
                        End If
                        ' End text has the form n/05/yyyy. Periods below 9 add 4 with the first
                        ' year; periods above 9 subtract 8 with the second year. Example: period 1
                        ' gives "5/05/" and period 12 gives "4/05/" with the second year.
                        If .TaxPeriodEnd < 9 Then
                            dteEndDate = CStr(.TaxPeriodEnd + 4) & "/05/" & Left(frmMDI.cboTaxYear.Text, 4)
                        Else
                            If .TaxPeriodEnd > 9 Then
                                dteEndDate = CStr(.TaxPeriodEnd - 8) & "/05/" & Right(frmMDI.cboTaxYear.Text, 4)
                            End If
                        End If

                        ' Period 9 is skipped by both branches above and handled here. As a start
                        ' it gives "12/06/" with the first year; as an end it gives "1/05/" with
                        ' the second.
                        If .TaxPeriodStart = 9 Then
                            dteStartDate = CStr(.TaxPeriodStart + 3) & "/06/" & Left(frmMDI.cboTaxYear.Text, 4)
                        End If
                        If .TaxPeriodEnd = 9 Then
                            dteEndDate = CStr(.TaxPeriodEnd - 8) & "/05/" & Right(frmMDI.cboTaxYear.Text, 4)
                        End If

                        ' A one-digit leading number yields nine characters, so a zero is prefixed
                        ' to give a fixed two-digit form. For example, "4/06/yyyy" becomes
                        ' "04/06/yyyy", while ten-character results such as "12/06/yyyy" are left
                        ' alone.
                        If Len(dteStartDate) = 9 Then
                            dteStartDate = "0" & dteStartDate
                        End If
                        If Len(dteEndDate) = 9 Then
                            dteEndDate = "0" & dteEndDate
                        End If

                        ' Report 82 with the company's YTDIRRem setting gets no date range, only
                        ' the company limit, and that limit is skipped when GlobalIRRem is set.
                        ' Every other report gets the BETWEEN range.
                        If gObjReportValues.ReportId = 82 And gobjGlobalData.CurrentCompany.YTDIRRem Then
                            If gObjReportValues.GlobalIRRem = False Then
                                rstrWhere = rstrWhere & " AND tblCompany.lngPKCompany = " & .CompanyId
                            End If

                        Else
                            ' Opens a bracket around the pay-date range. Each of the two branches
                            ' below closes it, with the company limit placed inside the bracket
                            ' only when GlobalIRRem is False.
                            rstrWhere = rstrWhere & " and  (tblPay.dtmPayDate BETWEEN CAST('" & dteStartDate & "'AS DATETIME)  and CAST('" & dteEndDate & "'AS DATETIME)"

                            If gObjReportValues.GlobalIRRem = True Then
                                rstrWhere = rstrWhere & ")"
                            Else
                                rstrWhere = rstrWhere & " AND tblCompany.lngPKCompany = " & .CompanyId & ")"
                            End If
                        End If
                    End If
                Case "16"
                    ' Compares the constant 1 with 0 instead of a column, so with the plain
                    ' comparison the condition matches no rows. Cases "17", "21" and "69" use the
                    ' same device.
                    BuildSQLWhereCondition("0", qgFieldValueType.qgNumberField, "1", rstrWhere, bcword, "")
                Case "17"
                    ' An empty key list produces the no-match condition, so choosing nothing
                    ' returns nothing. Otherwise PKAddDed is passed whole as the list for an In
                    ' test, and "21" does the same with PKLUAEO.
                    If .PKAddDed = "" Then
                        BuildSQLWhereCondition("0", qgFieldValueType.qgNumberField, "1", rstrWhere, bcword, "")
                    Else
                        bcword = "In"
                        BuildSQLWhereCondition(.PKAddDed, qgFieldValueType.qgNumberField, "tblAdditionDeduction.lngPKAdditionDeduction", rstrWhere, bcword, "")
                    End If
                Case "21"
                    If .PKLUAEO = "" Then
                        BuildSQLWhereCondition("0", qgFieldValueType.qgNumberField, "1", rstrWhere, bcword, "")
                    Else
                        bcword = "In"
                        BuildSQLWhereCondition(.PKLUAEO, qgFieldValueType.qgNumberField, "tblPAyAEO.lngFKLUAEO", rstrWhere, bcword, "")
                    End If
                Case "18"
                    ' Uses the same department, division and location keys and skip values as
                    ' "29", here tested on tblEmployee; "33" tests them on tblPay.
                    If Not .PKDepartment = -1 And Not .PKDepartment = 0 Then
                        BuildSQLWhereCondition(CStr(.PKDepartment), qgFieldValueType.qgNumberField, "tblEmployee.lngFKDepartment", rstrWhere, bcword, "")
                    End If
                    If Not .PKDivision = -1 And Not .PKDivision = 0 Then
                        BuildSQLWhereCondition(CStr(.PKDivision), qgFieldValueType.qgNumberField, "tblEmployee.lngFKDivision", rstrWhere, bcword, "")
                    End If
                    If Not .PKLocation = -1 And Not .PKLocation = 0 Then
                        BuildSQLWhereCondition(CStr(.PKLocation), qgFieldValueType.qgNumberField, "tblEmployee.lngFKLocation", rstrWhere, bcword, "")
                    End If
                Case "33"
                    If Not .PKDepartment = -1 And Not .PKDepartment = 0 Then
                        BuildSQLWhereCondition(CStr(.PKDepartment), qgFieldValueType.qgNumberField, "tblPay.lngFKDepartment", rstrWhere, bcword, "")
                    End If
                    If Not .PKDivision = -1 And Not .PKDivision = 0 Then
                        BuildSQLWhereCondition(CStr(.PKDivision), qgFieldValueType.qgNumberField, "tblPay.lngFKDivision", rstrWhere, bcword, "")
                    End If
                    If Not .PKLocation = -1 And Not .PKLocation = 0 Then
                        BuildSQLWhereCondition(CStr(.PKLocation), qgFieldValueType.qgNumberField, "tblPay.lngFKLocation", rstrWhere, bcword, "")
                    End If
                Case "20"
                    ' Report 46 reads pay status through an alias named Pay instead of tblPay.
                    ' Both branches match status 3.
                    If gObjReportValues.ReportId = 46 Then
                        BuildSQLWhereCondition(CStr(3), qgFieldValueType.qgNumberField, "Pay.lngPayStatus", rstrWhere, bcword, "")
                    Else
                        BuildSQLWhereCondition(CStr(3), qgFieldValueType.qgNumberField, "tblPay.lngPayStatus", rstrWhere, bcword, "")
                    End If
                Case "22"
                    ' Opens the clause with WHERE when rstrWhere is empty and joins with AND
                    ' otherwise, so this case can either start a clause or extend one. Both ends
                    ' carry the time 00:00:00:000, so changes made later on the DateTo day fall
                    ' outside the range.
                    If rstrWhere.Length = 0 Then
                        rstrWhere = " WHERE tblAudit.dtmDateChanged BETWEEN '" & FormatString(.DateFrom, "mm/dd/yyyy") & " 00:00:00:000' AND '" & FormatString(.DateTo, "mm/dd/yyyy") & " 00:00:00:000' "
                    Else
                        rstrWhere = rstrWhere & " AND tblAudit.dtmDateChanged BETWEEN '" & FormatString(.DateFrom, "mm/dd/yyyy") & " 00:00:00:000' AND '" & FormatString(.DateTo, "mm/dd/yyyy") & " 00:00:00:000' "
                    End If
                    blnResult = True
                Case "23"
                    ' A BatchCode of -1 means no batch was chosen. Case "25" applies BatchCode to
                    ' the temp batch table with no such check.
                    If Not .BatchCode = -1 Then
                        BuildSQLWhereCondition(CStr(.BatchCode), qgFieldValueType.qgNumberField, "tblReportImportAnomaly.lngBatchCode", rstrWhere, bcword, "")
                        blnResult = True
                    End If
                Case "25"
                    BuildSQLWhereCondition(CStr(.BatchCode), qgFieldValueType.qgNumberField, "tblTempBatchInput.lngBatchCode", rstrWhere, bcword, "")
                    blnResult = True
                Case "31"
                    ' Each of the three name ranges needs both ends set to something other than
                    ' "(None)". Each range that passes becomes a Between on its name column, and
                    ' True is returned if at least one was added.
                    If Not .DepartmentFrom = "(None)" And Not .DepartmentTo = "(None)" Then
                        bcword = "Between"
                        BuildSQLWhereCondition(.DepartmentFrom, qgFieldValueType.qgstringField, "tblDepartment.strDepartmentName", rstrWhere, bcword, .DepartmentTo)
                        blnResult = True
                    End If
                    If Not .DivisionFrom = "(None)" And Not .DivisionTo = "(None)" Then
                        bcword = "Between"
                        BuildSQLWhereCondition(.DivisionFrom, qgFieldValueType.qgstringField, "tblDivision.strDivisionName", rstrWhere, bcword, .DivisionTo)
                        blnResult = True
                    End If
                    If Not .LocationFrom = "(None)" And Not .LocationTo = "(None)" Then
                        bcword = "Between"
                        BuildSQLWhereCondition(.LocationFrom, qgFieldValueType.qgstringField, "tblLocation.strLocationName", rstrWhere, bcword, .LocationTo)
                        blnResult = True
                    End If
                Case "34"
                    ' Adds only the NI code key 0 exclusion and leaves the result False.
                    bcword = "Not"
                    BuildSQLWhereCondition("0", qgFieldValueType.qgNumberField, "tblPayNI.lngFKLUNICode", rstrWhere, bcword, "")
                Case "35"
                    ' IIf turns the current employee's QPayMode into 1 or 0 for the boolean
                    ' column.
                    BuildSQLWhereCondition(CStr(IIf(gobjGlobalData.CurrentEmployee.QPayMode, 1, 0)), qgFieldValueType.qgBooleanField, "tblEmployee.blnQPayMode", rstrWhere, bcword, "")
                    blnResult = True
                Case "37"
                    BuildSQLWhereCondition(CStr(1), qgFieldValueType.qgBooleanField, "tblPay.blnPrintAssistantRecord", rstrWhere, bcword, "")
                    blnResult = True
                Case "38"
                    bcword = "Not"
                    BuildSQLWhereCondition(CStr(1), qgFieldValueType.qgBooleanField, "tblPay.blnReportsIgnore", rstrWhere, bcword, "")
                    blnResult = True
                Case "39"
                    ' Status 4 is excluded only when SuppressSuperceded is set; otherwise nothing
                    ' is added and False is returned.
                    If gObjReportValues.SuppressSuperceded Then
                        bcword = "Not"
                        BuildSQLWhereCondition(CStr(4), qgFieldValueType.qgNumberField, "tblPay.lngPayStatus", rstrWhere, bcword, "")
                        blnResult = True
                    End If
                Case "40"
                    ' Keeps only pays whose net pay is above 0.
                    bcword = ">"
                    BuildSQLWhereCondition("0", qgFieldValueType.qgNumberField, "tblPay.dblNetPay", rstrWhere, bcword, "")
                    blnResult = True
                Case "41"
                    ' On reports 33, 163 or 28 with period 0, the status 4 exclusion is skipped;
                    ' every other combination adds it. True is returned either way.
                    If .TaxPeriodStart = 0 And (gObjReportValues.ReportId = 33 Or gObjReportValues.ReportId = 163 Or gObjReportValues.ReportId = 28) Then
                    Else
                        bcword = "Not"
                        BuildSQLWhereCondition("4", qgFieldValueType.qgNumberField, "tblPay.lngPayStatus", rstrWhere, bcword, "")
                    End If
                    blnResult = True
                Case "42"
                    ' Keeps pays up to and including the end period. TaxPeriodEnd is passed both
                    ' as the value and as the extra argument.
                    If .TaxPeriodEnd > 0 Then
                        bcword = "<="
                        BuildSQLWhereCondition(CStr(.TaxPeriodEnd), qgFieldValueType.qgNumberField, "tblpay.lngPayWm", rstrWhere, bcword, .TaxPeriodEnd)
                        blnResult = True
                    End If
                Case "43"
                    ' Keeps batch rows whose extra input type is 0 or less.
                    bcword = "<="
                    BuildSQLWhereCondition("0", qgFieldValueType.qgNumberField, "tblTempBatchInput.lngBatchExtraInputType", rstrWhere, bcword, "")
                    blnResult = True
                Case "44"
                    ' Cases "44", "45", "46", "63", "64" and "143" limit a pay-linked table to the
                    ' single pay key FKPay.
                    BuildSQLWhereCondition(CStr(.FKPay), qgFieldValueType.qgNumberField, "tblPayAdditionDeduction.lngFKPay", rstrWhere, bcword, "")
                    blnResult = True
                Case "45"
                    BuildSQLWhereCondition(CStr(.FKPay), qgFieldValueType.qgNumberField, "tblPayAEO.lngFKPay", rstrWhere, bcword, "")
                    blnResult = True
                Case "46"
                    BuildSQLWhereCondition(CStr(.FKPay), qgFieldValueType.qgNumberField, "tblPay.lngPKPay", rstrWhere, bcword, "")
                    blnResult = True
                Case "47"
                    ' Replaces all of rstrWhere with a fixed BACS condition, discarding text from
                    ' earlier codes, and leaves the result False.
                    rstrWhere = " WHERE tblLUPaymentMethod.strPaymentMethod='BACS' "
                Case "48"
                    ' Month-based frequencies filter the month number and pin the week number;
                    ' week-based ones do the reverse. If the frequency is in neither list, both
                    ' column names stay empty.
                    If .PayFrequency = "Monthly" Or .PayFrequency = "Monthly" Or .PayFrequency = "Quarterly" Or .PayFrequency = "Half-Yearly" Or .PayFrequency = "Annual" Then
                        strPeriodField = "qryReportBacsAuthMonths.lngMonthNumber"
                        strOtherPeriodField = "qryReportBacsAuthWeeks.lngWeekNumber"
                    ElseIf .PayFrequency = "Weekly" Or .PayFrequency = "2-weekly" Or .PayFrequency = "4-weekly" Then
                        strPeriodField = "qryReportBacsAuthWeeks.lngWeekNumber"
                        strOtherPeriodField = "qryReportBacsAuthMonths.lngMonthNumber"
                    End If
                    ' With both periods, the chosen column gets a Between range and the other
                    ' column Between 1 and 1, since the same "Between" word is passed. With only a
                    ' start, both columns use the plain word. Example: Monthly with start 2 and
                    ' end 5 keeps months 2 to 5 with week number 1.
                    If .TaxPeriodStart > 0 And .TaxPeriodEnd > 0 Then
                        bcword = "Between"
                        BuildSQLWhereCondition(CStr(.TaxPeriodStart), qgFieldValueType.qgNumberField, strPeriodField, rstrWhere, bcword, .TaxPeriodEnd)
                        BuildSQLWhereCondition(CStr(1), qgFieldValueType.qgNumberField, strOtherPeriodField, rstrWhere, bcword, 1)
                        blnResult = True
                    Else
                        If .TaxPeriodStart > 0 Then
                            BuildSQLWhereCondition(CStr(.TaxPeriodStart), qgFieldValueType.qgNumberField, strPeriodField, rstrWhere, bcword, "")
                            BuildSQLWhereCondition(CStr(1), qgFieldValueType.qgNumberField, strOtherPeriodField, rstrWhere, bcword, 1)
                            blnResult = True
                        End If
                    End If
                Case "51"
                    ' Unless already printed items are wanted, rows with blnPayslipPrinted set are
                    ' excluded. Cases "55" and "56" do the same for blnP45Printed and
                    ' blnP14P60Printed.
                    If .IncAlreadyPrinted = False Then
                        bcword = "Not"
                        BuildSQLWhereCondition(CStr(1), qgFieldValueType.qgBooleanField, "tblPay.blnPayslipPrinted", rstrWhere, bcword, "")
                        blnResult = True
                    End If
                Case "50"
                    ' A non-empty MultipleCompanies list is matched with IN. Without one, only an
                    ' HMRC payments export adds a limit, to CompanyId, also through IN. With
                    ' neither, nothing is added and False is returned.
                    If Len(.MultipleCompanies) > 0 Then
                        bcword = "IN"
                        BuildSQLWhereCondition(.MultipleCompanies, qgFieldValueType.qgNumberField, "tblCompany.lngPKCompany", rstrWhere, bcword, "")
                        blnResult = True

                    Else
                        If .HMRCPaymentsExport Then
                            bcword = "IN"
                            BuildSQLWhereCondition(CStr(.CompanyId), qgFieldValueType.qgNumberField, "tblCompany.lngPKCompany", rstrWhere, bcword, "")
                            blnResult = True
                        End If
                    End If

                Case "145"
                    ' Like "50", but tested on the employee's company column and with no
                    ' single-company fallback.
                    If Len(.MultipleCompanies) > 0 Then
                        bcword = "IN"
                        BuildSQLWhereCondition(.MultipleCompanies, qgFieldValueType.qgNumberField, "tblEmployee.lngFKCompany", rstrWhere, bcword, "")
                        blnResult = True
                    End If
                Case "55"
                    If .IncAlreadyPrinted Then
                    Else
                        bcword = "Not"
                        BuildSQLWhereCondition(CStr(1), qgFieldValueType.qgBooleanField, "tblPay.blnP45Printed", rstrWhere, bcword, "")
                        blnResult = True
                    End If
                Case "56"
                    If .IncAlreadyPrinted Then
                    Else
                        bcword = "Not"
                        BuildSQLWhereCondition(CStr(1), qgFieldValueType.qgBooleanField, "tblEmployee.blnP14P60Printed", rstrWhere, bcword, "")
                        blnResult = True
                    End If
                Case "57"
                    If .PayFrequency <> "" Then
                        If .TaxPeriodStart > 0 And .TaxPeriodEnd > 0 Then
                            bcword = "Between"
                            BuildSQLWhereCondition(CStr(.TaxPeriodStart), qgFieldValueType.qgNumberField, "tblpay.lngPayWm", rstrWhere, bcword, .TaxPeriodEnd)
                            blnResult = True
                        Else
                            If .TaxPeriodStart > 0 Then
                                BuildSQLWhereCondition(CStr(.TaxPeriodStart), qgFieldValueType.qgNumberField, "tblpay.lngPayWm", rstrWhere, bcword, "")
                                blnResult = True
                            End If
                        End If
                    End If
                ' When the window of AverageHoursPeriod periods reaches back before period 1, the
                ' first week to read from last year's pay is the year's length plus the negative
                ' difference. Example: Weekly, end 3 and period 12 give 3 - 12 = -9 and 52 - 9 =
                ' 43, so lngTaxWM >= 43. Otherwise " and 1=0" is appended so that last year's rows
                ' match nothing.
                Case "66"
                    'Handles Query for Average Hours Worked Report
                    If .TaxPeriodEnd - gobjGlobalData.CurrentCompany.AverageHoursPeriod < 1 Then
                        If .PayFrequency = "Weekly" Then
                            ' The length is 53, 54 or 56 when
                            ' gobjVELRERIX.TorteTecSelectLastYearWeekCount returns above 0 for
                            ' that number, and 52 otherwise. For a Weekly run the 53 case moves
                            ' the example threshold from 43 to 44.
                            If gobjVELRERIX.TorteTecSelectLastYearWeekCount(53) > 0 Then
                                lngNoOfWeeksInTaxYear = 53
                            Else
                                lngNoOfWeeksInTaxYear = 52
                            End If
                        ElseIf .PayFrequency = "2-weekly" Then
                            If gobjVELRERIX.TorteTecSelectLastYearWeekCount(54) > 0 Then
                                lngNoOfWeeksInTaxYear = 54
                            Else
                                lngNoOfWeeksInTaxYear = 52
                            End If
                        ElseIf .PayFrequency = "4-weekly" Then
                            If gobjVELRERIX.TorteTecSelectLastYearWeekCount(56) > 0 Then
                                lngNoOfWeeksInTaxYear = 56
                            Else
                                lngNoOfWeeksInTaxYear = 52
                            End If
                        End If

                        bcword = ">="

                        BuildSQLWhereCondition(CStr(lngNoOfWeeksInTaxYear + (.TaxPeriodEnd - gobjGlobalData.CurrentCompany.AverageHoursPeriod)), qgFieldValueType.qgNumberField, "tblLastYearPay.lngTaxWM", rstrWhere, bcword, "")
                        blnResult = True
                    Else
                        rstrWhere = rstrWhere & " and 1=0"
                        blnResult = True
                    End If
                Case "58"
                    ' Keeps addition or deduction lines with more than 0 hours.
                    bcword = ">"
                    BuildSQLWhereCondition("0", qgFieldValueType.qgNumberField, "tblPayAdditionDeduction.dblNumberOfHours", rstrWhere, bcword, "")
                    blnResult = True
                Case "59"
                    ' Filters on the employee's last pay period only when a start period is given,
                    ' yet True is returned either way.
                    If .TaxPeriodStart > 0 Then
                        BuildSQLWhereCondition(CStr(.TaxPeriodStart), qgFieldValueType.qgNumberField, "tblEmployee.lngLastPayWM", rstrWhere, bcword, "")
                    End If
                    blnResult = True
                Case "60"
                    ' Runs only when AuditProcessing is False, so IIf always yields 0 here and
                    ' only audit rows with blnProcessing off are kept.
                    If .AuditProcessing = False Then
                        BuildSQLWhereCondition(CStr(IIf(.AuditProcessing, 1, 0)), qgFieldValueType.qgBooleanField, "tblAudit.blnProcessing", rstrWhere, bcword, "")
                        blnResult = True
                    End If
                Case "61"
                    BuildSQLWhereCondition(CStr(1), qgFieldValueType.qgBooleanField, "tblAdditionDeduction.blnAddition", rstrWhere, bcword, "")
                    blnResult = True
                Case "62"
                    bcword = "Not"
                    BuildSQLWhereCondition(CStr(1), qgFieldValueType.qgBooleanField, "tblAdditionDeduction.blnAddition", rstrWhere, bcword, "")
                    blnResult = True
                Case "63"
                    BuildSQLWhereCondition(CStr(.FKPay), qgFieldValueType.qgNumberField, "tblPayPensionFund.lngFKPay", rstrWhere, bcword, "")
                    blnResult = True
                Case "64"
                    BuildSQLWhereCondition(CStr(.FKPay), qgFieldValueType.qgNumberField, "tblPayNI.lngFKPay", rstrWhere, bcword, "")
                    blnResult = True
                ' Cases "65", "95", "96", "97" and "140" keep only rows tagged with the current
                ' user's key from gobjGlobalData.
                Case "65"
                    BuildSQLWhereCondition(CStr(gobjGlobalData.CurrentUser.PKUser), qgFieldValueType.qgNumberField, "tblReportPayAnomaly.lngFKUser", rstrWhere, bcword, "")
                    blnResult = True
                Case "67"
                    ' The text starts with AND, so an earlier condition must already be in
                    ' rstrWhere for valid SQL; the same holds for the other cases that append AND
                    ' text directly. The bracketed test matches a pay date equal to SelectionDate.
                    rstrWhere = rstrWhere & " AND (tblPay.dtmPayDate = CAST('" & FormatString(CStr(.SelectionDate), "mm/dd/yyyy") & "' AS DATETIME))"
                    blnResult = True
                Case "68"
                    bcword = "Between"
                    ' Keeps join dates Between JoinDateFrom and JoinDateTo, passed as a date-type
                    ' value.
                    BuildSQLWhereCondition(CStr(.JoinDateFrom), qgFieldValueType.qgDateField, "tblEmployee.dtmJoinDate", rstrWhere, bcword, .JoinDateTo)
                Case "69"
                    BuildSQLWhereCondition("1", qgFieldValueType.qgNumberField, "0", rstrWhere, bcword, "")
                    blnResult = True
                Case "70"
                    ' A section of -99 or 0 adds nothing, but True is returned either way.
                    If Not .FKSection = -99 And Not .FKSection = 0 Then
                        BuildSQLWhereCondition(CStr(.FKSection), qgFieldValueType.qgNumberField, "tblCompany.lngFKSection", rstrWhere, bcword, "")
                    End If
                    blnResult = True
                Case "71"
                    bcword = "Not"
                    ' The company name is compared with a run of 20 X characters that is quoted
                    ' here rather than by the field type, and companies with that name are
                    ' excluded.
                    BuildSQLWhereCondition("'" & New String("X"c, 20) & "'", qgFieldValueType.qgNumberField, "tblCompany.strCompanyName", rstrWhere, bcword, "")
                    blnResult = True
                ' Codes "72" and "129" add nothing and return False.
                Case "72"

                Case "129"
                    ' Ignore filter on Section for Auto-enrolment Letters 
                Case "73"
                    ' Matches end-of-year totals for the single month TaxPeriodEnd.
                    BuildSQLWhereCondition(CStr(.TaxPeriodEnd), qgFieldValueType.qgNumberField, "tblEOYTotal.lngMonthNumber", rstrWhere, bcword, "")
                    blnResult = True
                Case "79"
                    ' The month range is added only when both periods are above 0.
                    ' IRRemittancePrepSQL then receives rstrWhere and the query name, as in "77",
                    ' "78", "154" and "92".
                    If .TaxPeriodStart > 0 And .TaxPeriodEnd > 0 Then
                        bcword = "Between"
                        BuildSQLWhereCondition(CStr(.TaxPeriodStart), qgFieldValueType.qgNumberField, "tblEOYTotal.lngMonthNumber", rstrWhere, bcword, .TaxPeriodEnd)
                        blnResult = True
                    End If
                    strReportName = "qryReportIRRemittanceIRPayments"
                    IRRemittancePrepSQL(rstrWhere, strReportName)
                Case "75"
                    ' Drops costing rows whose allocation percentage is 0.
                    bcword = "Not"
                    BuildSQLWhereCondition(CStr(0), qgFieldValueType.qgNumberField, "tblDepartmentCosting.dblAllocationPercentage", rstrWhere, bcword, "")
                Case "76"
                    ' Keeps employees whose current tax code is CT, CTI or CT0; case "88" appends
                    ' the same text for its selection 2.
                    rstrWhere = rstrWhere & " AND (tblEmployee.strCurTaxCode = 'CT' OR tblEmployee.strCurTaxCode = 'CTI' OR tblEmployee.strCurTaxCode = 'CT0')"
                Case "77"
                    strReportName = "qryReportIRRemittance"
                    IRRemittancePrepSQL(rstrWhere, strReportName)
                Case "78", "154"
                    strReportName = "qryReportIRRemSub"
                    IRRemittancePrepSQL(rstrWhere, strReportName)
                Case "80"
                    ' Unlike "100", there is no check for zero periods here, so the Between is
                    ' always added.
                    bcword = "Between"
                    BuildSQLWhereCondition(CStr(.TaxPeriodStart), qgFieldValueType.qgNumberField, "tblEOYTotal.lngMonthNumber", rstrWhere, bcword, .TaxPeriodEnd)
                    blnResult = True
                Case "81"
                    ' Excludes batch rows whose extra input type is 11.
                    bcword = "Not"
                    BuildSQLWhereCondition(CStr(11), qgFieldValueType.qgNumberField, "tblTempBatchInput.lngBatchExtraInputType", rstrWhere, bcword, "")
                Case "82"
                    ' Status All adds nothing. Failed, Incomplete and Successful match F, P and S
                    ' in strP451Status, and Not Sent matches an empty status written directly into
                    ' the text.
                    If gObjReportValues.Status = qgP45P46Status.qgStatusAll Then
                    ElseIf gObjReportValues.Status = qgP45P46Status.qgStatusFailed Then
                        BuildSQLWhereCondition("F", qgFieldValueType.qgstringField, "tblEmployee.strP451Status", rstrWhere, bcword, "")
                    ElseIf gObjReportValues.Status = qgP45P46Status.qgStatusIncomplete Then
                        BuildSQLWhereCondition("P", qgFieldValueType.qgstringField, "tblEmployee.strP451Status", rstrWhere, bcword, "")
                    ElseIf gObjReportValues.Status = qgP45P46Status.qgStatusSuccessful Then
                        BuildSQLWhereCondition("S", qgFieldValueType.qgstringField, "tblEmployee.strP451Status", rstrWhere, bcword, "")
                    ElseIf gObjReportValues.Status = qgP45P46Status.qgStatusNotSent Then
                        rstrWhere = rstrWhere & " AND tblEmployee.strP451Status = '' "
                    End If
                    ' A non-empty DateFrom keeps only leave dates strictly after it.
                    If gObjReportValues.DateFrom <> "" Then
                        bcword = ">"
                        BuildSQLWhereCondition(gObjReportValues.DateFrom, qgFieldValueType.qgDateField, "tblEmployee.dtmLeaveDate", rstrWhere, bcword, "")
                    End If
                    blnResult = True
                Case "83"
                    If gObjReportValues.Status = qgP45P46Status.qgStatusAll Then
                    ElseIf gObjReportValues.Status = qgP45P46Status.qgStatusFailed Then
                        BuildSQLWhereCondition("F", qgFieldValueType.qgstringField, "tblPreviousEmployment.strP453Status", rstrWhere, bcword, "")
                    ElseIf gObjReportValues.Status = qgP45P46Status.qgStatusIncomplete Then
                        BuildSQLWhereCondition("P", qgFieldValueType.qgstringField, "tblPreviousEmployment.strP453Status", rstrWhere, bcword, "")
                    ElseIf gObjReportValues.Status = qgP45P46Status.qgStatusSuccessful Then
                        BuildSQLWhereCondition("S", qgFieldValueType.qgstringField, "tblPreviousEmployment.strP453Status", rstrWhere, bcword, "")
                    ElseIf gObjReportValues.Status = qgP45P46Status.qgStatusNotSent Then
                        ' For Not Sent the status may be empty or null, and only employees with
                        ' blnP6Details off are kept.
                        rstrWhere = rstrWhere & " AND (tblPreviousEmployment.strP453Status = '' or tblPreviousEmployment.strP453Status is null)"
                        BuildSQLWhereCondition(CStr(0), qgFieldValueType.qgBooleanField, "tblEmployee.blnP6Details", rstrWhere, bcword, "")
                    End If
                    ' The join-date limit applies only to multi-company runs that have a DateFrom.
                    ' Here it is strictly after, while "84", "131" and "135" use on or after.
                    If gObjReportValues.MultiCompany And Not gObjReportValues.DateFrom = "" Then
                        bcword = ">"
                        BuildSQLWhereCondition(gObjReportValues.DateFrom, qgFieldValueType.qgDateField, "tblEmployee.dtmJoinDate", rstrWhere, bcword, "")
                    End If
                    blnResult = True
                Case "84"
                    If gObjReportValues.Status = qgP45P46Status.qgStatusAll Then
                    ElseIf gObjReportValues.Status = qgP45P46Status.qgStatusFailed Then
                        BuildSQLWhereCondition("F", qgFieldValueType.qgstringField, "tblP46Declaration.strP46Status", rstrWhere, bcword, "")
                    ElseIf gObjReportValues.Status = qgP45P46Status.qgStatusIncomplete Then
                        BuildSQLWhereCondition("P", qgFieldValueType.qgstringField, "tblP46Declaration.strP46Status", rstrWhere, bcword, "")
                    ElseIf gObjReportValues.Status = qgP45P46Status.qgStatusSuccessful Then
                        BuildSQLWhereCondition("S", qgFieldValueType.qgstringField, "tblP46Declaration.strP46Status", rstrWhere, bcword, "")
                    ElseIf gObjReportValues.Status = qgP45P46Status.qgStatusNotSent Then
                        ' Not Sent also requires blnP38Sdeclaration off and a previous-employment
                        ' status other than S. The explicit null test keeps rows with no previous
                        ' employment status, which a plain <> comparison would drop.
                        rstrWhere = rstrWhere & " AND (tblP46Declaration.strP46Status = '' or tblP46Declaration.strP46Status is null)"
                        BuildSQLWhereCondition(CStr(0), qgFieldValueType.qgBooleanField, "tblEmployee.blnP38Sdeclaration", rstrWhere, bcword, "")
                        rstrWhere = rstrWhere & " AND (tblPreviousEmployment.strP453Status <> 'S' or tblPreviousEmployment.strP453Status is null)"
                    End If
                    If gObjReportValues.MultiCompany And Not gObjReportValues.DateFrom = "" Then
                        bcword = ">="
                        BuildSQLWhereCondition(gObjReportValues.DateFrom, qgFieldValueType.qgDateField, "tblEmployee.dtmJoinDate", rstrWhere, bcword, "")
                    End If
                    blnResult = True
                Case "85"
                    ' Unlike the other status cases, All adds a condition here: the employee is
                    ' due a WNU or has an F, P or S WNU status.
                    If gObjReportValues.Status = qgP45P46Status.qgStatusAll Then
                        rstrWhere = rstrWhere & " AND (tblEmployee.blnWNUDue = -1 OR tblEmployee.strWNUStatus = 'F' OR tblEmployee.strWNUStatus = 'P' OR tblEmployee.strWNUStatus = 'S')"
                    ElseIf gObjReportValues.Status = qgP45P46Status.qgStatusFailed Then
                        BuildSQLWhereCondition("F", qgFieldValueType.qgstringField, "tblEmployee.strWNUStatus", rstrWhere, bcword, "")
                    ElseIf gObjReportValues.Status = qgP45P46Status.qgStatusIncomplete Then
                        BuildSQLWhereCondition("P", qgFieldValueType.qgstringField, "tblEmployee.strWNUStatus", rstrWhere, bcword, "")
                    ElseIf gObjReportValues.Status = qgP45P46Status.qgStatusSuccessful Then
                        BuildSQLWhereCondition("S", qgFieldValueType.qgstringField, "tblEmployee.strWNUStatus", rstrWhere, bcword, "")
                    End If
                    blnResult = True
                Case "86"
                    If .PayFrequency <> "" Then
                        If .TaxPeriodStart > 0 And .TaxPeriodEnd > 0 Then
                            bcword = "Between"
                            BuildSQLWhereCondition(CStr(.TaxPeriodStart), qgFieldValueType.qgNumberField, "tblEOYTotal.lngMonthNumber", rstrWhere, bcword, .TaxPeriodEnd)
                            blnResult = True
                        Else
                            If .TaxPeriodStart > 0 Then
                                BuildSQLWhereCondition(CStr(.TaxPeriodStart), qgFieldValueType.qgNumberField, "tblEOYTotal.lngMonthNumber", rstrWhere, bcword, "")
                                blnResult = True
                            End If
                        End If
                    End If
                Case "88"
                    ' TaxCodeSelection 0 adds nothing, 2 keeps only CT, CTI and CT0 codes, and 1
                    ' excludes them. Any other value also adds nothing, and True is returned in
                    ' every branch.
                    If gObjReportValues.TaxCodeSelection = 0 Then
                    ElseIf gObjReportValues.TaxCodeSelection = 2 Then
                        rstrWhere = rstrWhere & " AND (tblEmployee.strCurTaxCode = 'CT' OR tblEmployee.strCurTaxCode = 'CTI' OR tblEmployee.strCurTaxCode = 'CT0')"
                    ElseIf gObjReportValues.TaxCodeSelection = 1 Then
                        rstrWhere = rstrWhere & " AND (tblEmployee.strCurTaxCode <> 'CT' AND tblEmployee.strCurTaxCode <> 'CTI' AND tblEmployee.strCurTaxCode <> 'CT0')"

                    End If
                    blnResult = True

                Case "89"
                    bcword = "Not"
                    BuildSQLWhereCondition("CT", qgFieldValueType.qgstringField, "tblEmployee.strCurTaxCode", rstrWhere, bcword, "")
                    BuildSQLWhereCondition("CTI", qgFieldValueType.qgstringField, "tblEmployee.strCurTaxCode", rstrWhere, bcword, "")
                    BuildSQLWhereCondition("CT0", qgFieldValueType.qgstringField, "tblEmployee.strCurTaxCode", rstrWhere, bcword, "")
                    blnResult = True
                Case "90"
                    If .TaxPeriodEnd > 0 Then
                        ' The CASE caps each row's THISPERIODDAY.lngPayWM at the end period. With
                        ' end 6, a value of 4 matches pay period 4 and a value of 8 matches period
                        ' 6, since only values below end + 1 are passed through.
                        rstrWhere = rstrWhere & " AND tblpay.lngPayWm = case when THISPERIODDAY.lngPayWM < " & .TaxPeriodEnd + 1 & " then THISPERIODDAY.lngPayWM else " & .TaxPeriodEnd & " end"
                        blnResult = True
                    End If
                Case "91"
                    bcword = "Not"
                    BuildSQLWhereCondition("CT", qgFieldValueType.qgstringField, "PAY.strCurTaxCode", rstrWhere, bcword, "")
                    BuildSQLWhereCondition("CTI", qgFieldValueType.qgstringField, "PAY.strCurTaxCode", rstrWhere, bcword, "")
                    BuildSQLWhereCondition("CT0", qgFieldValueType.qgstringField, "PAY.strCurTaxCode", rstrWhere, bcword, "")
                    ' Clearing bcword makes the company filter use the plain word, whatever the
                    ' tax-code calls above left in it.
                    bcword = ""
                    ' A global report filters on the MultipleCompanies list and adds nothing if
                    ' that list is empty. Otherwise the current company from gobjGlobalData is
                    ' used, and True is returned in every branch.
                    If gObjReportValues.GlobalReport Then
                        If Len(.MultipleCompanies) > 0 Then
                            bcword = "IN"
                            BuildSQLWhereCondition(.MultipleCompanies, qgFieldValueType.qgNumberField, "tblCompany.lngPKCompany", rstrWhere, bcword, "")
                            blnResult = True
                        End If
                    Else
                        BuildSQLWhereCondition(CStr(gobjGlobalData.CurrentCompany.PKCompany), qgFieldValueType.qgNumberField, "tblCompany.lngPKCompany", rstrWhere, bcword, "")
                    End If
                    blnResult = True
                ' The result is set before the prep call, so True is returned whatever
                ' IRRemittancePrepSQL adds.
                Case "92"
                    blnResult = True
                    strReportName = "qryReportCISMonthlyReturn"
                    IRRemittancePrepSQL(rstrWhere, strReportName)
                ' Applies to the GP alias, in order: the frequency grouping of "03", the current
                ' employee's QPay mode, the current company, the leavers exclusion of "06" and the
                ' period range of "04".
                Case "94"
                    If .PayFrequency <> "" Then
                        If .PayFrequency = "Monthly" Then
                            BuildSQLWhereCondition("Monthly", qgFieldValueType.qgstringField, "(GP.strPayFrequency", rstrWhere, bcword, "")
                            rstrWhere = rstrWhere & " OR "
                            BuildSQLWhereCondition("Quarterly", qgFieldValueType.qgstringField, "GP.strPayFrequency", rstrWhere, bcword, "")
                            rstrWhere = rstrWhere & " OR "
                            BuildSQLWhereCondition("Half-Yearly", qgFieldValueType.qgstringField, "GP.strPayFrequency", rstrWhere, bcword, "")
                            rstrWhere = rstrWhere & " OR "
                            BuildSQLWhereCondition("Annual", qgFieldValueType.qgstringField, "GP.strPayFrequency", rstrWhere, bcword, "")
                            rstrWhere = rstrWhere & ")"
                        Else
                            BuildSQLWhereCondition(.PayFrequency, qgFieldValueType.qgstringField, "GP.strPayFrequency", rstrWhere, bcword, "")
                        End If
                        blnResult = True
                    End If
                    BuildSQLWhereCondition(CStr(IIf(gobjGlobalData.CurrentEmployee.QPayMode, 1, 0)), qgFieldValueType.qgBooleanField, "GP.blnQPayMode", rstrWhere, bcword, "")
                    BuildSQLWhereCondition(CStr(gobjGlobalData.CurrentCompany.PKCompany), qgFieldValueType.qgNumberField, "GP.lngPKCompany", rstrWhere, bcword, "")
                    If .IncLeavers = False Then
                        bcword = "Not"
                        BuildSQLWhereCondition("Left", qgFieldValueType.qgstringField, "GP.strPayrollStatus ", rstrWhere, bcword, "")
                        bcword = "Not"
                        BuildSQLWhereCondition("Deceased", qgFieldValueType.qgstringField, "GP.strPayrollStatus ", rstrWhere, bcword, "")
                    End If
                    If .PayFrequency <> "" Then
                        If .TaxPeriodStart > 0 And .TaxPeriodEnd > 0 Then
                            bcword = "Between"
                            BuildSQLWhereCondition(CStr(.TaxPeriodStart), qgFieldValueType.qgNumberField, "GP.lngPayWm", rstrWhere, bcword, .TaxPeriodEnd)
                            blnResult = True
                        Else
                            If .TaxPeriodStart > 0 Then
                                ' Clearing bcword keeps the single-period test from reusing the
                                ' "Not" that the leavers filter may have assigned above.
                                bcword = ""
                                BuildSQLWhereCondition(CStr(.TaxPeriodStart), qgFieldValueType.qgNumberField, "GP.lngPayWm", rstrWhere, bcword, "")
                                blnResult = True
                            End If
                        End If
                    End If
                Case "95"
                    BuildSQLWhereCondition(CStr(gobjGlobalData.CurrentUser.PKUser), qgFieldValueType.qgNumberField, "tblReportIRRemittance.lngFKUser", rstrWhere, bcword, "")
                Case "96"
                    BuildSQLWhereCondition(CStr(gobjGlobalData.CurrentUser.PKUser), qgFieldValueType.qgNumberField, "tblIRRemittanceExcludeCT.lngFKUser", rstrWhere, bcword, "")
                Case "97"
                    BuildSQLWhereCondition(CStr(gobjGlobalData.CurrentUser.PKUser), qgFieldValueType.qgNumberField, "PAY.lngFKUser", rstrWhere, bcword, "")
                Case "98"
                    BuildSQLWhereCondition(CStr(1), qgFieldValueType.qgBooleanField, "tblEmployee.blnSubcontractor", rstrWhere, bcword, "")
                Case "99"
                    ' For SSRS reports, ids 91, 172, 31 and 174 filter the temp NI table by user,
                    ' and other ids add nothing. Non-SSRS reports filter tblUser.lngFKUser
                    ' instead.
                    If gObjReportValues.SSRS Then
                        Select Case gObjReportValues.ReportId
                            Case 91, 172
                                BuildSQLWhereCondition(CStr(gobjGlobalData.CurrentUser.PKUser), qgFieldValueType.qgNumberField, "tblTempP14P60NI.lngFKUser", rstrWhere, bcword, "")
                            Case 31, 174
                                BuildSQLWhereCondition(CStr(gobjGlobalData.CurrentUser.PKUser), qgFieldValueType.qgNumberField, "tblTempP14P60NI.lngFKUser", rstrWhere, bcword, "")
                        End Select
                    Else
                        BuildSQLWhereCondition(CStr(gobjGlobalData.CurrentUser.PKUser), qgFieldValueType.qgNumberField, "tblUser.lngFKUser", rstrWhere, bcword, "")
                    End If

                Case "100"
                    ' Uses the same range rules as "04" on the end-of-year month number, but
                    ' without the pay frequency check.
                    If .TaxPeriodStart > 0 And .TaxPeriodEnd > 0 Then
                        bcword = "Between"
                        BuildSQLWhereCondition(CStr(.TaxPeriodStart), qgFieldValueType.qgNumberField, "tblEOYTotal.lngMonthNumber", rstrWhere, bcword, .TaxPeriodEnd)
                        blnResult = True
                    Else
                        If .TaxPeriodStart > 0 Then
                            BuildSQLWhereCondition(CStr(.TaxPeriodStart), qgFieldValueType.qgNumberField, "tblEOYTotal.lngMonthNumber", rstrWhere, bcword, "")
                            blnResult = True
                        End If
                    End If

                Case "101"
                    If .EmployeeId > 0 Then
                        ' With a UTR above 0, rows match either the employee key or that UTR,
                        ' converted with CDbl before being pasted in. Otherwise only the employee
                        ' key is matched, and nothing is added when EmployeeId is 0 or less.
                        If .SubcontractorUTR > 0 Then
                            rstrWhere = rstrWhere & " AND (tblEmployee.lngPKEmployee = " & .EmployeeId & " or tblEmployee.dblSubcontractorUTR = " & CDbl(.SubcontractorUTR) & ") "
                        Else
                            rstrWhere = rstrWhere & " AND tblEmployee.lngPKEmployee = " & .EmployeeId
                        End If
                        blnResult = True
                    End If


                Case "102"
                    bcword = "Not"
                    BuildSQLWhereCondition("CT", qgFieldValueType.qgstringField, "tblEmployee.strCurTaxCode", rstrWhere, bcword, "")
                    BuildSQLWhereCondition("CTI", qgFieldValueType.qgstringField, "tblEmployee.strCurTaxCode", rstrWhere, bcword, "")
                    BuildSQLWhereCondition("CT0", qgFieldValueType.qgstringField, "tblEmployee.strCurTaxCode", rstrWhere, bcword, "")
                    ' Cleared so that the subcontractor test uses the plain word, which keeps only
                    ' non-subcontractors whose codes are not CT, CTI or CT0.
                    bcword = ""
                    BuildSQLWhereCondition(CStr(0), qgFieldValueType.qgBooleanField, "tblEmployee.blnSubcontractor", rstrWhere, bcword, "")
                    blnResult = True
                Case "105"
                    ' Replaces rstrWhere with a fresh WHERE and opens a bracket. Its OR terms are
                    ' the BR code, four more codes and a non-cumulative tax basis, and the bracket
                    ' is closed by the case's last line.
                    rstrWhere = " WHERE (tblEmployee.strCurTaxCode = 'BR' OR "
                    BuildSQLWhereCondition("D0", qgFieldValueType.qgstringField, "tblEmployee.strCurTaxCode", rstrWhere, bcword, "")
                    rstrWhere = rstrWhere & " OR "
                    BuildSQLWhereCondition("NT", qgFieldValueType.qgstringField, "tblEmployee.strCurTaxCode", rstrWhere, bcword, "")
                    rstrWhere = rstrWhere & " OR "
                    BuildSQLWhereCondition("0T", qgFieldValueType.qgstringField, "tblEmployee.strCurTaxCode", rstrWhere, bcword, "")
                    rstrWhere = rstrWhere & " OR "
                    BuildSQLWhereCondition("K", qgFieldValueType.qgstringField, "tblEmployee.strCurTaxCode", rstrWhere, bcword, "")
                    rstrWhere = rstrWhere & " OR "
                    BuildSQLWhereCondition(CStr(0), qgFieldValueType.qgBooleanField, "tblEmployee.blnCumulativeTaxBasis", rstrWhere, bcword, "")
                    rstrWhere = rstrWhere & " ) "
                ' Matches the history calculation type to NetToGross.
                Case "106"
                    BuildSQLWhereCondition(CStr(.NetToGross), qgFieldValueType.qgNumberField, "tblPayHistory.lngCalculationType", rstrWhere, bcword, "")
                Case "107"
                    ' Excludes rows whose NI code equals NICodeLetter.
                    bcword = "Not"
                    BuildSQLWhereCondition(.NICodeLetter, qgFieldValueType.qgstringField, "tblLUNICode.strNICode", rstrWhere, bcword, "")
                Case "108"
                    ' Keeps pays with net pay at or above PayAmount as stored, without the
                    ' frequency scaling that "110" applies.
                    bcword = ">="
                    BuildSQLWhereCondition(CStr(.PayAmount), qgFieldValueType.qgNumberField, "tblPay.dblNetPay", rstrWhere, bcword, "")
                Case "110"
                    ' PayAmount is scaled by frequency and written back into gObjReportValues
                    ' before the salary comparison, so each call with this code scales the stored
                    ' amount again. Example: Monthly 1000 becomes 12000 and 2-weekly 1000 becomes
                    ' 500, while Weekly, Annual and unlisted frequencies keep the amount.
                    Dim PeriodFrequency As String
                    PeriodFrequency = gObjReportValues.PayFrequency

                    Select Case PeriodFrequency
                        Case "Weekly"
                            .PayAmount = .PayAmount
                        Case "2-weekly"
                            .PayAmount = (.PayAmount / 2)
                        Case "4-weekly"
                            .PayAmount = (.PayAmount / 4)
                        Case "Monthly"
                            .PayAmount = (.PayAmount * 12)
                        Case "Quarterly"
                            .PayAmount = (.PayAmount * 4)
                        Case "Half-Yearly"
                            .PayAmount = (.PayAmount * 2)
                    End Select
                    bcword = ">="
                    BuildSQLWhereCondition(CStr(.PayAmount), qgFieldValueType.qgNumberField, "tblPayHistory.dblSalary", rstrWhere, bcword, "")
                Case "111"
                    ' Uses the same period-to-date text as "13", but the range is always appended
                    ' with AND and without the company limit or the above-12 exit.
                    If .TaxPeriodStart < 9 Then
                        dteStartDate = CStr(.TaxPeriodStart + 3) & "/06/" & Left(frmMDI.cboTaxYear.Text, 4)
                    Else
                        If .TaxPeriodStart > 9 Then
                            dteStartDate = CStr(.TaxPeriodStart - 9) & "/06/" & Right(frmMDI.cboTaxYear.Text, 4)
                        End If
                    End If
                    If .TaxPeriodEnd < 9 Then
                        dteEndDate = CStr(.TaxPeriodEnd + 4) & "/05/" & Left(frmMDI.cboTaxYear.Text, 4)
                    Else
                        If .TaxPeriodEnd > 9 Then
                            dteEndDate = CStr(.TaxPeriodEnd - 8) & "/05/" & Right(frmMDI.cboTaxYear.Text, 4)
                        End If
                    End If

                    If .TaxPeriodStart = 9 Then
                        dteStartDate = CStr(.TaxPeriodStart + 3) & "/06/" & Left(frmMDI.cboTaxYear.Text, 4)
                    End If
                    If .TaxPeriodEnd = 9 Then
                        dteEndDate = CStr(.TaxPeriodEnd - 8) & "/05/" & Right(frmMDI.cboTaxYear.Text, 4)
                    End If

                    If Len(dteStartDate) = 9 Then
                        dteStartDate = "0" & dteStartDate
                    End If
                    If Len(dteEndDate) = 9 Then
                        dteEndDate = "0" & dteEndDate
                    End If
                    rstrWhere = rstrWhere & " AND (tblPay.dtmPayDate BETWEEN CAST('" & dteStartDate & "'AS DATETIME)  and CAST('" & dteEndDate & "'AS DATETIME))"
                Case "112"
                    ' Cases "112", "123" and "124" keep a date column Between a from and a to
                    ' value, passed as a date-type value.
                    bcword = "Between"
                    BuildSQLWhereCondition(CStr(.LeftDateFrom), qgFieldValueType.qgDateField, "tblEmployee.dtmLeaveDate", rstrWhere, bcword, .LeftDateTo)
                Case "123"
                    bcword = "Between"
                    BuildSQLWhereCondition(CStr(.ReceivedDateFrom), qgFieldValueType.qgDateField, "tblNotifications.datReceivedDate", rstrWhere, bcword, .ReceivedDateTo)
                Case "124"
                    bcword = "Between"
                    BuildSQLWhereCondition(CStr(.ReceivedDateFrom), qgFieldValueType.qgDateField, "tblNotificationUpdate.datReceivedDate", rstrWhere, bcword, .ReceivedDateTo)
                ' Cases "113" to "117" each match one form type number. Case "117" reads
                ' tblNotifications instead of tblNotificationUpdate.
                Case "113"
                    BuildSQLWhereCondition("1", qgFieldValueType.qgNumberField, "tblNotificationUpdate.lngFormType", rstrWhere, bcword, "")
                Case "114"
                    BuildSQLWhereCondition("2", qgFieldValueType.qgNumberField, "tblNotificationUpdate.lngFormType", rstrWhere, bcword, "")
                Case "115"
                    BuildSQLWhereCondition("3", qgFieldValueType.qgNumberField, "tblNotificationUpdate.lngFormType", rstrWhere, bcword, "")
                Case "116"
                    BuildSQLWhereCondition("4", qgFieldValueType.qgNumberField, "tblNotificationUpdate.lngFormType", rstrWhere, bcword, "")
                Case "117"
                    BuildSQLWhereCondition("7", qgFieldValueType.qgNumberField, "tblNotifications.lngFormType", rstrWhere, bcword, "")
                Case "125"
                    ' Cases "125" and "126" exclude key -1, while "127" and "128" keep only key
                    ' -1, on the same two columns.
                    bcword = "Not"
                    BuildSQLWhereCondition("-1", qgFieldValueType.qgNumberField, "tblNotificationUpdate.lngFKEmployee", rstrWhere, bcword, "")
                Case "126"
                    bcword = "Not"
                    BuildSQLWhereCondition("-1", qgFieldValueType.qgNumberField, "tblNotifications.lngFKCompany", rstrWhere, bcword, "")
                Case "127"
                    BuildSQLWhereCondition("-1", qgFieldValueType.qgNumberField, "tblNotificationUpdate.lngFKEmployee", rstrWhere, bcword, "")
                Case "128"
                    BuildSQLWhereCondition("-1", qgFieldValueType.qgNumberField, "tblNotifications.lngFKCompany", rstrWhere, bcword, "")
                Case "130"
                    ' Keeps companies whose email password is not empty.
                    rstrWhere = rstrWhere + " AND tblCompany.strEmailPassword <> ''"
                Case "131"
                    ' Uses the status mapping of "82" on strP46ExpatStatus, except that Not Sent
                    ' matches an empty status or F.
                    If gObjReportValues.Status = qgP45P46Status.qgStatusAll Then
                    ElseIf gObjReportValues.Status = qgP45P46Status.qgStatusFailed Then
                        BuildSQLWhereCondition("F", qgFieldValueType.qgstringField, "tblP46ExpatDeclaration.strP46ExpatStatus", rstrWhere, bcword, "")
                    ElseIf gObjReportValues.Status = qgP45P46Status.qgStatusIncomplete Then
                        BuildSQLWhereCondition("P", qgFieldValueType.qgstringField, "tblP46ExpatDeclaration.strP46ExpatStatus", rstrWhere, bcword, "")
                    ElseIf gObjReportValues.Status = qgP45P46Status.qgStatusSuccessful Then
                        BuildSQLWhereCondition("S", qgFieldValueType.qgstringField, "tblP46ExpatDeclaration.strP46ExpatStatus", rstrWhere, bcword, "")
                    ElseIf gObjReportValues.Status = qgP45P46Status.qgStatusNotSent Then
                        rstrWhere = rstrWhere & " AND (tblP46ExpatDeclaration.strP46ExpatStatus = '' or tblP46ExpatDeclaration.strP46ExpatStatus = 'F' ) "
                    End If
                    If gObjReportValues.MultiCompany And Not gObjReportValues.DateFrom = "" Then
                        bcword = ">="
                        BuildSQLWhereCondition(gObjReportValues.DateFrom, qgFieldValueType.qgDateField, "tblEmployee.dtmJoinDate", rstrWhere, bcword, "")
                    End If
                    blnResult = True
                Case "135"
                    If gObjReportValues.Status = qgP45P46Status.qgStatusAll Then
                    ElseIf gObjReportValues.Status = qgP45P46Status.qgStatusFailed Then
                        BuildSQLWhereCondition("F", qgFieldValueType.qgstringField, "tblEmployee.strP46PenStatus", rstrWhere, bcword, "")
                    ElseIf gObjReportValues.Status = qgP45P46Status.qgStatusIncomplete Then
                        BuildSQLWhereCondition("P", qgFieldValueType.qgstringField, "tblEmployee.strP46PenStatus", rstrWhere, bcword, "")
                    ElseIf gObjReportValues.Status = qgP45P46Status.qgStatusSuccessful Then
                        BuildSQLWhereCondition("S", qgFieldValueType.qgstringField, "tblEmployee.strP46PenStatus", rstrWhere, bcword, "")
                    ElseIf gObjReportValues.Status = qgP45P46Status.qgStatusNotSent Then
                        ' Not Sent passes an empty string as the value, while the other status
                        ' cases write their empty test directly into the text.
                        BuildSQLWhereCondition("", qgFieldValueType.qgstringField, "tblEmployee.strP46PenStatus", rstrWhere, bcword, "")
                    End If
                    If gObjReportValues.MultiCompany And Not gObjReportValues.DateFrom = "" Then
                        bcword = ">="
                        BuildSQLWhereCondition(gObjReportValues.DateFrom, qgFieldValueType.qgDateField, "tblEmployee.dtmJoinDate", rstrWhere, bcword, "")
                    End If
                    blnResult = True
                ' Each status checks the overall EOY status and two part statuses. F, P and S
                ' match when any one of the three has that letter, while Not Sent needs all three
                ' empty.
                Case "132"
                    If gObjReportValues.Status = qgP45P46Status.qgStatusAll Then
                    ElseIf gObjReportValues.Status = qgP45P46Status.qgStatusFailed Then
                        rstrWhere = rstrWhere & " AND ( TBLCOMPANY.strEOYStatus = 'F' OR TBLCOMPANY.STREOYP14PARTSTATUS = 'F'  OR TBLCOMPANY.STREOYP35PARTSTATUS = 'F' )"
                    ElseIf gObjReportValues.Status = qgP45P46Status.qgStatusIncomplete Then
                        rstrWhere = rstrWhere & " AND ( TBLCOMPANY.strEOYStatus = 'P' OR TBLCOMPANY.STREOYP14PARTSTATUS = 'P'  OR TBLCOMPANY.STREOYP35PARTSTATUS = 'P' )"
                    ElseIf gObjReportValues.Status = qgP45P46Status.qgStatusSuccessful Then
                        rstrWhere = rstrWhere & " AND ( TBLCOMPANY.strEOYStatus = 'S' OR TBLCOMPANY.STREOYP14PARTSTATUS = 'S'  OR TBLCOMPANY.STREOYP35PARTSTATUS = 'S' )"
                    ElseIf gObjReportValues.Status = qgP45P46Status.qgStatusNotSent Then
                        rstrWhere = rstrWhere & " AND ( TBLCOMPANY.strEOYStatus = '' AND TBLCOMPANY.strEOYP14PartStatus = ''  AND TBLCOMPANY.strEOYP35PartStatus = '' )"
                    End If
                    blnResult = True
                Case "133"
                    ' Keeps employees with no NI number or with the fixed birth date in the text.
                    ' Case "134" treats that same fixed date like null for the received dates.
                    rstrWhere = rstrWhere & " AND (tblEmployee.strNINumber = '' OR tblEmployee.dtmDOB = '01/01/1800' )"
                Case "134"
                    rstrWhere = rstrWhere & " AND (tblEmployee.dtmP453Received is Null or tblEmployee.dtmP453Received = '01/01/1800' )  AND (tblEmployee.dtmP46Received =  '01/01/1800' or tblEmployee.dtmP46Received is Null) "
                Case "137"
                    ' Sets PayFrequency to Monthly in the shared report values and then runs "77"
                    ' on the same rstrWhere. The new frequency stays set after this call returns.
                    gObjReportValues.PayFrequency = "Monthly"
                    Call BuildWhereSQL(rstrWhere, "77", vstrSQl)
                    blnResult = True
                Case "138"
                    ' Keeps companies that are not marked closed.
                    BuildSQLWhereCondition(CStr(0), qgFieldValueType.qgBooleanField, "tblCompany.blnClosed", rstrWhere, bcword, "")
                Case "140"
                    BuildSQLWhereCondition(CStr(gobjGlobalData.CurrentUser.PKUser), qgFieldValueType.qgNumberField, "tblReportImportAnomaly.lngFKUser", rstrWhere, bcword, "")
                    blnResult = True
                Case "141"
                    ' Keeps rows where either loan column is above 0. The columns carry no table
                    ' prefix.
                    rstrWhere = rstrWhere & " and (dblBFSloan > 0  or dblSLoanDedn > 0 )"
                    blnResult = True
                Case "142"
                    ' Keeps pays where any of the listed tblPay amounts is above 0.
                    rstrWhere = rstrWhere & " and ( tblPay.dblSAPReclaim > 0 or tblPay.dblOSPPReclaim > 0 or tblPay.dblSMPReclaim  > 0 or  tblPay.dblSSP > 0 or  tblPay.dblSMP > 0 or  tblPay.dblSAP  > 0 or  tblPay.dblOSPP > 0 or  tblPay.dblSharedPL > 0 or  tblPay.dblSharedPLReclaim > 0)"
                    blnResult = True
                Case "63"
                    BuildSQLWhereCondition(CStr(.FKPay), qgFieldValueType.qgNumberField, "tblPayPensionFund.lngFKPay", rstrWhere, bcword, "")
                    blnResult = True
                Case "143"
                    BuildSQLWhereCondition(CStr(.FKPay), qgFieldValueType.qgNumberField, "tblPayHoliday.lngFKPay", rstrWhere, bcword, "")
                    blnResult = True
                Case "146"
                    ' With a nonzero start period, only pays with blnFinalPayment at 0 are kept.
                    ' True is returned either way.
                    If .TaxPeriodStart <> 0 Then
                        BuildSQLWhereCondition("0", qgFieldValueType.qgNumberField, "tblPay.blnFinalPayment", rstrWhere, bcword, "")
                    End If
                    blnResult = True
                Case "148"
                    ' Limits audit rows to CompanyId only when neither per-company paging option
                    ' is set.
                    If gObjReportValues.NewPagePerCompany = False And gObjReportValues.AllCompaniesNoPageThrow = False Then
                        BuildSQLWhereCondition(CStr(.CompanyId), qgFieldValueType.qgNumberField, "tblAudit.lngFKCompany", rstrWhere, bcword, "")
                    End If
                    blnResult = True
                Case "152"
                    ' Keeps addition or deduction lines with nonzero hours or a nonzero amount.
                    rstrWhere = rstrWhere & " and (tblPayAdditionDeduction.dblNumberOfHours <> 0 OR tblPayAdditionDeduction.dblAmount <> 0)"
                Case "156"
                    ' Adds the Active status condition only when ShowActiveEmployees is set.
                    If gObjReportValues.ShowActiveEmployees Then
                        rstrWhere = rstrWhere & " AND tblLUPayrollStatus.strPayrollStatus = 'Active'"
                    End If
                Case "139"
                    ' The null test keeps pays that have no status, which <> 4 alone would drop.
                    rstrWhere = rstrWhere & " AND (tblPay.lngPayStatus <> 4 or tblPay.lngPayStatus is null)"
                    blnResult = True
                Case Else
            End Select
        End With
        ' When the query text already has HAVING, a WHERE in rstrWhere is turned into AND by
        ' dropping its first six characters, which assumes the text starts with " WHERE". Example:
        ' " WHERE x = 1" becomes " AND  x = 1".
        If InStr(1, CStr(vstrSQl), "HAVING") > 0 Then
            If InStr(1, rstrWhere, "WHERE") > 0 Then
                rstrWhere = " AND " & Right(rstrWhere, Len(rstrWhere) - 6)
            End If
        End If
        ' Return exits before PROC_ERR, so the handler runs only after an error.
        Return blnResult

PROC_ERR:
        With Err
            ' Errors raised inside this assembly get this method's name as their source, while
            ' errors from elsewhere keep theirs. The number and description are passed on
            ' unchanged.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modSQL.BuildWhereSQL"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

End Module
