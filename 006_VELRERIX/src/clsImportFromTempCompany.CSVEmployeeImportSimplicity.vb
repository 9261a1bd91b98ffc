' Imports employee rows from comma-separated text into a company's payroll records, creating an
' employee or updating one matched by staff number. Field 61 of each row picks the company. The
' company's employee list, bank accounts, departments, divisions and locations are loaded once and
' reused while consecutive rows carry the same reference. The row's fields 1 to 87 are then
' applied in order to the employee or to staging variables, and bank, bank account,
' previous-employment and P46 records are written either during the fields or just after them. A
' check that raises blnSaveEmployee keeps the row from being written, while lesser findings only
' add text to the message returned through rstrMsg.
Partial Public Class clsImportFromTempCompany
    ''' <summary>
    ''' Reads vstrEmployee as CSV text whose first line is skipped as a header, with each later line
    ''' one employee row of up to 87 fields. lngPKUser is used only to scope the company search, and
    ''' vobjConfiguration is read only for DoNotAdjustEffectiveDates. rstrMsg is appended to, never
    ''' cleared, and is cut to 255 characters at each append. rstrUpdateType starts as Update and
    ''' becomes Insert once any employee is inserted. Runtime errors are re-raised to the caller by
    ''' the handler at the end.
    ''' </summary>
    Public Function CSVEmployeeImportSimplicity(ByVal vstrEmployee As String, ByVal lngPKUser As Long, ByVal vobjConfiguration As clsConfiguration, ByRef rstrMsg As String, ByRef rstrUpdateType As String) As Boolean
        Dim strImportLine As String
        Dim blnModifiable As Boolean
        Dim blnInsert As Boolean
        Dim objBankAccounts As clsBankAccounts
        Dim objCompanys As clsCompanys
        Dim objBankAccounts2 As clsBankAccounts
        Dim objLUBanks As clsLUBanks
        Dim objLUBanks3 As clsLUBanks
        Dim objDepartments As clsDepartments
        Dim objDivisions As clsDivisions
        Dim objLUTitles As clsLUTitles
        Dim objLUTitles2 As clsLUTitles
        Dim objEmployee As clsEmployee
        Dim objEmployees As clsEmployees
        Dim objEmployeesForCompanys As clsEmployeesForCompanys
        Dim colEmployees As Collection
        Dim objLocations As clsLocations
        Dim objLUNICodes As clsLUNICodes
        Dim objLUPayFrequencys As clsLUPayFrequencys
        Dim objLUPaymentMethods As clsLUPaymentMethods
        Dim objLUPayrollStatuss As clsLUPayrollStatuss
        Dim objP46Declarations As clsP46Declarations
        Dim objPayHistorys As clsPayHistorys
        Dim objPreviousEmployments As clsPreviousEmployments
        Dim blnPreviousEmploymentsExist As Boolean
        Dim objTaxDistricts As clsTaxDistricts
        Dim objCompany As clsCompany
        Dim objLUBank As clsLUBank
        Dim objLUTitle As clsLUTitle
        Dim objP46Declaration As clsP46Declaration
        Dim objPayHistory As clsPayHistory
        Dim objPreviousEmployment As clsPreviousEmployment
        Dim objTaxDistrict As clsTaxDistrict
        Dim strVATNumber As String
        Dim objBankAccount As clsBankAccount
        '
        Dim strBankName As String
        Dim strBankSortCode As String
        Dim strBankBranch As String
        Dim strBankAcNo As String
        Dim strBankAcname As String
        Dim strBSocRollNo As String
        Dim strYTDImport As String
        Dim strSalaried As String
        Dim dblPayRate As Double
        Dim dblSalary As Double
        Dim dblStdHours As Double
        Dim dtmEffDate As Date
        Dim dtmPayDate As Date
        Dim strPayFreq As String
        Dim strPayMethd As String

        Dim intFKLUBank As Integer
        Dim intFKLUBank2 As Integer
        Dim intFKBankAccount As Integer
        Dim dblP45GP As Double
        Dim dblP45Tax As Double
        Dim dtmDateLeft As Date
        Dim strCurTaxCd As String
        Dim blnCumulativeTaxBasis As Boolean
        Dim blnStudentLoan As Boolean
        Dim blnWeekly As Boolean
        Dim blnNoPayUntilApril As Boolean
        Dim strTaxRef As String
        Dim lngLastPayPeriod As Long
        '
        Dim strStaffRefList As String
        Dim strCurrStaffNo As String
        Dim intCounter3 As Integer
        Dim blnRecordFound As Boolean
        Dim blnEmployeeFound As Boolean
        Dim blnUpdated As Boolean
        Dim intInsertCount As Integer
        Dim intUpdateCount As Integer
        Dim intSImportCount As Integer
        Dim strP46Option As String
        Dim blnSaveEmployee As Boolean
        Dim intSICounter As Integer
        Dim intFKLUTitleGB As Integer
        Dim intFKLUTitleGG As Integer
        Dim strTaxDistrict As String
        Dim intCount As Integer
        Dim blnP45Found As Boolean
        Dim lngP45FKLUBank As Long
        Dim blnDirOK As Boolean
        Dim blnNewStarter As Boolean
        Dim blnVarianceFound As Boolean
        Dim blnUseTextQualifier As Boolean
        Dim blnOK As Boolean
        Dim blnCtaxFound As Boolean
        Dim blnSkip As Boolean
        Dim lngActive As Long
        Dim intPKEmp As Integer
        Dim intFKDivision As Integer
        Dim intFKLocation As Integer
        Dim intFKTitle As Integer
        Dim intLUVPDBName As Integer
        Dim intFKDepartment As Integer
        Dim intFKNICode As Integer
        Dim intFKPayFrequency As Integer
        Dim intLUPaymentMethod As Integer
        Dim intPayrollStatus As Integer
        Dim intPos As Integer
        Dim lngCount2 As Long
        Dim lngFKCompany As Long
        Dim intCounter As Integer
        Dim strMsg As String
        Dim strVariance As String
        Dim strImportField As String
        Dim strSReIm As String
        Dim strTavNDate As String
        Dim strTempStaffNo As String
        Dim strRateLine As String
        Dim strCompanyRefNumber As String
        Dim strEmployeeName As String
        Dim strPrevEmployee As String
        Dim strPrevRefNumber As String
        Dim strSICounter As String

        strImportField = ""
        ' objEmployee is replaced at field 1 of each row. Before that point, and for any row whose
        ' company reference is empty, it still holds the previous row's employee, and that is the
        ' employee the messages built there will name.
        objEmployee = New clsEmployee
        objEmployees = New clsEmployees
        objEmployeesForCompanys = New clsEmployeesForCompanys

        objLUTitles = New clsLUTitles
        objLUTitles2 = New clsLUTitles
        strVariance = ""
        strP46Option = ""

        objLUNICodes = New clsLUNICodes
        objLUPaymentMethods = New clsLUPaymentMethods
        objLUPayrollStatuss = New clsLUPayrollStatuss
        objLUPayFrequencys = New clsLUPayFrequencys
        objDepartments = New clsDepartments
        objBankAccounts = New clsBankAccounts
        objLUBanks = New clsLUBanks
        objLUBanks3 = New clsLUBanks
        strBankName = ""
        strBankSortCode = ""
        strBankBranch = ""
        strBankAcNo = ""
        strBankAcname = ""
        strBSocRollNo = ""
        strYTDImport = ""
        objLUBank = New clsLUBank
        objBankAccounts2 = New clsBankAccounts
        strPayFreq = ""
        strPayMethd = ""
        objDivisions = New clsDivisions
        objLocations = New clsLocations
        objCompany = New clsCompany
        objCompanys = New clsCompanys
        strStaffRefList = ""
        strCurrStaffNo = ""
        strSalaried = ""
        objPayHistorys = New clsPayHistorys
        strCompanyRefNumber = ""
        strPrevRefNumber = ""
        strTempStaffNo = ""
        strTavNDate = ""

        objP46Declarations = New clsP46Declarations
        strMsg = ""
        strEmployeeName = ""
        strPrevEmployee = ""

        objPreviousEmployment = New clsPreviousEmployment
        objPreviousEmployments = New clsPreviousEmployments
        blnCtaxFound = False
        blnNewStarter = False
        strTaxDistrict = ""
        ' The code uses #12/30/1899# as its no-date value throughout. Here it is the starting
        ' value of the previous-employment leave date, and field 28 tests the same value to detect
        ' that no effective date was produced.
        dtmDateLeft = #12/30/1899#
        strCurTaxCd = ""
        blnCumulativeTaxBasis = False
        strTaxRef = ""
        strVATNumber = ""
        blnWeekly = False
        blnNoPayUntilApril = False
        lngLastPayPeriod = 0
        blnStudentLoan = False
        strSICounter = "Monthly"
        ' From here any runtime error jumps to ErrLabel, which raises it again. That includes
        ' CDate or CDbl failing on a malformed field. The import then stops at that row, and rows
        ' written before it are not undone here.
        On Error GoTo ErrLabel

        ' A connection is obtained into the shared mcnnTorteTec only when none is held yet, so
        ' later calls reuse the same one.
        If mcnnTorteTec Is Nothing Then
            If gobjVELRERIX.TorteTecReturnConnection(mcnnTorteTec) = True Then
            End If
        End If

        ' Reported as Update unless a row is inserted, in which case the insert branch sets
        ' Insert. Nothing sets it back, so one insert anywhere in the text makes the whole call
        ' report Insert.
        rstrUpdateType = "Update"

        Dim objSR As System.IO.StringReader
        ' blnFirstRate is not changed anywhere in this method, so every row repeats the
        ' company-reference read and the company checks. blnFirstRateOfCity likewise stays False,
        ' so each branch keyed on it is passed over and the field's general handling applies.
        Dim blnFirstRate As Boolean = True
        Dim blnFirstRateOfCity As Boolean = False
        colEmployees = New Collection
        dtmPayDate = Today
        blnOK = True
        blnSaveEmployee = False
        '
        SelectLUTitleRecords(objLUTitles)

        For Each objLUTitle In objLUTitles.CollectionObj
            If objLUTitle.Title = "Mr" Then
                intFKLUTitleGB = objLUTitle.PKLUTitle
            ElseIf objLUTitle.Title = "Mrs" Then
                intFKLUTitleGG = objLUTitle.PKLUTitle
            End If
        Next
        ' Lookup tables for NI code letters, banks, payment methods, payroll statuses and pay
        ' frequencies are read once here and shared by all rows. Of these, only the bank table is
        ' read again later: field 43 reloads it before each sort-code lookup.
        SelectLUNICodeRecords(objLUNICodes)
        SelectLUBankRecords(objLUBanks)

        SelectLUPaymentMethodRecords(objLUPaymentMethods)
        SelectLUPayrollStatusRecords(objLUPayrollStatuss)
        SelectLUPayFrequencyRecords(objLUPayFrequencys)
        '
        'Get the number of lines in the string
        objSR = New System.IO.StringReader(vstrEmployee)
        strImportLine = objSR.ReadLine
        Do Until strImportLine Is Nothing
            strImportLine = objSR.ReadLine
            intCount += 1
        Loop
        intCount -= 1
        objSR.Dispose()
        objSR.Close()
        objSR = Nothing

        objSR = New System.IO.StringReader(vstrEmployee)
        strImportLine = objSR.ReadLine
        With objSR
            blnUseTextQualifier = True
            ' At the bottom of an iteration strImportLine holds either the rest of the row or an
            ' empty string, never Nothing. The loop therefore ends only through the Exit Do after
            ' a read.
            Do Until strImportLine Is Nothing
                ' These previous-employment values belong to a single row and are reset before
                ' each read, so fields 34, 35 and 78 to 86 of one row cannot carry into the next.
                ' lngP45FKLUBank and intFKPayFrequency are not reset here. The bank strings are
                ' not reset either, but fields 37 to 43 assign them again on each row.
                dblP45GP = 0
                dblP45Tax = 0
                blnP45Found = False
                ' Despite its name, blnSaveEmployee marks the row as rejected. Any check that sets
                ' it True keeps the employee from being written, and the save section below runs
                ' only while it is False.
                blnSaveEmployee = False
                strP46Option = ""
                strTaxDistrict = ""
                dtmDateLeft = #12/30/1899#
                strCurTaxCd = ""
                blnCumulativeTaxBasis = False
                blnStudentLoan = False
                strTaxRef = ""
                blnWeekly = False
                blnNoPayUntilApril = False
                lngLastPayPeriod = 0

                If blnUseTextQualifier = True Then
                    blnUseTextQualifier = False
                    strImportLine = objSR.ReadLine
                    If strImportLine Is Nothing Then Exit Do
                Else
                    strImportLine = objSR.ReadLine
                    If strImportLine Is Nothing Then Exit Do
                End If
                '
                'Validate the Client Code is not empty
                If blnFirstRate = True Then
                    ' A copy of the row is scanned with GetNextStr so that strImportLine stays
                    ' whole for the field loop below. Fields 1, 3 and 4 build strTempStaffNo for
                    ' the message text: 0042,Mr,Smith,Jane gives "0042 Smith, Jane". Field 61 is
                    ' the company reference, and an empty reference rejects the row before any
                    ' field is applied.
                    strRateLine = strImportLine
                    strCompanyRefNumber = ""

                    For intCounter = 1 To 87
                        strImportField = GetNextStr(strRateLine, ",")
                        If intCounter = 61 Then
                            strCompanyRefNumber = strImportField
                            If strCompanyRefNumber = "" Then
                                strVariance = "*********** Employee " & strTempStaffNo & " - Company Ref Number not provided"
                                strTempStaffNo = ""
                                blnSaveEmployee = True
                                blnVarianceFound = True
                                If objEmployee Is Nothing Then
                                    strEmployeeName = ""
                                    strPrevEmployee = ""
                                End If
                            End If
                        Else
                            If intCounter = 1 Then
                                strTempStaffNo = strImportField
                            ElseIf intCounter = 3 Then
                                strTempStaffNo = strTempStaffNo & " " & strImportField
                            ElseIf intCounter = 4 Then
                                strTempStaffNo = strTempStaffNo & ", " & strImportField
                                strTavNDate = strImportField
                            ElseIf intCounter = 5 Then
                                strTavNDate = strTavNDate & " " & strImportField
                            End If
                        End If
                    Next
                    '
                    'Import the data
                    If strPrevRefNumber <> strCompanyRefNumber Then
                        objCompanys = New clsCompanys
                        If gobjVELRERIX.TorteTecSelectCompanyforClientCodeSearch(objCompanys, lngPKUser, _
                        clsQTACBL.TorteTecSearchField.qgSearchFieldClientCode, _
                        clsQTACBL.TorteTecSearchComparison.qgSearchComparisonEquals, strCompanyRefNumber) Then
                            ' Only the first match is used if several companies share the client
                            ' code. lngFKCompany keeps that key for the effective-date
                            ' calculations at fields 28 and 49.
                            objCompany = objCompanys.Item(1)
                            lngFKCompany = objCompany.PKCompany
                            objEmployeesForCompanys = New clsEmployeesForCompanys
                            ' Fetches all of the company's employees, sorted by staff name. Field
                            ' 1 matches staff numbers against this list. This method does not
                            ' reload the list after it inserts an employee; the list is fetched
                            ' again only when the company reference changes.
                            blnOK = gobjVELRERIX.TorteTecSelectEmployeesForCompany(objCompany.PKCompany, True, objEmployeesForCompanys, 0, _
                              clsQTACBL.TorteTecSortEmployeeField.qgSortStaffName, True, clsQTACBL.TorteTecSearchField.qgSearchFieldNone, _
                              clsQTACBL.TorteTecSearchComparison.qgSearchComparisonNone, "", clsQTACBL.qgDisplayLevelsEnum.qgDisplayLevelNone, -1, _
                              clsQTACBL.qgDisplayLevelsEnum.qgDisplayLevelNone, -1, _
                              clsQTACBL.qgDisplayLevelsEnum.qgDisplayLevelNone, -1, _
                              clsQTACBL.qgDisplayLevelsEnum.qgDisplayLevelNone, 0, clsQTACBL.enmEmployeeTypeSelection.enmAllWorkers)
                            ' Bank accounts, departments, divisions and locations are scoped to
                            ' this company. Fields 43 to 46 search these lists, so a row can only
                            ' reach the organisational records of its own company.
                            SelectBankAccountforCompanyRecords(objBankAccounts, objCompany.PKCompany)
                            SelectDepartmentRecordsByCompany(objDepartments, objCompany.PKCompany)
                            SelectDivisionRecordsforCompany(objDivisions, objCompany.PKCompany)
                            SelectLocationRecordsforCompany(objLocations, objCompany.PKCompany)
                        End If
                    End If
                    ' Recorded whether or not the search succeeded. A reference that failed is
                    ' therefore not searched again for the rows that follow it with the same
                    ' value, and each of those rows is rejected by the check below.
                    strPrevRefNumber = strCompanyRefNumber

                End If
                strRateLine = strImportLine
                ' lngCount2 is filled by the count below and read only by the guards on fields 71
                ' to 87. Those guards skip optional trailing columns that a shorter row does not
                ' have.
                lngCount2 = 0
                strImportField = GetNextStr(strRateLine, ",")
                Do Until strRateLine = ""
                    strImportField = GetNextStr(strRateLine, ",")
                    lngCount2 = lngCount2 + 1
                Loop
                ' lngCount2 grows by the number of fields in this row. The call before the loop
                ' takes field 1, the loop counts the rest, and this line adds field 1 back, so a
                ' 75-field row adds 75. It is set to zero before each row is counted, so it holds
                ' this row's field count. The guards on fields 71 to 87 compare against that count.
                lngCount2 = lngCount2 + 1
                ' Rejects the row when the company search returned nothing. The field loop still
                ' starts, but field 1 counts the row as skipped and leaves the loop before any
                ' field is applied.
                If blnFirstRate = True Then
                    If objCompanys Is Nothing Then
                        blnSaveEmployee = True
                        blnVarianceFound = True
                        strVariance = "Employee's Company Ref Number can not be found."
                    Else
                        If objCompanys.Count = 0 Then
                            blnSaveEmployee = True
                            blnVarianceFound = True
                            strVariance = "Employee's Company Ref Number can not be found."
                        End If
                    End If
                End If
                ' With an empty company reference the field loop is skipped entirely, and the row
                ' reaches the reject branch below with blnSaveEmployee already True. Otherwise
                ' fields 1 to 87 run in order. The order matters because later fields read what
                ' earlier ones stored: field 16 reads the date of birth from 15, field 47 the
                ' leave date from 17, field 43 the bank strings from 37 to 42, and fields 80, 84
                ' and 86 the gross pay from 34.
                If Len(strCompanyRefNumber) = 0 And blnFirstRate = True Then
                Else
                    For intSICounter = 1 To 87
                        ' blnVarianceFound is cleared for each field, so it only says whether this
                        ' field produced a finding. It is strMsg, not strVariance, that gets
                        ' appended to rstrMsg after the field.
                        blnVarianceFound = False
                        strImportField = ""
                        ' Cuts the next field off the front of strImportLine. A field starting
                        ' with a double quote runs to the next double quote, so commas inside it
                        ' are kept, and intPos is moved past the closing quote so the cut below
                        ' also drops the separating comma. Example: for "Smith, J",42 the field
                        ' becomes Smith, J and the rest of the line becomes 42. A quoted last
                        ' field with no comma after it takes the rest of the line.
                        strSReIm = Left(strImportLine, 1)
                        intPos = InStr(1, strImportLine, ",")
                        If intPos > 0 Then
                            strImportField = Left(strImportLine, intPos - 1)
                        Else
                            strImportField = strImportLine
                        End If
                        If strSReIm = """" Then
                            If intPos = 0 Then

                            Else
                                intPos = InStr(2, strImportLine, """")
                                If intPos > 0 Then
                                    strImportField = Left(strImportLine, intPos)
                                    intPos = intPos + 1

                                End If
                            End If
                            ' Removes every double quote from the field, including any inside the
                            ' value.
                            strImportField = Replace(strImportField, """", "")
                        End If
                        ' Field 1 also picks the record that the rest of the row updates, so this
                        ' block runs before Case 1 applies the staff number itself.
                        If intSICounter = 1 Then
                            strImportField = Trim(strImportField)
                            blnSkip = False

                            ' A row already rejected by the company checks stops here. It is
                            ' counted in intSImportCount, and its text names the previous row's
                            ' employee because objEmployee has not been replaced yet. blnSkip
                            ' keeps both the per-field append and the reject branch from reporting
                            ' the row again.
                            If blnSaveEmployee = True And blnFirstRate = True Then
                                intSImportCount = intSImportCount + 1
                                If objEmployee Is Nothing Then
                                    strEmployeeName = ""
                                    strPrevEmployee = ""
                                Else
                                    strEmployeeName = (objEmployee.Surname & " " & objEmployee.Forenames)
                                    strPrevEmployee = objEmployee.StaffNo
                                End If
                                strVariance = "*********** Employee " & strPrevEmployee & " " & strEmployeeName & " - Company Ref Number not provided"
                                blnSkip = True
                                Exit For
                            End If
                            ' Matches the trimmed staff number against the company's employee
                            ' list. intPKEmp above zero counts as a match even when the function
                            ' returns False, and the full record is then read by that key. With no
                            ' match, a new employee is built in memory and blnInsert is set; many
                            ' fields use blnInsert to apply defaults for blank values.
                            blnRecordFound = IdentifyEmployeeRecordByStaffNo(strImportField, objEmployeesForCompanys, intPKEmp, blnEmployeeFound)
                            If intPKEmp > 0 Then
                                blnRecordFound = True
                            End If
                            If blnRecordFound = True Then
                                blnInsert = False
                                'Set the Object to the current Employee
                                objEmployees = New clsEmployees
                                If gobjVELRERIX.TorteTecSelectEntity("Employee", intPKEmp, objEmployees) Then
                                    objEmployee = objEmployees.Item(1)
                                End If
                            Else
                                'If the record can not be found, insert a new record
                                objEmployee = New clsEmployee
                                ' Every date the new record needs is preset to the no-date value,
                                ' and CreationDate to today. Division, location and department are
                                ' looked up with an empty name, and the company's LUVPDBName key
                                ' is copied when one exists. Fields 44 to 46 can later replace the
                                ' three organisational keys.
                                With objEmployee
                                    .PayDate = #12/30/1899#
                                    .LockedDate = #12/30/1899#
                                    .CreationDate = Today
                                    .ModificationDate = #12/30/1899#
                                    .P45EnteredDate = #12/30/1899#
                                    .P453Received = #12/30/1899#
                                    .P46Received = #12/30/1899#
                                    .NewTaxCodeEffectiveDate = #12/30/1899#
                                    .SLoanStopDate = #12/30/1899#
                                    .EffectiveDateOfCurrentTaxCode = #12/30/1899#
                                    .P45EnteredDate = #12/30/1899#
                                    .WorkerPostponeDate = #12/30/1899#
                                    .JobholderOptOut = #12/30/1899#
                                    .OptInEnrolment = #12/30/1899#
                                    .EmpPostponementEndDate = #12/30/1899#
                                    .DateEmpLastOptedOut = #12/30/1899#
                                    .DateEmpCeasedContribs = #12/30/1899#
                                    .EJPostponementDate = #12/30/1899#
                                    .FKCompany = objCompany.PKCompany
                                    IdentifyDivisionRecord("", objDivisions, intFKDivision, objCompany.PKCompany)
                                    .FKDivision = intFKDivision
                                    IdentifyLocationRecord("", objLocations, intFKLocation, objCompany.PKCompany)
                                    .FKLocation = intFKLocation
                                    IdentifyDepartmentRecord("", objDepartments, intFKDepartment, objCompany.PKCompany)
                                    .FKDepartment = intFKDepartment
                                    If gobjVELRERIX.TorteTecSelectPrimaryKeyNone("LUVPDBName", objCompany.PKCompany, intLUVPDBName) Then
                                        .FKLUVPDBName = intLUVPDBName
                                    End If
                                    .QPayMode = True

                                End With
                                blnInsert = True

                            End If
                        End If
                        ' Applies field intSICounter either to objEmployee or to staging variables
                        ' used after the row. Many text fields are trimmed and, when too long, cut
                        ' to their column size with a message. On an existing employee a blank
                        ' value usually keeps the stored one. Checks that set blnSaveEmployee
                        ' reject the whole row; those that only set blnVarianceFound just add a
                        ' message.
                        With objEmployee
                            Select Case intSICounter
                                Case 1
                                    'Staff Number
                                    If Len(strImportField) > 20 Then
                                        strImportField = Left(strImportField, 20)
                                        blnVarianceFound = True

                                        strVariance = "Staff number truncated to 20 characters."
                                        strMsg = strVariance
                                    End If
                                    ' Staff numbers are compared with leading zeros removed, so
                                    ' 0042 in the file matches a stored 42 and the stored form is
                                    ' kept. Only a real difference overwrites StaffNo. A value
                                    ' over 20 characters has already been cut before this
                                    ' comparison.
                                    If Len(strImportField) > 0 Then
                                        strStaffRefList = strImportField
                                        strCurrStaffNo = .StaffNo
                                        For intCounter3 = 1 To Len(strStaffRefList)
                                            ' remove leading 0s
                                            If Left(strStaffRefList, 1) = "0" Then
                                                strStaffRefList = Right(strStaffRefList, Len(strStaffRefList) - 1)
                                            Else
                                                Exit For
                                            End If
                                        Next intCounter3
                                        For intCounter3 = 1 To Len(strCurrStaffNo)
                                            ' remove leading 0s
                                            If Left(strCurrStaffNo, 1) = "0" Then
                                                strCurrStaffNo = Right(strCurrStaffNo, Len(strCurrStaffNo) - 1)
                                            Else
                                                Exit For
                                            End If
                                        Next intCounter3
                                        If strStaffRefList = strCurrStaffNo Then
                                        Else
                                            .StaffNo = strImportField
                                        End If
                                    End If
                                Case 2
                                    ' A blank title on a new employee becomes Mr, and dots are
                                    ' removed so that Mrs. matches Mrs. A title the table does not
                                    ' know rejects the row.
                                    strImportField = Trim(strImportField)
                                    If Trim(strImportField) = "" And blnInsert = True Then _
                                        strImportField = "Mr"
                                    strImportField = Replace(strImportField, ".", "")
                                    If Len(Trim(strImportField)) > 0 Then
                                        'Validate the Title
                                        If Not IdentifyLUTitleRecord(strImportField, objLUTitles, intFKTitle) Then
                                            blnSaveEmployee = True
                                            blnVarianceFound = True
                                            strVariance = "Invalid title for employee"
                                            strMsg = strVariance
                                        End If
                                        .FKLUTitle = intFKTitle
                                    End If
                                Case 3
                                    'Surname
                                    strImportField = Trim(strImportField)
                                    ' A surname over 50 characters is cut and then checked with
                                    ' ValidateName against the character list passed, and a
                                    ' failing name rejects the row. On an existing employee a
                                    ' blank surname keeps the stored one, while a new employee
                                    ' takes the blank value and it is checked as well.
                                    If Len(strImportField) > 50 Then
                                        .Surname = Left(strImportField, 50)
                                        blnVarianceFound = True

                                        strVariance = "Surname truncated to 50 characters."
                                        If gobjVELRERIX.ValidateName(Trim(.Surname), "ABCDEFGHIJKLMNOQPRSTUVWXYZ'-") = False Then
                                            blnSaveEmployee = True
                                            blnVarianceFound = True
                                            strVariance = "Surname contains an invalid character for staff number " & .StaffNo
                                            strMsg = strVariance
                                        End If
                                    Else
                                        If Len(Trim(strImportField)) > 0 Or blnInsert = True Then
                                            .Surname = strImportField
                                            If gobjVELRERIX.ValidateName(Trim(.Surname), "ABCDEFGHIJKLMNOQPRSTUVWXYZ'-") = False Then
                                                blnSaveEmployee = True
                                                blnVarianceFound = True
                                                strVariance = "Surname contains an invalid character for staff number " & .StaffNo
                                                strMsg = strVariance
                                            End If
                                        End If
                                    End If
                                Case 4
                                    'Forenames
                                    strImportField = Trim(strImportField)
                                    ' Forenames follow the surname rules: cut at 50 characters,
                                    ' checked with ValidateName, and kept when blank on an
                                    ' existing employee. The messages include StaffNo as field 1
                                    ' applied it.
                                    If Len(strImportField) > 50 Then
                                        .Forenames = Left(strImportField, 50)
                                        blnVarianceFound = True

                                        strVariance = "Forenames truncated to 50 characters."
                                        If gobjVELRERIX.ValidateName(Trim(.Forenames), "ABCDEFGHIJKLMNOQPRSTUVWXYZ'-") = False Then
                                            blnSaveEmployee = True
                                            blnVarianceFound = True
                                            strVariance = "Forenames contains an invalid character for staff number " & .StaffNo
                                            strMsg = strVariance
                                        End If
                                    Else
                                        If Len(Trim(strImportField)) > 0 Or blnInsert = True Then
                                            .Forenames = strImportField
                                            If gobjVELRERIX.ValidateName(Trim(.Forenames), "ABCDEFGHIJKLMNOQPRSTUVWXYZ'-") = False Then
                                                blnSaveEmployee = True
                                                blnVarianceFound = True
                                                strVariance = "Forename contains an invalid character for staff number " & .StaffNo
                                                strMsg = strVariance
                                            End If
                                        End If
                                    End If
                                Case 5
                                    strImportField = Trim(strImportField)
                                    ' A salutation over 60 characters is cut with a message.
                                    ' Because blnFirstRateOfCity stays False, the value goes to
                                    ' Salutation, and a blank field leaves the stored salutation.
                                    If Len(strImportField) > 60 Then
                                        'Salutation
                                        strImportField = Left(strImportField, 60)
                                        blnVarianceFound = True

                                        strVariance = "Salutation truncated to 60 characters."
                                        strMsg = strVariance
                                    End If
                                    If blnFirstRateOfCity = True Then
                                        If Len(Trim(strImportField)) > 0 Or blnInsert = True Then
                                            .Forenames = .Forenames & " " & strImportField
                                            If gobjVELRERIX.ValidateName(Trim(strImportField), "ABCDEFGHIJKLMNOQPRSTUVWXYZ'-") = False Then
                                                blnSaveEmployee = True
                                                blnVarianceFound = True
                                                strVariance = "Forename contains an invalid character for staff number " & .StaffNo
                                                strMsg = strVariance
                                            End If
                                        End If
                                    Else
                                        If Len(Trim(strImportField)) > 0 Then
                                            .Salutation = strImportField
                                        End If
                                    End If
                                Case 6
                                    strImportField = Trim(strImportField)
                                    ' Only the first letter is read, and case matters: M gives 0,
                                    ' F gives 1, and a blank on a new employee gives 0. Any other
                                    ' text, lower-case m or f included, leaves Gender as it was.
                                    ' The title is then read again by key for the compatibility
                                    ' check. On a new female employee a Mr title, such as the
                                    ' default from field 2, is switched to the cached Mrs key.
                                    If Trim(strImportField) = "" And blnInsert = True Then
                                        .Gender = 0
                                    ElseIf Left(strImportField, 1) = "M" Then
                                        .Gender = 0
                                    ElseIf Left(strImportField, 1) = "F" Then
                                        .Gender = 1
                                    End If
                                    objLUTitles2 = New clsLUTitles
                                    If gobjVELRERIX.TorteTecSelectEntity("LUTitle", .FKLUTitle, objLUTitles2) Then
                                        If blnInsert And .Gender = 1 And objLUTitles2.Item(1).Title = "Mr" Then
                                            .FKLUTitle = intFKLUTitleGG
                                        End If
                                        ' Gender 1 accepts only titles in the first list, and any
                                        ' other gender only those in the second. Titles in both
                                        ' lists, such as Dr, Prof, Rev, Rt.Hon., Cllr and (None),
                                        ' pass either way. A title outside its list rejects the
                                        ' row.
                                        If .Gender = 1 Then
                                            If objLUTitles2.Item(1).Title <> "Mrs" And objLUTitles2.Item(1).Title <> "Miss" And objLUTitles2.Item(1).Title <> "Ms" And objLUTitles2.Item(1).Title <> "Dr" And objLUTitles2.Item(1).Title <> "Prof" And objLUTitles2.Item(1).Title <> "Rev" And objLUTitles2.Item(1).Title <> "Lady" And objLUTitles2.Item(1).Title <> "Duchess" And objLUTitles2.Item(1).Title <> "Princess" And objLUTitles2.Item(1).Title <> "Rt.Hon." And objLUTitles2.Item(1).Title <> "Cllr" And objLUTitles2.Item(1).Title <> "Dame" And objLUTitles2.Item(1).Title <> "(None)" Then
                                                blnSaveEmployee = True
                                                blnVarianceFound = True
                                                strVariance = "Title and Gender incompatible"
                                                strMsg = strVariance
                                            End If
                                        Else
                                            If objLUTitles2.Item(1).Title <> "Mr" And objLUTitles2.Item(1).Title <> "Dr" And objLUTitles2.Item(1).Title <> "Prof" And objLUTitles2.Item(1).Title <> "Sir" And objLUTitles2.Item(1).Title <> "Rev" And objLUTitles2.Item(1).Title <> "Lord" And objLUTitles2.Item(1).Title <> "Earl" And objLUTitles2.Item(1).Title <> "Duke" And objLUTitles2.Item(1).Title <> "Prince" And objLUTitles2.Item(1).Title <> "Rt.Hon." And objLUTitles2.Item(1).Title <> "Cllr" And objLUTitles2.Item(1).Title <> "(None)" Then
                                                blnSaveEmployee = True
                                                blnVarianceFound = True
                                                strVariance = "Title and Gender incompatible"
                                                strMsg = strVariance
                                            End If
                                        End If
                                    End If
                                Case 7
                                    strImportField = Trim(strImportField)

                                    ' An address over 255 characters is cut, stored and reported.
                                    ' A shorter address must pass ValidateEmailAddress or the row
                                    ' is rejected, and a passing blank value leaves the stored
                                    ' address untouched.
                                    If Len(strImportField) > 255 Then
                                        .EmailAddress = Left(strImportField, 255)
                                        blnVarianceFound = True

                                        strVariance = "Email Address truncated to 255 characters."
                                        strMsg = strVariance
                                        If ValidateEmailAddress(.EmailAddress) Then
                                            If Len(Trim(.EmailAddress)) > 0 Then
                                                .EmailAddress = .EmailAddress
                                            End If
                                        End If
                                    Else
                                        If ValidateEmailAddress(strImportField) Then
                                            If Len(Trim(strImportField)) > 0 Then
                                                .EmailAddress = strImportField
                                            End If
                                        Else
                                            blnSaveEmployee = True
                                            blnVarianceFound = True
                                            strVariance = "Email Address contains an invalid character for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                            strMsg = strVariance

                                        End If
                                    End If
                                Case 8
                                    strImportField = Trim(strImportField)

                                    ' Address1 keeps its stored value when the field is blank.
                                    ' Address2 to Address4 below are assigned even when blank, so
                                    ' a blank column there clears the stored line.
                                    If Len(strImportField) > 50 Then
                                        .Address1 = Left(strImportField, 50)
                                        blnVarianceFound = True
                                        strVariance = "Address1 truncated to 50 characters."
                                        strMsg = strVariance
                                    Else
                                        If Len(Trim(strImportField)) > 0 Then
                                            .Address1 = strImportField
                                        End If
                                    End If
                                Case 9
                                    strImportField = Trim(strImportField)
                                    ' Commas are removed before the length check for Address2 to
                                    ' Address4 and the postcode, so a comma inside a quoted
                                    ' address is dropped rather than stored.
                                    strImportField = strImportField.Replace(",", "")
                                    If Len(strImportField) > 50 Then
                                        .Address2 = Left(strImportField, 50)
                                        blnVarianceFound = True
                                        strVariance = "Address2 truncated to 50 characters."
                                        strMsg = strVariance
                                    Else
                                        .Address2 = strImportField
                                    End If
                                Case 10
                                    strImportField = Trim(strImportField)
                                    strImportField = strImportField.Replace(",", "")
                                    If Len(strImportField) > 50 Then
                                        .Address3 = Left(strImportField, 50)
                                        blnVarianceFound = True
                                        strVariance = "Address3 truncated to 50 characters."
                                        strMsg = strVariance
                                    Else
                                        .Address3 = Trim(strImportField)
                                    End If
                                Case 11
                                    strImportField = Trim(strImportField)
                                    strImportField = strImportField.Replace(",", "")
                                    If Len(strImportField) > 50 Then
                                        .Address4 = Left(strImportField, 50)
                                        blnVarianceFound = True
                                        strVariance = "Address4 truncated to 50 characters."
                                        strMsg = strVariance
                                    Else
                                        .Address4 = Trim(strImportField)
                                    End If
                                Case 12
                                    strImportField = Trim(strImportField)
                                    strImportField = strImportField.Replace(",", "")
                                    ' The postcode is measured after its commas are removed, so
                                    ' "AB1, 2CD" becomes AB1 2CD with 7 characters and is kept
                                    ' whole. A blank postcode keeps the stored one.
                                    If Len(strImportField) > 9 Then
                                        .Postcode = Left(strImportField, 9)
                                        blnVarianceFound = True
                                        strVariance = "Postcode truncated to 9 characters."
                                        strMsg = strVariance
                                    Else
                                        If Len(Trim(strImportField)) > 0 Then
                                            .Postcode = strImportField
                                        End If
                                    End If
                                Case 13
                                    strImportField = Trim(strImportField)
                                    ' A phone number over 20 characters is cut and reported; a
                                    ' blank keeps the stored number.
                                    If Len(strImportField) > 20 Then
                                        .PhoneNumber = Left(strImportField, 20)
                                        blnVarianceFound = True
                                        strVariance = "Phone Number truncated to 20 characters."
                                        strMsg = strVariance
                                    Else
                                        If Len(Trim(strImportField)) > 0 Then
                                            .PhoneNumber = strImportField
                                        End If
                                    End If
                                Case 14
                                    strImportField = Trim(strImportField)
                                    ' Names are matched case-insensitively: Single gives 0,
                                    ' Married 1, Widowed 2 and Divorced 3. A blank on a new
                                    ' employee gives 0, and any other text leaves the stored
                                    ' status.
                                    If UCase(strImportField) = UCase("Divorced") Then
                                        .MaritalStatus = 3
                                    ElseIf UCase(strImportField) = UCase("Married") Then
                                        .MaritalStatus = 1
                                    ElseIf UCase(strImportField) = UCase("Single") Then
                                        .MaritalStatus = 0
                                    ElseIf UCase(strImportField) = UCase("Widowed") Then
                                        .MaritalStatus = 2
                                    ElseIf Trim(strImportField) = "" And blnInsert = True Then
                                        .MaritalStatus = 0
                                    End If
                                Case 15
                                    strImportField = Trim(strImportField)
                                    ' The age test subtracts OADate day numbers. A date of birth
                                    ' fewer than 5840 days before now is reported but still
                                    ' stored; a birth date 3000 days ago gives 3000, below the
                                    ' limit, so a message is added. A blank or unparsable date on
                                    ' a new employee stores DateNotDefined with a message, and on
                                    ' an existing employee an unparsable value is ignored. None of
                                    ' these cases rejects the row.
                                    If IsDate(strImportField) Then
                                        If DateTime.FromOADate(Now.ToOADate - CDate(strImportField).ToOADate) < DateTime.FromOADate(5840) Then
                                            blnVarianceFound = True
                                            strVariance = "Date of Birth is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                            strMsg = strVariance
                                        End If
                                        .DOB = CDate(strImportField)

                                    ElseIf strImportField = "" And blnInsert = True Then
                                        .DOB = DateNotDefined()
                                        blnVarianceFound = True
                                        strVariance = "Date of Birth null for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                        strMsg = strVariance
                                    Else
                                        If blnInsert Then
                                            .DOB = DateNotDefined()
                                            blnVarianceFound = True
                                            strVariance = "Date of Birth is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                            strMsg = strVariance
                                        End If
                                    End If
                                Case 16
                                    strImportField = Trim(strImportField)
                                    ' A parsable joining date is stored even when it falls before
                                    ' the date of birth from field 15; that case only adds a
                                    ' message. A blank or unparsable date on a new employee stores
                                    ' DateNotDefined with a message, and on an existing employee
                                    ' keeps the stored date.
                                    If IsDate(strImportField) Then
                                        .JoinDate = CDate(strImportField)
                                        If IsDate(.DOB) Then
                                            If .JoinDate < .DOB Then
                                                blnVarianceFound = True
                                                strVariance = "Date of Birth must be before Date of Joining Company for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                strMsg = strVariance
                                            End If
                                        End If

                                    ElseIf blnInsert = True Then
                                        .JoinDate = DateNotDefined()
                                        blnVarianceFound = True
                                        strVariance = "Date of Joining null for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                        strMsg = strVariance
                                    End If
                                Case 17
                                    strImportField = Trim(strImportField)
                                    ' A blank leave date gives DateNotDefined on a new employee
                                    ' and keeps the stored date on an existing one. Unparsable
                                    ' text on a new employee also becomes DateNotDefined, with a
                                    ' message. Field 47 later compares LeaveDate with
                                    ' DateNotDefined to decide whether the leaver status codes can
                                    ' apply.
                                    If blnFirstRateOfCity = True And Trim(strImportField) = Trim("/  /") Then
                                        .LeaveDate = DateNotDefined()
                                    ElseIf IsDate(strImportField) Then
                                        .LeaveDate = CDate(strImportField)
                                    ElseIf strImportField = "" And blnInsert = True Then
                                        .LeaveDate = DateNotDefined()
                                    ElseIf strImportField = "" Then
                                        'Do nothing
                                    ElseIf blnInsert Then
                                        .LeaveDate = DateNotDefined()
                                        blnVarianceFound = True
                                        strVariance = "Leave Date is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                        strMsg = strVariance
                                    End If
                                Case 18
                                    strImportField = Trim(strImportField)
                                    ' Y and N in either case set Director. A blank on a new
                                    ' employee gives False, and other values leave the flag as it
                                    ' was.
                                    If UCase(Trim(strImportField)) = "N" Then
                                        .Director = False
                                    ElseIf UCase(Trim(strImportField)) = "Y" Then
                                        .Director = True
                                    ElseIf strImportField = "" And blnInsert = True Then
                                        .Director = False
                                    End If
                                Case 19
                                    strImportField = Trim(strImportField)
                                    ' Only a 0 in this field raises blnDirOK. The flag is cleared
                                    ' at the end of this case and is read only in the branch
                                    ' guarded by blnFirstRateOfCity.
                                    If Len(strImportField) > 0 Then
                                        If strImportField = "0" Then
                                            blnDirOK = True
                                        End If
                                    End If
                                    ' An imported date is applied first, so the range test reads
                                    ' it, or else the DirectorDate already on the record. A date
                                    ' outside the 2017/18 tax year is reset to DateNotDefined.
                                    If IsDate(strImportField) Then .DirectorDate = CDate(strImportField)
                                    If CDate2Julian(.DirectorDate) < CDate2Julian(New Date(2017, 4, 6)) Or CDate2Julian(.DirectorDate) > CDate2Julian(CDate("2018-04-05")) Then
                                        .DirectorDate = DateNotDefined()
                                    ElseIf blnFirstRateOfCity And blnDirOK = False Then
                                        .DirectorDate = DateNotDefined()
                                    ElseIf IsDate(strImportField) Then
                                        .DirectorDate = CDate(strImportField)
                                    ElseIf strImportField = "" And blnInsert = True Then
                                        .DirectorDate = DateNotDefined()
                                    ElseIf blnInsert Then
                                        .DirectorDate = DateNotDefined()
                                        blnVarianceFound = True
                                        strVariance = "Director date is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                        strMsg = strVariance
                                    End If
                                    blnDirOK = False
                                Case 20
                                    ' A tax code over 8 characters is cut and stored without going
                                    ' through IsValidTaxCode. A shorter non-blank code must pass
                                    ' that check or the row is rejected. A blank leaves CurTaxCode
                                    ' as it is, for new and existing employees alike.
                                    strImportField = Trim(strImportField)
                                    If Len(strImportField) > 8 Then
                                        .CurTaxCode = Left(strImportField, 8)
                                        blnVarianceFound = True
                                        strVariance = "Current Tax Code truncated to 8 characters."
                                        strMsg = strVariance
                                    ElseIf Trim(strImportField) = "" And blnInsert = True Then
                                        ' Do nothing
                                    ElseIf Trim(strImportField) = "" And blnInsert = False Then
                                        ' Do nothing
                                    ElseIf IsValidTaxCode(Trim(strImportField)) Then
                                        .CurTaxCode = strImportField
                                    Else
                                        blnSaveEmployee = True
                                        blnVarianceFound = True
                                        strVariance = "Tax code is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                        strMsg = strVariance
                                    End If
                                Case 21
                                    strImportField = Trim(strImportField)
                                    ' A blank on a new employee, or Y in either case, sets a
                                    ' cumulative basis, and N clears it. Other text leaves the
                                    ' stored flag.
                                    If Trim(strImportField) = "" And blnInsert = True Then
                                        .CumulativeTaxBasis = True
                                    ElseIf UCase(Trim(strImportField)) = UCase("Y") Then
                                        .CumulativeTaxBasis = True
                                    ElseIf UCase(Trim(strImportField)) = UCase("Y") Then
                                        .CumulativeTaxBasis = True
                                    ElseIf UCase(Trim(strImportField)) = UCase("N") Then
                                        .CumulativeTaxBasis = False
                                    End If
                                Case 22
                                    strImportField = Trim(strImportField)
                                    ' The file codes map 0 to 0, 1 to 1 and 3 to 2. A number such
                                    ' as 2 matches none of them and leaves CalculationType
                                    ' unchanged. Non-numeric text makes CDbl raise, which goes to
                                    ' ErrLabel and ends the import.
                                    If blnFirstRateOfCity = True Then
                                        .CalculationType = 0
                                    ElseIf Trim(strImportField) = "" And blnInsert = True Then
                                        .CalculationType = 0
                                    ElseIf strImportField.Length = 0 Then
                                        .CalculationType = 0
                                    ElseIf CDbl(Trim(strImportField)) = 0 Then
                                        .CalculationType = 0
                                    ElseIf CDbl(Trim(strImportField)) = 1 Then
                                        .CalculationType = 1
                                    ElseIf CDbl(Trim(strImportField)) = 3 Then
                                        .CalculationType = 2
                                    End If
                                Case 23
                                    strImportField = Trim(strImportField)
                                    ' A number that fails IsValidNINumber rejects the row, except
                                    ' a TN temporary number, which is cleared and only reported. A
                                    ' TN number that passes the check is cleared too. The branch
                                    ' order picks the message: a 9-character number ending in A to
                                    ' D gets the prefix message, other 8- or 9-character numbers
                                    ' the last-character message, and any other length the general
                                    ' one. On an existing employee a blank keeps the stored
                                    ' number.
                                    If Len(strImportField) > 0 Then
                                        .NINumber = strImportField
                                        If IsValidNINumber(.NINumber) = False Then
                                            If Left(.NINumber, 2) = "TN" Then
                                                .NINumber = ""
                                                strVariance = "Temporary NI Number not added for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                strMsg = strVariance
                                                blnVarianceFound = True
                                            ElseIf Len(.NINumber) = 9 And (.NINumber.EndsWith("A") Or .NINumber.EndsWith("B") Or .NINumber.EndsWith("C") Or .NINumber.EndsWith("D")) Then
                                                strVariance = "Invalid NI number prefix for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                strMsg = strVariance
                                                blnSaveEmployee = True
                                            ElseIf Len(.NINumber) = 8 Or Len(.NINumber) = 9 Then
                                                strVariance = "Last character on NI Number must be a space or a valid character not blank for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                strMsg = strVariance
                                                blnSaveEmployee = True
                                            Else
                                                strVariance = "Invalid NI Number for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                strMsg = strVariance
                                                blnSaveEmployee = True
                                            End If

                                            blnVarianceFound = True
                                        Else
                                            If Left(.NINumber, 2) = "TN" Then
                                                .NINumber = ""
                                                strVariance = "Temporary NI Number not added for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                strMsg = strVariance
                                                blnVarianceFound = True
                                            End If
                                        End If
                                    ElseIf blnInsert = True Then
                                        .NINumber = ""
                                    End If
                                Case 24
                                    strImportField = Trim(strImportField)
                                    ' A blank letter on a new employee becomes A before the
                                    ' lookup. An unknown letter rejects the row and leaves
                                    ' FKLUNICode as it was.
                                    If Len(Trim(strImportField)) = 0 And blnInsert = True Then
                                        strImportField = "A"
                                    End If
                                    If Len(Trim(strImportField)) > 0 Then
                                        If IdentifyLUNICodeRecord(Trim(strImportField), objLUNICodes, intFKNICode) Then
                                            .FKLUNICode = intFKNICode
                                        Else
                                            blnSaveEmployee = True
                                            blnVarianceFound = True
                                            strVariance = "Invalid NI Code Letter for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                            strMsg = strVariance
                                        End If
                                    End If
                                Case 25
                                    strImportField = Trim(strImportField)
                                    ' The rate is staged in dblPayRate for the pay history written
                                    ' after the row, and a blank gives 0. A non-numeric rate
                                    ' rejects only a new employee; for an existing one the rate
                                    ' stays at the 0 set at the end of the previous row.
                                    If Len(strImportField) > 0 Then
                                        If IsNumericNet(strImportField) = True Then
                                            dblPayRate = CDbl(strImportField)
                                        Else
                                            If blnInsert = True Then
                                                blnSaveEmployee = True
                                                blnVarianceFound = True
                                                strVariance = "Pay rate is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                strMsg = strVariance
                                            End If
                                        End If
                                    Else
                                        dblPayRate = 0
                                    End If

                                Case 26
                                    strImportField = Trim(strImportField)
                                    ' strSalaried ends up as Y, N, or empty, and it is reset to
                                    ' empty after each row. On an existing employee, a blank or
                                    ' unknown value therefore leaves the pay history's Salaried
                                    ' flag untouched in the update after the row.
                                    If blnFirstRateOfCity = True Then
                                        strSalaried = "Y"
                                    ElseIf Trim(strImportField) = "" And blnInsert = True Then
                                        strSalaried = "Y"
                                    ElseIf UCase(Trim(strImportField)) = UCase("Y") Or UCase(Trim(strImportField)) = "Y" Then
                                        strSalaried = "Y"
                                    ElseIf UCase(Trim(strImportField)) = UCase("N") Or UCase(Trim(strImportField)) = "N" Then
                                        strSalaried = "N"
                                    End If
                                Case 27
                                    strImportField = Trim(strImportField)
                                    ' The salary is staged in dblSalary. Unlike the pay rate,
                                    ' non-numeric text rejects new and existing employees alike.
                                    If Len(strImportField) > 0 Then
                                        If IsNumericNet(strImportField) = True Then
                                            dblSalary = CDbl(strImportField)
                                        Else
                                            blnSaveEmployee = True
                                            blnVarianceFound = True
                                            strVariance = "Salary is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                            strMsg = strVariance
                                        End If
                                    End If
                                Case 28
                                    strImportField = Trim(strImportField)
                                    ' A supplied date must parse or the row is rejected. The
                                    ' resulting dtmEffDate is the StartDate of the pay history
                                    ' inserted for a new employee, and the StartDate an existing
                                    ' employee's pay history must equal to be updated.
                                    If Len(strImportField) > 0 Then
                                        If IsDate(strImportField) Then
                                            dtmEffDate = CDate(strImportField)
                                        Else
                                            blnSaveEmployee = True
                                            blnVarianceFound = True
                                            strVariance = "Pay date is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                            strMsg = strVariance
                                        End If
                                    Else
                                        ' With no date and no tax period run yet (LastTaxWM 0),
                                        ' the fixed literal date is used and the employee is
                                        ' treated as a new starter. That date is 6 April 2017
                                        ' under any regional settings. Otherwise the
                                        ' date is derived from strPayFreq. Field 49 sets
                                        ' strPayFreq later in the row, so here it still holds the
                                        ' value left by the previous row, or empty on the first
                                        ' row.
                                        If .LastTaxWM = 0 Then
                                            dtmEffDate = New Date(2017, 4, 6)
                                            blnNewStarter = True
                                        Else
                                            blnNewStarter = False
                                            dtmEffDate = ReturnEffectiveDate(strPayFreq, .LastTaxWM, objEmployee.FKLUPayFrequency, lngFKCompany)
                                        End If
                                    End If
                                    ' Handle new starters with no pay periods
                                    If dtmEffDate = #12/30/1899# Then
                                        blnNewStarter = True
                                    End If
                                Case 29
                                    strImportField = Trim(strImportField)
                                    ' Hours are staged in dblStdHours. On update, a salaried pay
                                    ' history with hours above 0 has its PayRate recalculated from
                                    ' its salary and these hours.
                                    If Len(strImportField) > 0 Then
                                        If IsNumericNet(strImportField) = True Then
                                            dblStdHours = CDbl(strImportField)
                                        Else
                                            blnSaveEmployee = True
                                            blnVarianceFound = True
                                            strVariance = "Standard Hours is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                            strMsg = strVariance
                                        End If
                                    End If
                                Case 30
                                    strImportField = Trim(strImportField)
                                    ' A numeric period is stored in CurTaxPeriodWM, and for a new
                                    ' employee also as StartPayWM. CInt raises on a numeric value
                                    ' outside the Integer range. A blank sets the period to zero,
                                    ' and other text rejects the row.
                                    If blnFirstRateOfCity = True Then
                                        .CurTaxPeriodWM = "0"
                                    ElseIf IsNumericNet(strImportField) = True Then
                                        .CurTaxPeriodWM = CInt(strImportField)

                                        If blnInsert = True Then
                                            .StartPayWM = CInt(strImportField)
                                        End If
                                    ElseIf Trim(strImportField) = "" Then
                                        .CurTaxPeriodWM = "0"
                                    Else
                                        blnSaveEmployee = True
                                        blnVarianceFound = True
                                        strVariance = "Current Tax Period WM is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                        strMsg = strVariance
                                    End If
                                Case 31
                                    strImportField = Trim(strImportField)
                                    ' N or a blank on a new employee clears HolidayHours and Y
                                    ' sets it. Other text leaves the flag.
                                    If blnFirstRateOfCity = True Then
                                        .HolidayHours = False
                                    ElseIf Trim(strImportField) = "" And blnInsert = True Then
                                        .HolidayHours = False
                                    ElseIf UCase(Trim(strImportField)) = "N" Then
                                        .HolidayHours = False
                                    ElseIf UCase(Trim(strImportField)) = "Y" Then
                                        .HolidayHours = True
                                    End If
                                Case 32
                                    strImportField = Trim(strImportField)
                                    ' The holiday allowance and holiday taken values are stored
                                    ' straight on the employee. Non-numeric text rejects the row,
                                    ' and a blank keeps the stored value.
                                    If Len(strImportField) > 0 Then
                                        If IsNumericNet(strImportField) = True Then
                                            .HolsAllowance = CDbl(strImportField)
                                        Else
                                            blnSaveEmployee = True
                                            blnVarianceFound = True
                                            strVariance = "Holiday Allowance is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                            strMsg = strVariance
                                        End If
                                    End If
                                Case 33
                                    strImportField = Trim(strImportField)
                                    If Len(strImportField) > 0 Then
                                        If IsNumericNet(strImportField) = True Then
                                            .HolsTaken = CDbl(strImportField)
                                        Else
                                            blnSaveEmployee = True
                                            blnVarianceFound = True
                                            strVariance = "Holiday Taken is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                            strMsg = strVariance
                                        End If
                                    End If
                                Case 34
                                    strImportField = Trim(strImportField)

                                    ' The amount goes to both P45GP and dblP45GP. For an existing
                                    ' employee, the first PreviousEmployment record is updated at
                                    ' once with the new gross pay and a tax district key, and
                                    ' blnP45Found is raised when the read fails or finds no
                                    ' record. For a new employee, blnP45Found is raised when the
                                    ' amount is above 0. A dblP45GP above 0 later drives the
                                    ' checks at fields 80, 84 and 86 and the previous-employment
                                    ' write after the row.
                                    If strImportField = "" Or blnFirstRateOfCity = True Then
                                        'Do nothing
                                    ElseIf IsNumericNet(strImportField) = True Then
                                        .P45GP = CDbl(strImportField)
                                        dblP45GP = .P45GP

                                        If blnInsert = False Then
                                            If gobjVELRERIX.TorteTecSelectEntityByFK("PreviousEmployment", "Employee", objEmployee.PKEmployee, objPreviousEmployments, "") Then
                                                If objPreviousEmployments.Count = 0 Then
                                                    blnP45Found = True
                                                Else
                                                    objPreviousEmployments.Item(1).FKEmployee = objEmployee.PKEmployee
                                                    objPreviousEmployments.Item(1).P45GP = dblP45GP
                                                    ' lngP45FKLUBank caches, across rows, the key of the
                                                    ' active tax district described as (None). It is
                                                    ' found once by scanning the districts and reused
                                                    ' from then on. Despite its name it holds a tax
                                                    ' district key, not a bank key.
                                                    If lngP45FKLUBank > 0 Then
                                                        objPreviousEmployments.Item(1).FKTaxDistrict = lngP45FKLUBank
                                                    Else
                                                        objTaxDistricts = New clsTaxDistricts
                                                        If gobjVELRERIX.TorteTecSelectEntities("TaxDistrict", clsQTACBL.TorteTecFieldSelectionEnum.qgSelectActive, objTaxDistricts, Nothing, clsQTACBL.TorteTecSortOrderEnum.qgAscending) Then
                                                            For Each objTaxDistrict In objTaxDistricts.CollectionObj
                                                                If objTaxDistrict.Description = "(None)" Then
                                                                    objPreviousEmployments.Item(1).FKTaxDistrict = objTaxDistrict.PKTaxDistrict
                                                                    lngP45FKLUBank = objTaxDistrict.PKTaxDistrict
                                                                    Exit For
                                                                End If
                                                            Next
                                                        End If
                                                    End If
                                                End If
                                                ' Saved only when a record exists. The
                                                ' previous-employment record is written again in
                                                ' full after the row, because dblP45GP is above 0
                                                ' here.
                                                If objPreviousEmployments.Count > 0 AndAlso gobjVELRERIX.TorteTecUpdateEntity("PreviousEmployment", objPreviousEmployments.Item(1)) Then
                                                    ' ignore result
                                                End If
                                            Else
                                                blnP45Found = True
                                            End If
                                        Else
                                            ' A new employee has no key yet, so only the flag is
                                            ' raised here; the previous-employment record is
                                            ' created after the employee is inserted.
                                            If dblP45GP > 0 Then
                                                blnP45Found = True
                                            End If
                                        End If
                                    Else
                                        blnSaveEmployee = True
                                        blnVarianceFound = True
                                        strVariance = "P45 Gross Pay is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                        strMsg = strVariance
                                    End If
                                Case 35
                                    strImportField = Trim(strImportField)
                                    ' Mirrors field 34 for the P45 tax, updating an existing
                                    ' employee's first PreviousEmployment record at once. For a
                                    ' new employee, an amount above 0 alone raises blnP45Found,
                                    ' but the record after the row is written only when field 34
                                    ' also gave a gross pay above 0.
                                    If strImportField = "" Or blnFirstRateOfCity = True Then
                                        'Do nothing
                                    ElseIf IsNumericNet(strImportField) = True Then
                                        .P45Tax = CDbl(strImportField)
                                        dblP45Tax = .P45Tax
                                        If blnInsert = False Then
                                            objPreviousEmployments = New clsPreviousEmployments
                                            If gobjVELRERIX.TorteTecSelectEntityByFK("PreviousEmployment", "Employee", objEmployee.PKEmployee, objPreviousEmployments, "") Then
                                                If objPreviousEmployments.Count = 0 Then
                                                    blnP45Found = True
                                                Else
                                                    objPreviousEmployments.Item(1).FKEmployee = objEmployee.PKEmployee
                                                    objPreviousEmployments.Item(1).P45Tax = dblP45Tax
                                                    If lngP45FKLUBank > 0 Then
                                                        objPreviousEmployments.Item(1).FKTaxDistrict = lngP45FKLUBank
                                                    Else
                                                        objTaxDistricts = New clsTaxDistricts
                                                        If gobjVELRERIX.TorteTecSelectEntities("TaxDistrict", clsQTACBL.TorteTecFieldSelectionEnum.qgSelectActive, objTaxDistricts, Nothing, clsQTACBL.TorteTecSortOrderEnum.qgAscending) Then
                                                            For Each objTaxDistrict In objTaxDistricts.CollectionObj
                                                                If objTaxDistrict.Description = "(None)" Then
                                                                    objPreviousEmployments.Item(1).FKTaxDistrict = objTaxDistrict.PKTaxDistrict
                                                                    lngP45FKLUBank = objTaxDistrict.PKTaxDistrict
                                                                    Exit For
                                                                End If
                                                            Next
                                                        End If
                                                    End If
                                                End If
                                                If objPreviousEmployments.Count > 0 AndAlso gobjVELRERIX.TorteTecUpdateEntity("PreviousEmployment", objPreviousEmployments.Item(1)) Then
                                                    ' ignore result
                                                End If
                                            Else
                                                blnP45Found = True
                                            End If
                                        Else
                                            If dblP45Tax > 0 Then
                                                blnP45Found = True
                                            End If
                                        End If
                                    Else
                                        blnSaveEmployee = True
                                        blnVarianceFound = True
                                        strVariance = "P45 Tax is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                        strMsg = strVariance
                                    End If
                                Case 36
                                    strImportField = Trim(strImportField)
                                    ' A non-blank value replaces IRPRNumber. A new employee left
                                    ' without one gets a random 8-character value just before it
                                    ' is inserted.
                                    If blnFirstRateOfCity = True Then
                                        'Do nothing
                                    ElseIf Len(strImportField) > 0 Then
                                        .IRPRNumber = strImportField
                                    End If
                                Case 37
                                    strImportField = Trim(strImportField)
                                    ' Bank details from fields 37 to 42 are only staged in strings
                                    ' here; field 43 applies them to the bank and bank account
                                    ' records. A blank bank name stays blank in strBankName, and
                                    ' field 43 then leaves the bank's stored name as it is.
                                    If Len(strImportField) > 30 Then
                                        strBankName = Left(strImportField, 30)
                                        blnVarianceFound = True
                                        strVariance = "Bank Name truncated to 30 characters."
                                        strMsg = strVariance
                                    ElseIf Len(strImportField) > 0 Then
                                        strBankName = strImportField
                                    Else
                                        strBankName = strImportField
                                        If blnInsert = True Then
                                            strVariance = "Bank Name"
                                            strBankName = strImportField
                                        End If
                                    End If
                                Case 38
                                    ' A sort code that the current culture reads as a date, and
                                    ' that is not numeric once hyphens are removed, rejects
                                    ' the row and leaves strBankSortCode as it was. Otherwise
                                    ' hyphens are removed, then the value is left-padded with
                                    ' zeros or cut to its last 6 characters: 1-2-3 gives 000123,
                                    ' and 1234567 gives 234567.
                                    If IsDate(strImportField) And Not IsNumericNet(Replace(Trim(strImportField), "-", "")) Then
                                        blnVarianceFound = True
                                        blnSaveEmployee = True
                                        strVariance = "Bank Sort code is in date format."
                                        strMsg = strVariance
                                    Else
                                        strImportField = Trim(strImportField)
                                        strBankSortCode = strImportField
                                        strBankSortCode = Replace(strBankSortCode, "-", "")
                                        strBankSortCode = Right("000000" & strBankSortCode, 6)
                                    End If
                                Case 39
                                    strImportField = Trim(strImportField)
                                    ' A branch over 30 characters is cut and reported. Field 43
                                    ' copies the branch onto the bank record only when it is
                                    ' non-blank.
                                    If Len(strImportField) > 30 Then
                                        strBankBranch = Left(strImportField, 30)
                                        blnVarianceFound = True
                                        strVariance = "Bank Branch truncated to 30 characters."
                                        strMsg = strVariance
                                    Else
                                        strBankBranch = strImportField
                                    End If
                                Case 40
                                    strImportField = Trim(strImportField)
                                    ' The account number is brought to 8 characters where
                                    ' possible: longer values keep their last 8, and values of 5
                                    ' to 7 characters are left-padded with zeros. Example: 12345
                                    ' becomes 00012345 and 1234567890 becomes 34567890. Values of
                                    ' 4 characters or fewer are kept as they are.
                                    If strImportField.Length > 8 Then
                                        strImportField = strImportField.Substring(strImportField.Length - 8)
                                    ElseIf strImportField.Length = 7 Then
                                        strImportField = "0" & strImportField
                                    ElseIf strImportField.Length = 6 Then
                                        strImportField = "00" & strImportField
                                    ElseIf strImportField.Length = 5 Then
                                        strImportField = "000" & strImportField
                                    Else
                                        strImportField = Trim(strImportField)
                                    End If
                                    strBankAcNo = strImportField
                                Case 41
                                    strImportField = Trim(strImportField)
                                    ' The account name and the building society roll number are
                                    ' staged here. Field 43 copies them onto the account only when
                                    ' they are non-blank, so a blank keeps the stored value.
                                    If Len(strImportField) > 50 Then
                                        strBankAcname = Left(strImportField, 50)
                                        blnVarianceFound = True
                                        strVariance = "Bank Account Name truncated to 50 characters."
                                        strMsg = strVariance
                                    Else
                                        strBankAcname = strImportField
                                    End If
                                Case 42
                                    strImportField = Trim(strImportField)
                                    If Len(strImportField) > 25 Then
                                        strBSocRollNo = Left(strImportField, 25)
                                        blnVarianceFound = True
                                        strVariance = "BSoc Roll No truncated to 25 characters."
                                        strMsg = strVariance
                                    Else
                                        strBSocRollNo = strImportField
                                    End If
                                Case 43
                                    strImportField = Trim(strImportField)
                                    ' strYTDImport holds this field's value, which is copied into
                                    ' BOBSAutopayNo on the account further down this case.
                                    If blnFirstRateOfCity = True Then
                                        'Do nothing
                                    ElseIf Len(strImportField) > 25 Then
                                        strYTDImport = Left(strImportField, 25)
                                        blnVarianceFound = True
                                        strVariance = "BOBS Autopay No. truncated to 25 characters."
                                        strMsg = strVariance
                                    Else
                                        strYTDImport = strImportField
                                    End If
                                    ' The bank is resolved from the sort code staged at field 38.
                                    ' An empty sort code field became 000000 there, and here that
                                    ' counts as no sort code. The bank table is reloaded first, so
                                    ' bank changes written by earlier rows are included.
                                    ' intFKLUBank2 is set only after a bank record was read and
                                    ' rewritten, and it is used below to repoint an existing
                                    ' account.
                                    intFKLUBank = 0
                                    intFKLUBank2 = 0
                                    If Len(strBankSortCode) > 0 And strBankSortCode <> "000000" Then
                                        If InStr(1, strBankSortCode, "-") > 0 Then
                                            strBankSortCode = Replace(strBankSortCode, "-", "")
                                        End If
                                        objLUBanks = New clsLUBanks
                                        SelectLUBankRecords(objLUBanks)
                                        If Len(strBankSortCode) = 6 Then
                                            ' ReturnBankCodeforVP gives the bank key and whether
                                            ' the bank is marked modifiable. A modifiable bank
                                            ' with a name or branch in this row rejects the row.
                                            If ReturnBankCodeforVP(strBankSortCode, objLUBanks, intFKLUBank, blnModifiable) Then
                                                If blnModifiable = True And (Len(strBankBranch) > 0 Or Len(strBankName) > 0) Then
                                                    blnSaveEmployee = True
                                                    blnVarianceFound = True
                                                    strVariance = "Bank Sort code must be entered to update Bank Name or Branch for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                    strMsg = strVariance
                                                End If
                                                objLUBanks3 = New clsLUBanks
                                                ' The bank record is read by key and marked
                                                ' modifiable. Each non-blank staged name, branch or
                                                ' sort code replaces the stored value, with name and
                                                ' branch cut to 30 characters again.
                                                If gobjVELRERIX.TorteTecSelectEntity("LUBank", intFKLUBank, objLUBanks3) Then
                                                    objLUBanks3.Item(1).Modifiable = True
                                                    If Len(strBankName) > 0 Then
                                                        objLUBanks3.Item(1).BankName = Left(strBankName, 30)
                                                    End If
                                                    If Len(strBankSortCode) > 0 Then
                                                        objLUBanks3.Item(1).BankSortCode = strBankSortCode
                                                    End If
                                                    If Len(strBankBranch) > 0 Then
                                                        objLUBanks3.Item(1).BankBranch = Left(strBankBranch, 30)
                                                    End If
                                                    blnOK = gobjVELRERIX.TorteTecUpdateEntity("LUBank", objLUBanks3.Item(1))
                                                    intFKLUBank2 = intFKLUBank
                                                End If
                                            End If

                                        Else
                                            blnSaveEmployee = True
                                            blnVarianceFound = True
                                            strVariance = "Bank Sort code must be 6 digits for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                            strMsg = strVariance
                                        End If
                                    End If
                                    ' intFKBankAccount starts at -1 so that no known account can
                                    ' be told apart from a real key. An account number is applied
                                    ' only when a bank key was found. The employee's current
                                    ' account key is offered first, provided that account can be
                                    ' read.
                                    intFKBankAccount = -1
                                    If strBankAcNo <> "" And intFKLUBank <> 0 Then

                                        If Len(strBankAcNo) < 16 Then
                                            If objEmployee.FKBankAccount > 0 Then
                                                objBankAccounts2 = New clsBankAccounts
                                                If gobjVELRERIX.TorteTecSelectEntity("BankAccount", objEmployee.FKBankAccount, objBankAccounts2) Then
                                                    intFKBankAccount = objEmployee.FKBankAccount
                                                End If
                                            End If
                                            ' When ReturnBankAccount yields a key, the employee is
                                            ' pointed at that account, and the account is updated
                                            ' with the bank key and every non-blank staged value.
                                            ' When no key above 0 results, a new account is
                                            ' inserted instead.
                                            If ReturnBankAccount(strBankAcNo, objBankAccounts, intFKBankAccount, intFKLUBank, False) Then
                                                .FKBankAccount = intFKBankAccount
                                            End If
                                            If intFKBankAccount > 0 Then
                                                objBankAccounts2 = New clsBankAccounts
                                                If gobjVELRERIX.TorteTecSelectEntity("BankAccount", intFKBankAccount, objBankAccounts2) Then
                                                    objBankAccounts2.Item(1).FKLUBank = intFKLUBank
                                                    If Len(strBankAcname) > 0 Then
                                                        objBankAccounts2.Item(1).BankAccountName = strBankAcname
                                                    End If
                                                    If Len(strBSocRollNo) > 0 Then
                                                        objBankAccounts2.Item(1).BSocRollNo = strBSocRollNo
                                                    End If
                                                    If Len(strYTDImport) > 0 Then
                                                        objBankAccounts2.Item(1).BOBSAutopayNo = strYTDImport
                                                    End If
                                                    If Len(strBankAcNo) > 0 Then
                                                        objBankAccounts2.Item(1).BankAccountNo = strBankAcNo
                                                    End If
                                                    blnOK = gobjVELRERIX.TorteTecUpdateEntity("BankAccount", objBankAccounts2.Item(1))
                                                End If
                                            Else
                                                objBankAccount = New clsBankAccount
                                                objBankAccount.FKLUBank = intFKLUBank
                                                If Len(strBankAcname) > 0 Then
                                                    objBankAccount.BankAccountName = strBankAcname
                                                End If
                                                If Len(strBSocRollNo) > 0 Then
                                                    objBankAccount.BSocRollNo = strBSocRollNo
                                                End If
                                                If Len(strYTDImport) > 0 Then
                                                    objBankAccount.BOBSAutopayNo = strYTDImport
                                                End If
                                                If Len(strBankAcNo) > 0 Then
                                                    objBankAccount.BankAccountNo = strBankAcNo
                                                End If
                                                ' The new account receives only the non-blank staged
                                                ' values. Its key comes from the record
                                                ' TorteTecSelectEntityLatest returns.
                                                ' objBankAccounts, which ReturnBankAccount searches
                                                ' for later rows of the same company, is replaced by
                                                ' that result.
                                                blnOK = gobjVELRERIX.TorteTecInsertEntity("BankAccount", objBankAccount, -1)
                                                objBankAccounts = New clsBankAccounts
                                                blnOK = gobjVELRERIX.TorteTecSelectEntityLatest("BankAccount", clsQTACBL.TorteTecFieldSelectionEnum.qgSelectAll, objBankAccounts)
                                                .FKBankAccount = objBankAccounts.Item(1).PKBankAccount
                                            End If
                                        Else
                                            blnSaveEmployee = True
                                            blnVarianceFound = True
                                            strVariance = "Bank Account must not be more than 15 characters for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                            strMsg = strVariance
                                        End If
                                    Else
                                        ' With no account number or no bank key, an employee
                                        ' without an account gets an empty one on bank key 1, so
                                        ' the employee is left with an account key. An employee
                                        ' that already has an account only has its bank changed,
                                        ' and only when this row's sort code found a bank.
                                        If .FKBankAccount = -1 Or .FKBankAccount = 0 Then
                                            objBankAccount = New clsBankAccount
                                            objBankAccount.FKLUBank = 1
                                            blnOK = gobjVELRERIX.TorteTecInsertEntity("BankAccount", objBankAccount, -1)
                                            objBankAccounts = New clsBankAccounts
                                            blnOK = gobjVELRERIX.TorteTecSelectEntityLatest("BankAccount", clsQTACBL.TorteTecFieldSelectionEnum.qgSelectAll, objBankAccounts)
                                            .FKBankAccount = objBankAccounts.Item(1).PKBankAccount
                                        ElseIf Len(strBankSortCode) > 0 And strBankSortCode <> "000000" And intFKLUBank2 <> 0 Then
                                            If objEmployee.FKBankAccount > 0 Then
                                                objBankAccounts2 = New clsBankAccounts
                                                If gobjVELRERIX.TorteTecSelectEntity("BankAccount", objEmployee.FKBankAccount, objBankAccounts2) Then
                                                    objBankAccounts2.Item(1).FKLUBank = intFKLUBank2
                                                    blnOK = gobjVELRERIX.TorteTecUpdateEntity("BankAccount", objBankAccounts2.Item(1))
                                                End If
                                            End If
                                        End If
                                    End If
                                Case 44
                                    strImportField = Trim(strImportField)
                                    If Len(strImportField) > 40 Then
                                        strImportField = Left(strImportField, 40)
                                        blnVarianceFound = True
                                        strVariance = "Department truncated to 40 characters."
                                        strMsg = strVariance
                                    End If
                                    ' The department name is looked up with
                                    ' ReturnFKDepartmentforVP among the company's departments, and
                                    ' FKDepartment changes only when that returns True. A blank
                                    ' keeps the current department, which for a new employee is
                                    ' the one from the empty-name lookup.
                                    If Len(strImportField) > 0 Then
                                        If ReturnFKDepartmentforVP(strImportField, objDepartments, objCompany.PKCompany, intFKDepartment) Then
                                            .FKDepartment = intFKDepartment
                                        End If
                                    End If
                                Case 45
                                    strImportField = Trim(strImportField)
                                    If blnFirstRateOfCity = True Then
                                        'Do nothing
                                    ElseIf Len(strImportField) > 40 Then
                                        strImportField = Left(strImportField, 40)
                                        blnVarianceFound = True
                                        strVariance = "Division truncated to 40 characters."
                                        strMsg = strVariance
                                    ElseIf Len(strImportField) = 0 Then
                                        ' Do nothing
                                    Else
                                        ' Division and location each follow the department rule
                                        ' against the company's own list, which was loaded
                                        ' together with the company.
                                        If ReturnFKDivisionforVP(strImportField, objDivisions, objCompany.PKCompany, intFKDivision) Then
                                            .FKDivision = intFKDivision
                                        End If
                                    End If
                                Case 46
                                    strImportField = Trim(strImportField)
                                    If blnFirstRateOfCity = True Then
                                        'Do nothing
                                    ElseIf Len(strImportField) > 40 And Len(strImportField) <> 0 Then
                                        strImportField = Left(strImportField, 40)
                                        blnVarianceFound = True
                                        strVariance = "Location truncated to 40 characters."
                                        strMsg = strVariance
                                    ElseIf Len(strImportField) = 0 Then
                                        ' Do nothing
                                    Else
                                        If ReturnFKLocationforVP(strImportField, objLocations, objCompany.PKCompany, intFKLocation) Then
                                            .FKLocation = intFKLocation
                                        End If
                                    End If
                                Case 47
                                    strImportField = Trim(strImportField)
                                    ' Status codes map to payroll status names: A Active, H
                                    ' On-hold, T Trade Dispute, D Deceased, DL Due to Leave, L
                                    ' Left. D, DL and L need a leave date from field 17; without
                                    ' one the employee becomes Active with a message, so L with no
                                    ' leave date gives Active. Any other text is looked up as
                                    ' given.
                                    If Trim(strImportField) = "A" Or blnFirstRateOfCity = True Then
                                        strImportField = "Active"
                                    ElseIf Trim(strImportField) = "" And blnInsert = True Then
                                        strImportField = "Active"
                                    ElseIf Trim(strImportField) = "H" Then
                                        strImportField = "On-hold"
                                    ElseIf Trim(strImportField) = "T" Then
                                        strImportField = "Trade Dispute"
                                    ElseIf Trim(strImportField) = "D" Then
                                        If CDate(.LeaveDate) = DateNotDefined() Then
                                            strImportField = "Active"
                                            blnVarianceFound = True
                                            strVariance = " Added as Active since no leave date specified."
                                            lngActive = lngActive + 1
                                        Else
                                            strImportField = "Deceased"
                                        End If
                                    ElseIf Trim(strImportField) = "DL" Then
                                        If CDate(.LeaveDate) = DateNotDefined() Then
                                            strImportField = "Active"
                                            blnVarianceFound = True
                                            strVariance = " Added as Active since no leave date specified."
                                            lngActive = lngActive + 1
                                        Else
                                            strImportField = "Due to Leave"
                                        End If
                                    ElseIf Trim(strImportField) = "L" Then
                                        If CDate(.LeaveDate) = DateNotDefined() Then
                                            strImportField = "Active"
                                            blnVarianceFound = True
                                            strVariance = " Added as Active since no leave date specified."
                                            lngActive = lngActive + 1
                                        Else
                                            strImportField = "Left"
                                        End If
                                    End If
                                    ' A blank status on an existing employee who has a leave date
                                    ' becomes Left. A status name the table does not know rejects
                                    ' only a new employee; an existing one keeps its status.
                                    If CDate(.LeaveDate) <> DateNotDefined() And strImportField.Length = 0 Then
                                        strImportField = "Left"
                                    End If
                                    If IdentifyLUPayrollStatusRecord(strImportField, objLUPayrollStatuss, intPayrollStatus) Then
                                        .FKLUPayrollStatus = intPayrollStatus
                                    Else
                                        If blnInsert = True Then
                                            blnSaveEmployee = True
                                            blnVarianceFound = True
                                            strVariance = "Payroll Status is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                            strMsg = strVariance
                                        End If
                                    End If
                                Case 48
                                    strImportField = Trim(strImportField)
                                    ' A blank method on a new employee becomes 1. Values up to 10
                                    ' are turned into a method name by ReturnPayMethodFromEnum and
                                    ' then looked up, while larger numbers and non-numeric text
                                    ' change nothing. A new employee still without a method key of
                                    ' 1 or more is rejected.
                                    If Len(Trim(strImportField)) = 0 And blnInsert = True Then
                                        strImportField = 1
                                    End If
                                    If IsNumericNet(strImportField) Then
                                        If CDbl(strImportField) > 10 Then
                                            'Do nothing
                                        Else
                                            If ReturnPayMethodFromEnum(strPayMethd, CInt(strImportField)) Then
                                                If IdentifyLUPaymentMethodRecord(strPayMethd, objLUPaymentMethods, intLUPaymentMethod) Then
                                                    .FKLUPaymentMethod = intLUPaymentMethod

                                                End If
                                            End If
                                        End If
                                    End If
                                    If .FKLUPaymentMethod < 1 And blnInsert = True Then
                                        blnSaveEmployee = True
                                        blnVarianceFound = True
                                        strVariance = "Payment Method is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                        strMsg = strVariance
                                    End If
                                Case 49
                                    strImportField = Trim(strImportField)
                                    ' A blank frequency on a new employee becomes M.
                                    ' ReturnPayFreqFromLetter turns a letter into the name used
                                    ' for the lookup, and text it does not recognise is used as
                                    ' given. strPayFreq is not reset between rows, so field 28 of
                                    ' the next row sees this value.
                                    If Len(Trim(strImportField)) = 0 And blnInsert = True Then
                                        strImportField = "M"
                                    End If
                                    If ReturnPayFreqFromLetter(strPayFreq, Trim(strImportField)) Then
                                        'Do nothing
                                    Else
                                        strPayFreq = Trim(strImportField)
                                    End If

                                    ' Unless the configuration sets DoNotAdjustEffectiveDates, an
                                    ' employee that has run tax periods gets its effective date
                                    ' recalculated here. This replaces the date from field 28,
                                    ' even one the file supplied.
                                    If strPayFreq.Length > 0 And Not vobjConfiguration.DoNotAdjustEffectiveDates Then
                                        If .LastTaxWM > 0 Then
                                            dtmEffDate = ReturnEffectiveDate(strPayFreq, .LastTaxWM, objEmployee.FKLUPayFrequency, lngFKCompany)
                                        End If
                                    End If
                                    ' An employee that already has a pay frequency key keeps it;
                                    ' only a record with no key takes the looked-up one.
                                    ' intFKPayFrequency is what the pay history rows use, and a
                                    ' new employee whose lookup gave no key of 1 or more is
                                    ' rejected.
                                    If IdentifyLUPayFrequencyRecord(strPayFreq, objLUPayFrequencys, intFKPayFrequency) Then
                                        If .FKLUPayFrequency = 0 Then
                                            .FKLUPayFrequency = intFKPayFrequency
                                        End If
                                    End If
                                    If intFKPayFrequency < 1 And blnInsert = True Then
                                        blnSaveEmployee = True
                                        blnVarianceFound = True
                                        strVariance = "Pay Frequency is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                        strMsg = strVariance
                                    End If
                                Case 50
                                    strImportField = Trim(strImportField)
                                    ' Only Y gives 1. N, a blank and any other text all give 0, on
                                    ' existing employees too.
                                    If UCase(Trim(strImportField)) = "N" Then
                                        .PaymentType = 0
                                    ElseIf UCase(Trim(strImportField)) = "Y" Then
                                        .PaymentType = 1
                                    Else
                                        .PaymentType = 0
                                    End If
                                Case 51
                                    strImportField = Trim(strImportField)
                                    ' Each user-defined flag is applied only when the company has
                                    ' a label for it. In that case Y sets the flag and anything
                                    ' else, a blank included, clears it.
                                    If objCompany.UserDefinedLabel1 <> "" Then
                                        If UCase(Trim(strImportField)) = "Y" Then
                                            .UserDefinedFlag1 = True
                                        Else
                                            .UserDefinedFlag1 = False
                                        End If
                                    End If
                                Case 52
                                    strImportField = Trim(strImportField)
                                    If objCompany.UserDefinedLabel2 <> "" Then
                                        If UCase(Trim(strImportField)) = "Y" Then
                                            .UserDefinedFlag2 = True
                                        Else
                                            .UserDefinedFlag2 = False
                                        End If
                                    End If
                                Case 53
                                    strImportField = Trim(strImportField)
                                    If objCompany.UserDefinedLabel3 <> "" Then
                                        If UCase(Trim(strImportField)) = "Y" Then
                                            .UserDefinedFlag3 = True
                                        Else
                                            .UserDefinedFlag3 = False
                                        End If
                                    End If
                                Case 54
                                    strImportField = Trim(strImportField)
                                    If objCompany.UserDefinedLabel4 <> "" Then
                                        If UCase(Trim(strImportField)) = "Y" Then
                                            .UserDefinedFlag4 = True
                                        Else
                                            .UserDefinedFlag4 = False
                                        End If
                                    End If
                                Case 55
                                    strImportField = Trim(strImportField)
                                    If objCompany.UserDefinedLabel5 <> "" Then
                                        If UCase(Trim(strImportField)) = "Y" Then
                                            .UserDefinedFlag5 = True
                                        Else
                                            .UserDefinedFlag5 = False
                                        End If
                                    End If
                                Case 56
                                    strImportField = Trim(strImportField)
                                    ' blnCtaxFound protects field 58: when the employee already
                                    ' has a new tax code and this field is blank, both the code
                                    ' and its effective date are kept. A code over 8 characters is
                                    ' cut. When NewTaxCode is Nothing, this field is ignored.
                                    blnCtaxFound = False
                                    If .NewTaxCode IsNot Nothing Then
                                        If .NewTaxCode.Length > 0 And strImportField.Length = 0 Then
                                            ' do not reset NewTaxCode if it already exists and importing non P45 figures
                                            blnCtaxFound = True
                                        Else
                                            strVariance = "New Tax Code"
                                            If Len(strImportField) > 8 And Len(strImportField) <> 0 Then
                                                .NewTaxCode = strImportField.Substring(0, 8)
                                                blnVarianceFound = True
                                                strVariance = "New Tax Code truncated to 8 characters."
                                            ElseIf Len(strImportField) > 0 Then
                                                .NewTaxCode = strImportField
                                            End If
                                        End If
                                    End If
                                Case 57
                                    strImportField = Trim(strImportField)
                                    If Trim(strImportField) = "" And blnInsert = True Then
                                        .NewTaxCodeTaxBasis = False
                                    ElseIf UCase(Trim(strImportField)) = UCase("Y") Then
                                        .NewTaxCodeTaxBasis = True
                                    ElseIf UCase(Trim(strImportField)) = UCase("N") Then
                                        .NewTaxCodeTaxBasis = False
                                    End If
                                Case 58
                                    strImportField = Trim(strImportField)
                                    ' A non-blank effective date is applied only when field 56 did
                                    ' not keep an existing code. CDate raises on unparsable text,
                                    ' which ends the import through ErrLabel.
                                    If blnCtaxFound = False And strImportField.Length > 0 Then
                                        If strImportField = "" Then
                                            .NewTaxCodeEffectiveDate = #12/30/1899#
                                        Else
                                            .NewTaxCodeEffectiveDate = CDate(strImportField)
                                        End If
                                    End If
                                Case 59
                                    strImportField = Trim(strImportField)
                                    ' A non-blank value replaces SLoanStopDate, and CDate raises
                                    ' on text it cannot parse.
                                    If strImportField = "" Then
                                    Else
                                        .SLoanStopDate = CDate(strImportField)
                                    End If
                                Case 60
                                    strImportField = Trim(strImportField)
                                    ' A password over 8 characters is cut and reported; a blank
                                    ' keeps the stored one.
                                    If Len(strImportField) > 8 Then
                                        .EmailPassword = Left(strImportField, 8)
                                        blnVarianceFound = True
                                        strVariance = "Email Password truncated to 8 characters."
                                        strMsg = strVariance
                                    Else
                                        If Len(strImportField) > 0 Then
                                            .EmailPassword = strImportField
                                        End If
                                    End If
                                Case 61
                                ' The company reference was already read before the field loop, so
                                ' the field is ignored here.
                                Case 62
                                    strImportField = Trim(strImportField)
                                    ' A blank on a new employee or N clears the flag and Y sets
                                    ' it; the subcontractor flag below follows the same rule.
                                    If Trim(strImportField) = "" And blnInsert = True Then
                                        .StudentLoan = False
                                    ElseIf UCase(Trim(strImportField)) = "N" Then
                                        .StudentLoan = False
                                    ElseIf UCase(Trim(strImportField)) = "Y" Then
                                        .StudentLoan = True
                                    End If
                                Case 63
                                    strImportField = Trim(strImportField)
                                    If Trim(strImportField) = "" And blnInsert = True Then
                                        .Subcontractor = False
                                    ElseIf UCase(Trim(strImportField)) = "N" Then
                                        .Subcontractor = False
                                    ElseIf UCase(Trim(strImportField)) = "Y" Then
                                        .Subcontractor = True
                                    End If
                                Case 64
                                    strImportField = Trim(strImportField)
                                    ' Numeric values 0 to 3 are stored as given. Any other number
                                    ' stores 0 with a message. Non-numeric text is ignored.
                                    If IsNumericNet(strImportField) = True Then
                                        If Trim(strImportField) = "0" Then
                                            .BusinessType = 0
                                        ElseIf Trim(strImportField) = "1" Then
                                            .BusinessType = 1
                                        ElseIf Trim(strImportField) = "2" Then
                                            .BusinessType = 2
                                        ElseIf Trim(strImportField) = "3" Then
                                            .BusinessType = 3
                                        Else
                                            .BusinessType = 0
                                            strVariance = "Added as a Sole Trader since Business Type invalid."
                                            blnVarianceFound = True
                                            lngActive = lngActive + 1
                                        End If
                                    End If
                                Case 65
                                    strImportField = Trim(strImportField)
                                    ' The UTR must be numeric and exactly 10 characters long;
                                    ' anything else is only reported, and the stored value is
                                    ' kept. Example: 123456789 has 9 characters, so it is reported
                                    ' and not stored.
                                    If Trim(strImportField) = "" Then
                                        'Do nothing
                                    ElseIf IsNumericNet(strImportField) = False Then
                                        blnVarianceFound = True
                                        strVariance = "SubContractor UTR must be 10 numbers."
                                        strMsg = strVariance
                                    ElseIf Not Len(strImportField) = 10 Then
                                        blnVarianceFound = True
                                        strVariance = "SubContractor UTR must be 10 numbers."
                                        strMsg = strVariance
                                    Else
                                        .SubContractorUTR = CDbl(strImportField)
                                    End If
                                Case 66
                                    strImportField = Trim(strImportField)
                                    If Trim(strImportField) = "" Then
                                        'Do nothing
                                    ElseIf Left(Trim(strImportField), 1) <> "V" Then
                                        blnVarianceFound = True
                                        strVariance = "Verification number should be 11-13 numbers and start with letter V."
                                        strMsg = strVariance
                                    ElseIf Len(Trim(strImportField)) < 11 Then
                                        blnVarianceFound = True
                                        strVariance = "Verification number should be 11-13 numbers and start with letter V."
                                        strMsg = strVariance
                                    ElseIf Len(Trim(strImportField)) > 13 Then
                                        blnVarianceFound = True
                                        strVariance = "Verification number should be 11-13 numbers and start with letter V."
                                        strMsg = strVariance
                                    Else
                                        .SubcontractorVerificationNumber = strImportField
                                    End If
                                Case 67
                                    strImportField = Trim(strImportField)
                                    ' A trading name over 56 characters is cut and reported; a
                                    ' blank keeps the stored name.
                                    If Len(strImportField) > 56 Then
                                        .TradingName = Left(strImportField, 56)
                                        blnVarianceFound = True
                                        strVariance = "Trading Name truncated to 56 characters."
                                        strMsg = strVariance
                                    ElseIf Len(strImportField) > 0 Then
                                        strVariance = "Trading Name"
                                        .TradingName = strImportField
                                    End If
                                Case 68
                                    strImportField = Trim(strImportField)
                                    ' Two forms are accepted: 8 digits, or 8 characters made of
                                    ' two letters and six digits, such as AB123456. A longer value
                                    ' is cut to its first 8 characters without the format check. A
                                    ' shorter non-blank value rejects the row, and an 8-character
                                    ' value in neither form is not stored.
                                    If IsNumericNet(strImportField) And Len(strImportField) = 8 Then
                                        .CompanyRegistrationNumber = Left(strImportField, 8)
                                    ElseIf Len(strImportField) = 8 Then
                                        If InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ", UCase(strImportField.Substring(0, 1))) > 0 _
                                        And InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ", Mid(UCase(strImportField), 2, 1)) > 0 _
                                        And IsNumericNet(Right(strImportField, 6)) Then
                                            .CompanyRegistrationNumber = Left(strImportField, 8)
                                        Else
                                            strVariance = "Invalid characters. Company Registration must be in format of 'AA999999' or '99999999'."
                                        End If
                                    ElseIf Len(strImportField) > 8 Then
                                        .CompanyRegistrationNumber = Left(strImportField, 8)
                                        blnVarianceFound = True
                                        strVariance = "Company Registration Number truncated to 8 characters."
                                        strMsg = strVariance
                                    ElseIf Len(strImportField) > 0 Then
                                        strVariance = "Invalid characters. Company Registration must be in format of 'AA999999' or '99999999'."
                                        strMsg = strVariance
                                        blnSaveEmployee = True
                                    End If
                                Case 69
                                    strImportField = Trim(strImportField)
                                    ' Same rule as the subcontractor UTR: numeric and exactly 10
                                    ' characters, otherwise only reported.
                                    If Trim(strImportField) = "" Then
                                        'Do nothing
                                    ElseIf IsNumericNet(strImportField) = False Then
                                        blnVarianceFound = True
                                        strVariance = "Partnership UTR must be 10 numbers."
                                        strMsg = strVariance
                                    ElseIf Not Len(strImportField) = 10 Then
                                        blnVarianceFound = True
                                        strVariance = "Partnership UTR must be 10 numbers."
                                        strMsg = strVariance
                                    Else
                                        .PartnershipUTR = CDbl(strImportField)
                                    End If
                                Case 70
                                    strImportField = Trim(strImportField)
                                    ' A partnership name over 56 characters is cut and reported; a
                                    ' blank keeps the stored name.
                                    If Len(strImportField) > 56 And Len(strImportField) <> 0 Then
                                        .PartnershipName = Left(strImportField, 56)
                                        blnVarianceFound = True
                                        strVariance = "Partneship Name truncated to 56 characters."
                                        strMsg = strVariance
                                    ElseIf Len(strImportField) > 0 Then
                                        strVariance = "Partneship Name"
                                        .PartnershipName = strImportField
                                    End If
                                Case 71
                                    ' Fields 71 to 87 are optional trailing columns, and each one
                                    ' is skipped when the row has fewer fields than its position.
                                    ' Example: a 75-field row applies fields 71 to 75 and skips 76
                                    ' onward.
                                    If lngCount2 < 71 Then
                                        Exit Select
                                    End If

                                    strImportField = Trim(strImportField)
                                    ' strP46Option keeps the value for the save step even when it
                                    ' is reported as too long. For an existing employee, the first
                                    ' P46 declaration is updated at once: A, B, C and 2 select
                                    ' declarations 1 to 4. Any other single character leaves the
                                    ' declarations as they are, but the record is still saved.
                                    strP46Option = Trim(strImportField)
                                    If Len(strImportField) > 1 Then
                                        blnVarianceFound = True
                                        strVariance = "P46 Option in invalid format."
                                        strMsg = strVariance
                                    ElseIf Len(strImportField) > 0 Then
                                        If blnInsert = False Then
                                            objP46Declarations = New clsP46Declarations
                                            If gobjVELRERIX.TorteTecSelectEntityByFK("P46Declaration", "Employee", objEmployee.PKEmployee, objP46Declarations, "") Then
                                                If strImportField = "A" Then
                                                    objP46Declarations.Item(1).Declaration1 = True
                                                    objP46Declarations.Item(1).Declaration2 = False
                                                    objP46Declarations.Item(1).Declaration3 = False
                                                    objP46Declarations.Item(1).Declaration4 = False
                                                ElseIf strImportField = "B" Then
                                                    objP46Declarations.Item(1).Declaration1 = False
                                                    objP46Declarations.Item(1).Declaration2 = True
                                                    objP46Declarations.Item(1).Declaration3 = False
                                                    objP46Declarations.Item(1).Declaration4 = False
                                                ElseIf strImportField = "C" Then
                                                    objP46Declarations.Item(1).Declaration1 = False
                                                    objP46Declarations.Item(1).Declaration2 = False
                                                    objP46Declarations.Item(1).Declaration3 = True
                                                    objP46Declarations.Item(1).Declaration4 = False
                                                ElseIf strImportField = "2" Then
                                                    objP46Declarations.Item(1).Declaration1 = False
                                                    objP46Declarations.Item(1).Declaration2 = False
                                                    objP46Declarations.Item(1).Declaration3 = False
                                                    objP46Declarations.Item(1).Declaration4 = True
                                                End If

                                                If gobjVELRERIX.TorteTecUpdateEntity("P46Declaration", objP46Declarations.Item(1)) Then
                                                    ' ignore result
                                                End If
                                            End If
                                        End If
                                    End If

                                Case 72
                                    If lngCount2 < 72 Then
                                        Exit Select
                                    End If
                                    strImportField = Trim(strImportField)
                                    If Len(strImportField) > 35 Then
                                        ' Unlike most text fields, the passport number and the
                                        ' foreign country below are assigned even when blank, so a
                                        ' column that is present but empty clears them.
                                        .PassportNo = Left(strImportField, 35)
                                        blnVarianceFound = True
                                        strVariance = "Passport No truncated to 35 characters."
                                        strMsg = strVariance
                                    Else
                                        .PassportNo = strImportField
                                    End If
                                Case 73
                                    If lngCount2 < 73 Then
                                        Exit Select
                                    End If

                                    strImportField = Trim(strImportField)
                                    If Len(strImportField) > 35 Then
                                        .ForeignCountry = Left(strImportField, 35)
                                        blnVarianceFound = True
                                        strVariance = "Foreign Country truncated to 35 characters."
                                        strMsg = strVariance
                                    Else
                                        .ForeignCountry = strImportField
                                    End If
                                Case 74
                                    If lngCount2 < 74 Then
                                        Exit Select
                                    End If

                                    strImportField = Trim(strImportField)
                                    If Trim(strImportField) = "" And blnInsert = True Then
                                        .IrregularPayment = False
                                    ElseIf UCase(Trim(strImportField)) = UCase("Y") Or UCase(Trim(strImportField)) = "Y" Then
                                        .IrregularPayment = True
                                    ElseIf UCase(Trim(strImportField)) = UCase("N") Or UCase(Trim(strImportField)) = "N" Then
                                        .IrregularPayment = False
                                    End If

                                Case 75
                                    If lngCount2 < 75 Then
                                        ' When the row has no column 75, a new employee takes the
                                        ' company's NormalHoursWorked. A value longer than one
                                        ' character sets C and adds the message below.
                                        If blnInsert = True Then
                                            .NormalHoursWorked = objCompany.NormalHoursWorked
                                        End If
                                    Else
                                        strImportField = Trim(strImportField)
                                        If strImportField.Length > 0 Then
                                            If Len(strImportField) > 1 Then
                                                .NormalHoursWorked = "C"
                                                blnVarianceFound = True
                                                strVariance = "Normal Hours Worked set to 30 or more."
                                                strMsg = strVariance
                                            Else
                                                If strImportField <> "A" And strImportField <> "B" And strImportField <> "C" And strImportField <> "D" And .NormalHoursWorked <> "A" And .NormalHoursWorked <> "B" And .NormalHoursWorked <> "C" And .NormalHoursWorked <> "D" Then
                                                    .NormalHoursWorked = objCompany.NormalHoursWorked
                                                Else
                                                    .NormalHoursWorked = strImportField
                                                End If
                                            End If
                                        End If
                                    End If
                                Case 76
                                    If lngCount2 < 76 Then
                                        Exit Select
                                    End If
                                    ' These two holiday values are tested with IsNumeric on the
                                    ' untrimmed field, and non-numeric text is ignored.
                                    If IsNumeric(strImportField) Then
                                        .CFHolidayCreditsAccrued = CDbl(strImportField)
                                    End If
                                Case 77
                                    If lngCount2 < 77 Then
                                        Exit Select
                                    End If
                                    If IsNumeric(strImportField) Then
                                        .HolidayGPPer = CDbl(strImportField)
                                    End If
                                Case 78
                                    If lngCount2 < 78 Then
                                        Exit Select
                                    End If

                                    ' Formatted with FormatString and the 000 pattern. The result
                                    ' is compared after the row with each active district's
                                    ' TaxDistrict value to pick the previous employment's
                                    ' district, and a blank leads to the (None) district.
                                    If strImportField.Length > 0 Then
                                        strTaxDistrict = FormatString(strImportField, "000")
                                    Else
                                        strTaxDistrict = ""
                                    End If

                                Case 79
                                    If lngCount2 < 79 Then
                                        Exit Select
                                    End If
                                    ' Staged for the previous-employment record. A blank keeps the
                                    ' no-date value set at the start of the row, and unparsable
                                    ' text is only reported.
                                    If Trim(strImportField) = "" Then
                                        'Do nothing
                                    ElseIf IsDate(strImportField) Then
                                        dtmDateLeft = CDate(strImportField)
                                    Else
                                        blnVarianceFound = True
                                        strVariance = "Date Left in invalid format.."
                                        strMsg = strVariance
                                    End If
                                Case 80
                                    If lngCount2 < 80 Then
                                        Exit Select
                                    End If
                                    ' The tax code from the previous employment. When it is blank
                                    ' and field 34 gave a gross pay above 0, the row is rejected.
                                    If strImportField.Length > 0 Then
                                        strCurTaxCd = strImportField
                                    Else
                                        If dblP45GP > 0 Then
                                            blnVarianceFound = True
                                            strVariance = "Tax Code not entered when P45GP figure is present."
                                            strMsg = strVariance
                                            blnSaveEmployee = True
                                        End If
                                    End If
                                Case 81
                                    If lngCount2 < 81 Then
                                        Exit Select
                                    End If
                                    ' Only Y gives True; N, a blank and any other text give False.
                                    ' The student loan and no-pay-until-April columns below follow
                                    ' the same rule.
                                    If UCase(Trim(strImportField)) = "N" Then
                                        blnCumulativeTaxBasis = False
                                    ElseIf UCase(Trim(strImportField)) = "Y" Then
                                        blnCumulativeTaxBasis = True
                                    Else
                                        blnCumulativeTaxBasis = False
                                    End If
                                Case 82
                                    If lngCount2 < 82 Then
                                        Exit Select
                                    End If
                                    If UCase(Trim(strImportField)) = "N" Then
                                        blnStudentLoan = False
                                    ElseIf UCase(Trim(strImportField)) = "Y" Then
                                        blnStudentLoan = True
                                    Else
                                        blnStudentLoan = False
                                    End If
                                Case 83
                                    If lngCount2 < 83 Then
                                        Exit Select
                                    End If

                                    strTaxRef = strImportField

                                Case 84
                                    If lngCount2 < 84 Then
                                        Exit Select
                                    End If
                                    ' Y or N sets the weekly flag for the previous employment. Any
                                    ' other value leaves it False, and rejects the row when field
                                    ' 34 gave a gross pay above 0.
                                    If UCase(Trim(strImportField)) = "N" Then
                                        blnWeekly = False
                                        strSICounter = "Monthly"
                                    ElseIf UCase(Trim(strImportField)) = "Y" Then
                                        blnWeekly = True
                                        strSICounter = "Weekly"
                                    Else
                                        If dblP45GP > 0 Then
                                            blnVarianceFound = True
                                            strVariance = "Weekly not entered when P45GP figure is present."
                                            strMsg = strVariance
                                            blnSaveEmployee = True
                                        End If
                                    End If
                                Case 85
                                    If lngCount2 < 85 Then
                                        Exit Select
                                    End If
                                    If UCase(Trim(strImportField)) = "N" Then
                                        blnNoPayUntilApril = False
                                    ElseIf UCase(Trim(strImportField)) = "Y" Then
                                        blnNoPayUntilApril = True
                                    Else
                                        blnNoPayUntilApril = False
                                    End If
                                Case 86
                                    If lngCount2 < 86 Then
                                        Exit Select
                                    End If

                                    ' A positive whole number becomes the previous employment's
                                    ' last pay period. Zero, a negative number or non-numeric text
                                    ' rejects the row only when a gross pay above 0 was given.
                                    ' CLng raises on a number too large for Long.
                                    If IsNumeric(strImportField) Then
                                        If CLng(strImportField) > 0 Then
                                            lngLastPayPeriod = CLng(strImportField)
                                        Else
                                            If dblP45GP > 0 Then
                                                blnVarianceFound = True
                                                strVariance = "Last Pay Period not entered when P45GP figure is present."
                                                strMsg = strVariance
                                                blnSaveEmployee = True
                                            End If
                                        End If
                                    Else
                                        If dblP45GP > 0 Then
                                            blnVarianceFound = True
                                            strVariance = "Last Pay Period not entered when P45GP figure is present."
                                            strMsg = strVariance
                                            blnSaveEmployee = True
                                        End If
                                    End If
                                Case 87
                                    If lngCount2 < 87 Then
                                        Exit Select
                                    End If
                                    ' The VAT number is stored as given, untrimmed.
                                    strVATNumber = strImportField
                                    .VATNumber = strVATNumber

                            End Select
                        End With
                        ' Drops the field just handled and its separator. intPos is 0 only when no
                        ' comma was left, so the line becomes empty and any remaining fields up to
                        ' 87 read as blank, which lets the new-employee defaults apply to them.
                        If intPos > 0 Then
                            strImportLine = Mid(strImportLine, intPos + 1)
                        Else
                            strImportLine = ""
                        End If
                        ' Only strMsg is appended, and only when this field raised
                        ' blnVarianceFound; cases that set strVariance without strMsg add nothing.
                        ' rstrMsg is cut to 255 characters, so later messages are lost once it is
                        ' full.
                        If blnVarianceFound = True And blnSkip = False Then
                            If objEmployee Is Nothing Then
                                strEmployeeName = ""
                                strPrevEmployee = ""
                            Else
                                strEmployeeName = (objEmployee.Surname & " " & objEmployee.Forenames)
                                strPrevEmployee = objEmployee.StaffNo
                            End If
                            rstrMsg = Left(rstrMsg & " " & strMsg, 255)
                            strMsg = ""
                        End If
                        '
                    Next intSICounter
                End If
                ' The row is written only when no check rejected it. A new employee gets fixed
                ' defaults first, and an existing one is updated in place.
                If blnSaveEmployee = False Then
                    If blnInsert = True Then
                        objEmployee.LongTermSicknessenddate = #12/30/1899#
                        objEmployee.StudentLoanStartDate = #12/30/1899#
                        objEmployee.SSPStartDate = #12/30/1899#
                        objEmployee.LastPIWDate = #12/30/1899#
                        objEmployee.SSPQualifyingDays = 62
                        objEmployee.SSPAllowed = True
                        objEmployee.TUPE = #12/30/1899#

                        ' LastPayStatus is reset only for an employee that has no pay periods and
                        ' no tax periods.
                        If objEmployee.LastPayWM = 0 And objEmployee.LastTaxWM = 0 Then
                            objEmployee.LastPayStatus = 0
                        End If

                        ' P46 option C forces tax code BR on a non-cumulative basis, overriding
                        ' fields 20 and 21; the update path below does the same.
                        If strP46Option = "C" Then
                            objEmployee.CurTaxCode = "BR"
                            objEmployee.CumulativeTaxBasis = False
                        End If

                        ' Gives a new employee a random 8-character IRPRNumber when field 36 left
                        ' it Nothing or empty.
                        If objEmployee.IRPRNumber Is Nothing Then
                            objEmployee.IRPRNumber = GenerateRandomString(8, True)
                        Else
                            If objEmployee.IRPRNumber.Length = 0 Then
                                objEmployee.IRPRNumber = GenerateRandomString(8, True)
                            End If
                        End If

                        objEmployee.WorkerPostponeDate = #12/30/1899#
                        objEmployee.JobholderOptOut = #12/30/1899#
                        objEmployee.OptInEnrolment = #12/30/1899#
                        objEmployee.EffectiveDateOfCurrentTaxCode = #12/30/1899#
                        objEmployee.P45EnteredDate = #12/30/1899#
                        objEmployee.EmpPostponementEndDate = #12/30/1899#
                        objEmployee.DateEmpLastOptedOut = #12/30/1899#
                        objEmployee.DateEmpCeasedContribs = #12/30/1899#
                        objEmployee.EJPostponementDate = #12/30/1899#
                        objEmployee.AssessAfterOptIn = #12/30/1899#

                        ' The insert does not hand back the new key, so the employee is read back
                        ' with TorteTecSelectEntityLatest. The P46 declaration, the pay history
                        ' and the previous employment all take their employee key from that
                        ' result.
                        If gobjVELRERIX.TorteTecInsertEntity("employee", objEmployee, -1) Then
                            intInsertCount = intInsertCount + 1
                            rstrUpdateType = "Insert"
                        objEmployees = New clsEmployees
                        If gobjVELRERIX.TorteTecSelectEntityLatest("Employee", clsQTACBL.TorteTecFieldSelectionEnum.qgSelectAll, objEmployees) Then
                            ' With a P46 option, a declaration is built from it, with A, B, C and
                            ' 2 choosing declarations 1 to 4; otherwise InsertP46Declaration
                            ' creates one for the company. SLoan copies the student loan flag from
                            ' field 62.
                            If Len(strP46Option) > 0 Then
                                objP46Declaration = New clsP46Declaration
                                objP46Declaration.SLoan = objEmployee.StudentLoan
                                objP46Declaration.FKEmployee = objEmployees.Item(1).PKEmployee
                                If strP46Option = "A" Then
                                    objP46Declaration.Declaration1 = True
                                    objP46Declaration.Declaration2 = False
                                    objP46Declaration.Declaration3 = False
                                    objP46Declaration.Declaration4 = False
                                ElseIf strP46Option = "B" Then
                                    objP46Declaration.Declaration1 = False
                                    objP46Declaration.Declaration2 = True
                                    objP46Declaration.Declaration3 = False
                                    objP46Declaration.Declaration4 = False
                                ElseIf strP46Option = "C" Then
                                    objP46Declaration.Declaration1 = False
                                    objP46Declaration.Declaration2 = False
                                    objP46Declaration.Declaration3 = True
                                    objP46Declaration.Declaration4 = False
                                ElseIf strP46Option = "2" Then
                                    objP46Declaration.Declaration1 = False
                                    objP46Declaration.Declaration2 = False
                                    objP46Declaration.Declaration3 = False
                                    objP46Declaration.Declaration4 = True
                                End If
                                blnOK = gobjVELRERIX.TorteTecInsertEntity("P46Declaration", objP46Declaration, -1)
                            Else
                                InsertP46Declaration(objEmployees.Item(1).PKEmployee, objCompany)
                            End If
                        End If

                        ' The pay history takes this row's staged salary, rate, hours, effective
                        ' date and salaried flag, with intFKPayFrequency from field 49.
                        ' Item(Count) and Item(1) refer to the same employee when the read-back
                        ' returns a single record.
                        InsertPayHistory(dblSalary, dblPayRate, dblStdHours, dtmEffDate, objEmployees.Item(objEmployees.Count).PKEmployee _
                                         , strSalaried, objEmployees.Item(objEmployees.Count).CalculationType, intFKPayFrequency)
                        ' A previous employment is created only when the gross pay is above 0 and
                        ' field 34 or 35 raised blnP45Found. With a cached (None) key and no
                        ' district in the file, the cached key is used. Otherwise the active
                        ' districts are scanned for one whose TaxDistrict equals field 78, and
                        ' without a match the (None) key found during the scan is used.
                        If dblP45GP > 0 And blnP45Found Then
                            objPreviousEmployment = New clsPreviousEmployment
                            objPreviousEmployment.FKEmployee = objEmployees.Item(1).PKEmployee
                            objPreviousEmployment.P45Tax = dblP45Tax
                            objPreviousEmployment.P11Tax = dblP45Tax
                            objPreviousEmployment.P45GP = dblP45GP
                            If lngP45FKLUBank > 0 And strTaxDistrict.Length = 0 Then
                                objPreviousEmployment.FKTaxDistrict = lngP45FKLUBank
                            Else
                                objTaxDistricts = New clsTaxDistricts
                                If gobjVELRERIX.TorteTecSelectEntities("TaxDistrict", clsQTACBL.TorteTecFieldSelectionEnum.qgSelectActive, objTaxDistricts, Nothing, clsQTACBL.TorteTecSortOrderEnum.qgAscending) Then
                                    For Each objTaxDistrict In objTaxDistricts.CollectionObj
                                        If objTaxDistrict.TaxDistrict = strTaxDistrict Then
                                            objPreviousEmployment.FKTaxDistrict = objTaxDistrict.PKTaxDistrict
                                            Exit For
                                        Else
                                            If objTaxDistrict.Description = "(None)" Then
                                                lngP45FKLUBank = objTaxDistrict.PKTaxDistrict
                                            End If
                                        End If
                                    Next
                                End If
                                If objPreviousEmployment.FKTaxDistrict < 1 Then
                                    objPreviousEmployment.FKTaxDistrict = lngP45FKLUBank
                                End If

                            End If
                            ' dtmDateLeft is a Date, so IsDate accepts it, and DateLeft receives
                            ' either the date from field 79 or the no-date value.
                            If IsDate(dtmDateLeft) Then
                                objPreviousEmployment.DateLeft = dtmDateLeft
                            End If
                            objPreviousEmployment.TaxCode = strCurTaxCd
                            objPreviousEmployment.CumulativeTaxBasis = blnCumulativeTaxBasis
                            objPreviousEmployment.StudentLoan = blnStudentLoan
                            objPreviousEmployment.TaxRef = strTaxRef
                            objPreviousEmployment.Weekly = blnWeekly
                            objPreviousEmployment.NoPayUntilApril = blnNoPayUntilApril
                            objPreviousEmployment.LastPayPeriod = lngLastPayPeriod

                            blnOK = gobjVELRERIX.TorteTecInsertEntity("PreviousEmployment", objPreviousEmployment, -1)
                        End If
                        End If
                    Else
                        'Just update these details for existing employee
                        If strP46Option = "C" Then
                            objEmployee.CurTaxCode = "BR"
                            objEmployee.CumulativeTaxBasis = False
                        End If

                        If gobjVELRERIX.TorteTecUpdateEntity("employee", objEmployee) Then
                            intUpdateCount = intUpdateCount + 1
                            objPayHistorys = New clsPayHistorys
                            If gobjVELRERIX.TorteTecSelectEntityByFK("PayHistory", "Employee", objEmployee.PKEmployee, objPayHistorys, "") Then
                                For Each objPayHistory In objPayHistorys.CollectionObj
                                    ' Only the first pay history whose StartDate equals dtmEffDate
                                    ' is changed. A zero salary, rate or hours keeps the stored
                                    ' value, while the pay frequency is always overwritten. A
                                    ' salaried history with hours gets its PayRate recomputed: a
                                    ' salary of 26000 over 37.5 hours gives 693.33.
                                    If objPayHistory.StartDate = dtmEffDate Then
                                        If strSalaried = "Y" Then
                                            objPayHistory.Salaried = True
                                        ElseIf strSalaried = "N" Then
                                            objPayHistory.Salaried = False
                                        End If
                                        If dblSalary > 0 Then
                                            objPayHistory.Salary = dblSalary
                                        End If

                                        objPayHistory.StartDate = dtmEffDate
                                        If dblPayRate > 0 Then
                                            objPayHistory.PayRate = dblPayRate
                                        End If
                                        objPayHistory.FKPayFrequency = intFKPayFrequency
                                        If dblStdHours > 0 Then
                                            objPayHistory.StdHours = dblStdHours
                                            If objPayHistory.Salaried = True Then
                                                objPayHistory.PayRate = FormatString(objPayHistory.Salary / objPayHistory.StdHours, "################0.00")
                                            End If
                                        End If

                                        If gobjVELRERIX.TorteTecUpdateEntity("PayHistory", objPayHistory) Then
                                            blnUpdated = True
                                        End If
                                        Exit For
                                    End If
                                Next

                                objP46Declarations = New clsP46Declarations
                                ' A P46 declaration is inserted only when reading one by employee
                                ' key fails.
                                If Not gobjVELRERIX.TorteTecSelectEntityByFK("P46Declaration", "Employee", objEmployee.PKEmployee, objP46Declarations, "") Then
                                    InsertP46Declaration(objEmployee.PKEmployee, objCompany)
                                End If


                                If blnUpdated = False Then
                                    ' And binds tighter than Or, so a new history is added when
                                    ' the frequency key differs, when a salary is given, or when
                                    ' both a rate and hours are given. Example: a rate of 12 with
                                    ' 0 hours, no salary and the same frequency adds nothing.
                                    If intFKPayFrequency <> objEmployee.FKLUPayFrequency Or (dblSalary <> 0 Or dblPayRate <> 0 And dblStdHours <> 0) Then
                                        InsertPayHistory(dblSalary, dblPayRate, dblStdHours, dtmEffDate, objEmployees.Item(objEmployees.Count).PKEmployee _
                                                         , strSalaried, objEmployees.Item(objEmployees.Count).CalculationType, intFKPayFrequency)
                                    End If
                                End If
                            End If
                        End If
                        ' For an existing employee with a gross pay above 0, the first previous
                        ' employment is reused, or a new one is built when none can be read.
                        ' blnPreviousEmploymentsExist then decides between update and insert
                        ' below.
                        If dblP45GP > 0 Then
                            objPreviousEmployments = New clsPreviousEmployments
                            If gobjVELRERIX.TorteTecSelectEntityByFK("PreviousEmployment", "Employee", objEmployee.PKEmployee, objPreviousEmployments, "") AndAlso objPreviousEmployments.Count > 0 Then
                                objPreviousEmployment = objPreviousEmployments.Item(1)
                                blnPreviousEmploymentsExist = True
                            Else
                                objPreviousEmployment = New clsPreviousEmployment
                                blnPreviousEmploymentsExist = False
                            End If
                        End If
                        If dblP45GP > 0 Then
                            objPreviousEmployment.FKEmployee = objEmployee.PKEmployee
                            objPreviousEmployment.P45Tax = dblP45Tax
                            objPreviousEmployment.P11Tax = dblP45Tax
                            objPreviousEmployment.P45GP = dblP45GP
                            ' With a cached (None) key and no district in the file, only a record
                            ' that already exists gets the cached key. Otherwise the active
                            ' districts are scanned as in the insert path, and without a match the
                            ' (None) key is used.
                            If lngP45FKLUBank > 0 And strTaxDistrict.Length = 0 Then
                                If objPreviousEmployments.Count > 0 And strTaxDistrict.Length = 0 Then
                                    objPreviousEmployments.Item(1).FKTaxDistrict = lngP45FKLUBank
                                End If
                            Else
                                objTaxDistricts = New clsTaxDistricts
                                If gobjVELRERIX.TorteTecSelectEntities("TaxDistrict", clsQTACBL.TorteTecFieldSelectionEnum.qgSelectActive, objTaxDistricts, Nothing, clsQTACBL.TorteTecSortOrderEnum.qgAscending) Then
                                    For Each objTaxDistrict In objTaxDistricts.CollectionObj
                                        If objTaxDistrict.TaxDistrict = strTaxDistrict Then
                                            objPreviousEmployment.FKTaxDistrict = objTaxDistrict.PKTaxDistrict
                                        ElseIf objTaxDistrict.Description = "(None)" Then
                                            lngP45FKLUBank = objTaxDistrict.PKTaxDistrict
                                        End If
                                    Next
                                End If
                                If objPreviousEmployment.FKTaxDistrict < 1 Then
                                    objPreviousEmployment.FKTaxDistrict = lngP45FKLUBank
                                End If
                            End If
                            If IsDate(dtmDateLeft) Then
                                objPreviousEmployment.DateLeft = dtmDateLeft
                            End If
                            objPreviousEmployment.TaxCode = strCurTaxCd
                            objPreviousEmployment.CumulativeTaxBasis = blnCumulativeTaxBasis
                            objPreviousEmployment.StudentLoan = blnStudentLoan
                            objPreviousEmployment.TaxRef = strTaxRef
                            objPreviousEmployment.Weekly = blnWeekly
                            objPreviousEmployment.NoPayUntilApril = blnNoPayUntilApril
                            objPreviousEmployment.LastPayPeriod = lngLastPayPeriod


                            If blnPreviousEmploymentsExist = True Then
                                blnOK = gobjVELRERIX.TorteTecUpdateEntity("PreviousEmployment", objPreviousEmployment)
                            Else

                                blnOK = gobjVELRERIX.TorteTecInsertEntity("PreviousEmployment", objPreviousEmployment, -1)
                            End If
                        End If
                    End If
                Else
                    ' A rejected row not already skipped at field 1 is counted and reported with
                    ' the best identifier available: the staff number when it is set and
                    ' non-blank, otherwise the surname. objEmployee is this row's record, or the
                    ' previous row's when the field loop did not run.
                    If blnSkip = False Then
                        intSImportCount = intSImportCount + 1
                        If objEmployee Is Nothing Then
                            strEmployeeName = ""
                            strPrevEmployee = ""
                            rstrMsg = rstrMsg & " Invalid Employee. " & strMsg

                        Else
                            If objEmployee.StaffNo Is Nothing Then
                                strEmployeeName = ""
                                strPrevEmployee = ""
                                If objEmployee.Surname Is Nothing Then
                                    rstrMsg = rstrMsg & " Invalid Employee. " & strMsg
                                Else
                                    rstrMsg = rstrMsg & " Invalid Employee. Surname: " & objEmployee.Surname & ". " & strMsg
                                End If
                            Else
                                If objEmployee.StaffNo.Trim <> "" Then
                                    rstrMsg = rstrMsg & " Invalid Employee. Staff Number: " & objEmployee.StaffNo & ". " & strMsg
                                Else
                                    rstrMsg = rstrMsg & " Invalid Employee. Surname: " & objEmployee.Surname & ". " & strMsg
                                End If
                                strEmployeeName = (objEmployee.Surname & " " & objEmployee.Forenames)
                                strPrevEmployee = objEmployee.StaffNo

                            End If
                        End If
                        ' rstrMsg is capped at 255 characters after each rejected row is reported.
                        rstrMsg = Left(rstrMsg & " " & strMsg, 255)
                        strMsg = ""
                    End If
                End If
                ' Per-row pay values are reset so the next row's pay history does not inherit
                ' them. dtmEffDate goes back to the no-date value that field 28 tests.
                strRateLine = strImportLine
                dblPayRate = 0
                strSalaried = ""
                dblSalary = 0
                dtmEffDate = #12/30/1899#
                dblStdHours = 0
                blnUpdated = False
                rstrMsg = Left(rstrMsg & " " & strMsg, 255)
            Loop
        End With
        ' Each iteration resets blnSaveEmployee before reading the next line, and the loop ends
        ' only when that read returns Nothing. A normal finish therefore returns True whatever
        ' rows were rejected, and callers learn of rejected rows from rstrMsg.
        Return Not blnSaveEmployee

' Reached only through On Error, since the normal path returns above. An error whose Source is
' NORSAVEL, in any case, is relabelled with this method's name, then raised again with the same
' number and description.
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "clsImportFromTempCompany.CSVEmployeeImportSimplicity"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

End Class
