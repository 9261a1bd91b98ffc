' Writes an audit trail when an employee is inserted or updated. It first writes one header entry
' through InsertAuditRecord, then one detail entry through InsertEmployeeDetails for each field it
' reports. For an update, it reads the stored employee back by its key and compares each property
' of the incoming employee with it, so only fields that differ produce detail entries. For an
' insert, every block runs no matter what the values are. Each detail carries a field label and
' the old value as text, with foreign keys turned into display names through TorteTecSelectEntity
' and numeric codes turned into words. Any run-time error is raised again to the caller.
Option Strict Off
Option Explicit On

Imports VELRERIX
Imports BRASAVEL
Imports NORMEVEX
Imports DORVAVO
Imports TelreNia1718

Imports CrystalDecisions
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.Shared

Partial Module modMain


#Region "AUDIT EMPLOYEE"
    'Create New Audit Records for insert and Updates made to employee
    'One line entry
    'We either do or do not record a change i.e. are there changes between the Old and new and do or do not create a record

    Public Function WriteAuditEmployee(ByVal vobjCompany As VELRERIX.clsCompany, ByVal vobjEmployee As VELRERIX.clsEmployee, ByVal strAuditAction As String, Optional ByVal vlngOldLUBank As Integer = 0) As Boolean
        ' blnOK takes the result of each lookup and insert in turn. It only decides whether the
        ' detail write that follows a lookup goes ahead, and the next call overwrites it, so none
        ' of these results reach the caller.
        Dim blnOK As Boolean
        ' These collections are filled by TorteTecSelectEntity using the old employee's foreign
        ' keys. Each block reads only Item(1) of its collection, so one matching row per key is
        ' expected.
        Dim objBankAccounts As clsBankAccounts
        Dim objCurrentCompany As clsCompanys
        Dim objCurrentDepartment As clsDepartments
        Dim objCurrentDivision As clsDivisions
        Dim objEmployees As clsEmployees
        Dim objCurrentLocation As clsLocations
        Dim curLUBank As clsLUBanks
        Dim curLUPaymentMethod As clsLUPaymentMethods
        Dim curLUPayrollStatus As clsLUPayrollStatuss
        Dim curLUTitle As clsLUTitles
        Dim curLUVPDBName As clsLUVPDBNames
        ' Working copy of the old SSPQualifyingDays value. The decode loop subtracts from it as
        ' each power of two is accounted for.
        Dim lngWorkingDay As Integer
        ' Declared with upper bound 6, so it has seven slots, indexed 0 to 6. The decode sets each
        ' slot to 1 or 0, and the text builder reads slot 0 as Sunday through slot 6 as Saturday.
        Dim lngDayArray(6) As Integer
        Dim lngloop As Integer
        ' Every "before" value comes from this object. On INSERT it stays the newly constructed
        ' clsEmployee, so the recorded values are whatever that object holds when first created.
        ' On UPDATE it is replaced by the stored record.
        Dim OldEmployee As VELRERIX.clsEmployee
        'NB we are only looping through changes from one employee to another so LngTicketnumbers and strINvoice nos and lngEmployee nos are not looped through
        '************************************************************
        'This loops through each changed field in table
        'See testing of this modMainAudit
        '***********************************************************


        Dim STRNEW As String = ""


        ' Any run-time error from here on jumps to ErrorHandler, and the remaining fields are then
        ' not audited. Header or detail rows already written by earlier calls are not undone here.
        On Error GoTo ErrorHandler

        ' Only the exact strings INSERT and UPDATE are audited. Any other action matches no case,
        ' writes nothing and still reaches the Return True below.
        Select Case strAuditAction
            Case "INSERT", "UPDATE"

                ' Constructed for both actions, so that the INSERT path has an object to read
                ' every "old" property from in the field blocks below.
                OldEmployee = New VELRERIX.clsEmployee
                If strAuditAction = "INSERT" Then
                    ' The insert header puts the forename first: forenames F and surname S give
                    ' "*** - New Employee: F S Inserted ***".
                    blnOK = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "*** - New Employee: " & vobjEmployee.Forenames & " " & vobjEmployee.Surname & " Inserted ***", "", "", gobjGlobalData.CurrentUser.UserName, True)

                ElseIf strAuditAction = "UPDATE" Then
                    objEmployees = New clsEmployees
                    ' Reads the stored row with the same key, and Item(1) becomes the
                    ' before-image. This only finds differences while the stored row still holds
                    ' the earlier values; if the new values were already saved, no field would
                    ' compare as changed.
                    blnOK = gobjVELRERIX.TorteTecSelectEntity("Employee", vobjEmployee.PKEmployee, objEmployees)
                    OldEmployee = objEmployees.Item(1)

                    ' The update header puts the surname first, the reverse of the insert header,
                    ' and uses the incoming names rather than the stored ones.
                    blnOK = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "*** - Existing Employee: " & vobjEmployee.Surname & " " & vobjEmployee.Forenames & " Updated ***", "", "", gobjGlobalData.CurrentUser.UserName, True)

                End If

                'If Inserting new employee companyData will already have been input
                'so need to get old company of employee observations as temp data
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.PKEmployee <> OldEmployee.PKEmployee) Then
                    'Insert PK Employee which will be you obs to form link to main audit
                    blnOK = InsertEmployeeDetails("PKCompany", vobjCompany, vobjEmployee, OldEmployee.Surname & " " & OldEmployee.Forenames)
                End If


                ' VB's Or evaluates both sides, so on INSERT the comparison on the right is still
                ' made, but it cannot change the outcome. The company looked up is the old
                ' employee's, so the detail names the company the employee is moving from.
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.FKCompany <> OldEmployee.FKCompany) Then
                    'Create Audit for FKCompanyfield
                    'New data is then put in 

                    objCurrentCompany = New clsCompanys
                    ' If this lookup reports failure, the FKCompany detail is skipped rather than
                    ' written with an empty name.
                    blnOK = gobjVELRERIX.TorteTecSelectEntity("Company", OldEmployee.FKCompany, objCurrentCompany)

                    If blnOK Then

                        'Create Observations only for changes

                        blnOK = InsertEmployeeDetails("FKCompany", vobjCompany, vobjEmployee, objCurrentCompany.Item(1).CompanyName)

                    End If

                End If


                ' DirtyBank is a global flag. When it is set, this block runs on an update even if
                ' FKBankAccount is unchanged, so edits made to the account's own details are still
                ' captured.
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And (vobjEmployee.FKBankAccount <> OldEmployee.FKBankAccount Or gobjGlobalData.DirtyBank = True)) Then


                    objBankAccounts = New clsBankAccounts
                    blnOK = gobjVELRERIX.TorteTecSelectEntity("BankAccount", OldEmployee.FKBankAccount, objBankAccounts)

                    ' Both the account lookup and the bank lookup must succeed before the bank
                    ' detail is written.
                    If blnOK Then
                        ' A non-zero vlngOldLUBank passed by the caller takes precedence over the
                        ' bank key held on the stored account. Zero, the default, falls back to
                        ' the account's FKLUBank.
                        If vlngOldLUBank = 0 Then
                            vlngOldLUBank = objBankAccounts.Item(1).FKLUBank
                        End If

                        curLUBank = New clsLUBanks
                        blnOK = gobjVELRERIX.TorteTecSelectEntity("LUbank", vlngOldLUBank, curLUBank)
                        If blnOK Then
                            ' The old bank is recorded as one space-separated string: the sort
                            ' code from the bank lookup, then BankAccountName, BankAccountNo,
                            ' BSocRollNo and BOBSAutopayNo from the account. An empty part still
                            ' leaves its separating space.
                            blnOK = InsertEmployeeDetails("FKBankAccount", vobjCompany, vobjEmployee, curLUBank.Item(1).BankSortCode & " " & objBankAccounts.Item(1).BankAccountName & " " & objBankAccounts.Item(1).BankAccountNo & " " & objBankAccounts.Item(1).BSocRollNo & " " & objBankAccounts.Item(1).BOBSAutopayNo)
                        End If
                    End If
                End If


                ' Division, department, location, title, payroll status, payment method and VPDB
                ' name all follow the company pattern. Each looks up the old key and writes that
                ' row's display text only if the lookup succeeds.
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.FKDivision <> OldEmployee.FKDivision) Then
                    objCurrentDivision = New clsDivisions
                    blnOK = gobjVELRERIX.TorteTecSelectEntity("Division", OldEmployee.FKDivision, objCurrentDivision)
                    If blnOK Then
                        blnOK = InsertEmployeeDetails("FKDivision", vobjCompany, vobjEmployee, objCurrentDivision.Item(1).DivisionName)
                    End If

                End If


                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.FKDepartment <> OldEmployee.FKDepartment) Then
                    objCurrentDepartment = New clsDepartments
                    blnOK = gobjVELRERIX.TorteTecSelectEntity("Department", OldEmployee.FKDepartment, objCurrentDepartment)
                    If blnOK Then
                        blnOK = InsertEmployeeDetails("FKDepartment", vobjCompany, vobjEmployee, objCurrentDepartment.Item(1).DepartmentName)
                    End If
                End If


                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.FKLocation <> OldEmployee.FKLocation) Then
                    objCurrentLocation = New clsLocations
                    blnOK = gobjVELRERIX.TorteTecSelectEntity("Location", OldEmployee.FKLocation, objCurrentLocation)
                    If blnOK Then
                        blnOK = InsertEmployeeDetails("FKLocation", vobjCompany, vobjEmployee, objCurrentLocation.Item(1).LocationName)
                    End If

                End If

                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.FKLUTitle <> OldEmployee.FKLUTitle) Then
                    curLUTitle = New clsLUTitles
                    blnOK = gobjVELRERIX.TorteTecSelectEntity("LUTitle", OldEmployee.FKLUTitle, curLUTitle)
                    If blnOK Then
                        blnOK = InsertEmployeeDetails("FKLUTitle", vobjCompany, vobjEmployee, curLUTitle.Item(1).Title)
                    End If
                End If

                ' The NI code is written as the raw old key with no lookup, so this detail holds
                ' the key value rather than a description.
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.FKLUNICode <> OldEmployee.FKLUNICode) Then
                    blnOK = InsertEmployeeDetails("FKLUNICode", vobjCompany, vobjEmployee, OldEmployee.FKLUNICode)
                End If


                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.FKLUPayrollStatus <> OldEmployee.FKLUPayrollStatus) Then
                    curLUPayrollStatus = New clsLUPayrollStatuss
                    blnOK = gobjVELRERIX.TorteTecSelectEntity("LUPayrollStatus", OldEmployee.FKLUPayrollStatus, curLUPayrollStatus)
                    If blnOK Then
                        blnOK = InsertEmployeeDetails("FKLUPayrollStatus", vobjCompany, vobjEmployee, curLUPayrollStatus.Item(1).PayrollStatus)
                    End If
                End If


                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.FKLUPaymentMethod <> OldEmployee.FKLUPaymentMethod) Then
                    curLUPaymentMethod = New clsLUPaymentMethods
                    blnOK = gobjVELRERIX.TorteTecSelectEntity("LUPaymentMethod", OldEmployee.FKLUPaymentMethod, curLUPaymentMethod)
                    If blnOK Then
                        blnOK = InsertEmployeeDetails("FKLUPaymentMethod", vobjCompany, vobjEmployee, curLUPaymentMethod.Item(1).PaymentMethod)
                    End If
                End If


                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.FKLUVPDBName <> OldEmployee.FKLUVPDBName) Then
                    curLUVPDBName = New clsLUVPDBNames
                    blnOK = gobjVELRERIX.TorteTecSelectEntity("LUVPDBName", OldEmployee.FKLUVPDBName, curLUVPDBName)
                    If blnOK Then
                        blnOK = InsertEmployeeDetails("FKLUVPDBName", vobjCompany, vobjEmployee, curLUVPDBName.Item(1).VPDBName)
                    End If
                End If


                ' STRNEW is shared by every text-mapped field below and keeps its last value
                ' between blocks. Each block must therefore assign it before calling
                ' InsertEmployeeDetails, and both branches here do.
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.RecLock <> OldEmployee.RecLock) Then

                    If OldEmployee.RecLock = True Then
                        STRNEW = "Record Locked"
                    Else
                        STRNEW = "Record Not Locked"
                    End If

                    blnOK = InsertEmployeeDetails("RecLock", vobjCompany, vobjEmployee, STRNEW)
                End If


                ' Records the old mode as a word, so a change from True to False is stored as
                ' "QPay Mode" and the reverse as "Assistant Mode".
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.QPayMode <> OldEmployee.QPayMode) Then

                    If OldEmployee.QPayMode = True Then
                        STRNEW = "QPay Mode"
                    Else
                        STRNEW = "Assistant Mode"
                    End If

                    blnOK = InsertEmployeeDetails("QPayMode", vobjCompany, vobjEmployee, STRNEW)
                End If


                ' From here, plain fields pass the old property value straight through. Under
                ' Option Strict Off it is converted implicitly wherever the helper's parameter
                ' type differs.
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.StaffNo <> OldEmployee.StaffNo) Then
                    blnOK = InsertEmployeeDetails("StaffNo", vobjCompany, vobjEmployee, OldEmployee.StaffNo)
                End If


                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.NewTaxCode <> OldEmployee.NewTaxCode) Then
                    blnOK = InsertEmployeeDetails("NewTaxCode", vobjCompany, vobjEmployee, OldEmployee.NewTaxCode)
                End If

                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.NewTaxCodeEffectiveDate <> OldEmployee.NewTaxCodeEffectiveDate) Then
                    blnOK = InsertEmployeeDetails("NewTaxCodeEffectiveDate", vobjCompany, vobjEmployee, OldEmployee.NewTaxCodeEffectiveDate)
                End If

                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.CostCode <> OldEmployee.CostCode) Then
                    blnOK = InsertEmployeeDetails("CostCode", vobjCompany, vobjEmployee, OldEmployee.CostCode)
                End If


                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.Surname <> OldEmployee.Surname) Then
                    ' A surname change shows up twice: the update header names the employee with
                    ' the new values, while this detail keeps the old surname.
                    blnOK = InsertEmployeeDetails("Surname", vobjCompany, vobjEmployee, OldEmployee.Surname)
                End If


                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.Forenames <> OldEmployee.Forenames) Then
                    blnOK = InsertEmployeeDetails("Forenames", vobjCompany, vobjEmployee, OldEmployee.Forenames)
                End If

                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.Salutation <> OldEmployee.Salutation) Then
                    blnOK = InsertEmployeeDetails("Salutation", vobjCompany, vobjEmployee, OldEmployee.Salutation)
                End If

                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.Gender <> OldEmployee.Gender) Then
                    ' Only 0 maps to Male. Every other stored value, not just 1, is written as
                    ' Female.
                    If OldEmployee.Gender = 0 Then
                        STRNEW = "Male"
                    Else
                        STRNEW = "Female"
                    End If
                    blnOK = InsertEmployeeDetails("Gender", vobjCompany, vobjEmployee, STRNEW)
                End If

                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.EmailAddress <> OldEmployee.EmailAddress) Then
                    blnOK = InsertEmployeeDetails("EmailAddress", vobjCompany, vobjEmployee, OldEmployee.EmailAddress)
                End If

                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.Address1 <> OldEmployee.Address1) Then
                    blnOK = InsertEmployeeDetails("Address1", vobjCompany, vobjEmployee, OldEmployee.Address1)
                End If

                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.Address2 <> OldEmployee.Address2) Then
                    blnOK = InsertEmployeeDetails("Address2", vobjCompany, vobjEmployee, OldEmployee.Address2)
                End If

                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.Address3 <> OldEmployee.Address3) Then
                    blnOK = InsertEmployeeDetails("Address3", vobjCompany, vobjEmployee, OldEmployee.Address3)
                End If
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.Address4 <> OldEmployee.Address4) Then
                    blnOK = InsertEmployeeDetails("Address4", vobjCompany, vobjEmployee, OldEmployee.Address4)
                End If
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.Postcode <> OldEmployee.Postcode) Then
                    blnOK = InsertEmployeeDetails("PostCode", vobjCompany, vobjEmployee, OldEmployee.Postcode)
                End If

                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.PhoneNumber <> OldEmployee.PhoneNumber) Then
                    blnOK = InsertEmployeeDetails("PhoneNumber", vobjCompany, vobjEmployee, OldEmployee.PhoneNumber)
                End If


                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.MaritalStatus <> OldEmployee.MaritalStatus) Then
                    ' The checks are four independent Ifs on distinct codes, so their order does
                    ' not matter and at most one of them assigns STRNEW.
                    If OldEmployee.MaritalStatus = 3 Then STRNEW = "Divorced"
                    If OldEmployee.MaritalStatus = 1 Then STRNEW = "Married"
                    If OldEmployee.MaritalStatus = 0 Then STRNEW = "Single"
                    If OldEmployee.MaritalStatus = 2 Then STRNEW = "Widowed"
                    blnOK = InsertEmployeeDetails("MaritalStatus", vobjCompany, vobjEmployee, STRNEW)
                End If


                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.DOB <> OldEmployee.DOB) Then
                    ' #1/1/1800# is treated as no date and recorded as an empty string. Any other
                    ' date is turned into text by implicit conversion, so it follows the current
                    ' culture's short date format and leaves out a midnight time.
                    If OldEmployee.DOB = #1/1/1800# Then
                        STRNEW = ""
                    Else
                        STRNEW = OldEmployee.DOB
                    End If
                    blnOK = InsertEmployeeDetails("DOB", vobjCompany, vobjEmployee, STRNEW)
                End If


                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.JoinDate <> OldEmployee.JoinDate) Then
                    ' JoinDate, LeaveDate, DirectorDate and SSPStartDate use the same 1800 test as
                    ' DOB, each assigning STRNEW in both branches.
                    If OldEmployee.JoinDate = #1/1/1800# Then
                        STRNEW = ""
                    Else
                        STRNEW = OldEmployee.JoinDate
                    End If
                    blnOK = InsertEmployeeDetails("JoinDate", vobjCompany, vobjEmployee, STRNEW)
                End If

                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.LeaveDate <> OldEmployee.LeaveDate) Then
                    If OldEmployee.LeaveDate = #1/1/1800# Then
                        STRNEW = ""
                    Else
                        STRNEW = OldEmployee.LeaveDate
                    End If
                    blnOK = InsertEmployeeDetails("LeaveDate", vobjCompany, vobjEmployee, STRNEW)
                End If


                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.Director <> OldEmployee.Director) Then
                    ' Director is passed as its old value with no word mapping, unlike RecLock and
                    ' QPayMode, so its text depends on the implicit conversion in the call.
                    blnOK = InsertEmployeeDetails("Director", vobjCompany, vobjEmployee, OldEmployee.Director)
                End If

                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.DirectorDate <> OldEmployee.DirectorDate) Then
                    If OldEmployee.DirectorDate = #1/1/1800# Then
                        STRNEW = ""
                    Else
                        STRNEW = OldEmployee.DirectorDate
                    End If
                    blnOK = InsertEmployeeDetails("DirectorDate", vobjCompany, vobjEmployee, STRNEW)
                End If

                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.ApplyDirectorNIRules <> OldEmployee.ApplyDirectorNIRules) Then
                    blnOK = InsertEmployeeDetails("ApplyDirectorNIRules", vobjCompany, vobjEmployee, OldEmployee.ApplyDirectorNIRules)
                End If


                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.ClearDirectorBFNI <> OldEmployee.ClearDirectorBFNI) Then
                    blnOK = InsertEmployeeDetails("ClearDirectorBFNI", vobjCompany, vobjEmployee, OldEmployee.ClearDirectorBFNI)
                End If


                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.CurTaxCode <> OldEmployee.CurTaxCode) Then
                    blnOK = InsertEmployeeDetails("CurTaxCode", vobjCompany, vobjEmployee, OldEmployee.CurTaxCode)
                End If

                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.CumulativeTaxBasis <> OldEmployee.CumulativeTaxBasis) Then
                    blnOK = InsertEmployeeDetails("CumulativeTaxBasis", vobjCompany, vobjEmployee, OldEmployee.CumulativeTaxBasis)
                End If


                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.CalculationType <> OldEmployee.CalculationType) Then
                    ' The old code is written as a name rather than a number. The ElseIf chain has
                    ' branches for codes 0 to 3 only.
                    If OldEmployee.CalculationType = 0 Then
                        STRNEW = "Gross to Net"
                    ElseIf OldEmployee.CalculationType = 1 Then
                        STRNEW = "Net to Gross"
                    ElseIf OldEmployee.CalculationType = 2 Then
                        STRNEW = "Umbrella"
                    ElseIf OldEmployee.CalculationType = 3 Then
                        STRNEW = "P45 Check"
                    End If
                    blnOK = InsertEmployeeDetails("CalculationType", vobjCompany, vobjEmployee, STRNEW)
                End If


                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.NINumber <> OldEmployee.NINumber) Then
                    blnOK = InsertEmployeeDetails("NINumber", vobjCompany, vobjEmployee, OldEmployee.NINumber)
                End If

                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.NIHoliday <> OldEmployee.NIHoliday) Then
                    blnOK = InsertEmployeeDetails("NIHoliday", vobjCompany, vobjEmployee, OldEmployee.NIHoliday)
                End If

                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.NICodeChanged <> OldEmployee.NICodeChanged) Then
                    blnOK = InsertEmployeeDetails("NICodeChanged", vobjCompany, vobjEmployee, OldEmployee.NICodeChanged)
                End If


                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.ProRataFirstPayment <> OldEmployee.ProRataFirstPayment) Then
                    blnOK = InsertEmployeeDetails("ProrataFirstPayment", vobjCompany, vobjEmployee, OldEmployee.ProRataFirstPayment)
                End If


                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.ProRataCalculationType <> OldEmployee.ProRataCalculationType) Then
                    blnOK = InsertEmployeeDetails("ProrataCalculationType", vobjCompany, vobjEmployee, OldEmployee.ProRataCalculationType)
                End If


                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.ProRataDaysWorked <> OldEmployee.ProRataDaysWorked) Then
                    blnOK = InsertEmployeeDetails("ProrataDaysWorked", vobjCompany, vobjEmployee, OldEmployee.ProRataDaysWorked)
                End If


                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.PayRate <> OldEmployee.PayRate) Then
                    ' Numeric pay figures are compared exactly, so any difference at all produces
                    ' a detail holding the previous figure.
                    blnOK = InsertEmployeeDetails("PayRate", vobjCompany, vobjEmployee, OldEmployee.PayRate)
                End If


                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.Salary <> OldEmployee.Salary) Then
                    blnOK = InsertEmployeeDetails("Salary", vobjCompany, vobjEmployee, OldEmployee.Salary)
                End If


                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.Salaried <> OldEmployee.Salaried) Then
                    blnOK = InsertEmployeeDetails("Salaried", vobjCompany, vobjEmployee, OldEmployee.Salaried)
                End If


                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.PayDate <> OldEmployee.PayDate) Then
                    blnOK = InsertEmployeeDetails("PayDate", vobjCompany, vobjEmployee, OldEmployee.PayDate)
                End If

                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.StdHours <> OldEmployee.StdHours) Then
                    blnOK = InsertEmployeeDetails("StdHours", vobjCompany, vobjEmployee, OldEmployee.StdHours)
                End If


                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.PayOvertime <> OldEmployee.PayOvertime) Then
                    blnOK = InsertEmployeeDetails("PayOvertime", vobjCompany, vobjEmployee, OldEmployee.PayOvertime)
                End If


                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.StudentLoan <> OldEmployee.StudentLoan) Then
                    blnOK = InsertEmployeeDetails("StudentLoan", vobjCompany, vobjEmployee, OldEmployee.StudentLoan)
                End If


                ' Unlike the blocks that test for #1/1/1800#, StudentLoanStartDate, LockedDate,
                ' CreationDate and ModificationDate are passed unchanged, so a sentinel date would
                ' be recorded as a date.
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.StudentLoanStartDate <> OldEmployee.StudentLoanStartDate) Then
                    blnOK = InsertEmployeeDetails("StudentLoanStartDate", vobjCompany, vobjEmployee, OldEmployee.StudentLoanStartDate)
                End If

                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.CurTaxPeriodWM <> OldEmployee.CurTaxPeriodWM) Then
                    blnOK = InsertEmployeeDetails("CurTaxPeriodWM", vobjCompany, vobjEmployee, OldEmployee.CurTaxPeriodWM)
                End If

                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.CurTaxAtWM <> OldEmployee.CurTaxAtWM) Then
                    blnOK = InsertEmployeeDetails("CurTaxAtWM", vobjCompany, vobjEmployee, OldEmployee.CurTaxAtWM)
                End If

                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.LastPayWM <> OldEmployee.LastPayWM) Then
                    blnOK = InsertEmployeeDetails("LastPayWM", vobjCompany, vobjEmployee, OldEmployee.LastPayWM)
                End If

                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.LastTaxWM <> OldEmployee.LastTaxWM) Then
                    blnOK = InsertEmployeeDetails("LastTaxWM", vobjCompany, vobjEmployee, OldEmployee.LastTaxWM)
                End If

                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.LastPayStatus <> OldEmployee.LastPayStatus) Then
                    ' Unlike the marital status and calculation type mappings, this Select has a
                    ' Case Else, so a status outside 1 to 7, such as 0, is recorded as an empty
                    ' string.
                    Select Case OldEmployee.LastPayStatus
                        Case 1 : STRNEW = "Opened"
                        Case 2 : STRNEW = "Open and Paid"
                        Case 3 : STRNEW = "Closed"
                        Case 4 : STRNEW = "Superceded"
                        Case 5 : STRNEW = "Saved and employee changed"
                        Case 6 : STRNEW = "Saved and employee pay frequency changed"
                        Case 7 : STRNEW = "Saved and employee pay parameters changed"
                        Case Else : STRNEW = ""
                    End Select

                    blnOK = InsertEmployeeDetails("LastPayStatus", vobjCompany, vobjEmployee, STRNEW)
                End If

                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.SSPAllowed <> OldEmployee.SSPAllowed) Then
                    blnOK = InsertEmployeeDetails("SSPAllowed", vobjCompany, vobjEmployee, OldEmployee.SSPAllowed)
                End If


                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.SSPStartDate <> OldEmployee.SSPStartDate) Then
                    If OldEmployee.SSPStartDate = #1/1/1800# Then
                        STRNEW = ""
                    Else
                        STRNEW = OldEmployee.SSPStartDate
                    End If
                    blnOK = InsertEmployeeDetails("SSPStartDate", vobjCompany, vobjEmployee, STRNEW)
                End If


                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.SSPQualifyingDays <> OldEmployee.SSPQualifyingDays) Then
                    ' The old value is read as seven flags: bit 0 for Sunday up to bit 6 for
                    ' Saturday.
                    lngWorkingDay = OldEmployee.SSPQualifyingDays

                    ' Greedy decode from the highest bit: each power of two from 64 down to 1 is
                    ' subtracted when it fits. For 34, 64 does not fit; 32 fits, leaving 2; 16, 8
                    ' and 4 do not fit; 2 fits, leaving 0; 1 does not fit. That sets slots 5 and
                    ' 1.
                    For lngloop = 6 To 0 Step -1
                        ' 2 ^ lngloop is a Double. Under Option Strict Off the subtraction result
                        ' is narrowed back into the Integer implicitly, which is exact for these
                        ' small powers.
                        If lngWorkingDay >= 2 ^ lngloop Then
                            lngDayArray(lngloop) = 1
                            lngWorkingDay = lngWorkingDay - (2 ^ lngloop)
                        Else : lngDayArray(lngloop) = 0
                        End If
                    Next lngloop

                    ' Cleared before building, because STRNEW still holds the text of the previous
                    ' mapped field.
                    STRNEW = ""

                    ' Days are appended Sunday first, each followed by a space, so 34 gives "Mon
                    ' Fri " and 0 gives an empty string.
                    For lngloop = 0 To 6
                        If lngDayArray(lngloop) = 1 Then
                            Select Case lngloop
                                Case 0 : STRNEW = STRNEW & "Sun "
                                Case 1 : STRNEW = STRNEW & "Mon "
                                Case 2 : STRNEW = STRNEW & "Tue "
                                Case 3 : STRNEW = STRNEW & "Wed "
                                Case 4 : STRNEW = STRNEW & "Thu "
                                Case 5 : STRNEW = STRNEW & "Fri "
                                Case 6 : STRNEW = STRNEW & "Sat "

                            End Select
                        End If


                    Next lngloop

                    ' The decoded day list, not the number, is what the detail stores.
                    blnOK = InsertEmployeeDetails("SSPQualifyingDays", vobjCompany, vobjEmployee, STRNEW)
                End If


                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.HolidayHours <> OldEmployee.HolidayHours) Then
                    blnOK = InsertEmployeeDetails("HolidayHours", vobjCompany, vobjEmployee, OldEmployee.HolidayHours)
                End If

                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.HolsAllowance <> OldEmployee.HolsAllowance) Then
                    blnOK = InsertEmployeeDetails("HolsAllowance", vobjCompany, vobjEmployee, OldEmployee.HolsAllowance)
                End If

                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.HolsTaken <> OldEmployee.HolsTaken) Then
                    blnOK = InsertEmployeeDetails("HolsTaken", vobjCompany, vobjEmployee, OldEmployee.HolsTaken)
                End If


                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.PensWks <> OldEmployee.PensWks) Then
                    blnOK = InsertEmployeeDetails("PensWks", vobjCompany, vobjEmployee, OldEmployee.PensWks)
                End If

                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.P45GP <> OldEmployee.P45GP) Then
                    blnOK = InsertEmployeeDetails("P45GP", vobjCompany, vobjEmployee, OldEmployee.P45GP)
                End If

                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.P45Tax <> OldEmployee.P45Tax) Then
                    blnOK = InsertEmployeeDetails("P45Tax", vobjCompany, vobjEmployee, OldEmployee.P45Tax)
                End If

                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.Paid <> OldEmployee.Paid) Then
                    blnOK = InsertEmployeeDetails("Paid", vobjCompany, vobjEmployee, OldEmployee.Paid)
                End If
                'IR35 Test added to Gold 1314 data Update Release 1

                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.IR35 <> OldEmployee.IR35) Then
                    ' The label here is a question rather than the property name, so anything
                    ' matching audit details by field name must use this exact text for IR35.
                    blnOK = InsertEmployeeDetails("Is IR35 to be applied to employee?", vobjCompany, vobjEmployee, OldEmployee.IR35)
                End If

                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.Notes <> OldEmployee.Notes) Then
                    blnOK = InsertEmployeeDetails("Notes", vobjCompany, vobjEmployee, OldEmployee.Notes)
                End If
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.Locked <> OldEmployee.Locked) Then
                    blnOK = InsertEmployeeDetails("Locked", vobjCompany, vobjEmployee, OldEmployee.Locked)
                End If


                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.LockedDate <> OldEmployee.LockedDate) Then
                    blnOK = InsertEmployeeDetails("LockedDate", vobjCompany, vobjEmployee, OldEmployee.LockedDate)
                End If

                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.LockedBy <> OldEmployee.LockedBy) Then
                    blnOK = InsertEmployeeDetails("LockedBy", vobjCompany, vobjEmployee, OldEmployee.LockedBy)
                End If


                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.CreationDate <> OldEmployee.CreationDate) Then
                    ' Labels do not always match the property casing (Creationdate,
                    ' Modificationdate, PostCode, ProrataFirstPayment), so copy them exactly when
                    ' matching audit rows against these calls.
                    blnOK = InsertEmployeeDetails("Creationdate", vobjCompany, vobjEmployee, OldEmployee.CreationDate)
                End If


                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.ModificationDate <> OldEmployee.ModificationDate) Then
                    blnOK = InsertEmployeeDetails("Modificationdate", vobjCompany, vobjEmployee, OldEmployee.ModificationDate)
                End If

                'Holiday part 2
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.BFHolidayCreditsAccrued <> OldEmployee.BFHolidayCreditsAccrued) Then
                    ' The brought-forward and carried-forward holiday credit fields are compared
                    ' and recorded one by one, like the plain fields above.
                    blnOK = InsertEmployeeDetails("BFHolidayCreditsAccrued", vobjCompany, vobjEmployee, OldEmployee.BFHolidayCreditsAccrued)
                End If

                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.BFHolidayCreditsAdjustment <> OldEmployee.BFHolidayCreditsAdjustment) Then
                    blnOK = InsertEmployeeDetails("BFHolidayCreditsAdjustment", vobjCompany, vobjEmployee, OldEmployee.BFHolidayCreditsAdjustment)
                End If

                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.BFHolidayCreditsTaken <> OldEmployee.BFHolidayCreditsTaken) Then
                    blnOK = InsertEmployeeDetails("BFHolidayCreditsTaken", vobjCompany, vobjEmployee, OldEmployee.BFHolidayCreditsTaken)
                End If

                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.CFHolidayCreditsAccrued <> OldEmployee.CFHolidayCreditsAccrued) Then
                    blnOK = InsertEmployeeDetails("CFHolidayCreditsAccrued", vobjCompany, vobjEmployee, OldEmployee.CFHolidayCreditsAccrued)
                End If

                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.CFHolidayCreditsAdjustment <> OldEmployee.CFHolidayCreditsAdjustment) Then
                    blnOK = InsertEmployeeDetails("CFHolidayCreditsAdjustment", vobjCompany, vobjEmployee, OldEmployee.CFHolidayCreditsAdjustment)
                End If

                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.CFHolidayCreditsTaken <> OldEmployee.CFHolidayCreditsTaken) Then
                    blnOK = InsertEmployeeDetails("CFHolidayCreditsTaken", vobjCompany, vobjEmployee, OldEmployee.CFHolidayCreditsTaken)
                End If
                'Holiday part 3
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjEmployee.HolidayGPPer <> OldEmployee.HolidayGPPer) Then
                    ' This is the last field checked. Control then falls out of the Select and
                    ' reaches the Return below.
                    blnOK = InsertEmployeeDetails("Holiday Gross Pay Percentage", vobjCompany, vobjEmployee, OldEmployee.HolidayGPPer)
                End If

        End Select

        ' The function returns True whenever no error was raised. ErrorHandler sits after this
        ' Return, so it runs only when On Error jumps to it.
        Return True

ErrorHandler:

        ' Errors raised under the source "NORSAVEL" are renamed to this method so the caller can
        ' see where they happened. Errors from other sources keep their own source.
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modMain.WriteAuditEmployee"
        ' Err.Raise rethrows the error with its original number and description, so the caller
        ' sees an exception rather than a False result.
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function


#End Region

End Module
