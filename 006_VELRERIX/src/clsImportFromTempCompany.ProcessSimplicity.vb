' Reads staged company rows from tblTempCompany and then staged employee rows from
' tblTempEmployee, taking only rows whose lngStatusEnum is 0, and hands each row to the import
' routines of objImportFromTempCompany. For every row it builds a two-line comma-joined text, a
' fixed header line followed by one data line, and passes it to CSVCompanyImportSimplicity or
' CSVEmployeeImportSimplicity. Each Boolean result becomes a 1 or 0 passed to UpdateTempCompany or
' UpdateTempEmployee, along with the SQL text left in strSQL and the row's key. Configuration is
' loaded between the two loops because every employee call takes its first item. Any runtime error
' closes the open recordsets and is raised again to the caller.
Partial Public Class clsImportFromTempCompany
    Public Function ProcessSimplicity(ByRef objVELRERIX As clsQTACBL, ByRef objImportFromTempCompany As clsImportFromTempCompany) As Boolean

        ' Set to 1 and handed to every employee import call; nothing in this method changes it
        ' after that.
        Dim lngLoopCounter As Long
        Dim rsTemp As ADODB.Recordset
        Dim rsTempEmp As ADODB.Recordset
        Dim strSQL As String
        Dim strCompanySQL As String
        Dim strEmployeeSQL As String
        Dim strFieldSelection As String
        Dim sSubFunc As String

        ' These buffers are shared by both loops and reset at the start of every row, so a Null
        ' address gives an empty column rather than the previous row's value.
        Dim sAddress1 As String
        Dim sAddress2 As String
        Dim sAddress3 As String
        Dim sAddress4 As String

        Dim sCSVDataHeader As String
        Dim sCSVEmployeeHeader As String
        Dim sCSVDataRow As String
        Dim objConfig As clsConfigurations

        ' sCSVDataRow is assigned only in the employee loop, which runs after the company loop, so
        ' CSVCompanyImportSimplicity always receives an empty string in that argument.
        sCSVDataHeader = ""
        sCSVDataRow = ""
        sSubFunc = "ProcessSimplicity"

        ' strFieldSelection starts empty and is passed to both import routines; strSQL starts
        ' empty and is cleared again after every row.
        strFieldSelection = ""
        strSQL = ""

        lngLoopCounter = 1

        ' From here any runtime error jumps to ErrorTrap, so rows already handed to the update
        ' calls keep that outcome and rows after the failing one are not processed in this call.
        On Error GoTo ErrorTrap

        '=========Importing in Company File=========

        rsTemp = New ADODB.Recordset

        strCompanySQL = "SELECT * FROM tblTempCompany WHERE lngStatusEnum = 0"
        ' If the select call returns False, the company loop is skipped without raising an error
        ' and the method goes on to configuration and employees.
        If objVELRERIX.TorteTecSelectRecordset(strCompanySQL, rsTemp, 1) = True Then
            ' BOF and EOF are both True only on an empty recordset, so no staged companies means
            ' the loop is skipped instead of failing on MoveFirst.
            If Not (rsTemp.BOF And rsTemp.EOF) Then
                rsTemp.MoveFirst()
                Do While rsTemp.EOF = False
                    sAddress1 = ""
                    sAddress2 = ""
                    sAddress3 = ""
                    sAddress4 = ""

                    ' Commas are stripped from addresses because the row is plain comma-joined
                    ' text. One comma inside an address would push every later column one place to
                    ' the right. The other text values lose their commas as they are joined below.
                    If rsTemp.Fields("strAddress1").Value Is Nothing = False AndAlso IsDBNull(rsTemp.Fields("strAddress1").Value) = False Then
                        sAddress1 = rsTemp.Fields("strAddress1").Value
                        sAddress1 = sAddress1.Replace(",", "")
                    End If

                    If rsTemp.Fields("strAddress2").Value Is Nothing = False AndAlso IsDBNull(rsTemp.Fields("strAddress2").Value) = False Then
                        sAddress2 = rsTemp.Fields("strAddress2").Value
                        sAddress2 = sAddress2.Replace(",", "")
                    End If

                    If rsTemp.Fields("strAddress3").Value Is Nothing = False AndAlso IsDBNull(rsTemp.Fields("strAddress3").Value) = False Then
                        sAddress3 = rsTemp.Fields("strAddress3").Value
                        sAddress3 = sAddress3.Replace(",", "")
                    End If

                    If rsTemp.Fields("strAddress4").Value Is Nothing = False AndAlso IsDBNull(rsTemp.Fields("strAddress4").Value) = False Then
                        sAddress4 = rsTemp.Fields("strAddress4").Value
                        sAddress4 = sAddress4.Replace(",", "")
                    End If

                    ' The header is reassigned on every row, so each call gets exactly one header
                    ' line and one data line for the current company, never a list that grows with
                    ' earlier companies.
                    sCSVDataHeader = "CompanyName,Address1,Address2,Address3,Address4,Postcode,Country,PhoneNumber,TaxDistrict,TaxRef,TaxDistName,lngNICMethod,lngCalculationType,BankName,BankSortCode,BankBranch,BankAccountNo,BankAccountName,BSocRollNo,BOBSAutopayNo,PayFrequency,ClientNumber,Section,EmailAddress,AccountOfficeRef,AccountOffice,EmailPassword,UserDefinedLabel1,UserDefinedLabel2,UserDefinedLabel3,UserDefinedLabel4,UserDefinedLabel5,ECON,ECONSuffix,PayslipType,COTAXUTR,SAUTR,FBIUserID,FBIPassword"

                    ' Values follow the header's column order, and & "" turns a Null field into an
                    ' empty string before Replace runs. lngNICMethod is written as it is, and the
                    ' ",," after it leaves lngCalculationType empty.
                    sCSVDataHeader = sCSVDataHeader & vbNewLine & Replace(rsTemp.Fields("strCompanyName").Value & "", ",", "") & "," & sAddress1 & "," & sAddress2 & "," & sAddress3 & "," & sAddress4 & "," & Replace(rsTemp.Fields("strPostcode").Value & "", ",", "") & "," & Replace(rsTemp.Fields("strCountry").Value & "", ",", "") & "," & Replace(rsTemp.Fields("strPhoneNumber").Value & "", ",", "") & "," & Replace(rsTemp.Fields("strTaxDistrict").Value & "", ",", "") & "," & Replace(rsTemp.Fields("strTaxRef").Value & "", ",", "") & "," & Replace(rsTemp.Fields("strTaxDistrictName").Value & "", ",", "") & "," & rsTemp.Fields("lngNICMethod").Value & ",,"
                    ' The closing ",,," leaves BOBSAutopayNo and PayFrequency empty, so
                    ' strClientNumber lands under ClientNumber.
                    sCSVDataHeader = sCSVDataHeader & Replace(rsTemp.Fields("strBankName").Value & "", ",", "") & "," & Replace(rsTemp.Fields("strBankSortCode").Value & "", ",", "") & "," & Replace(rsTemp.Fields("strBankBranch").Value & "", ",", "") & "," & Replace(rsTemp.Fields("strBankAccountNo").Value & "", ",", "") & "," & Replace(rsTemp.Fields("strBankAccountName").Value & "", ",", "") & "," & Replace(rsTemp.Fields("strBuildingSocietyRollNo").Value & "", ",", "") & ",,,"
                    ' The ",," after Section leaves EmailAddress empty.
                    sCSVDataHeader = sCSVDataHeader & Replace(rsTemp.Fields("strClientNumber").Value & "", ",", "") & "," & Replace(rsTemp.Fields("strSection").Value & "", ",", "") & ",,"
                    ' AccountOffice and EmailPassword are left empty. The user-defined value goes
                    ' under UserDefinedLabel1, and the text written there starts with a space. The
                    ' ",,,,," then leaves UserDefinedLabel2 to 5 empty.
                    sCSVDataHeader = sCSVDataHeader & Replace(rsTemp.Fields("strAccountsOfficeRef").Value & "", ",", "") & ",,, " & Replace(rsTemp.Fields("strUserDefinedLable1").Value & "", ",", "") & ",,,,,"
                    ' The ",," after the suffix leaves PayslipType empty so strCoTaxUTR lands
                    ' under COTAXUTR.
                    sCSVDataHeader = sCSVDataHeader & Replace(rsTemp.Fields("strECON").Value & "", ",", "") & "," & Replace(rsTemp.Fields("strECONSuffix").Value & "", ",", "") & ",,"
                    ' The literal "" fills SAUTR with nothing. The row ends with a comma after
                    ' FBIPassword, which gives one more empty field than the header names.
                    sCSVDataHeader = sCSVDataHeader & Replace(rsTemp.Fields("strCoTaxUTR").Value & "", ",", "") & "," & "" & "," & Replace(rsTemp.Fields("strFBIUserID").Value & "", ",", "") & "," & Replace(rsTemp.Fields("strFBIPassword").Value & "", ",", "") & ","

                    Dim sPPEClientNumber As String = rsTemp.Fields("strClientNumber").Value & ""

                    ' True from the import leads to 1 as the first argument of UpdateTempCompany
                    ' and anything else leads to 0. lngPKTempCompany ties the outcome to the
                    ' staging row now being read.
                    If objImportFromTempCompany.CSVCompanyImportSimplicity(sCSVDataHeader, sCSVDataRow, strFieldSelection, strSQL) = True Then
                        objImportFromTempCompany.UpdateTempCompany(1, strSQL, rsTemp.Fields("lngPKTempCompany").Value)
                    Else
                        objImportFromTempCompany.UpdateTempCompany(0, strSQL, rsTemp.Fields("lngPKTempCompany").Value)
                    End If
                    ' Clearing strSQL here keeps SQL text from one company out of the next
                    ' company's call and out of the first employee's.
                    strSQL = ""
                    ' MoveNext has to stay last in the loop body. Without it EOF never becomes
                    ' True and the same row is imported again and again.
                    rsTemp.MoveNext()
                Loop
            End If
        End If

        '=================Configuration Module===========================================

        objConfig = New clsConfigurations
        ' The If has no body, so the employee loop runs whichever way the select turns out. Each
        ' employee call reads objConfig.Item(1), so the configuration has to be loaded before that
        ' loop starts.
        If objVELRERIX.TorteTecSelectEntities("Configuration", clsQTACBL.TorteTecFieldSelectionEnum.qgAllFields, objConfig, , clsQTACBL.TorteTecSortOrderEnum.qgAscending) = True Then
        End If

        '=======The order in which employee details are imported is important===============================================================================================================================

        rsTempEmp = New ADODB.Recordset


        ' strSQL is reset here as well, so the employee loop starts with empty text even when the
        ' company loop never ran.
        strEmployeeSQL = "SELECT * FROM tblTempEmployee WHERE lngStatusEnum = 0"
        strSQL = ""
        If objVELRERIX.TorteTecSelectRecordset(strEmployeeSQL, rsTempEmp, 1) = True Then
            If Not (rsTempEmp.BOF And rsTempEmp.EOF) Then
                rsTempEmp.MoveFirst()
                ' The employee header is built once, before the loop, and is put in front of every
                ' data row below. Each call therefore still gets one header line and one data
                ' line.
                sCSVEmployeeHeader = "StaffNo,Title,Surname,Forenames,Salutation,Gender,EmailAddress,Address1,Address2,Address3,Address4,Postcode,PhoneNumber,MaritalStatus,DOB,JoinDate,LeaveDate,Director,DirectorDate,CurTaxCode,CumulativeTaxBasis,CalculationType,NINumber,NICode,PayRate,Salaried,Salary,PayDate,StdHours,CurTaxPeriodWM,HolidayHours,HolsAllowance,HolsTaken,P45GP,P45Tax,IRPRNumber,BankName,BankSortCode,BankBranch,BankAccountNo,BankAccountName,BSocRollNo,BOBSAutopayNo,DepartmentName,DivisionName,LocationName,PayrollStatus,PaymentMethod,PayFrequency,PaymentType,User Defined Flag 1,User Defined Flag 2,User Defined Flag 3,User Defined Flag 4,User Defined Flag 5,NewTaxCode,NewTaxCodeTaxBasis,NewTaxCodeEffectiveDate,SLoanStopDate,EmailPassword,ClientNumber,SLoan,Subcontractor,BusinessType,SubConUTR,VerificationNo,TradingName,CoRegNo,PartnershipUTR,PartnershipName,P46Option,strPassportNo, strForeignCountry ,blnIrregularPayment,strNormalHoursWorked,Holiday Credits,Holiday as % of GP,TaxDistrict, DateLeft, TaxCode, PrevEmpCumulativeTaxBasis, PrevEmpSloan, TaxRef,Weekly,NoPayUntilApril,LastPayPeriod,VATNumber"
                Do While rsTempEmp.EOF = False
                    sAddress1 = ""
                    sAddress2 = ""
                    sAddress3 = ""
                    sAddress4 = ""

                    ' This uses the same Nothing and DBNull test as the company loop. A missing
                    ' address keeps the empty string set just above, and a present one loses its
                    ' commas.
                    If rsTempEmp.Fields("strAddress1").Value Is Nothing = False AndAlso IsDBNull(rsTempEmp.Fields("strAddress1").Value) = False Then
                        sAddress1 = rsTempEmp.Fields("strAddress1").Value
                        sAddress1 = sAddress1.Replace(",", "")
                    End If

                    If rsTempEmp.Fields("strAddress2").Value Is Nothing = False AndAlso IsDBNull(rsTempEmp.Fields("strAddress2").Value) = False Then
                        sAddress2 = rsTempEmp.Fields("strAddress2").Value
                        sAddress2 = sAddress2.Replace(",", "")
                    End If

                    If rsTempEmp.Fields("strAddress3").Value Is Nothing = False AndAlso IsDBNull(rsTempEmp.Fields("strAddress3").Value) = False Then
                        sAddress3 = rsTempEmp.Fields("strAddress3").Value
                        sAddress3 = sAddress3.Replace(",", "")
                    End If

                    If rsTempEmp.Fields("strAddress4").Value Is Nothing = False AndAlso IsDBNull(rsTempEmp.Fields("strAddress4").Value) = False Then
                        sAddress4 = rsTempEmp.Fields("strAddress4").Value
                        sAddress4 = sAddress4.Replace(",", "")
                    End If

                    ' Values are joined without quoting, so every text value has its commas taken
                    ' out. The ",," after Forenames leaves Salutation empty, and the closing ",,"
                    ' leaves CalculationType empty.
                    sCSVDataRow = sCSVEmployeeHeader & vbNewLine & Replace(rsTempEmp.Fields("strStaffNo").Value & "", ",", "") & "," & Replace(rsTempEmp.Fields("strTitle").Value & "", ",", "") & "," & Replace(rsTempEmp.Fields("strSurname").Value & "", ",", "") & "," & Replace(rsTempEmp.Fields("strForenames").Value & "", ",", "") & ",," & Replace(rsTempEmp.Fields("strGender").Value & "", ",", "") & "," & Replace(rsTempEmp.Fields("strEmailAddress").Value & "", ",", "") & "," & sAddress1 & "," & sAddress2 & "," & sAddress3 & "," & sAddress4 & "," & Replace(rsTempEmp.Fields("strPostcode").Value & "", ",", "") & "," & Replace(rsTempEmp.Fields("strPhoneNumber").Value & "", ",", "") & "," & rsTempEmp.Fields("lngMaritalStatus").Value & "," & rsTempEmp.Fields("dtmDOB").Value & "," & rsTempEmp.Fields("dtmJoinDate").Value & "," & rsTempEmp.Fields("dtmLeaveDate").Value & "," & Replace(rsTempEmp.Fields("strDirector").Value & "", ",", "") & "," & rsTempEmp.Fields("dtmDirectorDate").Value & "," & Replace(rsTempEmp.Fields("strCurrentTaxCode").Value & "", ",", "") & "," & Replace(rsTempEmp.Fields("strCumulativeTaxBasis").Value & "", ",", "") & ",,"
                    ' Numeric and date fields such as dblPayRate and dtmPayDate are joined without
                    ' Replace, so the row depends on their text form holding no comma. The ",,"
                    ' after dblStdHours leaves CurTaxPeriodWM empty.
                    sCSVDataRow = sCSVDataRow & Replace(rsTempEmp.Fields("strNINumber").Value & "", ",", "") & "," & Replace(rsTempEmp.Fields("strNICode").Value & "", ",", "") & "," & rsTempEmp.Fields("dblPayRate").Value & "," & Replace(rsTempEmp.Fields("strSalaried").Value & "", ",", "") & "," & rsTempEmp.Fields("dblSalary").Value & "," & rsTempEmp.Fields("dtmPayDate").Value & "," & rsTempEmp.Fields("dblStdHours").Value & ",," & Replace(rsTempEmp.Fields("strHolidayHours").Value & "", ",", "") & "," & rsTempEmp.Fields("dblHolsAllowance").Value & "," & rsTempEmp.Fields("dblHolsTaken").Value & "," & rsTempEmp.Fields("dblP45GP").Value & "," & rsTempEmp.Fields("dblP45Tax").Value & "," & Replace(rsTempEmp.Fields("strIRPRNumber").Value & "", ",", "") & ","
                    ' The closing ",," leaves BOBSAutopayNo empty, so strDepartmentName lands
                    ' under DepartmentName.
                    sCSVDataRow = sCSVDataRow & Replace(rsTempEmp.Fields("strBankName").Value & "", ",", "") & "," & Replace(rsTempEmp.Fields("strBankSortCode").Value & "", ",", "") & "," & Replace(rsTempEmp.Fields("strBankBranch").Value & "", ",", "") & "," & Replace(rsTempEmp.Fields("strBankAccountNo").Value & "", ",", "") & "," & Replace(rsTempEmp.Fields("strBankAccountName").Value & "", ",", "") & "," & Replace(rsTempEmp.Fields("strBuildingSocietyRollNo").Value & "", ",", "") & ",,"
                    sCSVDataRow = sCSVDataRow & Replace(rsTempEmp.Fields("strDepartmentName").Value & "", ",", "") & "," & Replace(rsTempEmp.Fields("strDivisionName").Value & "", ",", "") & "," & Replace(rsTempEmp.Fields("strLocationName").Value & "", ",", "") & ","
                    ' lngPayMethod fills PaymentMethod, and the closing ",," leaves PaymentType
                    ' empty.
                    sCSVDataRow = sCSVDataRow & Replace(rsTempEmp.Fields("strPayrollStatus").Value & "", ",", "") & "," & rsTempEmp.Fields("lngPayMethod").Value & "," & Replace(rsTempEmp.Fields("strPayFrequency").Value & "", ",", "") & ",,"
                    ' Only the first user-defined flag carries data. The ten commas leave nine
                    ' columns empty: User Defined Flag 2 to 5, the three NewTaxCode columns,
                    ' SLoanStopDate and EmailPassword. That puts strClientNumber under
                    ' ClientNumber.
                    sCSVDataRow = sCSVDataRow & Replace(rsTempEmp.Fields("strUserDefinedFlag1").Value & "", ",", "") & ",,,,,,,,,,"
                    ' The ",," leaves SLoan empty so strSubContractor lands under Subcontractor.
                    sCSVDataRow = sCSVDataRow & Replace(rsTempEmp.Fields("strClientNumber").Value & "", ",", "") & ",,"
                    ' The fifteen values up to dblHolidayGPPer fill Subcontractor through Holiday
                    ' as % of GP. The nine P45 values fill TaxDistrict through LastPayPeriod, and
                    ' strVATNumber fills VATNumber. Like the company row, this one ends with a
                    ' trailing comma.
                    sCSVDataRow = sCSVDataRow & Replace(rsTempEmp.Fields("strSubContractor").Value & "", ",", "") & "," & rsTempEmp.Fields("lngBusinessType").Value & "," & rsTempEmp.Fields("dblSubContractorUTR").Value & "," & Replace(rsTempEmp.Fields("strVerificationNo").Value & "", ",", "") & "," & Replace(rsTempEmp.Fields("strTradingName").Value & "", ",", "") & "," & Replace(rsTempEmp.Fields("strCompanyRegNo").Value & "", ",", "") & "," & rsTempEmp.Fields("dblPartenrshipUTR").Value & "," & Replace(rsTempEmp.Fields("strPartnershipName").Value & "", ",", "") & "," & Replace(rsTempEmp.Fields("strP46Option").Value & "", ",", "") & "," & Replace(rsTempEmp.Fields("strPassportNo").Value & "", ",", "") & "," & Replace(rsTempEmp.Fields("strForeignCountry").Value & "", ",", "") & "," & Replace(rsTempEmp.Fields("strIrregularPayment").Value & "", ",", "") & "," & Replace(rsTempEmp.Fields("strNormalHoursWorked").Value & "", ",", "") & "," & rsTempEmp.Fields("dblHolidayCredits").Value & "," & rsTempEmp.Fields("dblHolidayGPPer").Value & "," & rsTempEmp.Fields("lngP45TaxDistrict").Value & "," & rsTempEmp.Fields("dtmP45DateLeft").Value & "," & Replace(rsTempEmp.Fields("strP45TaxCode").Value & "", ",", "") & "," & Replace(rsTempEmp.Fields("strP45EmpCumTaxBasis").Value & "", ",", "") & "," & Replace(rsTempEmp.Fields("strP45EmpSloan").Value & "", ",", "") & "," & Replace(rsTempEmp.Fields("strP45TaxRef").Value & "", ",", "") & "," & Replace(rsTempEmp.Fields("strP45Weekly").Value & "", ",", "") & "," & Replace(rsTempEmp.Fields("strP45NoPayUntilApril").Value & "", ",", "") & "," & rsTempEmp.Fields("lngP45LatsPayPeriod").Value & "," & Replace(rsTempEmp.Fields("strVATNumber").Value & "", ",", "") & ","

                    ' Every employee call receives the same lngLoopCounter and the same first
                    ' configuration item. As with companies, True gives 1 and anything else gives
                    ' 0, and lngPKTempEmployee identifies the staging row.
                    If objImportFromTempCompany.CSVEmployeeImportSimplicity(sCSVDataRow, lngLoopCounter, objConfig.Item(1), strSQL, strFieldSelection) = True Then
                        objImportFromTempCompany.UpdateTempEmployee(1, strSQL, rsTempEmp.Fields("lngPKTempEmployee").Value)
                    Else
                        objImportFromTempCompany.UpdateTempEmployee(0, strSQL, rsTempEmp.Fields("lngPKTempEmployee").Value)
                    End If
                    ' strSQL is cleared so one employee's SQL text never goes out with the next
                    ' employee's update.
                    strSQL = ""
                    rsTempEmp.MoveNext()
                Loop
            End If
        End If

        ' State is checked because ADO raises an error on Close for a recordset that is not open.
        ' Here that error would jump into ErrorTrap after all the work is done.
        If rsTemp IsNot Nothing AndAlso rsTemp.State = ADODB.ObjectStateEnum.adStateOpen Then rsTemp.Close()
        If rsTempEmp IsNot Nothing AndAlso rsTempEmp.State = ADODB.ObjectStateEnum.adStateOpen Then rsTempEmp.Close()
        Return True
ErrorTrap:
        ' rsTempEmp is still Nothing when the failure happens before it is created, so the IsNot
        ' Nothing test is needed in the handler as well as the State test.
        If rsTemp IsNot Nothing AndAlso rsTemp.State = ADODB.ObjectStateEnum.adStateOpen Then rsTemp.Close()
        If rsTempEmp IsNot Nothing AndAlso rsTempEmp.State = ADODB.ObjectStateEnum.adStateOpen Then rsTempEmp.Close()
        With Err()
            ' UCase makes the comparison case-insensitive. An error from that source is relabelled
            ' with this method's name, and an error from any other source keeps its own.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "clsImportFromTempCompany.ProcessSimplicity"
            End If
            ' Raise passes the error on to the caller with its original number and description, so
            ' the caller sees the failure instead of a return value.
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function
    End Function
End Class
