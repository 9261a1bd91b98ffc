' Builds the data sets for subcontractor verification and end-of-year returns. Each
' Build...Recordset function follows the same steps: it loads a stored query's text, cuts out its
' ORDER BY clause, appends a filter, puts the ordering back, and runs the result read-only into
' the caller's recordset. BuildCISCollection drives BuildCISRecordset. For each row it runs a set
' of checks, logs each failure through InsertEOYValidation, and appends only error-free rows to
' the caller's collection, while a progress form shows how far it has got. BuildP35Collection
' reads the BuildP14Recordset rows to set header fields on the shared gobjGlobalData and returns
' the summary totals already held there. Every function re-raises errors, renaming the source to
' its procedure name when the source is this assembly.
Option Strict Off
Option Explicit On

Imports ADODB
Imports VELRERIX
Partial Module modFBI

    ''' <summary>
    ''' Returns True only when rows were found and rlngValidationCount is zero after the scan. The
    ''' count is ByRef and is only ever incremented, so a caller that passes in a nonzero count gets
    ''' False even if every row passes. Each failed check adds one, so a row with three problems
    ''' adds three.
    ''' </summary>
    Public Function BuildCISCollection(ByRef rcolCISXMLs As clsCISXMLs, vlngPKCompany As Integer, vlngPKEmployee As Integer, ByRef rlngValidationCount As Integer, ByVal vlngAction As qgAction) As Boolean

        Dim objCISXML As clsCISXML
        Dim lblnError As Boolean
        Dim rstReportData As Recordset
        Dim objfrmProgress As frmProgress
        Dim lngTempValue As Integer
        Dim strMobile As String
        Dim strInvalidCharacter As String
        Dim objClient As VELRERIX.clsEmployees
        Dim objClientList As VELRERIX.clsEmployees
        Dim strForeName1 As String
        Dim strForeName2 As String
        Dim objEmployee As VELRERIX.clsEmployee

        Const STR_PROCEDURE As String = "modFBI.BuildCISCollection"

        strMobile = ""

        strInvalidCharacter = ""

        On Error GoTo PROC_ERR

        strForeName1 = ""
        strForeName2 = ""

        rstReportData = New Recordset
        ' The progress form is shown before the query runs, and DoEvents gives it a chance to
        ' paint while the query is still executing.
        objfrmProgress = New frmProgress

        With objfrmProgress

            System.Windows.Forms.Application.DoEvents()

            .Show()
            .Text = "Building XML"
            .lblInfo.Text = "Building XML"
            .prgProgress.Minimum = 0
            .prgProgress.Maximum = 100
            .prgProgress.Value = 1

            System.Windows.Forms.Application.DoEvents()

        End With

        ' When the query returns no rows, the Else branch logs a single validation against a new,
        ' empty clsEmployee, because there is no employee row to attach it to.
        If BuildCISRecordset(rstReportData, vlngPKCompany, vlngPKEmployee) Then

            System.Windows.Forms.Application.DoEvents()

            ' EmployeeList is cleared at the start of every call and rebuilt from the rows read
            ' here.
            gobjGlobalData.EmployeeList = ""

            System.Windows.Forms.Application.DoEvents()


            ' The bar's maximum becomes the row count, so the per-row counter fills it exactly.
            ' The earlier maximum of 100 only covers the time before the count is known.
            objfrmProgress.prgProgress.Maximum = rstReportData.RecordCount

            BuildCISCollection = True

            Do While rstReportData.EOF = False



                objCISXML = New clsCISXML
                ' lblnError is reset for each row and set by failed checks. It alone decides
                ' whether this row's object is appended.
                lblnError = False

                With objCISXML

                    lngTempValue = lngTempValue + 1

                    System.Windows.Forms.Application.DoEvents()

                    objfrmProgress.prgProgress.Value = lngTempValue

                    ' Both branches prefix a comma, so employees 5 then 7 give ",5" and then
                    ' ",5,7".
                    If Len(gobjGlobalData.EmployeeList) = 0 Then
                        gobjGlobalData.EmployeeList = "," & rstReportData.Fields("lngPKEmployee").Value
                    Else
                        gobjGlobalData.EmployeeList = gobjGlobalData.EmployeeList & "," & rstReportData.Fields("lngPKEmployee").Value
                    End If

                    .ContractorUTR = rstReportData.Fields("dblContractorUTR").Value

                    ' The length test is applied to the value's text form. A nine-digit value such
                    ' as 123456789 fails, while any ten-digit number passes.
                    If Not .ContractorUTR.ToString.Length = 10 Then
                        rlngValidationCount += 1

                        objClientList = New clsEmployees

                        ' The failure is logged only when the employee can be selected again by
                        ' key, and the first item of the returned list is the subject. The count
                        ' is raised whether or not that select succeeds.
                        If gobjVELRERIX.TorteTecSelectEntity("Employee", rstReportData.Fields("lngPKEmployee").Value, objClientList) Then
                            InsertEOYValidation(objClientList.Item(1), vlngPKCompany, "Contractor UTR must be 10 characters long.")

                            lblnError = True
                        End If
                        lblnError = True
                    End If

                    .AccountOfficeRef = rstReportData.Fields("strAccountOfficeRef").Value

                    .ActionIndictator = vlngAction


                    ' GetForenames splits the combined forenames field into two output values. The
                    ' two locals that receive them are reused from row to row.
                    GetForenames(rstReportData.Fields("strForenames").Value, strForeName1, strForeName2)
                    .Forename1 = strForeName1
                    .Forename2 = strForeName2

                    .Surname = rstReportData.Fields("strSurname").Value

                    .BusinessType = rstReportData.Fields("lngBusinessType").Value
                    .TradingName = rstReportData.Fields("strTradingName").Value

                    .WorksNo = rstReportData.Fields("strStaffNo").Value


                    ' Each row needs a forename or a trading name. When both are empty strings,
                    ' one failure is counted.
                    If rstReportData.Fields("strForenames").Value = "" And rstReportData.Fields("strTradingName").Value = "" Then
                        rlngValidationCount += 1

                        objClientList = New clsEmployees


                        If gobjVELRERIX.TorteTecSelectEntity("Employee", rstReportData.Fields("lngPKEmployee").Value, objClientList) Then

                            InsertEOYValidation(objClientList.Item(1), vlngPKCompany, "A Trading Name must be entered if Forename is blank.")

                            lblnError = True
                        End If
                    End If

                    ' For a match action, sole traders, companies and trusts need a nonzero
                    ' subcontractor UTR. When this branch fires, SubContractorUTR is not assigned
                    ' on the object.
                    If (.BusinessType = qgBusinessType.qgBusinessTypeSoleTrader Or .BusinessType = qgBusinessType.qgBusinessTypeCompany Or .BusinessType = qgBusinessType.qgBusinessTypeTrust) And rstReportData.Fields("dblSubContractorUTR").Value = 0 And vlngAction = qgAction.qgActionMatch Then

                        rlngValidationCount += 1

                        objClientList = New clsEmployees

                        If gobjVELRERIX.TorteTecSelectEntity("Employee", rstReportData.Fields("lngPKEmployee").Value, objClientList) Then

                            InsertEOYValidation(objClientList.Item(1), vlngPKCompany, "A Subcontractor UTR is required to perform a CIS Verification match")

                            lblnError = True
                        End If

                    Else

                        .SubContractorUTR = rstReportData.Fields("dblSubContractorUTR").Value

                        ' Outside the case above, a zero UTR is accepted as absent because its
                        ' text is "0". Any other value must be ten characters long, so 12345
                        ' fails.
                        If Not .SubContractorUTR.ToString.Length = 10 And Not .SubContractorUTR.ToString = "0" Then
                            rlngValidationCount += 1

                            objClientList = New clsEmployees

                            If gobjVELRERIX.TorteTecSelectEntity("Employee", rstReportData.Fields("lngPKEmployee").Value, objClientList) Then

                                InsertEOYValidation(objClientList.Item(1), vlngPKCompany, "Subcontractor UTR must be 10 characters long.")
                            End If
                            lblnError = True
                        End If

                    End If


                    .CompanyReg = rstReportData.Fields("strCompanyRegistrationNumber").Value
                    .NINO = rstReportData.Fields("strNINumber").Value

                    ' An eight-character NINO gets a trailing space to make nine characters, so
                    ' "AB123456" becomes "AB123456 ". Values of any other length are kept as they
                    ' are.
                    If Len(.NINO) = 8 Then
                        .NINO = .NINO & " "
                    End If


                    ' Partnerships on a match action need a nonzero partnership UTR. In every
                    ' other case the value is copied, including zero.
                    If .BusinessType = qgBusinessType.qgBusinessTypePartnership And rstReportData.Fields("dblPartnershipUTR").Value = 0 And vlngAction = qgAction.qgActionMatch Then

                        rlngValidationCount += 1

                        objClientList = New clsEmployees


                        If gobjVELRERIX.TorteTecSelectEntity("Employee", rstReportData.Fields("lngPKEmployee").Value, objClientList) Then

                            InsertEOYValidation(objClientList.Item(1), vlngPKCompany, "A Partnership UTR is required to perform a CIS Verification match")

                            lblnError = True
                        End If
                    Else
                        .PartnershipUTR = rstReportData.Fields("dblPartnershipUTR").Value
                    End If

                    ' Partnerships on a match action also need a non-empty partnership name.
                    ' Otherwise the name is copied even if it is empty.
                    If .BusinessType = qgBusinessType.qgBusinessTypePartnership And Len(rstReportData.Fields("strPartnershipName").Value) = 0 And vlngAction = qgAction.qgActionMatch Then


                        rlngValidationCount += 1

                        objClientList = New clsEmployees

                        If gobjVELRERIX.TorteTecSelectEntity("Employee", rstReportData.Fields("lngPKEmployee").Value, objClientList) Then

                            InsertEOYValidation(objClientList.Item(1), vlngPKCompany, "A Partnership Name must be entered CIS Verification.")

                            lblnError = True
                        End If
                    Else
                        .PartnerName = rstReportData.Fields("strPartnershipName").Value
                    End If

                    .SubcontractorAddressLine1 = rstReportData.Fields("strAddress1").Value
                    .SubcontractorAddressLine2 = rstReportData.Fields("strAddress2").Value
                    .SubcontractorAddressLine3 = rstReportData.Fields("strAddress3").Value
                    .SubcontractorAddressLine4 = rstReportData.Fields("strAddress4").Value
                    .SubcontractorPostcode = rstReportData.Fields("strPostcode").Value
                    ' The country is always sent as an empty string.
                    .SubcontractorCountry = ""

                    .ContactNumber = rstReportData.Fields("strPhoneNumber").Value

                    ' The phone number is scanned from the left, taking one character at a time.
                    ' Spaces, digits, parentheses and hyphens are allowed.
                    strMobile = .ContactNumber.ToString

                    Do While Len(strMobile) <> 0

                        strInvalidCharacter = Left(strMobile, 1)
                        strMobile = Right(strMobile, Len(strMobile) - 1)

                        If strInvalidCharacter <> " " Then


                            ' Only the first disallowed character is logged, and then the scan
                            ' stops. For "(01) 23x4y", only "x" is reported, and the count rises
                            ' by one.
                            If Not IsNumeric(strInvalidCharacter) And strInvalidCharacter <> ")" And strInvalidCharacter <> "(" And strInvalidCharacter <> "-" Then

                                rlngValidationCount += 1

                                objClientList = New clsEmployees

                                If gobjVELRERIX.TorteTecSelectEntity("Employee", rstReportData.Fields("lngPKEmployee").Value, objClientList) Then

                                    InsertEOYValidation(objClientList.Item(1), vlngPKCompany, "Contact telephone number has an invalid character " & strInvalidCharacter & ".")
                                End If

                                lblnError = True
                                Exit Do
                            End If

                        End If

                        'that work on the basis of picking up the first invalid character
                        If Len(strMobile) = 0 Then
                            ' When the last character has been taken, the loop exits here, so the
                            ' scan ends after the final character is checked.
                            strMobile = ""
                            Exit Do
                        End If

                    Loop

                End With

                If lblnError = False Then
                    ' Error-free rows are keyed by their row ordinal as text, so the third row
                    ' read gets key "3". Keys stay unique within one call but have gaps where rows
                    ' were rejected.
                    rcolCISXMLs.Append(objCISXML, CStr(lngTempValue))
                End If

                rstReportData.MoveNext()


            Loop

            ' The result depends on the total count, not on lblnError. One bad row makes the whole
            ' call return False, even though the good rows were still appended.
            If rlngValidationCount > 0 Then
                BuildCISCollection = False
            Else

                BuildCISCollection = True
            End If
        Else
            rlngValidationCount += 1
            objEmployee = New clsEmployee
            InsertEOYValidation(objEmployee, vlngPKCompany, "There are no Employees for the CIS Verification.")

            BuildCISCollection = False

        End If

        ' The form is hidden and released on a normal exit. PROC_ERR does the same before
        ' re-raising, so the form is not left on screen.
        objfrmProgress.Hide()
        objfrmProgress = Nothing

        Exit Function

PROC_ERR:
        If Not objfrmProgress Is Nothing Then
            objfrmProgress.Hide()
            objfrmProgress = Nothing
        End If
        ' An error is renamed to this procedure only when its source is this assembly. Errors
        ' raised by other components keep their own source.
        With Err()
            If .Source = My.Application.Info.AssemblyName Then
                .Source = STR_PROCEDURE
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' The three summary outputs are copied from gobjGlobalData before the query runs, so what the
    ''' rows contain does not change them. The Boolean result only reports whether BuildP14Recordset
    ''' found rows.
    ''' </summary>
    Public Function BuildP35Collection(ByRef rcolP14XMLs As clsP14XMLs, ByRef rdblSummaryTotalNIC As Double, ByRef rdblSummaryP14Tax As Double, ByRef rdblSummaryStudentLoan As Double, vlngPKCompany As Integer) As Boolean

        Const STR_PROCEDURE As String = "modFBI.BuildP35Collection"


        On Error GoTo PROC_ERR


        rdblSummaryTotalNIC = gobjGlobalData.SummaryTotalNIC
        rdblSummaryP14Tax = gobjGlobalData.SummaryP14Tax
        rdblSummaryStudentLoan = gobjGlobalData.SummaryStudentLoan

        Dim lblnReturnData As Boolean
        Dim p35NIC As Double
        Dim p35Tax As Double
        Dim p35StudentLoan As Double
        Dim rstReportData As Recordset
        Dim dblSummaryP35RelGains As Double

        rstReportData = New Recordset

        If BuildP14Recordset(rstReportData, vlngPKCompany) Then


            lblnReturnData = True

            Do While rstReportData.EOF = False

                p35NIC = TruncateDecimalPlaces(rstReportData.Fields("SumOfdblUP2LELEarn").Value, 0)

                ' Each band is passed through TruncateDecimalPlaces on its own before the two are
                ' added, so the truncation applies per band rather than to the total.
                p35Tax = TruncateDecimalPlaces(rstReportData.Fields("SUMOFDBLLELToSecTEarn").Value, 0) + TruncateDecimalPlaces(rstReportData.Fields("SUMOFDBLSecTToPriTEarn").Value, 0)

                p35StudentLoan = TruncateDecimalPlaces(rstReportData.Fields("SUMOFDBLPriTToUAPEarn").Value, 0)

                dblSummaryP35RelGains = TruncateDecimalPlaces(rstReportData.Fields("SumOfdblUAP2UEL").Value, 0)


                ' ECON is built as "E" plus the number plus the suffix, so number "123" and suffix
                ' "A" give "E123A". The value is overwritten on every row, so the last row with a
                ' non-empty ECON decides it.
                If Len(rstReportData.Fields("strECON").Value) > 0 Then
                    gobjGlobalData.EndOfYearHeader.ECON = "E" & rstReportData.Fields("strECON").Value & rstReportData.Fields("strECONSuffix").Value
                End If

                ' The cessation date is copied only when it is non-empty and differs from both
                ' excluded date values, which are treated as meaning no date. The last qualifying
                ' row decides the value.
                If Len(rstReportData.Fields("dtmCessationDate").Value) > 0 And rstReportData.Fields("dtmCessationDate").Value <> #1/1/1800# And rstReportData.Fields("dtmCessationDate").Value <> CDate("30/12/1899") Then
                    gobjGlobalData.EndOfYearHeader.CessationDate = rstReportData.Fields("dtmCessationDate").Value
                End If


                rstReportData.MoveNext()


            Loop

        Else
            lblnReturnData = False
        End If

        BuildP35Collection = lblnReturnData

        Exit Function

PROC_ERR:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then
                .Source = STR_PROCEDURE
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Returns True only when at least one row comes back. The test on RecordCount replaces
    ''' whatever the select call itself returned.
    ''' </summary>
    Public Function BuildCISRecordset(ByRef rrstReportData As Recordset, vlngPKCompany As Integer, vlngPKEmployee As Integer) As Boolean
        Dim rstReportData As Recordset
        Dim strSQL As String
        Dim strTempSQL As String
        Dim strOrderBy As String
        Dim strWhere As String
        Dim cnADO As Connection
        Const STR_PROCEDURE As String = "modFBI.BuildCISRecordset"
        On Error GoTo PROC_ERR


        cnADO = New ADODB.Connection
        strOrderBy = ""


        If gobjVELRERIX.TorteTecReturnConnection(cnADO) Then
            cnADO = cnADO
        End If

        strSQL = GetSQL("qryFBICISVerify", cnADO, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)

        ' The stored query's ORDER BY clause is cut out into strOrderBy so that the filter can be
        ' appended first. Putting the ordering back afterwards keeps WHERE ahead of ORDER BY.
        RemoveSQLClause(strOrderBy, strSQL, "ORDER")

        ' A positive employee key limits the query to that one employee, whatever its company or
        ' verification number. Zero or a negative key selects every subcontractor of the company
        ' whose verification number is blank or null. Both filters require the QPay mode and
        ' subcontractor flags to be set.
        If vlngPKEmployee > 0 Then

            strWhere = " WHERE tblEmployee.lngPKEmployee=" & vlngPKEmployee & " and tblEmployee.blnQPayMode=1 and tblEmployee.blnSubcontractor = 1 "

        Else
            strWhere = " WHERE (tblEmployee.strSubcontractorVerificationNumber='' Or tblEmployee.strSubcontractorVerificationNumber is null) AND tblCompany.lngPKCompany=" & vlngPKCompany & " and tblEmployee.blnQPayMode=1 and tblEmployee.blnSubcontractor = 1 "

        End If


        strSQL = strSQL & strWhere


        strSQL = strSQL & strOrderBy

        ' Read-only locking is set on the recordset and also passed to the select, so rows are
        ' only read here and never edited through this recordset.
        rrstReportData.LockType = LockTypeEnum.adLockReadOnly
        BuildCISRecordset = gobjVELRERIX.TorteTecSelectRecordset(strSQL, rrstReportData, LockTypeEnum.adLockReadOnly)


        If rrstReportData.RecordCount > 0 Then
            BuildCISRecordset = True
        Else
            BuildCISRecordset = False
        End If

        Exit Function

PROC_ERR:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then
                .Source = STR_PROCEDURE
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Returns True only when rows are found. The query selects pay rows with status 3 for
    ''' subcontractors of the company who are in QPay mode.
    ''' </summary>
    Public Function BuildMonthlyReturnRecordset(ByRef rrstReportData As Recordset, vlngPKCompany As Integer) As Boolean
        Dim rstReportData As Recordset
        Dim strSQL As String
        Dim strTempSQL As String
        Dim strOrderBy As String
        Dim strWhere As String
        Dim cnADO As Connection
        Const STR_PROCEDURE As String = "modFBI.BuildMonthlyReturnRecordset"
        On Error GoTo PROC_ERR


        cnADO = New ADODB.Connection
        strOrderBy = ""


        If gobjVELRERIX.TorteTecReturnConnection(cnADO) Then
            cnADO = cnADO
        End If

        strSQL = GetSQL("qryFBICISMonthly", cnADO, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)

        RemoveSQLClause(strOrderBy, strSQL, "ORDER")


        strWhere = " WHERE tblCompany.lngPKCompany=" & vlngPKCompany & " and tblEmployee.blnQPayMode=1  AND tblEmployee.blnSubcontractor = 1 and tblPay.lngPayStatus = 3  "

        ' CompanyWhere is appended directly after the fixed conditions, so for the SQL to be valid
        ' it must be empty or begin with a connective such as AND.
        strWhere = strWhere & gobjGlobalData.CompanyWhere


        strSQL = strSQL & strWhere


        strSQL = strSQL & strOrderBy

        rrstReportData.LockType = LockTypeEnum.adLockReadOnly
        BuildMonthlyReturnRecordset = gobjVELRERIX.TorteTecSelectRecordset(strSQL, rrstReportData, LockTypeEnum.adLockReadOnly)


        If rrstReportData.RecordCount > 0 Then
            BuildMonthlyReturnRecordset = True
        Else
            BuildMonthlyReturnRecordset = False
        End If

        Exit Function

PROC_ERR:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then
                .Source = STR_PROCEDURE
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    Public Function BuildP14Recordset(ByRef rrstReportData As Recordset, vlngPKCompany As Integer) As Boolean

        Dim rstReportData As Recordset
        Dim strSQL As String
        Dim strTempSQL As String
        Dim strOrderBy As String
        Dim strWhere As String
        Dim cnADO As Connection
        ' The procedure name recorded here is the one that appears as the error source when errors
        ' from this function are re-raised.
        Const STR_PROCEDURE As String = "modFBI.BuildP14Collection"
        On Error GoTo PROC_ERR

        cnADO = New ADODB.Connection
        strOrderBy = ""

        cnADO = New ADODB.Connection
        strOrderBy = ""

        If gobjVELRERIX.TorteTecReturnConnection(cnADO) Then
            cnADO = cnADO
        End If


        strSQL = GetSQL("qryFBIP14", cnADO, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)

        ' When a client code is set, the base query's literal condition "tblCompany.lngPKCompany
        ' <> 0" becomes an equality on the company key. Replace matches exact text only, so a
        ' condition with different spacing is left unchanged.
        If gobjGlobalData.CurrentConfiguration.ClientCodeSet Then
            strSQL = strSQL.Replace("tblCompany.lngPKCompany <> 0", "tblCompany.lngPKCompany = " & vlngPKCompany & " ")
        End If


        RemoveSQLClause(strOrderBy, strSQL, "ORDER")



        ' Because AND binds tighter than OR, a group passes when its company matches and one of
        ' two things is true. Either it has status-3 QPay pay whose highest tax code is not CT,
        ' CTI or CT0, or it has no pay tax code, its current tax code is none of those three, and
        ' its leave date differs from the fixed literal.
        strWhere = " HAVING MIN(tblCompany.lngPKCompany)=" & vlngPKCompany & " and ( tblPay.blnQPayMode=1  and tblPay.lngPayStatus = 3  " & " AND (MAX(PAY.strTaxCode) <> 'CT' and MAX(PAY.strTaxCode) <> 'CTI' and MAX(PAY.strTaxCode) <> 'CT0')  " & " or (MAX(PAY.strTaxCode) is null and tblEmployee.strCurTaxCode <> 'CTI' and tblEmployee.strCurTaxCode <> 'CT0'  " & " and tblEmployee.strCurTaxCode <> 'CT' and tblemployee.dtmLeavedate <> '01/01/1800' ) ) "

        strSQL = strSQL & strWhere


        strSQL = strSQL & strOrderBy

        rrstReportData.LockType = LockTypeEnum.adLockReadOnly
        BuildP14Recordset = gobjVELRERIX.TorteTecSelectRecordset(strSQL, rrstReportData, LockTypeEnum.adLockReadOnly)


        If rrstReportData.RecordCount > 0 Then
            BuildP14Recordset = True
        Else
            BuildP14Recordset = False
        End If

        Exit Function

PROC_ERR:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then
                .Source = STR_PROCEDURE
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Returns True only when at least one employee row comes back from the filtered query.
    ''' </summary>
    Public Function BuildWNURecordset(ByRef rrstReportData As Recordset, vlngPKCompany As Integer, vlngPKEmployee As Integer) As Boolean

        Dim rstReportData As Recordset
        Dim strSQL As String
        Dim strTempSQL As String
        Dim strOrderBy As String
        Dim strHaving As String
        Dim cnADO As Connection
        Const STR_PROCEDURE As String = "modFBI.BuildWNURecordset"
        On Error GoTo PROC_ERR

        strOrderBy = ""

        cnADO = New ADODB.Connection

        If gobjVELRERIX.TorteTecReturnConnection(cnADO) Then
            cnADO = cnADO
        End If

        strSQL = GetSQL("qryFBIWNU", cnADO, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)

        RemoveSQLClause(strOrderBy, strSQL, "ORDER")

        ' Selects employees flagged as WNU due whose WNU status is empty, 'F' or null. The
        ' condition is added as a HAVING clause, ahead of the ordering that is put back
        ' afterwards.
        strHaving = " HAVING tblEmployee.blnWNUDue = 1 AND (tblEmployee.strWNUStatus = '' or tblEmployee.strWNUStatus = 'F' Or (tblEmployee.strWNUStatus) Is Null)"

        strSQL = strSQL & strHaving

        strSQL = strSQL & strOrderBy

        rrstReportData.LockType = LockTypeEnum.adLockReadOnly
        BuildWNURecordset = gobjVELRERIX.TorteTecSelectRecordset(strSQL, rrstReportData, LockTypeEnum.adLockReadOnly)

        ' As in the other builders, the row count decides the result and overrides the select
        ' call's own return value.
        If rrstReportData.RecordCount > 0 Then
            BuildWNURecordset = True
        Else
            BuildWNURecordset = False
        End If

        Exit Function

PROC_ERR:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then
                .Source = STR_PROCEDURE
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

End Module
