' Takes the unprocessed rows (lngStatusEnum = 0) from tblTempCompany and then from
' tblTempEmployee, and turns each row into a two-line comma-separated text: a fixed header line
' and one data line. That text goes to the company or employee CSV import method on the passed
' instance. After each row, UpdateTempCompany or UpdateTempEmployee is called with the row's
' primary key and the staff numbers the import returned, passing 1 if the import succeeded and 0
' if it failed. The company pass runs before the employee pass, and the configuration entity the
' employee import needs is loaded between the two. One ADODB recordset serves both queries and is
' closed on both the normal and the error exit, and any runtime error is re-raised to the caller.
Option Strict Off
Option Explicit On

Imports ADODB

Partial Public Class clsImportFromTempCompany


    ''' <summary>
    ''' Calls the import and update methods on objImportFromTempCompany, not on Me. It returns True
    ''' once both passes finish, and reports a failure only by raising an error, never by returning
    ''' False; a failed row import is recorded through the update call and does not stop the run.
    ''' </summary>
    Function ProcessSimplicity(ByRef objQTAC1617BL As clsQTACBL, ByRef objImportFromTempCompany As clsImportFromTempCompany) As Boolean

        ' Filled by the import call for the current row, passed on to the matching update call,
        ' and then cleared, so each update sees only its own row's staff numbers.
        Dim strStaffNos As String = ""
        Dim strData As String
        ' Passed to the company import only and never reset here, so whatever that call leaves in
        ' it is carried into the next company row.
        Dim strEmployeeData As String = ""
        ' Shared by both import calls and never cleared between rows or passes, so any text the
        ' callees leave in it builds up across the whole run.
        Dim strErrorData As String
        Dim strSelectEmployee As String
        Dim rsTemp As ADODB.Recordset
        Dim strAddress1 As String
        Dim strAddress2 As String
        Dim strAddress3 As String
        Dim strAddress4 As String
        Dim strTemp As String
        Dim strClientNumber As String
        Dim lngEmployeeCount As Long

        '***********************************************************************
        ' Modified Date        Reason for modification
        ' 12 / 6 / 2002 Setting the process date on anything that has previously been processed and failed is now done.
        ' 31 / 1 / 2007 Added the code for TaxDistrict import
        ' 28 / 3 / 2008 Added the code for PreviousEmpCumulativeTaxBasis & Previous Employee Sloan
        '***********************************************************************

        strClientNumber     =   vbNullString
        strErrorData        =   vbNullString
        strData             =   vbNullString
        strSelectEmployee   =   vbNullString
        strAddress1         =   vbNullString
        strAddress2         =   vbNullString
        strAddress3         =   vbNullString
        strAddress4         =   vbNullString
        strTemp             =   vbNullString
        ' Starts at 1 and is not reset between employee rows, so whatever
        ' CSVEmployeeImportSimplicity leaves in it is what the next employee call receives.
        lngEmployeeCount    =   1

        ' From here on, any runtime error in either pass jumps to ErrLabel and abandons the
        ' remaining rows. Rows already passed to an update method keep whatever that call did.
        On Error GoTo ErrLabel

        ' construct the employee export strings.
        ' IRIS format.

        rsTemp = New ADODB.Recordset

        ' Only rows whose status is still 0 are picked up, which means rows that have already been
        ' imported or attempted are not read again.
        strSelectEmployee = "SELECT * FROM tblTempCompany WHERE lngStatusEnum = 0"

        ' If the select reports failure, the whole company pass is skipped without an error, and
        ' the method goes straight on to the employee pass.
        If gobjRALTAVO.TorteTecSelectRecordset(strSelectEmployee, rsTemp, 1) Then
            ' BOF and EOF both True means the query returned no rows, so there is nothing to
            ' import for companies.
            If (rsTemp.BOF = True And rsTemp.EOF = True) Then
            Else
                rsTemp.MoveFirst()
                ' Each iteration builds, imports and records exactly one company row before it
                ' moves on.
                Do Until rsTemp.EOF
                    ' Reset for every row, so a null address field cannot inherit the previous
                    ' row's value.
                    strAddress1 = ""
                    strAddress2 = ""
                    strAddress3 = ""
                    strAddress4 = ""
                    
                    ' Null or missing address values stay as the empty string set above. Only a
                    ' real value is converted and stripped of commas.
                    If rsTemp.Fields("strAddress1").Value IsNot Nothing AndAlso Not IsDBNull(rsTemp.Fields("strAddress1").Value) Then
                        strAddress1 = CType(rsTemp.Fields("strAddress1").Value, String)
                        ' Fields are joined with bare commas and no quoting, so a comma inside an
                        ' address would split it into an extra column. That would push every later
                        ' value under the wrong header. The other text values lose their commas as
                        ' they are joined below, in both passes.
                        strAddress1 = strAddress1.Replace(",", "")
                    End If

                    If rsTemp.Fields("strAddress2").Value IsNot Nothing AndAlso Not IsDBNull(rsTemp.Fields("strAddress2").Value) Then
                        strAddress2 = CType(rsTemp.Fields("strAddress2").Value, String)
                        strAddress2 = strAddress2.Replace(",", "")
                    End If

                    If rsTemp.Fields("strAddress3").Value IsNot Nothing AndAlso Not IsDBNull(rsTemp.Fields("strAddress3").Value) Then
                        strAddress3 = CType(rsTemp.Fields("strAddress3").Value, String)
                        strAddress3 = strAddress3.Replace(",", "")
                    End If

                    If rsTemp.Fields("strAddress4").Value IsNot Nothing AndAlso Not IsDBNull(rsTemp.Fields("strAddress4").Value) Then
                        strAddress4 = CType(rsTemp.Fields("strAddress4").Value, String)
                        strAddress4 = strAddress4.Replace(",", "")
                    End If

                    ' Header of 39 column names. The data line below is purely positional, so
                    ' every value must fall under the same index as its header name, and unused
                    ' columns are still written as empty cells.
                    strTemp     = "CompanyName,Address1,Address2,Address3,Address4,Postcode,Country,PhoneNumber,TaxDistrict,TaxRef,TaxDistName," & _
                                    "lngNICMethod,lngCalculationType,BankName,BankSortCode,BankBranch,BankAccountNo,BankAccountName,BSocRollNo,BOBSAutopayNo," & _
                                    "PayFrequency,ClientNumber,Section,EmailAddress,AccountOfficeRef,AccountOffice,EmailPassword,UserDefinedLabel1,UserDefinedLabel2,UserDefinedLabel3,UserDefinedLabel4,UserDefinedLabel5,ECON,ECONSuffix,PayslipType,COTAXUTR,SAUTR,FBIUserID,FBIPassword"
                    
                    ' Appending "" turns a null field into an empty string before Replace runs.
                    ' Numeric fields such as lngNICMethod are appended as they are, without comma
                    ' stripping. Blank cells are written as doubled commas: ",," after
                    ' lngNICMethod leaves lngCalculationType empty, and ",,," after the roll
                    ' number leaves BOBSAutopayNo and PayFrequency empty, so ClientNumber lands at
                    ' column 22. In the later parts, UserDefinedLabel1 is followed by five commas,
                    ' which leaves labels 2 to 5 empty and puts ECON at column 33. SAUTR is always
                    ' written empty.
                    strData = strTemp & vbCrLf & _
                        Replace(rsTemp.Fields("strCompanyName").Value & "", ",", "") & "," & _
                        strAddress1 & "," & _
                        strAddress2 & "," & _
                        strAddress3 & "," & _
                        strAddress4 & "," & _
                        Replace(rsTemp.Fields("strPostcode").Value & "", ",", "") & "," & _
                        Replace(rsTemp.Fields("strCountry").Value & "", ",", "") & "," & _
                        Replace(rsTemp.Fields("strPhoneNumber").Value & "", ",", "") & "," & _
                        Replace(rsTemp.Fields("strTaxDistrict").Value & "", ",", "") & "," & _
                        Replace(rsTemp.Fields("strTaxRef").Value & "", ",", "") & "," & _
                        Replace(rsTemp.Fields("strTaxDistrictName").Value & "", ",", "") & "," & _
                        rsTemp.Fields("lngNICMethod").Value & ",," & _
                        Replace(rsTemp.Fields("strBankName").Value & "", ",", "") & "," & _
                        Replace(rsTemp.Fields("strBankSortCode").Value & "", ",", "") & "," & _
                        Replace(rsTemp.Fields("strBankBranch").Value & "", ",", "") & "," & _
                        Replace(rsTemp.Fields("strBankAccountNo").Value & "", ",", "") & "," & _
                        Replace(rsTemp.Fields("strBankAccountName").Value & "", ",", "") & "," & _
                        Replace(rsTemp.Fields("strBuildingSocietyRollNo").Value & "", ",", "") & ",,,"
                    '31/03/2008 roll no for time being
                    '28/03/2008 Tax Code, Taxbasis, Period/Month and Other Code periods & Amount should be blank
                    strData = strData & _
                            Replace(rsTemp.Fields("strClientNumber").Value & "", ",", "") & "," & _
                            Replace(rsTemp.Fields("strSection").Value & "", ",", "") & ",," & _
                            Replace(rsTemp.Fields("strAccountsOfficeRef").Value & "", ",", "") & ",,, " & _
                            Replace(rsTemp.Fields("strUserDefinedLable1").Value & "", ",", "") & ",,,,,"


                    'DD - 10021 changes
                    '08/12/2008 Username and Password SHould be kept blank
                    'UserName or Password Should display in the Visible Section as it Breaks the CSV Format
                    'Next from the UI is RTI Section so those values are exported like below. Crud Work :-(
                    ' ECON,ECONSuffix,PaySlipType,COTAXUTR,SAUTR,FBIUserId,FBIPassword
                    strData = strData & Replace(rsTemp.Fields("strECON").Value & "", ",", "") & "," & _
                            Replace(rsTemp.Fields("strECONSuffix").Value & "", ",", "") & ",," & _
                            Replace(rsTemp.Fields("strCoTaxUTR").Value & "", ",", "") & "," & _
                            "" & "," & Replace(rsTemp.Fields("strFBIUserID").Value & "", ",", "") & "," & _
                            Replace(rsTemp.Fields("strFBIPassword").Value & "", ",", "") & ","

                    strClientNumber = rsTemp.Fields("strClientNumber").Value & ""

                    ' The import receives the complete header-plus-row text for this one company.
                    ' Its Boolean result decides only which status value is passed to the update
                    ' below.
                    If objImportFromTempCompany.CSVCompanyImportSimplicity(strData, strEmployeeData, strErrorData, strStaffNos) = True Then

                        ' Both outcomes call UpdateTempCompany with the row's primary key and the
                        ' staff numbers the import produced. They differ only in the first
                        ' argument: 1 for success, 0 for failure.
                        Call objImportFromTempCompany.UpdateTempCompany(1, strStaffNos, CType(rsTemp.Fields("lngPKTempCompany").Value, Long))
                    Else
                        Call objImportFromTempCompany.UpdateTempCompany(0, strStaffNos, CType(rsTemp.Fields("lngPKTempCompany").Value, Long))
                    End If

                    ' Cleared before the next row so staff numbers from this company are not
                    ' passed along with the next one.
                    strStaffNos = vbNullString
                    rsTemp.MoveNext()
                Loop
            End If


        Else
            'error raised by quickselectrecordset
        End If


        ' Loaded after the company pass and before any employee row is read, even when no employee
        ' rows turn out to exist.
        Dim objTempConfiguration As New clsConfigurations

        ' Fills the collection with every Configuration field in ascending order. Item 1 of this
        ' collection is what each employee import receives.
        gobjRALTAVO.TorteTecSelectEntities("Configuration", clsQTACBL.TorteTecFieldSelectionEnum.qgAllFields, objTempConfiguration, , clsQTACBL.TorteTecSortOrderEnum.qgAscending)

        ' The company recordset is closed before the variable is given a new recordset for the
        ' employee query.
        If rsTemp IsNot Nothing AndAlso rsTemp.State = ADODB.ObjectStateEnum.adStateOpen Then rsTemp.Close()
        rsTemp = New ADODB.Recordset

        ' Uses the same rule as the company pass: only employee rows still at status 0 are read.
        strSelectEmployee = "SELECT * FROM tblTempEmployee WHERE lngStatusEnum = 0"

        ' Starts the employee pass with no staff numbers left over from the company pass.
        strStaffNos = ""

        'Open the empoyee table for reading.
        If gobjRALTAVO.TorteTecSelectRecordset(strSelectEmployee, rsTemp, 1) Then
            ' An empty employee table ends the pass with no import calls and no error.
            If (rsTemp.BOF = True And rsTemp.EOF = True) Then
                'no records FAULT 8512
            Else
                rsTemp.MoveFirst()

                ' Employee header, built once and reused for every row. As with companies, the
                ' data line must match it column by column.
                strTemp = "StaffNo,Title,Surname,Forenames,Salutation,Gender,EmailAddress,Address1,Address2,Address3,Address4,Postcode,PhoneNumber,MaritalStatus,DOB,JoinDate,LeaveDate,Director,DirectorDate,CurTaxCode,CumulativeTaxBasis,CalculationType,NINumber,NICode,PayRate,Salaried,Salary,PayDate,StdHours,CurTaxPeriodWM,HolidayHours,HolsAllowance,HolsTaken,P45GP,P45Tax,IRPRNumber,BankName,BankSortCode,BankBranch,BankAccountNo,BankAccountName,BSocRollNo,BOBSAutopayNo,DepartmentName,DivisionName,LocationName,PayrollStatus,PaymentMethod,PayFrequency,PaymentType,User Defined Flag 1,User Defined Flag 2,User Defined Flag 3,User Defined Flag 4,User Defined Flag 5,NewTaxCode,NewTaxCodeTaxBasis,NewTaxCodeEffectiveDate,SLoanStopDate,EmailPassword,ClientNumber,SLoan,Subcontractor,BusinessType,SubConUTR,VerificationNo,TradingName,CoRegNo,PartnershipUTR,PartnershipName,P46Option,strPassportNo, strForeignCountry ,blnIrregularPayment,strNormalHoursWorked,Holiday Credits,Holiday as % of GP,TaxDistrict, DateLeft, TaxCode, PrevEmpCumulativeTaxBasis, PrevEmpSloan, TaxRef,Weekly,NoPayUntilApril,LastPayPeriod,VATNumber"
                ' Each iteration imports one employee and records the outcome before it moves to
                ' the next row.
                Do Until rsTemp.EOF

                    ' Cleared for every employee for the same reason as in the company loop, so
                    ' null addresses do not carry over from the previous row.
                    strAddress1 = ""
                    strAddress2 = ""
                    strAddress3 = ""
                    strAddress4 = ""

                    ' Address handling matches the company pass: null stays empty, and a real
                    ' value loses its commas.
                    If rsTemp.Fields("strAddress1").Value IsNot Nothing AndAlso Not IsDBNull(rsTemp.Fields("strAddress1").Value) Then
                        strAddress1 = CType(rsTemp.Fields("strAddress1").Value, String)
                        strAddress1 = strAddress1.Replace(",", "")
                    End If

                    If rsTemp.Fields("strAddress2").Value IsNot Nothing AndAlso Not IsDBNull(rsTemp.Fields("strAddress2").Value) Then
                        strAddress2 = CType(rsTemp.Fields("strAddress2").Value, String)
                        strAddress2 = strAddress2.Replace(",", "")
                    End If

                    If rsTemp.Fields("strAddress3").Value IsNot Nothing AndAlso Not IsDBNull(rsTemp.Fields("strAddress3").Value) Then
                        strAddress3 = CType(rsTemp.Fields("strAddress3").Value, String)
                        strAddress3 = strAddress3.Replace(",", "")
                    End If

                    If rsTemp.Fields("strAddress4").Value IsNot Nothing AndAlso Not IsDBNull(rsTemp.Fields("strAddress4").Value) Then
                        strAddress4 = CType(rsTemp.Fields("strAddress4").Value, String)
                        strAddress4 = strAddress4.Replace(",", "")
                    End If

                    ' Text fields are appended with "" and have their commas removed. Dates and
                    ' numbers are appended with their default string conversion and no comma
                    ' stripping. Examples of the empty cells: ",," after Forenames leaves
                    ' Salutation blank, ",," after CumulativeTaxBasis leaves CalculationType
                    ' blank, and ",," after StdHours leaves CurTaxPeriodWM blank. After
                    ' UserDefinedFlag1, ten commas leave flags 2 to 5 and the five tax-code,
                    ' student-loan-stop-date and email-password columns empty, so ClientNumber
                    ' lines up with its header. The final ",," leaves SLoan empty before the
                    ' subcontractor block begins.
                    strData = strTemp & vbCrLf & _
                            Replace(rsTemp.Fields("strStaffNo").Value & "", ",", "") & "," & _
                            Replace(rsTemp.Fields("strTitle").Value & "", ",", "") & "," & _
                            Replace(rsTemp.Fields("strSurname").Value & "", ",", "") & "," & _
                            Replace(rsTemp.Fields("strForenames").Value & "", ",", "") & ",," & _
                            Replace(rsTemp.Fields("strGender").Value & "", ",", "") & "," & _
                            Replace(rsTemp.Fields("strEmailAddress").Value & "", ",", "") & "," & _
                            strAddress1 & "," & _
                            strAddress2 & "," & _
                            strAddress3 & "," & _
                            strAddress4 & "," & _
                            Replace(rsTemp.Fields("strPostcode").Value & "", ",", "") & "," & _
                            Replace(rsTemp.Fields("strPhoneNumber").Value & "", ",", "") & "," & _
                            rsTemp.Fields("lngMaritalStatus").Value & "," & _
                            rsTemp.Fields("dtmDOB").Value & "," & _
                            rsTemp.Fields("dtmJoinDate").Value & "," & _
                            rsTemp.Fields("dtmLeaveDate").Value & "," & _
                            Replace(rsTemp.Fields("strDirector").Value & "", ",", "") & "," & _
                            rsTemp.Fields("dtmDirectorDate").Value & "," & _
                            Replace(rsTemp.Fields("strCurrentTaxCode").Value & "", ",", "") & "," & _
                            Replace(rsTemp.Fields("strCumulativeTaxBasis").Value & "", ",", "") & ",," & _
                            Replace(rsTemp.Fields("strNINumber").Value & "", ",", "") & "," & _
                            Replace(rsTemp.Fields("strNICode").Value & "", ",", "") & "," & _
                            rsTemp.Fields("dblPayRate").Value & "," & _
                            Replace(rsTemp.Fields("strSalaried").Value & "", ",", "") & "," & _
                            rsTemp.Fields("dblSalary").Value & "," & _
                            rsTemp.Fields("dtmPayDate").Value & "," & _
                            rsTemp.Fields("dblStdHours").Value & ",," & _
                            Replace(rsTemp.Fields("strHolidayHours").Value & "", ",", "") & "," & _
                            rsTemp.Fields("dblHolsAllowance").Value & "," & _
                            rsTemp.Fields("dblHolsTaken").Value & "," & _
                            rsTemp.Fields("dblP45GP").Value & "," & _
                            rsTemp.Fields("dblP45Tax").Value & "," & _
                            Replace(rsTemp.Fields("strIRPRNumber").Value & "", ",", "") & "," & _
                            Replace(rsTemp.Fields("strBankName").Value & "", ",", "") & "," & _
                            Replace(rsTemp.Fields("strBankSortCode").Value & "", ",", "") & "," & _
                            Replace(rsTemp.Fields("strBankBranch").Value & "", ",", "") & "," & _
                            Replace(rsTemp.Fields("strBankAccountNo").Value & "", ",", "") & "," & _
                            Replace(rsTemp.Fields("strBankAccountName").Value & "", ",", "") & "," & _
                            Replace(rsTemp.Fields("strBuildingSocietyRollNo").Value & "", ",", "") & ",," & _
                            Replace(rsTemp.Fields("strDepartmentName").Value & "", ",", "") & "," & _
                            Replace(rsTemp.Fields("strDivisionName").Value & "", ",", "") & "," & _
                            Replace(rsTemp.Fields("strLocationName").Value & "", ",", "") & "," & _
                            Replace(rsTemp.Fields("strPayrollStatus").Value & "", ",", "") & "," & _
                            rsTemp.Fields("lngPayMethod").Value & "," & _
                            Replace(rsTemp.Fields("strPayFrequency").Value & "", ",", "") & ",," & _
                            Replace(rsTemp.Fields("strUserDefinedFlag1").Value & "", ",", "") & ",,,,,,,,,," & _
                            Replace(rsTemp.Fields("strClientNumber").Value & "", ",", "") & ",,"

                    '---- Subcontractor

                    strData = strData & Replace(rsTemp.Fields("strSubContractor").Value & "", ",", "") & "," & _
                              rsTemp.Fields("lngBusinessType").Value & "," & _
                              rsTemp.Fields("dblSubContractorUTR").Value & "," & _
                              Replace(rsTemp.Fields("strVerificationNo").Value & "", ",", "") & "," & _
                              Replace(rsTemp.Fields("strTradingName").Value & "", ",", "") & "," & _
                              Replace(rsTemp.Fields("strCompanyRegNo").Value & "", ",", "") & "," & _
                              rsTemp.Fields("dblPartenrshipUTR").Value & "," & _
                              Replace(rsTemp.Fields("strPartnershipName").Value & "", ",", "") & "," & _
                              Replace(rsTemp.Fields("strP46Option").Value & "", ",", "") & "," & _
                              Replace(rsTemp.Fields("strPassportNo").Value & "", ",", "") & "," & _
                              Replace(rsTemp.Fields("strForeignCountry").Value & "", ",", "") & "," & _
                              Replace(rsTemp.Fields("strIrregularPayment").Value & "", ",", "") & "," & _
                              Replace(rsTemp.Fields("strNormalHoursWorked").Value & "", ",", "") & "," & _
                              rsTemp.Fields("dblHolidayCredits").Value & "," & _
                              rsTemp.Fields("dblHolidayGPPer").Value & "," & _
                              rsTemp.Fields("lngP45TaxDistrict").Value & "," & _
                              rsTemp.Fields("dtmP45DateLeft").Value & "," & _
                              Replace(rsTemp.Fields("strP45TaxCode").Value & "", ",", "") & "," & _
                              Replace(rsTemp.Fields("strP45EmpCumTaxBasis").Value & "", ",", "") & "," & _
                              Replace(rsTemp.Fields("strP45EmpSloan").Value & "", ",", "") & "," & _
                              Replace(rsTemp.Fields("strP45TaxRef").Value & "", ",", "") & "," & _
                              Replace(rsTemp.Fields("strP45Weekly").Value & "", ",", "") & "," & _
                              Replace(rsTemp.Fields("strP45NoPayUntilApril").Value & "", ",", "") & "," & _
                              rsTemp.Fields("lngP45LatsPayPeriod").Value & "," & _
                              Replace(rsTemp.Fields("strVATNumber").Value & "", ",", "") & ","

                    ' Passes this employee's CSV text, the shared counter, the first configuration
                    ' item, the staff-number buffer and the error buffer. The Boolean result only
                    ' chooses the status value for the update.
                    If objImportFromTempCompany.CSVEmployeeImportSimplicity(strData, lngEmployeeCount, objTempConfiguration(1), strStaffNos, strErrorData) = True Then

                        Call objImportFromTempCompany.UpdateTempEmployee(1, strStaffNos, CType(rsTemp.Fields("lngPKTempEmployee").Value, Long))
                    Else
                        '6/6/03 As the setting of the process date in the tempdata was to prevent multipe loadings from this table.. It has to be set even if it fails
                        Call objImportFromTempCompany.UpdateTempEmployee(0, strStaffNos, CType(rsTemp.Fields("lngPKTempEmployee").Value, Long))
                    End If

                    ' Cleared so the next employee's update is not given this employee's staff
                    ' numbers.
                    strStaffNos = vbNullString
                    rsTemp.MoveNext()
                Loop
            End If
        Else
            'error raised by quickselect recorset
        End If

        ' Closes the employee recordset on the normal path before returning.
        If rsTemp IsNot Nothing AndAlso rsTemp.State = ADODB.ObjectStateEnum.adStateOpen Then rsTemp.Close()
        ' The early return keeps the normal path from falling through into the error handler
        ' below.
        Return True

' Reached only through On Error, from either pass.
ErrLabel:

        ' Closes the recordset first, so an error partway through a loop does not leave it open.
        If rsTemp IsNot Nothing AndAlso rsTemp.State = ADODB.ObjectStateEnum.adStateOpen Then rsTemp.Close()
        With Err
            ' The comparison is case-insensitive because of UCase. Only errors whose source is
            ' exactly that name get this method's name as their source; every other error keeps
            ' its own source.
            If UCase(.Source) = "QTAC1516" Then
                .Source = "clsImportFromTempCompany.ProcessSimplicity"
            End If
            ' Re-raises with the original number and description, so the caller sees the error
            ' rather than a False result.
            .Raise(.Number, .Source, .Description)
        End With
    End Function

End Class
