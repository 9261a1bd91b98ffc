' Exports the current company's employees to a comma-separated text file: one header row, then one
' row per employee. BuildrstEmployee fills an ADO recordset, and the export walks it once. Each
' field is turned into text: YES/NO flags, dd/MM/yyyy dates, short codes for pay status and
' payment method, and commas in free text replaced by spaces. Each row is appended in the same
' column order as the header. Rows collect in one string that PrintVPRecord writes to the target
' path, in chunks once it passes 600000 characters and again at the end. P46 declaration choices
' come from a separate lookup per employee through gobjVELRERIX.
Imports VELRERIX

Partial Friend Class frmCSVEmployeeImport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns False at once, with a message, when an employee has no staff number. Otherwise it
    ''' returns the result of the last PrintVPRecord call. The rows come from the company in
    ''' gobjGlobalData.CurrentCompany, passed to BuildrstEmployee.
    ''' </summary>
    Private Function EmployeeCSVExport(ByVal vlngPKCompany As Integer, _
                                       ByVal vstrFilePath As String) As Boolean

        ' Counts the rows written. It also decides whether a row needs a line break before it,
        ' since only the first row goes without one.
        Dim lngRecords As Integer

        Dim strPayrollHeader As String
        Dim strPayrollLine As String
        ' P45GP holds the dblP45GP field and scOLDnew holds the dblP45Tax field, each 0 when the
        ' field is null.
        Dim P45GP As Double, scOLDnew As Double

        Dim strStaffNo As String
        Dim strTitle As String
        Dim strSurname As String
        Dim strForenames As String
        Dim strSalutation As String
        Dim strGender As String
        Dim strEMailAddress As String
        Dim strAddress1 As String
        Dim strAddress2 As String
        Dim strAddress3 As String
        Dim strAddress4 As String
        Dim strPostCode As String
        Dim strPhoneNumber As String
        Dim strMaritalStatus As String
        Dim strDateOfBirth As String
        Dim strJoinDate As String
        Dim strDateLeft As String
        Dim strDirector As String
        Dim strDirectorDate As String
        Dim strCumTax As String
        Dim strCurTaxCode As String
        Dim strNINumber As String
        Dim strNICode As String
        Dim strIRPRNumber As String
        Dim strSalaried As String
        Dim strPayDate As String
        Dim strHolsHourly As String
        Dim strStudentLoan As String

        Dim strBankAccountName As String
        Dim strBankName As String
        Dim strBankBranch As String
        Dim strBankSortCode As String
        Dim strBankAccountNo As String
        Dim strBSOCRollNo As String
        Dim strBOBSAutoPayNo As String
        Dim strNewTaxCode As String
        Dim strDepartmentName As String
        Dim strDivisionName As String

        Dim strLocationName As String
        Dim strPayStatus As String
        Dim strPayMethod As String
        Dim strPayFrequency As String
        Dim strSameDay As String

        Dim strUDF1 As String
        Dim strUDF2 As String
        Dim strUDF3 As String
        Dim strUDF4 As String
        Dim strUDF5 As String

        Dim strEmailPassword As String
        Dim strClientID As String

        Dim strSubcontractor As String
        Dim strBusinessType As String
        Dim strCOBS As String
        Dim strVerificationNo As String
        Dim strTradingName As String
        Dim strCoRegNo As String
        Dim strPartnershipUTR As String
        Dim strPartnershipName As String
        Dim strP46Option As String
        Dim strPassport As String
        Dim strForeignCountry As String
        Dim strIrregularPayment As String
        Dim strNormalHoursWorked As String

        ' These previous-employment and tax-office values start empty and are set again from the
        ' record for every employee, so no value carries over from the row before.
        Dim strTaxDistrict As String = ""
        Dim dtmDateLeft As String = ""
        Dim strTaxCodeC45 As String = ""
        Dim blnCumTaxC45 As String = ""
        Dim SLoanC45 As String = ""
        Dim strTaxRefNo As String = ""
        Dim blnWeekly As String = ""
        Dim blnNoPayUntilApril As String = ""
        Dim lngLastPayPeriod As Long

        Dim dtmOptInEnrolment As String
        Dim blnJobholderOptOut As String
        Dim dtmContractual As String
        Dim dtmWorkerPostponed As String
        Dim dtmEJPostponed As String
        Dim ExcludedFromAE As String
        Dim lngAECategory As String
        Dim blnAlreadyPayingIntoAE As String
        Dim blnAlreadyInQualifyingScheme As String
        Dim dtmDateEmpLastOptedOut As String
        Dim blnNoPostponement As String
        ' Holds the auto-enrolment dates as text. Each is either a dd/MM/yyyy date or, when the
        ' stored value is null or earlier than 1901, the date 1 January 1800 converted to text by
        ' the current culture.
        Dim dtmBFAlreadyPayingIntoAEScheme As String = ""
        Dim dtmEmpPostponementEndDate As String = ""
        Dim dtmDateEmpLastOptedOut2 As String = ""
        Dim dtmDateEmpCeasedContribs As String = ""
        Dim blnApplyDirectorNIRules As String = ""
        Dim sglTaxableBenefitsYTD As Double
        Dim blnOldPayrollIDUnknown As String = ""

        ' The recordset is filled by BuildrstEmployee and read forward only, through MoveNext.
        Dim rstEmployees As New ADODB.Recordset
        Dim cnnTorteTec As New ADODB.Connection
        ' Filled by TorteTecSelectEntityByFK; only its first item's three declaration flags are
        ' read.
        Dim objjP46Dec As clsP46Declarations              'collects the p46 declarations data
        Dim strTemp As String

        ' Any runtime error jumps to ProcError, which raises it again to the caller. The wait
        ' cursor set below is not reset on that path.
        On Error GoTo ProcError

        strP46Option = ""
        strPayStatus = ""

        ' The default result is True. It stays that way only until a PrintVPRecord call replaces
        ' it or a missing staff number returns False.
        EmployeeCSVExport = True

        strPayrollLine = ""
        strMaritalStatus = ""

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' The shared connection is fetched from gobjVELRERIX only when the form does not already
        ' hold one. The Boolean result of the fetch is not acted on.
        If mcnnTorteTec Is Nothing Then
            If gobjVELRERIX.TorteTecReturnConnection(mcnnTorteTec) Then
            End If
        End If

        ' Loads every employee of the current company, with every column read below, into
        ' rstEmployees.
        Call BuildrstEmployee(rstEmployees, CInt(gobjGlobalData.CurrentCompany.PKCompany))

        ' The column order here must match the order the row-building code appends fields at the
        ' bottom of the loop. A new column has to be added at the same position in both places, or
        ' every later column shifts by one.
        strPayrollHeader = "StaffNo,Title,Surname,Forenames,Salutation,Gender,EmailAddress,Address1,Address2,Address3,Address4,Postcode,PhoneNumber,MaritalStatus,DOB,JoinDate,LeaveDate,Director,DirectorDate,CurTaxCode,CumulativeTaxBasis,CalculationType,NINumber,NICode,PayRate,Salaried,Salary,PayDate,StdHours,CurTaxPeriodWM,HolidayHours,HolsAllowance,HolsTaken,P45GP,P45Tax,PayrollID,BankName,BankSortCode,BankBranch,BankAccountNo,BankAccountName,BSocRollNo,BOBSAutopayNo,DepartmentName,DivisionName,LocationName,PayrollStatus,PaymentMethod,PayFrequency,PaymentType,User Defined Flag 1,User Defined Flag 2,User Defined Flag 3,User Defined Flag 4,User Defined Flag 5,NewTaxCode,NewTaxCodeTaxBasis,NewTaxCodeEffectiveDate,SLoanStopDate,EmailPassword,ClientNumber,SLoan,Subcontractor,BusinessType,SubConUTR,VerificationNo,TradingName,CoRegNo,PartnershipUTR,PartnershipName,P46Option,strPassportNo, strForeignCountry ,blnIrregularPayment,strNormalHoursWorked,Holiday Credits,Holiday as % of GP,TaxDistrict, DateLeft, TaxCode, PrevEmpCumulativeTaxBasis, PrevEmpSloan, TaxRef,Weekly,NoPayUntilApril,LastPayPeriod,AEGroup,PaymentSource,OptInEnrolment,JobholderOptOut,ContractualEnrolment,OptoutRef,WorkerPostponeDate,EJPostponementDate,ExludedFromAE,AECategory,ActiveAEPension,AlreadyInQualifyingScheme,DateEmpLastOptedOut,StudentLoanPlanType,NoPostponement,EnrolmentDateBF,PostponementDateBF,LastOptOutDateBF,PensionEndDateBF,ApplyDirectorNIRules,TaxableBenefitsYTD,PayrollIDUnknown"

        'Replace the Labels
        If Trim(gobjGlobalData.CurrentCompany.UserDefinedLabel1).Length > 0 Then
            ' A company label that is not blank replaces the generic column title. For example, if
            ' UserDefinedLabel1 is "Union Member", the header shows "Union Member" in place of
            ' "User Defined Flag 1". A blank label keeps the generic title.
            strPayrollHeader = Replace(strPayrollHeader, "User Defined Flag 1", gobjGlobalData.CurrentCompany.UserDefinedLabel1)
        End If
        If Trim(gobjGlobalData.CurrentCompany.UserDefinedLabel2).Length > 0 Then
            strPayrollHeader = Replace(strPayrollHeader, "User Defined Flag 2", gobjGlobalData.CurrentCompany.UserDefinedLabel2)
        End If
        If Trim(gobjGlobalData.CurrentCompany.UserDefinedLabel3).Length > 0 Then
            strPayrollHeader = Replace(strPayrollHeader, "User Defined Flag 3", gobjGlobalData.CurrentCompany.UserDefinedLabel3)
        End If
        If Trim(gobjGlobalData.CurrentCompany.UserDefinedLabel4).Length > 0 Then
            strPayrollHeader = Replace(strPayrollHeader, "User Defined Flag 4", gobjGlobalData.CurrentCompany.UserDefinedLabel4)
        End If
        If Trim(gobjGlobalData.CurrentCompany.UserDefinedLabel5).Length > 0 Then
            strPayrollHeader = Replace(strPayrollHeader, "User Defined Flag 5", gobjGlobalData.CurrentCompany.UserDefinedLabel5)
        End If

        ' Drops a trailing comma from the header so it has the same number of columns as each row,
        ' which also has its trailing comma removed.
        If RightString(strPayrollHeader, 1) = "," Then
            strPayrollHeader = LeftString(strPayrollHeader, Len(strPayrollHeader) - 1)
        End If

        ' The header ends with a line break. Rows only get a break before them from the second row
        ' on, so the file has no break after the last row.
        strPayrollHeader = strPayrollHeader & vbNewLine
        ' With no employees, the loop is skipped and only the header row is written.
        If rstEmployees.RecordCount > 0 Then

            Do While rstEmployees.EOF = False

                ' Any gender value other than the male enum value is written as "F".
                If rstEmployees.Fields("lngGender").Value = qgGenderEnum.qgGenderMale Then
                    strGender = "M"
                Else
                    strGender = "F"

                End If

                ' A blank staff number stops the whole export before the final write. Chunks
                ' already flushed to the file by the size check below stay written.
                If rstEmployees.Fields("strStaffNo").Value = "" Then
                    DisplayInformationMessage("Staff numbers are required for this export.")
                    Return False
                Else
                    ' Fields are not quoted in this output, so a comma inside a value would split
                    ' it into two columns. Commas are therefore replaced with a space, for example
                    ' "Smith, Jr" becomes "Smith  Jr".
                    strStaffNo = Replace(rstEmployees.Fields("strStaffNo").Value, ",", " ")
                End If

                strTitle = Replace(rstEmployees.Fields("strTitle").Value, ",", " ")
                strSurname = Replace(rstEmployees.Fields("strSurname").Value, ",", " ")
                strForenames = Replace(rstEmployees.Fields("strForenames").Value, ",", " ")
                strSalutation = Replace(rstEmployees.Fields("strSalutation").Value, ",", " ")
                strEMailAddress = Replace(rstEmployees.Fields("strEMailAddress").Value, ",", " ")
                strPostCode = Replace(rstEmployees.Fields("strPostCode").Value, ",", " ")
                strPhoneNumber = Replace(rstEmployees.Fields("strPhoneNumber").Value, ",", " ")
                strCurTaxCode = Replace(rstEmployees.Fields("strCurTaxCode").Value, ",", " ")
                strNINumber = Replace(rstEmployees.Fields("strNINumber").Value, ",", " ")
                strNICode = Replace(rstEmployees.Fields("strNICode").Value, ",", " ")
                strIRPRNumber = Replace(rstEmployees.Fields("strIRPRNumber").Value, ",", " ")
                strBankAccountNo = Replace(rstEmployees.Fields("strBankAccountNo").Value, ",", " ")
                If IsDBNull(rstEmployees.Fields("strBSOCRollNo").Value) Then
                    strBSOCRollNo = ""
                Else
                    strBSOCRollNo = Replace(rstEmployees.Fields("strBSOCRollNo").Value, ",", " ")
                End If
                strBOBSAutoPayNo = Replace(rstEmployees.Fields("strBOBSAutoPayNo").Value, ",", " ")
                strPayFrequency = Replace(rstEmployees.Fields("strPayFrequency").Value, ",", " ")
                strNewTaxCode = Replace(rstEmployees.Fields("strNewTaxCode").Value, ",", " ")


                ' The InStr test and Replace give the same text as a plain Replace; either way an
                ' address line keeps its words but loses its commas.
                If InStr(rstEmployees.Fields("strAddress1").Value, ",") > 0 Then
                    strAddress1 = Replace(rstEmployees.Fields("strAddress1").Value, ",", " ")
                Else
                    strAddress1 = rstEmployees.Fields("strAddress1").Value
                End If

                If InStr(rstEmployees.Fields("strAddress2").Value, ",") > 0 Then
                    strAddress2 = Replace(rstEmployees.Fields("strAddress2").Value, ",", " ")
                Else
                    strAddress2 = rstEmployees.Fields("strAddress2").Value
                End If

                If InStr(rstEmployees.Fields("strAddress3").Value, ",") > 0 Then
                    strAddress3 = Replace(rstEmployees.Fields("strAddress3").Value, ",", " ")
                Else
                    strAddress3 = rstEmployees.Fields("strAddress3").Value
                End If
                If InStr(rstEmployees.Fields("strAddress4").Value, ",") > 0 Then
                    strAddress4 = Replace(rstEmployees.Fields("strAddress4").Value, ",", " ")
                Else
                    strAddress4 = rstEmployees.Fields("strAddress4").Value
                End If

                'Replace Marital Statuses with full statuses
                strMaritalStatus = ""

                ' Only the four listed enum values get a name. Any other stored value leaves the
                ' column empty, because the string is cleared just before these tests.
                If rstEmployees.Fields("lngMaritalStatus").Value = qgMaritalStatusEnum.qgMaritalStatusDivorced Then
                    strMaritalStatus = "Divorced"
                Else
                    If rstEmployees.Fields("lngMaritalStatus").Value = qgMaritalStatusEnum.qgMaritalStatusMarried Then
                        strMaritalStatus = "Married"
                    Else
                        If rstEmployees.Fields("lngMaritalStatus").Value = qgMaritalStatusEnum.qgMaritalStatusSingle Then
                            strMaritalStatus = "Single"
                        Else
                            If rstEmployees.Fields("lngMaritalStatus").Value = qgMaritalStatusEnum.qgMaritalStatusWidowed Then
                                strMaritalStatus = "Widowed"
                            End If
                        End If
                    End If
                End If

                ' DateNotDefined marks an unset date. Such dates become an empty column, while set
                ' dates are written as text.
                If rstEmployees.Fields("dtmDOB").Value = DateNotDefined() Then
                    strDateOfBirth = ""
                Else
                    strDateOfBirth = rstEmployees.Fields("dtmDOB").Value
                End If

                ' Set dates are written as day/month/year, for example 5 March 2019 becomes
                ' "05/03/2019".
                If rstEmployees.Fields("dtmJoinDate").Value = DateNotDefined() Then
                    strJoinDate = ""
                Else
                    strJoinDate = CDate(rstEmployees.Fields("dtmJoinDate").Value).ToString("dd/MM/yyyy")
                End If

                If rstEmployees.Fields("dtmLeaveDate").Value = DateNotDefined() Then
                    strDateLeft = ""
                Else
                    strDateLeft = CDate(rstEmployees.Fields("dtmLeaveDate").Value).ToString("dd/MM/yyyy")
                End If

                ' Boolean flags are written as the words YES or NO, never as True/False.
                If rstEmployees.Fields("blnDirector").Value = True Then
                    strDirector = "YES"
                Else
                    strDirector = "NO"
                End If

                If rstEmployees.Fields("dtmDirectorDate").Value = DateNotDefined() Then
                    strDirectorDate = ""
                Else
                    strDirectorDate = CDate(rstEmployees.Fields("dtmDirectorDate").Value).ToString("dd/MM/yyyy")
                End If

                If rstEmployees.Fields("blnCumulativeTaxBasis").Value = True Then
                    strCumTax = "YES"
                Else
                    strCumTax = "NO"
                End If

                If rstEmployees.Fields("blnSalaried").Value = True Then
                    strSalaried = "YES"
                Else
                    strSalaried = "NO"
                End If

                ' An unset pay date is written as a fixed date, produced by FormatString from
                ' "01/01/2008", not as an empty column.
                If rstEmployees.Fields("dtmPayDate").Value = DateNotDefined() Then
                    strPayDate = FormatString("01/01/2008", "dd/MM/yyyy")
                Else
                    strPayDate = CDate(rstEmployees.Fields("dtmPayDate").Value).ToString("dd/MM/yyyy")
                End If

                If rstEmployees.Fields("blnHolidayHours").Value = True Then
                    strHolsHourly = "YES"
                Else
                    strHolsHourly = "NO"
                End If

                ' A null sort code is written as an empty column; otherwise the stored text is
                ' used as is.
                If IsDBNull(rstEmployees.Fields("strBankSortCode").Value) = True Then
                    strBankSortCode = ""
                Else
                    strBankSortCode = CStr(rstEmployees.Fields("strBankSortCode").Value)

                End If

                ' The payroll status text is shortened to a code: Active A, Due to Leave DL, Left
                ' L, On-hold H, Deceased D, Trade Dispute T. Any other text leaves the column
                ' empty, because the value is reset here for every employee.
                strPayStatus = ""
                If rstEmployees.Fields("strPayrollStatus").Value = "Active" Then
                    strPayStatus = "A"
                Else
                    If rstEmployees.Fields("strPayrollStatus").Value = "Due to Leave" Then
                        strPayStatus = "DL"
                    Else
                        If rstEmployees.Fields("strPayrollStatus").Value = "Left" Then
                            strPayStatus = "L"
                        Else
                            If rstEmployees.Fields("strPayrollStatus").Value = "On-hold" Then
                                strPayStatus = "H"
                            Else
                                If rstEmployees.Fields("strPayrollStatus").Value = "Deceased" Then
                                    strPayStatus = "D"
                                Else
                                    If rstEmployees.Fields("strPayrollStatus").Value = "Trade Dispute" Then
                                        strPayStatus = "T"
                                    End If
                                End If
                            End If
                        End If
                    End If

                End If

                ' Payment method names become numbers 1 to 10, for example "BACS" is written as 6.
                ' Any name not listed is written as 1, the same as "Cash".
                Select Case rstEmployees.Fields("strPaymentMethod").Value
                    Case "Cash"
                        strPayMethod = 1
                    Case "Cheque"
                        strPayMethod = 2
                    Case "Giro"
                        strPayMethod = 3
                    Case "BOBS"
                        strPayMethod = 4
                    Case "Autopay"
                        strPayMethod = 5
                    Case "BACS"
                        strPayMethod = 6
                    Case "Faxpay"
                        strPayMethod = 7
                    Case "Telepay"
                        strPayMethod = 8
                    Case "Pay Flow"
                        strPayMethod = 9
                    Case "N/A"
                        strPayMethod = 10
                    Case Else
                        strPayMethod = 1
                End Select


                ' The line break for this row goes before it rather than after the previous row.
                ' This keeps the buffer free of a trailing break, and it happens before the size
                ' check below.
                If lngRecords <> 0 Then strPayrollLine = strPayrollLine & vbNewLine

                ' Bank branch and bank name get the same comma-to-space treatment as the address
                ' lines.
                If InStr(rstEmployees.Fields("strBankBranch").Value, ",") > 0 Then
                    strBankBranch = Replace(rstEmployees.Fields("strBankBranch").Value, ",", " ")
                Else
                    strBankBranch = rstEmployees.Fields("strBankBranch").Value
                End If

                If InStr(rstEmployees.Fields("strBankName").Value, ",") > 0 Then
                    strBankName = Replace(rstEmployees.Fields("strBankName").Value, ",", " ")
                Else
                    strBankName = rstEmployees.Fields("strBankName").Value

                End If
                ' The account name is checked for null first, so a null becomes an empty column
                ' rather than reaching InStr.
                If Not IsDBNull(rstEmployees.Fields("strBankAccountName").Value) Then
                    If InStr(rstEmployees.Fields("strBankAccountName").Value, ",") > 0 Then

                        strBankAccountName = Replace(rstEmployees.Fields("strBankAccountName").Value, ",", " ")
                    Else

                        strBankAccountName = CStr(rstEmployees.Fields("strBankAccountName").Value)
                    End If
                Else
                    strBankAccountName = ""
                End If


                ' Only the same-day payment type gives YES; every other payment type value gives
                ' NO.
                If rstEmployees.Fields("lngPaymentType").Value = qgPaymentType.qgSameDay Then
                    strSameDay = "YES"
                Else
                    strSameDay = "NO"
                End If

                ' An empty department, location or division is written as "(None)", so the column
                ' is never blank.
                strDepartmentName = CStr(rstEmployees.Fields("strDepartmentName").Value)

                If strDepartmentName = "" Then strDepartmentName = "(None)"

                strLocationName = CStr(rstEmployees.Fields("strLocationName").Value)

                If strLocationName = "" Then strLocationName = "(None)"

                strDivisionName = CStr(rstEmployees.Fields("strDivisionName").Value)

                If strDivisionName = "" Then strDivisionName = "(None)"

                ' Each of the five user-defined flags becomes YES or NO in the columns whose
                ' headers were relabelled above.
                If rstEmployees.Fields("blnUserDefinedFlag1").Value = True Then
                    strUDF1 = "YES"
                Else
                    strUDF1 = "NO"
                End If

                If rstEmployees.Fields("blnUserDefinedFlag2").Value = True Then
                    strUDF2 = "YES"
                Else
                    strUDF2 = "NO"
                End If

                If rstEmployees.Fields("blnUserDefinedFlag3").Value = True Then
                    strUDF3 = "YES"
                Else
                    strUDF3 = "NO"
                End If
                If rstEmployees.Fields("blnUserDefinedFlag4").Value = True Then
                    strUDF4 = "YES"
                Else
                    strUDF4 = "NO"
                End If
                If rstEmployees.Fields("blnUserDefinedFlag5").Value = True Then
                    strUDF5 = "YES"
                Else
                    strUDF5 = "NO"
                End If

                strEmailPassword = CStr(rstEmployees.Fields("strEmailPassword").Value)
                strClientID = CStr(rstEmployees.Fields("strClientNumber").Value)

                ' Student loan, subcontractor, irregular payment and the other plain flags below
                ' all follow the same True → YES, otherwise NO rule.
                If rstEmployees.Fields("blnStudentLoan").Value = True Then
                    strStudentLoan = "YES"
                Else
                    strStudentLoan = "NO"
                End If


                If rstEmployees.Fields("blnSubcontractor").Value = True Then
                    strSubcontractor = "YES"
                Else
                    strSubcontractor = "NO"
                End If
                ' The business type is written as its stored number, not as a name.
                strBusinessType = CStr(rstEmployees.Fields("lngBusinessType").Value)

                ' A UTR stored as 0 counts as not given and becomes an empty column. Any other
                ' number is written with the default number-to-text conversion.
                If rstEmployees.Fields("dblSubcontractorUTR").Value = 0.0 Then
                    strCOBS = ""
                Else
                    strCOBS = CStr(rstEmployees.Fields("dblSubcontractorUTR").Value)
                End If
                strVerificationNo = CStr(rstEmployees.Fields("strSubcontractorVerificationNumber").Value)

                ' Trading name, registration number and partnership name get the same
                ' comma-to-space treatment as the other free-text fields.
                strTradingName = Replace(rstEmployees.Fields("strTradingName").Value, ",", " ")
                strCoRegNo = Replace(rstEmployees.Fields("strCompanyRegistrationNumber").Value, ",", " ")

                If rstEmployees.Fields("dblPartnershipUTR").Value = 0.0 Then
                    strPartnershipUTR = ""
                Else
                    strPartnershipUTR = CStr(rstEmployees.Fields("dblPartnershipUTR").Value)
                End If

                strPartnershipName = Replace(rstEmployees.Fields("strPartnershipName").Value, ",", " ")

                ' A fresh declarations object is created for each employee. strP46Option is cleared
                ' for each employee and set only when the lookup returns True.
                objjP46Dec = New clsP46Declarations
                strP46Option = ""

                'Call TorteTecSelectEntityByFK (from BL) to retrieve declaration details
                If gobjVELRERIX.TorteTecSelectEntityByFK("P46Declaration", _
                    "Employee", CInt(rstEmployees.Fields("lngPKEmployee").Value), objjP46Dec, "") Then
                    'Calculate which declaration data we have
                    If objjP46Dec(1).Declaration1 = True Then
                        ' The declaration flags are checked in the order 1, 2, 3 and the first one
                        ' that is True wins. For example, 1 False and 2 True gives "B" even if 3
                        ' is also True. When none is True or the lookup fails, the column stays
                        ' empty.
                        strP46Option = "A"
                    Else
                        If objjP46Dec(1).Declaration2 = True Then
                            strP46Option = "B"
                        Else
                            If objjP46Dec(1).Declaration3 = True Then
                                strP46Option = "C"
                            End If
                        End If
                    End If
                End If

                ' Passport number, foreign country and normal hours are free text, so their commas
                ' are replaced too.
                strPassport = Replace(rstEmployees.Fields("strPassportNo").Value, ",", " ")
                strForeignCountry = Replace(rstEmployees.Fields("strForeignCountry").Value, ",", " ")

                If rstEmployees.Fields("blnIrregularPayment").Value = True Then
                    strIrregularPayment = "YES"
                Else
                    strIrregularPayment = "NO"
                End If

                strNormalHoursWorked = Replace(rstEmployees.Fields("strNormalHoursWorked").Value, ",", " ")

                ' Null P45 pay and tax amounts are written as 0, not as empty columns.
                If Not IsDBNull(rstEmployees.Fields("dblP45GP").Value) Then
                    P45GP = CDbl(rstEmployees.Fields("dblP45GP").Value)
                Else
                    P45GP = 0
                End If

                If Not IsDBNull(rstEmployees.Fields("dblP45Tax").Value) Then
                    scOLDnew = CDbl(rstEmployees.Fields("dblP45Tax").Value)
                Else
                    scOLDnew = 0
                End If

                ' The previous-employment fields below are written as empty text or NO when null,
                ' so a missing value never leaves the row short of a column.
                If Not IsDBNull(rstEmployees.Fields("strTaxDistrict").Value) Then
                    strTaxDistrict = CStr(rstEmployees.Fields("strTaxDistrict").Value)
                Else
                    strTaxDistrict = ""
                End If

                ' This date needs two checks: null first, then the DateNotDefined marker. Both
                ' give an empty column.
                If Not IsDBNull(rstEmployees.Fields("dtmDateLeft").Value) Then
                    If rstEmployees.Fields("dtmDateLeft").Value = DateNotDefined() Then
                        dtmDateLeft = ""
                    Else
                        dtmDateLeft = CDate(rstEmployees.Fields("dtmDateLeft").Value).ToString("dd/MM/yyyy")
                    End If
                Else
                    dtmDateLeft = ""
                End If


                If Not IsDBNull(rstEmployees.Fields("strTaxCode").Value) Then
                    strTaxCodeC45 = CStr(rstEmployees.Fields("strTaxCode").Value)
                Else
                    strTaxCodeC45 = ""
                End If

                ' For previous-employment flags, null and False both give NO; only True gives YES.
                If Not IsDBNull(rstEmployees.Fields("blnPrevEmpCumulativeTaxBasis").Value) Then
                    If rstEmployees.Fields("blnPrevEmpCumulativeTaxBasis").Value = True Then
                        blnCumTaxC45 = "YES"
                    Else
                        blnCumTaxC45 = "NO"
                    End If
                Else
                    blnCumTaxC45 = "NO"
                End If


                If Not IsDBNull(rstEmployees.Fields("blnPrevEmpSloan").Value) Then
                    If rstEmployees.Fields("blnPrevEmpSloan").Value = True Then
                        SLoanC45 = "YES"
                    Else
                        SLoanC45 = "NO"
                    End If
                Else
                    SLoanC45 = "NO"
                End If

                If Not IsDBNull(rstEmployees.Fields("strTaxRef").Value) Then

                    strTaxRefNo = CStr(rstEmployees.Fields("strTaxRef").Value)
                Else
                    strTaxRefNo = ""
                End If


                If Not IsDBNull(rstEmployees.Fields("blnWeekly").Value) Then
                    If rstEmployees.Fields("blnWeekly").Value = True Then
                        blnWeekly = "YES"
                    Else
                        blnWeekly = "NO"
                    End If
                Else
                    blnWeekly = "NO"
                End If


                ' A null last pay period is written as 0.
                If Not IsDBNull(rstEmployees.Fields("lngLastPayPeriod").Value) Then
                    lngLastPayPeriod = rstEmployees.Fields("lngLastPayPeriod").Value
                Else
                    lngLastPayPeriod = 0
                End If

                If Not IsDBNull(rstEmployees.Fields("blnNoPayUntilApril").Value) Then
                    If rstEmployees.Fields("blnNoPayUntilApril").Value = True Then
                        blnNoPayUntilApril = "YES"
                    Else
                        blnNoPayUntilApril = "NO"
                    End If
                Else
                    blnNoPayUntilApril = "NO"
                End If

                ' The auto-enrolment flags follow the same rule: null or False gives NO.
                If Not IsDBNull(rstEmployees.Fields("blnExludedFromAE").Value) Then
                    If rstEmployees.Fields("blnExludedFromAE").Value = True Then
                        ExcludedFromAE = "YES"
                    Else
                        ExcludedFromAE = "NO"
                    End If
                Else
                    ExcludedFromAE = "NO"
                End If

                If Not IsDBNull(rstEmployees.Fields("blnActiveAEPension").Value) Then
                    If rstEmployees.Fields("blnActiveAEPension").Value = True Then
                        blnAlreadyPayingIntoAE = "YES"
                    Else
                        blnAlreadyPayingIntoAE = "NO"
                    End If
                Else
                    blnAlreadyPayingIntoAE = "NO"
                End If

                If Not IsDBNull(rstEmployees.Fields("blnAlreadyInQualifyingScheme").Value) Then
                    If rstEmployees.Fields("blnAlreadyInQualifyingScheme").Value = True Then
                        blnAlreadyInQualifyingScheme = "YES"
                    Else
                        blnAlreadyInQualifyingScheme = "NO"
                    End If
                Else
                    blnAlreadyInQualifyingScheme = "NO"
                End If


                'OptInEnrolment
                If Not IsDBNull(rstEmployees.Fields("dtmOptInEnrolment").Value) Then

                    ' Any date before 1901 counts as unset here, and so does a null. For example,
                    ' a stored 1/1/1900 gets the 1 January 1800 value, while 2/1/1901 is written
                    ' as "02/01/1901".
                    If rstEmployees.Fields("dtmOptInEnrolment").Value < #1/1/1901# Then
                        dtmOptInEnrolment = #1/1/1800#
                    Else
                        dtmOptInEnrolment = CDate(rstEmployees.Fields("dtmOptInEnrolment").Value).ToString("dd/MM/yyyy")
                    End If
                Else
                    dtmOptInEnrolment = #1/1/1800#

                End If

                'JobholderOptOut
                If Not IsDBNull(rstEmployees.Fields("dtmJobholderOptOut").Value) Then

                    If rstEmployees.Fields("dtmJobholderOptOut").Value < #1/1/1901# Then
                        blnJobholderOptOut = #1/1/1800#
                    Else
                        blnJobholderOptOut = CDate(rstEmployees.Fields("dtmJobholderOptOut").Value).ToString("dd/MM/yyyy")
                    End If
                Else
                    blnJobholderOptOut = #1/1/1800#

                End If


                'ContractualEnrolment
                If Not IsDBNull(rstEmployees.Fields("dtmContractualEnrolment").Value) Then

                    If rstEmployees.Fields("dtmContractualEnrolment").Value < #1/1/1901# Then
                        dtmContractual = #1/1/1800#
                    Else
                        dtmContractual = CDate(rstEmployees.Fields("dtmContractualEnrolment").Value).ToString("dd/MM/yyyy")
                    End If
                Else
                    dtmContractual = #1/1/1800#

                End If

                'dtmWorkerPostponeDate
                If Not IsDBNull(rstEmployees.Fields("dtmWorkerPostponeDate").Value) Then

                    If rstEmployees.Fields("dtmWorkerPostponeDate").Value < #1/1/1901# Then
                        dtmWorkerPostponed = #1/1/1800#
                    Else
                        dtmWorkerPostponed = CDate(rstEmployees.Fields("dtmWorkerPostponeDate").Value).ToString("dd/MM/yyyy")
                    End If
                Else
                    dtmWorkerPostponed = #1/1/1800#
                End If

                If Not IsDBNull(rstEmployees.Fields("dtmEJPostponementDate").Value) Then

                    If rstEmployees.Fields("dtmEJPostponementDate").Value < #1/1/1901# Then
                        dtmEJPostponed = #1/1/1800#
                    Else
                        dtmEJPostponed = CDate(rstEmployees.Fields("dtmEJPostponementDate").Value).ToString("dd/MM/yyyy")
                    End If
                Else
                    dtmEJPostponed = #1/1/1800#

                End If

                ' The enrolment category number is written as its name. Any value not listed is
                ' written as "NotSet", the same as the qgNotSet value.
                Select Case rstEmployees.Fields("lngAECategory").Value
                    Case qgAECategory.qgNotSet
                        lngAECategory = "NotSet"
                    Case qgAECategory.qgEntitledWorker
                        lngAECategory = "EntitledWorker"
                    Case qgAECategory.qgEligibleJobholder
                        lngAECategory = "EligibleJobholder"
                    Case qgAECategory.qgNonEligibleJobholder
                        lngAECategory = "NonEligibleJobholder"
                    Case qgAECategory.qgWorker
                        lngAECategory = "Worker"
                    Case qgAECategory.qgDOBMissing
                        lngAECategory = "DOBMissing"
                    Case Else
                        lngAECategory = "NotSet"
                End Select


                'dtmDateEmpLastOptedOut
                If Not IsDBNull(rstEmployees.Fields("dtmDateEmpLastOptedOut").Value) Then

                    ' This value fills the DateEmpLastOptedOut column.
                    If rstEmployees.Fields("dtmDateEmpLastOptedOut").Value < #1/1/1901# Then
                        dtmDateEmpLastOptedOut = #1/1/1800#
                    Else
                        dtmDateEmpLastOptedOut = CDate(rstEmployees.Fields("dtmDateEmpLastOptedOut").Value).ToString("dd/MM/yyyy")
                    End If
                Else
                    dtmDateEmpLastOptedOut = #1/1/1800#
                End If

                If Not IsDBNull(rstEmployees.Fields("blnNoPostponement").Value) Then
                    If rstEmployees.Fields("blnNoPostponement").Value = True Then
                        blnNoPostponement = "YES"
                    Else
                        blnNoPostponement = "NO"
                    End If
                Else
                    blnNoPostponement = "NO"
                End If

                If Not IsDBNull(rstEmployees.Fields("dtmBFAlreadyPayingIntoAEScheme").Value) Then

                    If rstEmployees.Fields("dtmBFAlreadyPayingIntoAEScheme").Value < #1/1/1901# Then
                        dtmBFAlreadyPayingIntoAEScheme = #1/1/1800#
                    Else
                        dtmBFAlreadyPayingIntoAEScheme = CDate(rstEmployees.Fields("dtmBFAlreadyPayingIntoAEScheme").Value).ToString("dd/MM/yyyy")
                    End If
                Else
                    dtmBFAlreadyPayingIntoAEScheme = #1/1/1800#
                End If

                If Not IsDBNull(rstEmployees.Fields("dtmEmpPostponementEndDate").Value) Then

                    If rstEmployees.Fields("dtmEmpPostponementEndDate").Value < #1/1/1901# Then
                        dtmEmpPostponementEndDate = #1/1/1800#
                    Else
                        dtmEmpPostponementEndDate = CDate(rstEmployees.Fields("dtmEmpPostponementEndDate").Value).ToString("dd/MM/yyyy")
                    End If
                Else
                    dtmEmpPostponementEndDate = #1/1/1800#
                End If

                ' The same dtmDateEmpLastOptedOut field is read again here, so the
                ' LastOptOutDateBF column always carries the same text as the DateEmpLastOptedOut
                ' column.
                If Not IsDBNull(rstEmployees.Fields("dtmDateEmpLastOptedOut").Value) Then

                    If rstEmployees.Fields("dtmDateEmpLastOptedOut").Value < #1/1/1901# Then
                        dtmDateEmpLastOptedOut2 = #1/1/1800#
                    Else
                        dtmDateEmpLastOptedOut2 = CDate(rstEmployees.Fields("dtmDateEmpLastOptedOut").Value).ToString("dd/MM/yyyy")
                    End If
                Else
                    dtmDateEmpLastOptedOut2 = #1/1/1800#
                End If

                If Not IsDBNull(rstEmployees.Fields("dtmDateEmpCeasedContribs").Value) Then

                    If rstEmployees.Fields("dtmDateEmpCeasedContribs").Value < #1/1/1901# Then
                        dtmDateEmpCeasedContribs = #1/1/1800#
                    Else
                        dtmDateEmpCeasedContribs = CDate(rstEmployees.Fields("dtmDateEmpCeasedContribs").Value).ToString("dd/MM/yyyy")
                    End If
                Else
                    dtmDateEmpCeasedContribs = #1/1/1800#
                End If


                ' This flag is compared without a null check, unlike the flags above.
                If rstEmployees.Fields("blnApplyDirectorNIRules").Value = True Then
                    blnApplyDirectorNIRules = "YES"
                Else
                    blnApplyDirectorNIRules = "NO"
                End If

                ' A null taxable-benefits total is written as 0.
                If Not IsDBNull(rstEmployees.Fields("dblTaxableBenefitsYTD").Value) Then
                    sglTaxableBenefitsYTD = CDbl(rstEmployees.Fields("dblTaxableBenefitsYTD").Value)
                Else
                    sglTaxableBenefitsYTD = 0
                End If

                If rstEmployees.Fields("blnOldPayrollIDUnknown").Value = True Then
                    blnOldPayrollIDUnknown = "YES"
                Else
                    blnOldPayrollIDUnknown = "NO"
                End If


                ' Once the buffered rows pass 600000 characters, everything so far is handed to
                ' PrintVPRecord and both buffers are cleared. The check runs before this
                ' employee's row is added, so the current row starts the next chunk.
                If strPayrollLine.Length > 600000 Then
                    strTemp = strPayrollHeader & strPayrollLine
                    strPayrollHeader = ""
                    strPayrollLine = ""

                    ' The header is cleared after the first flush, so it reaches the file only
                    ' once. Each flush's result is overwritten by the next flush or the final
                    ' write.
                    EmployeeCSVExport = PrintVPRecord(strTemp, vstrFilePath)
                End If


                ' The first block of columns, StaffNo to DivisionName. Numeric fields read
                ' straight from the recordset, such as pay rate and salary, are written with the
                ' default number-to-text conversion.
                strPayrollLine = strPayrollLine & _
                    strStaffNo & "," & strTitle & "," & strSurname & "," & _
                    strForenames & "," & strSalutation & "," & strGender & "," & _
                     strEMailAddress & "," & _
                    strAddress1 & "," & _
                    strAddress2 & "," & _
                    strAddress3 & "," & _
                    strAddress4 & "," & _
                    strPostCode & "," & _
                    strPhoneNumber & "," & _
                    strMaritalStatus & "," & _
                    strDateOfBirth & "," & _
                    strJoinDate & "," & _
                    strDateLeft & "," & _
                    strDirector & "," & _
                    strDirectorDate & "," & _
                    strCurTaxCode & "," & _
                    strCumTax & "," & _
                    rstEmployees.Fields("lngCalculationType").Value & "," & _
                    strNINumber & "," & _
                    strNICode & "," & _
                    rstEmployees.Fields("dblPayRate").Value & "," & _
                    strSalaried & "," & _
                    rstEmployees.Fields("dblSalary").Value & "," & _
                    strPayDate & "," & _
                    rstEmployees.Fields("dblStdHours").Value & "," & _
                    rstEmployees.Fields("lngLastTaxWM").Value & "," & _
                    strHolsHourly & "," & _
                    rstEmployees.Fields("dblHolsAllowance").Value & "," & _
                    rstEmployees.Fields("dblHolsTaken").Value & "," & _
                    P45GP & "," & _
                    scOLDnew & "," & _
                    strIRPRNumber & "," & _
                    strBankName & "," & _
                    strBankSortCode & "," & _
                    strBankBranch & "," & _
                    strBankAccountNo & "," & _
                    strBankAccountName & "," & _
                    strBSOCRollNo & "," & _
                    strBOBSAutoPayNo & "," & _
                    strDepartmentName & "," & _
                    strDivisionName & ","


                ' The columns LocationName to PaymentType. The PaymentType column holds the YES/NO
                ' same-day flag.
                strPayrollLine = strPayrollLine & _
                                strLocationName & "," & _
                                strPayStatus & "," & _
                                strPayMethod & "," & _
                                strPayFrequency & "," & _
                                strSameDay & ","

                strPayrollLine = strPayrollLine & strUDF1 & ","
                strPayrollLine = strPayrollLine & strUDF2 & ","
                strPayrollLine = strPayrollLine & strUDF3 & ","
                strPayrollLine = strPayrollLine & strUDF4 & ","
                strPayrollLine = strPayrollLine & strUDF5 & ","

                strPayrollLine = strPayrollLine & strNewTaxCode & ","

                ' The tax-basis flag is written as the recordset's own Boolean text, not YES/NO.
                ' The two dates after it are converted with CDate and no null or DateNotDefined
                ' check, unlike the other dates.
                strPayrollLine = strPayrollLine & rstEmployees.Fields("blnNewTaxCodeTaxBasis").Value & ","
                strPayrollLine = strPayrollLine & CDate(rstEmployees.Fields("dtmNewTaxCodeEffectiveDate").Value).ToString("dd/MM/yyyy") & ","
                strPayrollLine = strPayrollLine & CDate(rstEmployees.Fields("dtmSLoanStopDate").Value).ToString("dd/MM/yyyy") & ","

                strPayrollLine = strPayrollLine & strEmailPassword & ","
                strPayrollLine = strPayrollLine & strClientID & ","
                strPayrollLine = strPayrollLine & strStudentLoan & ","
                strPayrollLine = strPayrollLine & strSubcontractor & ","
                strPayrollLine = strPayrollLine & strBusinessType & ","
                strPayrollLine = strPayrollLine & strCOBS & ","
                strPayrollLine = strPayrollLine & strVerificationNo & ","
                strPayrollLine = strPayrollLine & strTradingName & ","
                strPayrollLine = strPayrollLine & strCoRegNo & ","
                strPayrollLine = strPayrollLine & strPartnershipUTR & ","
                strPayrollLine = strPayrollLine & strPartnershipName & ","
                strPayrollLine = strPayrollLine & strP46Option & ","
                strPayrollLine = strPayrollLine & strPassport & ","
                strPayrollLine = strPayrollLine & strForeignCountry & ","
                strPayrollLine = strPayrollLine & strIrregularPayment & ","
                strPayrollLine = strPayrollLine & strNormalHoursWorked & ","

                strPayrollLine = strPayrollLine & rstEmployees.Fields("dblCFHolidayCreditsAccrued").Value & ","
                strPayrollLine = strPayrollLine & rstEmployees.Fields("dblHolidayGPPer").Value & ","

                strPayrollLine = strPayrollLine & strTaxDistrict & ","
                strPayrollLine = strPayrollLine & dtmDateLeft & ","
                strPayrollLine = strPayrollLine & strTaxCodeC45 & ","
                strPayrollLine = strPayrollLine & blnCumTaxC45 & ","
                strPayrollLine = strPayrollLine & SLoanC45 & ","
                strPayrollLine = strPayrollLine & strTaxRefNo & ","
                strPayrollLine = strPayrollLine & blnWeekly & ","
                strPayrollLine = strPayrollLine & blnNoPayUntilApril & ","
                ' The two commas after this close the last pay period column and then leave the
                ' AEGroup and PaymentSource columns empty.
                strPayrollLine = strPayrollLine & lngLastPayPeriod & ","
                strPayrollLine = strPayrollLine & "," 'AE Group
                strPayrollLine = strPayrollLine & "," 'Payment Source

                ' The auto-enrolment dates and the opt-out reference go out in header order:
                ' OptInEnrolment, JobholderOptOut, ContractualEnrolment, OptoutRef,
                ' WorkerPostponeDate, EJPostponementDate.
                strPayrollLine = strPayrollLine & dtmOptInEnrolment & ","
                strPayrollLine = strPayrollLine & blnJobholderOptOut & ","
                strPayrollLine = strPayrollLine & dtmContractual & ","
                strPayrollLine = strPayrollLine & rstEmployees.Fields("strOptoutRef").Value & ","
                strPayrollLine = strPayrollLine & dtmWorkerPostponed & ","
                strPayrollLine = strPayrollLine & dtmEJPostponed & ","

                strPayrollLine = strPayrollLine & ExcludedFromAE & ","
                strPayrollLine = strPayrollLine & lngAECategory & ","
                strPayrollLine = strPayrollLine & blnAlreadyPayingIntoAE & ","

                strPayrollLine = strPayrollLine & blnAlreadyInQualifyingScheme & ","
                strPayrollLine = strPayrollLine & dtmDateEmpLastOptedOut & ","
                ' The student loan plan type is written as its stored number.
                strPayrollLine = strPayrollLine & rstEmployees.Fields("lngenmStudentLoanPlanType").Value & ","
                strPayrollLine = strPayrollLine & blnNoPostponement & ","
                strPayrollLine = strPayrollLine & dtmBFAlreadyPayingIntoAEScheme & ","
                strPayrollLine = strPayrollLine & dtmEmpPostponementEndDate & ","
                strPayrollLine = strPayrollLine & dtmDateEmpLastOptedOut2 & ","
                strPayrollLine = strPayrollLine & dtmDateEmpCeasedContribs & ","

                ' The taxable-benefits total is written with Double.ToString, so a value such as
                ' 1250.5 appears as "1250.5" in the current culture's format.
                strPayrollLine = strPayrollLine & blnApplyDirectorNIRules & "," & sglTaxableBenefitsYTD.ToString & ","
                strPayrollLine = strPayrollLine & blnOldPayrollIDUnknown & ","

                ' Every field was appended with a comma after it, so the final one is removed to
                ' keep this row's column count equal to the header's.
                If RightString(strPayrollLine, 1) = "," Then
                    strPayrollLine = LeftString(strPayrollLine, Len(strPayrollLine) - 1)
                End If
                ' The record is advanced before the counter is incremented, so lngRecords equals
                ' the number of rows already in the buffer.
                rstEmployees.MoveNext()
                lngRecords = lngRecords + 1
            Loop
        End If

        ' The last write covers whatever is still buffered. If a flush already happened, that is
        ' only the rows since then, without the header.
        strTemp = strPayrollHeader & strPayrollLine
        EmployeeCSVExport = PrintVPRecord(strTemp, vstrFilePath)
        ' Reports the number of employees processed, whether or not some rows went out in earlier
        ' chunks.
        lblInfo.Text = lngRecords & " Employees Created." & vbNewLine
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        Exit Function

' Raises the error again with its original number and description, so the caller decides how to
' report it.
ProcError:
        With Err
            ' Errors tagged with the source NORSAVEL, in any letter case, are relabelled with this
            ' form and method name. Errors from any other source keep their own source.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCSVEmployeeImport.EmployeeCSVExport"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

End Class
