' Turns one changed employee field into an audit record. A Select Case on the property name
' decides how to render the new value from vobjEmployee. It then passes the company key, employee
' key, a display label, the caller's old value, that new text and the current user's name to
' InsertAuditRecord. Foreign-key fields are first resolved through
' gobjVELRERIX.TorteTecSelectEntity, so the audit holds a looked-up name rather than a key. Coded
' numbers, flags and dates are turned into fixed text. InsertAuditRecord's result becomes the
' return value, and runtime errors go back to the caller with their source relabelled.
Partial Module modMain
    ''' <summary>
    ''' Call once per changed property, after vobjEmployee already holds the new value. Every case
    ''' reads the new value from vobjEmployee, either directly or through a lookup on its key.
    ''' vstrOldValue is passed through untouched, so the caller must supply it already in the text
    ''' form it wants audited. vobjCompany only contributes PKCompany to the record.
    ''' </summary>
    Public Function InsertEmployeeDetails(vstrPropertyName As String, vobjCompany As VELRERIX.clsCompany, vobjEmployee As VELRERIX.clsEmployee, vstrOldValue As String) As Boolean
        'Purpose :  This function inserts the changes made to employee details
        '
        'Inputs  :  vstrPropertyName    The name of the field that is being changed
        '           vobjCompany         Object holding company details
        '           vobjEmployee        Object holding employee details
        '           vstrOldValue        The old value of the field
        '
        'Returns :  True or False

        Dim blnOK As Boolean

        ' Each lookup collection is created fresh inside its own Case and filled by
        ' TorteTecSelectEntity. Only item 1 is ever read, so the code expects one matching row per
        ' key.
        Dim objBankAccount As VELRERIX.clsBankAccounts
        Dim objBank As VELRERIX.clsLUBanks
        Dim objCompany1 As VELRERIX.clsCompanys
        Dim objDepartment As VELRERIX.clsDepartments
        Dim objDivision As VELRERIX.clsDivisions
        Dim objLocation As VELRERIX.clsLocations
        Dim objLUNICode As VELRERIX.clsLUNICodes
        Dim objLUPaymentMethod As VELRERIX.clsLUPaymentMethods
        Dim objLUPayrollStatus As VELRERIX.clsLUPayrollStatuss
        Dim objLUTitle As VELRERIX.clsLUTitles
        Dim objLUVPDBName As VELRERIX.clsLUVPDBNames

        Dim blnNewValue As Boolean
        ' Starts as an empty string, and each call enters at most one Case. Coded values with no
        ' matching text, such as a MaritalStatus of 4, are therefore audited as empty text rather
        ' than raising an error.
        Dim strNewValue As String = ""
        Dim intCnt1 As Integer
        Dim intValue1 As Integer
        ' Indexes 0 to 6, one per weekday bit, used only by the SSPQualifyingDays case, with index
        ' 0 standing for Sunday.
        Dim intBit(6) As Integer

        ' Any runtime error jumps to the handler at the end, for example an overflow when CInt
        ' converts a key outside the Integer range.
        On Error GoTo InsertEmployeeDetails_Err

        blnOK = False

        ' The return value is only assigned inside a Case. A property name not listed here,
        ' spelled as the labels are, leaves it at the Boolean default False, as does a lookup that
        ' returns False, and in both cases no audit row is written.
        Select Case vstrPropertyName

            Case "PKEmployee"
                ' The key itself is not the new value audited here. The new value is the surname
                ' and forenames joined by one space, so a surname "A" and forenames "B" are
                ' recorded as "A B".
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "PKEmployee", vstrOldValue, vobjEmployee.Surname & " " & vobjEmployee.Forenames, gobjGlobalData.CurrentUser.UserName, False)

            Case "FKCompany"
                objCompany1 = New VELRERIX.clsCompanys
                ' FKCompany is converted with CInt and selected from the Company entity. The audit
                ' stores the looked-up CompanyName under the label "Company" rather than under the
                ' property name.
                If gobjVELRERIX.TorteTecSelectEntity("Company", CInt(vobjEmployee.FKCompany), objCompany1) = True Then
                    InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "Company", vstrOldValue, objCompany1(1).CompanyName, gobjGlobalData.CurrentUser.UserName, False)
                End If

            Case "FKBankAccount"
                objBankAccount = New VELRERIX.clsBankAccounts
                ' Bank details need two lookups in order: the account row must be selected first,
                ' because it supplies the FKLUBank key used for the bank row.
                If gobjVELRERIX.TorteTecSelectEntity("BankAccount", CInt(vobjEmployee.FKBankAccount), objBankAccount) = True Then
                    objBank = New VELRERIX.clsLUBanks
                    ' FKLUBank is passed without CInt, unlike the other keys. If either select
                    ' returns False, nothing is recorded and the function returns False.
                    If gobjVELRERIX.TorteTecSelectEntity("LuBank", objBankAccount(1).FKLUBank, objBank) = True Then
                        ' The new value joins five fields with single spaces: sort code,
                        ' BankAccountName, BankAccountNo, BSocRollNo and BOBSAutopayNo. An empty
                        ' field still keeps its separator, so two empty trailing fields leave the
                        ' text ending in two spaces.
                        InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "Bank Account", vstrOldValue, objBank(1).BankSortCode & " " & objBankAccount(1).BankAccountName & " " & objBankAccount(1).BankAccountNo & " " & objBankAccount(1).BSocRollNo & " " & objBankAccount(1).BOBSAutopayNo, gobjGlobalData.CurrentUser.UserName, False)
                    End If
                End If

            Case "FKDivision"
                objDivision = New VELRERIX.clsDivisions
                ' Division and each lookup case after it follow the same pattern: convert the key
                ' with CInt, select the entity, and record its single display column under a
                ' readable label. If the select returns False, nothing is written.
                If gobjVELRERIX.TorteTecSelectEntity("Division", CInt(vobjEmployee.FKDivision), objDivision) = True Then
                    InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "Division", vstrOldValue, objDivision(1).DivisionName, gobjGlobalData.CurrentUser.UserName, False)
                End If

            Case "FKDepartment"
                objDepartment = New VELRERIX.clsDepartments
                If gobjVELRERIX.TorteTecSelectEntity("Department", CInt(vobjEmployee.FKDepartment), objDepartment) = True Then
                    InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "Department", vstrOldValue, objDepartment(1).DepartmentName, gobjGlobalData.CurrentUser.UserName, False)
                End If

            Case "FKLocation"
                objLocation = New VELRERIX.clsLocations
                If gobjVELRERIX.TorteTecSelectEntity("Location", CInt(vobjEmployee.FKLocation), objLocation) = True Then
                    InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "Location", vstrOldValue, objLocation(1).LocationName, gobjGlobalData.CurrentUser.UserName, False)
                End If

            ' For a title key, the audited new value is the Title text from the LUTitle row, not
            ' the numeric key.
            Case "FKLUTitle"
                objLUTitle = New VELRERIX.clsLUTitles
                If gobjVELRERIX.TorteTecSelectEntity("LUTitle", CInt(vobjEmployee.FKLUTitle), objLUTitle) = True Then
                    InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "Title", vstrOldValue, objLUTitle(1).Title, gobjGlobalData.CurrentUser.UserName, False)
                End If

            Case "FKLUNICode"
                objLUNICode = New VELRERIX.clsLUNICodes
                If gobjVELRERIX.TorteTecSelectEntity("LUNICode", CInt(vobjEmployee.FKLUNICode), objLUNICode) = True Then
                    InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "NI Code", vstrOldValue, objLUNICode(1).NICode, gobjGlobalData.CurrentUser.UserName, False)
                End If

            Case "FKLUPayrollStatus"
                objLUPayrollStatus = New VELRERIX.clsLUPayrollStatuss
                If gobjVELRERIX.TorteTecSelectEntity("LUPayrollStatus", CInt(vobjEmployee.FKLUPayrollStatus), objLUPayrollStatus) = True Then
                    InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "Payroll Status", vstrOldValue, objLUPayrollStatus(1).PayrollStatus, gobjGlobalData.CurrentUser.UserName, False)
                End If

            Case "FKLUPaymentMethod"
                objLUPaymentMethod = New VELRERIX.clsLUPaymentMethods
                If gobjVELRERIX.TorteTecSelectEntity("LUPaymentMethod", CInt(vobjEmployee.FKLUPaymentMethod), objLUPaymentMethod) = True Then
                    InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "Payment Method", vstrOldValue, objLUPaymentMethod(1).PaymentMethod, gobjGlobalData.CurrentUser.UserName, False)
                End If

            ' The label passed here is a fixed descriptive string rather than the property name,
            ' so audit readers see that text for this field.
            Case "FKLUVPDBName"
                objLUVPDBName = New VELRERIX.clsLUVPDBNames
                If gobjVELRERIX.TorteTecSelectEntity("LUVPDBName", CInt(vobjEmployee.FKLUVPDBName), objLUVPDBName) = True Then
                    InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "Calnevo Payroll Database", vstrOldValue, objLUVPDBName(1).VPDBName, gobjGlobalData.CurrentUser.UserName, False)
                End If

            Case "RecLock"
                ' The flag is stored as one of two fixed phrases instead of True or False, so the
                ' old value the caller supplies should use the same phrases if the two are to be
                ' compared.
                If vobjEmployee.RecLock = True Then
                    strNewValue = "Record Locked"
                Else
                    strNewValue = "Record Not Locked"
                End If
                ' This case, QPayMode, the four WM cases, LastPayStatus, Paid, Locked, LockedDate,
                ' LockedBy, CreationDate and ModificationDate pass True as the last
                ' InsertAuditRecord argument. Every other case passes False.
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "RecLock", vstrOldValue, strNewValue, gobjGlobalData.CurrentUser.UserName, True)

            Case "QPayMode"
                ' False is recorded as "Assistant Mode"; a Boolean gives no third state.
                If vobjEmployee.QPayMode = True Then
                    strNewValue = "QPay Mode"
                Else
                    strNewValue = "Assistant Mode"
                End If
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "QPayMode", vstrOldValue, strNewValue, gobjGlobalData.CurrentUser.UserName, True)

            Case "NewTaxCode"
                ' Plain cases like this pass the employee property straight to InsertAuditRecord
                ' with no formatting, so any conversion to text happens in that call's parameter.
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "NewTaxCode", vstrOldValue, vobjEmployee.NewTaxCode, gobjGlobalData.CurrentUser.UserName, False)

            Case "NewTaxCodeEffectiveDate"
                ' Unlike DOB and the other date cases below, this date is passed without the
                ' #1/1/1800# comparison, so that date would be recorded as it stands.
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "NewTaxCodeEffectiveDate", vstrOldValue, vobjEmployee.NewTaxCodeEffectiveDate, gobjGlobalData.CurrentUser.UserName, False)

            Case "CostCode"
                ' The label is the property name itself; the other plain cases up to Address4 do
                ' the same.
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "CostCode", vstrOldValue, vobjEmployee.CostCode, gobjGlobalData.CurrentUser.UserName, False)

            Case "CostCode"
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "CostCode", vstrOldValue, vobjEmployee.CostCode, gobjGlobalData.CurrentUser.UserName, False)

            Case "Surname"
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "Surname", vstrOldValue, vobjEmployee.Surname, gobjGlobalData.CurrentUser.UserName, False)

            Case "Forenames"
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "Forenames", vstrOldValue, vobjEmployee.Forenames, gobjGlobalData.CurrentUser.UserName, False)

            Case "Salutation"
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "Salutation", vstrOldValue, vobjEmployee.Salutation, gobjGlobalData.CurrentUser.UserName, False)

            Case "Gender"
                ' Only 0 maps to "Male". Every other value, including values outside 0 and 1, is
                ' recorded as "Female".
                If vobjEmployee.Gender = 0 Then
                    strNewValue = "Male"
                Else
                    strNewValue = "Female"
                End If
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "Gender", vstrOldValue, strNewValue, gobjGlobalData.CurrentUser.UserName, False)

            Case "EmailAddress"
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "EmailAddress", vstrOldValue, vobjEmployee.EmailAddress, gobjGlobalData.CurrentUser.UserName, False)

            Case "Address1"
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "Address1", vstrOldValue, vobjEmployee.Address1, gobjGlobalData.CurrentUser.UserName, False)

            Case "Address2"
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "Address2", vstrOldValue, vobjEmployee.Address2, gobjGlobalData.CurrentUser.UserName, False)

            Case "Address3"
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "Address3", vstrOldValue, vobjEmployee.Address3, gobjGlobalData.CurrentUser.UserName, False)

            Case "Address4"
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "Address4", vstrOldValue, vobjEmployee.Address4, gobjGlobalData.CurrentUser.UserName, False)

            Case "PostCode"
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "PostCode", vstrOldValue, vobjEmployee.Postcode, gobjGlobalData.CurrentUser.UserName, False)

            Case "PhoneNumber"
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "PhoneNumber", vstrOldValue, vobjEmployee.PhoneNumber, gobjGlobalData.CurrentUser.UserName, False)

            Case "MaritalStatus"
                ' The tests run in the order 3, 1, 0, 2, which does not matter because they are
                ' exclusive. 0 gives Single, 1 Married, 2 Widowed and 3 Divorced; any other code
                ' leaves strNewValue empty.
                If vobjEmployee.MaritalStatus = 3 Then
                    strNewValue = "Divorced"
                Else
                    If vobjEmployee.MaritalStatus = 1 Then
                        strNewValue = "Married"
                    Else
                        If vobjEmployee.MaritalStatus = 0 Then
                            strNewValue = "Single"
                        Else
                            If vobjEmployee.MaritalStatus = 2 Then strNewValue = "Widowed"
                        End If
                    End If
                End If
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "Marital Status", vstrOldValue, strNewValue, gobjGlobalData.CurrentUser.UserName, False)

            Case "DOB"
                ' Exactly #1/1/1800# is recorded as an empty string. Any other date is converted
                ' implicitly to its string form on assignment to strNewValue. JoinDate, LeaveDate,
                ' DirectorDate, SSPStartDate and LockedDate use the same rule.
                If vobjEmployee.DOB = #1/1/1800# Then
                    strNewValue = ""
                Else
                    strNewValue = vobjEmployee.DOB
                End If
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "Date of Birth", vstrOldValue, strNewValue, gobjGlobalData.CurrentUser.UserName, False)

            Case "JoinDate"
                ' Same sentinel rule as DOB, under the label "Join Date".
                If vobjEmployee.JoinDate = #1/1/1800# Then
                    strNewValue = ""
                Else
                    strNewValue = vobjEmployee.JoinDate
                End If
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "Join Date", vstrOldValue, strNewValue, gobjGlobalData.CurrentUser.UserName, False)

            Case "LeaveDate"
                ' Same sentinel rule as DOB, under the label "Leave Date".
                If vobjEmployee.LeaveDate = #1/1/1800# Then
                    strNewValue = ""
                Else
                    strNewValue = vobjEmployee.LeaveDate
                End If
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "Leave Date", vstrOldValue, strNewValue, gobjGlobalData.CurrentUser.UserName, False)

            Case "Director"
                ' The flag is passed as is, so unlike RecLock it is not turned into descriptive
                ' text before auditing.
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "Director", vstrOldValue, vobjEmployee.Director, gobjGlobalData.CurrentUser.UserName, False)

            Case "DirectorDate"
                ' Same sentinel rule as DOB, under the label "Director Date".
                If vobjEmployee.DirectorDate = #1/1/1800# Then
                    strNewValue = ""
                Else
                    strNewValue = vobjEmployee.DirectorDate
                End If
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "Director Date", vstrOldValue, strNewValue, gobjGlobalData.CurrentUser.UserName, False)

            Case "ApplyDirectorNIRules"
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "Apply Director NI Rules", vstrOldValue, vobjEmployee.ApplyDirectorNIRules, gobjGlobalData.CurrentUser.UserName, False)

            Case "ClearDirectorBFNI"
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "Clear Director BF NI", vstrOldValue, vobjEmployee.ClearDirectorBFNI, gobjGlobalData.CurrentUser.UserName, False)

            Case "CurTaxCode"
                ' Passed as is under a longer label. The CurTaxCode property name never appears in
                ' the audit text.
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "Current Tax Code", vstrOldValue, vobjEmployee.CurTaxCode, gobjGlobalData.CurrentUser.UserName, False)

            Case "CumulativeTaxBasis"
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "Cumulative Tax Basis", vstrOldValue, vobjEmployee.CumulativeTaxBasis, gobjGlobalData.CurrentUser.UserName, False)

            Case "CalculationType"
                ' 0 gives Gross to Net, 1 Net to Gross, 2 Umbrella and 3 P45 Check. The tests run
                ' in the order 0, 1, 3, 2, which does not matter because they are exclusive. Any
                ' other code leaves strNewValue empty.
                If vobjEmployee.CalculationType = 0 Then
                    strNewValue = "Gross to Net"
                Else
                    If vobjEmployee.CalculationType = 1 Then
                        strNewValue = "Net to Gross"
                    Else
                        If vobjEmployee.CalculationType = 3 Then
                            strNewValue = "P45 Check"
                        Else
                            If vobjEmployee.CalculationType = 2 Then
                                strNewValue = "Umbrella"
                            End If
                        End If
                    End If
                End If
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "Calculation Type", vstrOldValue, strNewValue, gobjGlobalData.CurrentUser.UserName, False)

            Case "NINumber"
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "NI Number", vstrOldValue, vobjEmployee.NINumber, gobjGlobalData.CurrentUser.UserName, False)

            Case "NIHoliday"
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "NI Holiday", vstrOldValue, vobjEmployee.NIHoliday, gobjGlobalData.CurrentUser.UserName, False)

            Case "NICodeChanged"
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "NI Code Changed", vstrOldValue, vobjEmployee.NICodeChanged, gobjGlobalData.CurrentUser.UserName, False)

            Case "ProRataFirstPayment"
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "Pro Rata First Payment", vstrOldValue, vobjEmployee.ProRataFirstPayment, gobjGlobalData.CurrentUser.UserName, False)

            Case "ProRataCalculationType"
                ' Only codes 0, 1 and 2 have text. For example, 1 records "Annual Salary over
                ' working days (261)", and a code of 3 or more records empty text.
                If vobjEmployee.ProRataCalculationType = 0 Then
                    strNewValue = "Annual Salary over 365 days"
                Else
                    If vobjEmployee.ProRataCalculationType = 1 Then
                        strNewValue = "Annual Salary over working days (261)"
                    Else
                        If vobjEmployee.ProRataCalculationType = 2 Then
                            strNewValue = "Working days this month"
                        End If
                    End If
                End If
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "Pro Rata Calculation Type", vstrOldValue, strNewValue, gobjGlobalData.CurrentUser.UserName, False)

            Case "ProRataDaysWorked"
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "Pro Rata Days Worked", vstrOldValue, vobjEmployee.ProRataDaysWorked, gobjGlobalData.CurrentUser.UserName, False)

            Case "Salaried"
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "Salaried", vstrOldValue, vobjEmployee.Salaried, gobjGlobalData.CurrentUser.UserName, False)

            Case "PayDate"
                ' PayDate is passed directly with no #1/1/1800# comparison, unlike the date cases
                ' that map that value to empty text.
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "Pay Date", vstrOldValue, vobjEmployee.PayDate, gobjGlobalData.CurrentUser.UserName, False)

            Case "StdHours"
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "Standard Hours", vstrOldValue, vobjEmployee.StdHours, gobjGlobalData.CurrentUser.UserName, False)

            Case "PayOvertime"
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "Pay Overtime", vstrOldValue, vobjEmployee.PayOvertime, gobjGlobalData.CurrentUser.UserName, False)

            Case "Studentloan"
                ' The Case label is spelled "Studentloan" with a lower-case l, so the caller must
                ' pass that exact spelling to reach this branch.
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "Student loan", vstrOldValue, vobjEmployee.StudentLoan, gobjGlobalData.CurrentUser.UserName, False)
            Case "CurTaxPeriodWM"
                ' The four WM cases pass the raw property under a spelled-out label and, like the
                ' lock fields, use True as the final argument.
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "Current Tax Period WM", vstrOldValue, vobjEmployee.CurTaxPeriodWM, gobjGlobalData.CurrentUser.UserName, True)

            Case "CurTaxatWM"
                ' The Case label is "CurTaxatWM" with a lower-case "at", while the property read
                ' is CurTaxAtWM; the caller must use the label's spelling.
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "Current Tax at WM", vstrOldValue, vobjEmployee.CurTaxAtWM, gobjGlobalData.CurrentUser.UserName, True)

            Case "LastPayWM"
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "Last Pay WM", vstrOldValue, vobjEmployee.LastPayWM, gobjGlobalData.CurrentUser.UserName, True)

            Case "LastTaxWM"
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "Last Tax WM", vstrOldValue, vobjEmployee.LastTaxWM, gobjGlobalData.CurrentUser.UserName, True)

            Case "LastPayStatus"
                ' Status codes 1 to 7 have fixed text. 0 or any other value falls through this
                ' inner Select and is recorded as an empty string.
                Select Case vobjEmployee.LastPayStatus
                    Case 1
                        strNewValue = "Opened"
                    Case 2
                        strNewValue = "Open and Paid"
                    Case 3
                        strNewValue = "Closed"
                    Case 4
                        strNewValue = "Superceded"
                    Case 5
                        strNewValue = "Saved and employee changed"
                    Case 6
                        strNewValue = "Saved and employee pay frequency changed"
                    Case 7
                        strNewValue = "Saved and employee pay parameters changed"
                End Select
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "Last Pay Status", vstrOldValue, strNewValue, gobjGlobalData.CurrentUser.UserName, True)

            Case "SSPAllowed"
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "SSP Allowed", vstrOldValue, vobjEmployee.SSPAllowed, gobjGlobalData.CurrentUser.UserName, False)

            Case "SSPStartDate"
                ' Same sentinel rule as DOB, under the label "SSP Start Date".
                If vobjEmployee.SSPStartDate = #1/1/1800# Then
                    strNewValue = ""
                Else
                    strNewValue = vobjEmployee.SSPStartDate
                End If
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "SSP Start Date", vstrOldValue, strNewValue, gobjGlobalData.CurrentUser.UserName, False)

            Case "SSPQualifyingDays"
                ' Decodes a bit mask into day names, highest bit first. For 62, bit 6 is 0 because
                ' 62 < 64. Then 32, 16, 8, 4 and 2 are each subtracted in turn, leaving 0, so bits
                ' 5 to 1 are set and bit 0 is clear.
                intValue1 = vobjEmployee.SSPQualifyingDays
                For intCnt1 = 6 To 0 Step -1
                    ' 2 ^ intCnt1 is a Double power, and the remainder is converted back to
                    ' Integer on assignment, which is exact for powers up to 64. A negative value
                    ' sets no bits. Any value of 127 or more sets all seven bits, because whatever
                    ' exceeds 127 is never subtracted.
                    If intValue1 >= 2 ^ intCnt1 Then
                        intBit(intCnt1) = 1
                        intValue1 = intValue1 - 2 ^ intCnt1
                    Else
                        intBit(intCnt1) = 0
                    End If
                Next intCnt1

                ' Reset before appending, so the text holds only the days decoded from this mask.
                strNewValue = ""
                ' Days are appended in ascending bit order, Sunday first, each followed by a
                ' space. So 62 gives "Mon Tue Wed Thu Fri " with a trailing space, and 0 gives
                ' empty text.
                For intCnt1 = 0 To 6 Step 1
                    If intBit(intCnt1) = 1 Then
                        Select Case intCnt1
                            Case 0
                                strNewValue = strNewValue & "Sun "
                            Case 1
                                strNewValue = strNewValue & "Mon "
                            Case 2
                                strNewValue = strNewValue & "Tue "
                            Case 3
                                strNewValue = strNewValue & "Wed "
                            Case 4
                                strNewValue = strNewValue & "Thu "
                            Case 5
                                strNewValue = strNewValue & "Fri "
                            Case 6
                                strNewValue = strNewValue & "Sat "

                        End Select
                    End If
                Next intCnt1
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "SSP Qualifying Days", vstrOldValue, strNewValue, gobjGlobalData.CurrentUser.UserName, False)
            Case "HolidayHours"
                ' Holiday figures from here to HolsTaken are passed as is under spelled-out
                ' labels.
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "Holiday Hours", vstrOldValue, vobjEmployee.HolidayHours, gobjGlobalData.CurrentUser.UserName, False)

            Case "HolsAllowance"
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "Holiday Allowance", vstrOldValue, vobjEmployee.HolsAllowance, gobjGlobalData.CurrentUser.UserName, False)

            Case "HolsTaken"
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "Holiday Taken", vstrOldValue, vobjEmployee.HolsTaken, gobjGlobalData.CurrentUser.UserName, False)

            Case "PensWks"
                ' The label differs from the property name: the audit shows "Take additional
                ' pension contributions" for PensWks.
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "Take additional pension contributions", vstrOldValue, vobjEmployee.PensWks, gobjGlobalData.CurrentUser.UserName, False)

            Case "P45GP"
                ' P45GP and P45Tax are passed as is; only the label gains a space.
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "P45 GP", vstrOldValue, vobjEmployee.P45GP, gobjGlobalData.CurrentUser.UserName, False)

            Case "P45Tax"
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "P45 Tax", vstrOldValue, vobjEmployee.P45Tax, gobjGlobalData.CurrentUser.UserName, False)

            Case "Paid"
                ' Paid is passed raw, not turned into text like RecLock, and uses True as the
                ' final argument.
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "Paid", vstrOldValue, vobjEmployee.Paid, gobjGlobalData.CurrentUser.UserName, True)

            Case "IR35"
                ' The label is a question, so the audit row reads as that question answered by the
                ' raw IR35 value.
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "Is IR35 to be applied to employee?", vstrOldValue, vobjEmployee.IR35, gobjGlobalData.CurrentUser.UserName, False)

            Case "Notes"
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "Notes", vstrOldValue, vobjEmployee.Notes, gobjGlobalData.CurrentUser.UserName, False)

            Case "Locked"
                ' The three lock fields are audited separately, one call each, so changing all
                ' three needs three calls.
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "Locked", vstrOldValue, vobjEmployee.Locked, gobjGlobalData.CurrentUser.UserName, True)

            Case "LockedDate"
                ' Same sentinel rule as DOB, under the label "Locked Date".
                If vobjEmployee.LockedDate = #1/1/1800# Then
                    strNewValue = ""
                Else
                    strNewValue = vobjEmployee.LockedDate
                End If
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "Locked Date", vstrOldValue, strNewValue, gobjGlobalData.CurrentUser.UserName, True)

            Case "LockedBy"
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "Locked By", vstrOldValue, vobjEmployee.LockedBy, gobjGlobalData.CurrentUser.UserName, True)

            Case "CreationDate"
                ' CreationDate and ModificationDate are passed with no #1/1/1800# comparison,
                ' unlike LockedDate above.
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "Creation Date", vstrOldValue, vobjEmployee.CreationDate, gobjGlobalData.CurrentUser.UserName, True)

            Case "ModificationDate"
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "Modification Date", vstrOldValue, vobjEmployee.ModificationDate, gobjGlobalData.CurrentUser.UserName, True)

            Case "Salary"
                ' Salary is passed as is; any number formatting comes from the conversion inside
                ' InsertAuditRecord's parameter.
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "Salary", vstrOldValue, vobjEmployee.Salary, gobjGlobalData.CurrentUser.UserName, False)

            Case "BFHolidayCreditsAccrued"
                ' The brought-forward and carried-forward holiday credit cases use the property
                ' name itself as the label, unlike most earlier cases.
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "BFHolidayCreditsAccrued", vstrOldValue, vobjEmployee.BFHolidayCreditsAccrued, gobjGlobalData.CurrentUser.UserName, False)

            Case "BFHolidayCreditsAdjustment"
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "BFHolidayCreditsAdjustment", vstrOldValue, vobjEmployee.BFHolidayCreditsAdjustment, gobjGlobalData.CurrentUser.UserName, False)

            Case "BFHolidayCreditsTaken"
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "BFHolidayCreditsTaken", vstrOldValue, vobjEmployee.BFHolidayCreditsTaken, gobjGlobalData.CurrentUser.UserName, False)

            Case "CFHolidayCreditsAccrued"
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "CFHolidayCreditsAccrued", vstrOldValue, vobjEmployee.CFHolidayCreditsAccrued, gobjGlobalData.CurrentUser.UserName, False)

            Case "CFHolidayCreditsAdjustment"
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "CFHolidayCreditsAdjustment", vstrOldValue, vobjEmployee.CFHolidayCreditsAdjustment, gobjGlobalData.CurrentUser.UserName, False)

            Case "CFHolidayCreditsTaken"
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "CFHolidayCreditsTaken", vstrOldValue, vobjEmployee.CFHolidayCreditsTaken, gobjGlobalData.CurrentUser.UserName, False)

            Case "HolidayGPPer"
                ' This is the last recognised name. Anything after it in the Select is never
                ' reached, and unknown names exit with False.
                InsertEmployeeDetails = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "Holiday Gross Pay Percentage", vstrOldValue, vobjEmployee.HolidayGPPer, gobjGlobalData.CurrentUser.UserName, False)
        End Select

' Normal exit, reached when the Select ends, whether or not a Case matched.
InsertEmployeeDetails_End:
        Exit Function

InsertEmployeeDetails_Err:
        ' The source is replaced with this method's name only when it reads NORSAVEL in any letter
        ' case. Errors from other sources keep their own source, so the caller can still see where
        ' they began.
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modMain.InsertEmployeeDetails"
        ' The error is re-raised to the caller with its original number and description. The
        ' caller therefore receives an error rather than a False return when something fails.
        Err.Raise(Err.Number, Err.Source, Err.Description)
        Resume InsertEmployeeDetails_End

    End Function

End Module
