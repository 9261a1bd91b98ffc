' Writes an employee's related records through gobjVELRERIX and drives the save of an existing
' employee. Each insert helper takes an employee key and stamps it as the foreign key, either on
' each pending item in one of the form's collections or on one object built from the form's
' controls. It then calls TorteTecInsertEntity, and most helpers write an audit entry after each
' insert. UpdateData audits a pay frequency change, then runs the bank account, employee, pay,
' department costing and previous employment updates in a fixed chain, and only when all of them
' succeed does it run the delete and update routines for the child collections. It then unlocks
' the employee record whether or not the save succeeded, unless an error is raised first.
Imports System.IO
Imports NORSAVEL.modDeclarations
Imports NORSAVEL.modGeneric
Imports VELRERIX.clsQTACBL

Partial Friend Class frmEmployeeChanges
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Inserts every deduction held in mcolEmployeeDeductions for the given employee. It returns
	''' True when every insert succeeded, and also when the collection is empty.
	''' </summary>
	Private Function InsertEmployeeDeductions(ByVal vlngFKEmployee As Integer) As Boolean

        On Error GoTo ErrLabel

        Dim objTALMEVIKErrors As VELRERIX.clsTALMEVIKErrors
        Dim objEmpAddDeduction As VELRERIX.clsEmployeeAdditionDeduction
        Dim blnOk As Boolean
		
        blnOk = True
        For Each objEmpAddDeduction In mcolEmployeeDeductions.CollectionObj
            With objEmpAddDeduction
                ' Every deduction gets the employee key passed in, and the bank account and
                ' payment method currently held in gobjGlobalData, overwriting whatever values the
                ' item had before.
                .FKEmployee = vlngFKEmployee
                .FKBankAccount = gobjGlobalData.FKBankAccount
                .FKLUPaymentMethod = gobjGlobalData.FKLUPaymentMethod

                If True Then
                    ' Every insert in this file passes -1 as the last argument. The Boolean that
                    ' TorteTecInsertEntity returns is the only success signal used by the check
                    ' after the With block.
                    blnOk = gobjVELRERIX.TorteTecInsertEntity("EmployeeAdditiondeduction", objEmpAddDeduction, CLng(-1))
                    WriteAuditDeduction(gobjGlobalData.CurrentCompany, mobjEmployee, objEmpAddDeduction, "INSERT")
                Else
                    blnOk = False
                End If
            End With

            ' The loop stops at the first failed insert, and items already inserted stay. The
            ' audit above is written before blnOk is checked, so a failed insert is still audited.
            ' An empty collection returns True, since nothing failed.
            If blnOk = False Then
                Exit For
            End If
        Next

        objEmpAddDeduction = Nothing
        objTALMEVIKErrors = Nothing
        InsertEmployeeDeductions = blnOk
        Exit Function

' Any runtime error in the method lands here and is re-raised with the same number and
' description. A source equal to NORSAVEL, compared without regard to case, is replaced with the
' method's qualified name. Any other source, such as one set by the data layer, passes through
' unchanged.
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.InsertEmployeeDeductions"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
	End Function
	
	''' <summary>
	''' Builds one previous employment record from the prior-employer and P45 controls and inserts
	''' it, but only when DirtyPrevEmp is set. Otherwise it returns True without touching the
	''' database. DirtyPrevEmp is cleared after the insert attempt whatever its result, so a second
	''' call inserts nothing until the flag is set again.
	''' </summary>
	Private Function InsertPreviousEmployment(ByVal vlngFKEmployee As Integer) As Boolean

        On Error GoTo ErrLabel

        Dim objPreviousEmployment As VELRERIX.clsPreviousEmployment
        Dim blnOk As Boolean
		
		If DirtyPrevEmp = True Then
            objPreviousEmployment = New VELRERIX.clsPreviousEmployment
            With objPreviousEmployment
                .FKEmployee = CInt(vlngFKEmployee)
                .TaxCode = Me.txtPrevTaxCode.Text

                ' A checked chkWM1 stores CumulativeTaxBasis as False, so the stored flag is
                ' always the inverse of the check state.
                If chkWM1.CheckState = System.Windows.Forms.CheckState.Checked Then
                    .CumulativeTaxBasis = False
                Else
                    .CumulativeTaxBasis = True
                End If
                
                ' A mask equal to DateEmpty() is stored as DateNotDefined(), so CDate is only
                ' reached when a date has actually been typed.
                If mecPrevLeaveDate.Text = DateEmpty() Then
                    .DateLeft = DateNotDefined()
                Else
                    .DateLeft = CDate(mecPrevLeaveDate.Text)
                End If
                
                If chkPrevSLoan.CheckState = System.Windows.Forms.CheckState.Checked Then
                    .StudentLoan = True
                Else
                    .StudentLoan = False
                End If
                
                If chkNoPayUntilApril.CheckState = System.Windows.Forms.CheckState.Checked Then
                    .NoPayUntilApril = True
                Else
                    .NoPayUntilApril = False
                End If
				
                Dim objDataItem As DataItem
                'get the PK of the selected tax district
                objDataItem = CType(cboTaxDistrict.Items(cboTaxDistrict.SelectedIndex), DataItem)
                .FKTaxDistrict = CInt(objDataItem.ID)
                
                .TaxRef = Me.txtPrevPAYERef.Text

                If cboLastPayPeriod.SelectedIndex = -1 Then
                    .LastPayPeriod = CInt(cboLastPayPeriod.Text)
                Else
                    .LastPayPeriod = CInt(cboLastPayPeriod.Text)
                End If
                
                ' Weekly is stored as True only when the combo text is exactly Weekly. Any other
                ' text, including empty text, stores False.
                If cboWeeklyMonthly.Text = "Weekly" Then
                    .Weekly = True
                Else
                    .Weekly = False
                End If

                ' Both tax figures depend on the P45 tax paid box. When that box is empty, P11Tax
                ' is zeroed as well, even if txtP11Tax holds a value. Non-empty values pass
                ' through FormatString with the currency format before CDbl.
                If txtP45TaxPaid.Text = "" Then
                    .P11Tax = 0
                    .P45Tax = 0
                Else
                    .P11Tax = CDbl(FormatString(txtP11Tax.Text, mstr_CURRENCY_FORMAT))
                    .P45Tax = CDbl(FormatString(txtP45TaxPaid.Text, mstr_CURRENCY_FORMAT))
                End If

                ' A positive CalculatedTax overrides P11Tax taken from the text boxes, while zero
                ' or a negative value leaves it alone. Example: with a P45 box of 120.00, a P11
                ' box of 80.00 and a CalculatedTax of 95.5, P11Tax comes from 95.5 instead of 80,
                ' and P45Tax stays 120.
                If CalculatedTax > 0 Then
                    .P11Tax = CDbl(FormatString(CStr(CalculatedTax), mstr_CURRENCY_FORMAT))
                End If

                If txtP45GrossPay.Text = "" Then
                    .P45GP = 0
                Else
                    .P45GP = CDbl(FormatString(txtP45GrossPay.Text, mstr_CURRENCY_FORMAT))
                End If

                If True Then
                    blnOk = gobjVELRERIX.TorteTecInsertEntity("PreviousEmployment", objPreviousEmployment, CLng(-1))
                    DirtyPrevEmp = False
                Else
                    blnOk = False
                End If
            End With
		Else
			blnOk = True
		End If
		
        objPreviousEmployment = Nothing
		InsertPreviousEmployment = blnOk
        Exit Function

' Same re-raise pattern as the handler in InsertEmployeeDeductions, tagged with this method's
' name.
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.InsertPreviousEmployment"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
	End Function
	
	
	' Function to insert new record for the employee department costings
	Private Function InsertDepartmentCosting(ByVal vlngFKEmployee As Integer) As Boolean

        On Error GoTo ErrLabel

        Dim colDepartmentCostings As New VELRERIX.clsDepartmentCostings
        Dim objDataItem As DataItem
		
		Dim lngFKDepartment As Integer
		
        ' The select fills colDepartmentCostings with the employee's existing costing rows and
        ' stores its result as the return value. Every path below then assigns the return value
        ' again, so only the five inserts decide what the caller sees.
        InsertDepartmentCosting = gobjVELRERIX.TorteTecSelectEntityByFK("DepartmentCosting", "Employee", vlngFKEmployee, colDepartmentCostings, "")

        'the first costting is required so get the key from this
        'required so that the record can be amended
        'get the PK of the selected pay frequency

        objDataItem = CType(cboDepartmentCosting1.Items(cboDepartmentCosting1.SelectedIndex), DataItem)
        ' This department key comes from the first costing combo and is passed as the last
        ' argument to all five InsertDeptCostingRecord calls. The second argument comes from each
        ' row's own combo.
        lngFKDepartment = CInt(objDataItem.ID)

        objDataItem = CType(cboDepartmentCosting1.Items(cboDepartmentCosting1.SelectedIndex), DataItem)

        ' The five costing rows are inserted in order, with the row number 1 to 5 as the fourth
        ' argument. The nested Ifs stop at the first failure and return False, and rows already
        ' inserted are left in place. Each combo needs a selection and each amount box needs text
        ' that CDbl can parse, or the handler re-raises.
        If InsertDeptCostingRecord(vlngFKEmployee, CInt(objDataItem.ID), CDbl(Me.txtDeptCosting1.Text), 1, lngFKDepartment) = True Then

            objDataItem = CType(cboDepartmentCosting2.Items(cboDepartmentCosting2.SelectedIndex), DataItem)

            If InsertDeptCostingRecord(vlngFKEmployee, CInt(objDataItem.ID), CDbl(Me.txtDeptCosting2.Text), 2, lngFKDepartment) = True Then

                objDataItem = CType(cboDepartmentCosting3.Items(cboDepartmentCosting3.SelectedIndex), DataItem)

                If InsertDeptCostingRecord(vlngFKEmployee, CInt(objDataItem.ID), CDbl(Me.txtDeptCosting3.Text), 3, lngFKDepartment) = True Then

                    objDataItem = CType(cboDepartmentCosting4.Items(cboDepartmentCosting4.SelectedIndex), DataItem)

                    If InsertDeptCostingRecord(vlngFKEmployee, CInt(objDataItem.ID), CDbl(Me.txtDeptCosting4.Text), 4, lngFKDepartment) = True Then

                        objDataItem = CType(cboDepartmentCosting5.Items(cboDepartmentCosting5.SelectedIndex), DataItem)

                        If InsertDeptCostingRecord(vlngFKEmployee, CInt(objDataItem.ID), CDbl(Me.txtDeptCosting5.Text), 5, lngFKDepartment) = True Then

                            InsertDepartmentCosting = True
                        Else
                            InsertDepartmentCosting = False
                        End If

                    Else
                        InsertDepartmentCosting = False
                    End If
                Else
                    InsertDepartmentCosting = False
                End If
            Else
                InsertDepartmentCosting = False
            End If
        Else
            ' This branch runs when the first costing record fails to insert.
            InsertDepartmentCosting = False
        End If

        Exit Function

' Same re-raise pattern, tagged with this method's name.
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.InsertDepartmentCosting"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
	End Function
	
	''' <summary>
	''' Follows the same loop as InsertEmployeeDeductions but stamps only the employee key. The loop
	''' stops at the first failed insert, and the AEO audit is written right after each insert
	''' attempt, before its result is checked.
	''' </summary>
	Private Function InsertEmployeeAEOs(ByVal vlngFKEmployee As Integer) As Boolean

        On Error GoTo ErrLabel

        Dim objTALMEVIKErrors As VELRERIX.clsTALMEVIKErrors
        Dim objEmpAEO As VELRERIX.clsEmployeeAEO
        Dim blnOk As Boolean

        For Each objEmpAEO In mcolEmployeeAEOs.CollectionObj
            With objEmpAEO
                .FKEmployee = vlngFKEmployee

                If True Then
                    blnOk = gobjVELRERIX.TorteTecInsertEntity("EmployeeAEO", objEmpAEO, CLng(-1))
                    WriteAuditAEO(gobjGlobalData.CurrentCompany, mobjEmployee, objEmpAEO, "INSERT")
                Else
                    blnOk = False
                End If
            End With
            If blnOk = False Then
                Exit For
            End If
        Next

        objEmpAEO = Nothing
        objTALMEVIKErrors = Nothing
        InsertEmployeeAEOs = blnOk
        Exit Function

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.InsertEmployeeAEOs"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
	End Function
	
	''' <summary>
	''' Inserts each pending tax credit for the employee and stops at the first failed insert. The
	''' audit call here takes the action text before the object, unlike the other audit helpers in
	''' this file.
	''' </summary>
	Private Function InsertTaxCredits(ByVal vlngFKEmployee As Integer) As Boolean

        On Error GoTo ErrLabel

        Dim objTALMEVIKErrors As VELRERIX.clsTALMEVIKErrors
        Dim objEmployeeTaxCredit As VELRERIX.clsTaxCredit
        Dim blnOk As Boolean

        For Each objEmployeeTaxCredit In mcolTaxCredits.CollectionObj
            With objEmployeeTaxCredit
                .FKEmployee = vlngFKEmployee
                If True Then
                    blnOk = gobjVELRERIX.TorteTecInsertEntity("TaxCredit", objEmployeeTaxCredit, CLng(-1))
                    WriteAuditTaxCredit(gobjGlobalData.CurrentCompany, mobjEmployee, "INSERT", objEmployeeTaxCredit)
                Else
                    blnOk = False
                End If
            End With

            If blnOk = False Then
                Exit For
            End If
        Next

        objEmployeeTaxCredit = Nothing
        objTALMEVIKErrors = Nothing
        InsertTaxCredits = blnOk
        Exit Function

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.InsertTaxCredits"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
	End Function
	
	''' <summary>
	''' Inserts only the funds flagged AEPension from mcolEmployeePensionFunds.
	''' InsertEmployeePensionFunds reads the same collection and takes the funds not flagged, so
	''' each fund is picked up by exactly one of the two. The employee key is stamped on every fund,
	''' AE or not. A fund with FKPensionFund of -1 is not inserted and counts as success. The loop
	''' does not stop early, and the returned value is the one set while processing the last item.
	''' </summary>
	Private Function InsertEmployeeAEPensionFunds(ByVal vlngFKEmployee As Integer) As Boolean

        On Error GoTo ErrLabel

        Dim objTALMEVIKErrors As VELRERIX.clsTALMEVIKErrors
        Dim objEmpPensionFund As VELRERIX.clsEmployeePensionFund
        Dim blnOk As Boolean
        Dim blnOk2 As Boolean

        For Each objEmpPensionFund In mcolEmployeePensionFunds.CollectionObj
            With objEmpPensionFund
                .FKEmployee = CLng(vlngFKEmployee)
                blnOk = True

                If blnOk = True And objEmpPensionFund.AEPension = True Then
                    If Not .FKPensionFund = -1 Then
                        ' The pension audit is written after each insert attempt, whatever the
                        ' insert returned.
                        blnOk2 = gobjVELRERIX.TorteTecInsertEntity("EmployeePensionFund", objEmpPensionFund, CLng(-1))
                        WriteAuditPension(gobjGlobalData.CurrentCompany, mobjEmployee, objEmpPensionFund, "INSERT")
                    Else
                        blnOk2 = True
                    End If
                Else
                    blnOk2 = False
                End If
            End With
        Next

        objEmpPensionFund = Nothing
        objTALMEVIKErrors = Nothing
        InsertEmployeeAEPensionFunds = blnOk2
        Exit Function

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.InsertEmployeeAEPensionFunds"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
	End Function
	
	''' <summary>
	''' Inserts the funds whose AEPension flag is False and skips a FKPensionFund of -1 as success.
	''' AE funds leave blnOk2 untouched, so the result is the value set by the last non-AE fund
	''' reached in the loop.
	''' </summary>
	Private Function InsertEmployeePensionFunds(ByVal vlngFKEmployee As Integer) As Boolean

        On Error GoTo ErrLabel

        Dim objTALMEVIKErrors As VELRERIX.clsTALMEVIKErrors
        Dim objEmpPensionFund As VELRERIX.clsEmployeePensionFund
        Dim blnOk As Boolean
        Dim blnOk2 As Boolean

        For Each objEmpPensionFund In mcolEmployeePensionFunds.CollectionObj
            With objEmpPensionFund
                .FKEmployee = CLng(vlngFKEmployee)
                blnOk = True

                If blnOk = True And objEmpPensionFund.AEPension = False Then
                    If Not .FKPensionFund = -1 Then
                        blnOk2 = gobjVELRERIX.TorteTecInsertEntity("EmployeePensionFund", objEmpPensionFund, CLng(-1))
                        WriteAuditPension(gobjGlobalData.CurrentCompany, mobjEmployee, objEmpPensionFund, "INSERT")
                    Else
                        blnOk2 = True
                    End If
                End If
            End With
        Next

        objEmpPensionFund = Nothing
        objTALMEVIKErrors = Nothing
        InsertEmployeePensionFunds = blnOk2
        Exit Function

' Same re-raise pattern, tagged with this method's name.
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.InsertEmployeePensionFunds"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
	End Function
	
	Private Function UpdateData() As Boolean

        ' UpdateData returns True only when the whole update chain succeeds. A message is shown to
        ' the user only for a failure that put text into strAuditMessage.
        Dim strPayFreq As String = ""
        Dim strNewPayFreq As String = ""

        On Error GoTo ErrLabel

        Dim blnOk As Boolean
        Dim colLUPayFrequencys As VELRERIX.clsLUPayFrequencys
		Dim objLUPayFrequency As VELRERIX.clsLUPayFrequency
		Dim strAuditMessage As String
		Dim strLockedBy As String
		Dim dtmLockedDate As Date
        Dim objDataItem As DataItem
        Dim lngEmployeeId As Integer

		blnOk = True
        colLUPayFrequencys = New VELRERIX.clsLUPayFrequencys
		strAuditMessage = ""
		
		If blnOk = True Then
			
            'audit change of frequency?
            'has the pay frequency changed
            If mlngPKCurrentPayFreq <> gobjGlobalData.CurrentEmployee.FKLUPayFrequency Then
                'yes it has
                mblnPayFrequencyChanged = True
                'get the new pay frequency PK
                'get the PK of the selected pay frequency
                objDataItem = CType(cboPayFrequency.Items(cboPayFrequency.SelectedIndex), DataItem)
                ' The audit text records the old and new frequency keys rather than names, plus
                ' the company name and the employee's full name, under the current user. Its
                ' result goes into blnOk, but every path of the update chain below assigns blnOk
                ' again, so the audit result does not stop the save.
                blnOk = InsertAuditRecord(gobjGlobalData.CurrentCompany.PKCompany, gobjGlobalData.CurrentEmployee.PKEmployee, "*** Change Employee Pay Frequency from " & gobjGlobalData.CurrentEmployee.FKLUPayFrequency & " to " & objDataItem.ID & " - Company: " & gobjGlobalData.CurrentCompany.CompanyName & " - Employee: " & gobjGlobalData.CurrentEmployee.Forenames & " " & gobjGlobalData.CurrentEmployee.Surname, "", "", gobjGlobalData.CurrentUser.UserName, False)

                strPayFreq = ""
				' Looks up the old frequency's display name by key in the full LUPayFrequency
				' list. If no key matches, strPayFreq stays empty.
				SelectLUPayFrequencyRecords(colLUPayFrequencys)
				For Each objLUPayFrequency In colLUPayFrequencys.CollectionObj
                    If objLUPayFrequency.PKLUPayFrequency = gobjGlobalData.CurrentEmployee.FKLUPayFrequency Then
                        strPayFreq = objLUPayFrequency.PayFrequency
                        Exit For
                    End If
                Next objLUPayFrequency

                strNewPayFreq = cboPayFrequency.Text
                ' SetNewTaxWMByDate works from the combo's display text, not its key. Its result
                ' becomes both LastPayWM and LastTaxWM on mobjEmployee, and
                ' EmployeeChangedandSaved is raised so the change is known to have been saved.
                mlngNewTaxWM = SetNewTaxWMByDate(strNewPayFreq)
                    
                ' Reset pay dates and record
                If mblnPayFrequencyChanged = True Then
                    mobjEmployee.LastPayWM = mlngNewTaxWM
                    mobjEmployee.LastTaxWM = mlngNewTaxWM
                    EmployeeChangedandSaved = True
                End If
            Else
                mblnPayFrequencyChanged = False
            End If
            
			' mlngOldLUBankPK keeps the bank lookup key held before UpdateBankAccount replaces
			' mobjBankAccount. It is 0 when DirtyBank is not set.
			If gobjGlobalData.DirtyBank = True Then
				mlngOldLUBankPK = mobjBankAccount.FKLUBank
			Else
				mlngOldLUBankPK = 0
			End If

            ' Directory.Exists with a relative name is resolved against the process's current
            ' directory. While such a folder exists, a message box names each step before it runs,
            ' and the save waits until the box is dismissed.
            If Directory.Exists("TALMEVIK DEV MSG") Then
                MsgBox("UpdateBankAccount")
            End If

            ' The five updates run strictly in this order, each only after the one before it
            ' returned True. A failure stops the chain, and updates already written are not undone
            ' here.
            If UpdateBankAccount(mobjBankAccount.PKBankAccount) = True Then

                If Directory.Exists("TALMEVIK DEV MSG") Then
                    MsgBox("UpdateEmployee")
                End If

                If UpdateEmployee(mobjEmployee.PKEmployee) = True Then

                    If Directory.Exists("TALMEVIK DEV MSG") Then
                        MsgBox("UpdateEmployeePay")
                    End If

                    If UpdateEmployeePay(mobjEmployee.PKEmployee) = True Then
                        If Directory.Exists("TALMEVIK DEV MSG") Then
                            MsgBox("UpdateDeptCosting")
                        End If
                        If UpdateDeptCosting(mobjEmployee.PKEmployee) = True Then
                            If Directory.Exists("TALMEVIK DEV MSG") Then
                                MsgBox("UpdatePrevEmp")
                            End If
                            If UpdatePrevEmp(mobjEmployee.PKEmployee) = True Then
                                ' SaveAEHistoryfromBF runs only after all five updates succeed,
                                ' and its result is not checked.
                                SaveAEHistoryfromBF(mobjEmployee.PKEmployee)	'NI 4841
                                blnOk = True
                            Else
                                blnOk = False
                                strAuditMessage = ""
                            End If
                        Else
                            blnOk = False
                            strAuditMessage = ""
                        End If
                    Else
                        blnOk = False
                        ' When the pay update fails and there is no pay history, the user is told
                        ' that a pay rate is needed, and tab index 4 is brought forward. Other
                        ' failures in the chain leave the message empty, so nothing is displayed
                        ' at the end.
                        If mcolPayHistorys.Count = 0 Then
                            strAuditMessage = "Employee pay details could not be updated." & vbNewLine & vbNewLine & "A pay rate must be entered for the employee."
                            Me.tabEmployee.SelectedIndex = 4
                        Else
                            strAuditMessage = ""
                        End If
                    End If
                Else
                    blnOk = False
                    strAuditMessage = ""
                End If
            Else
                blnOk = False
                strAuditMessage = ""
            End If
			
			' If an existing individual record has been changed, update pay and tax credits and deductions to reflect change
            If blnOk = True Then
                ' These delete and update pairs run only after the main chain succeeded, and in
                ' this order. Pension funds are updated without a delete step. None of these
                ' results is checked, so UpdateData still returns True if any of them returns
                ' False.
                lngEmployeeId = CInt(mobjEmployee.PKEmployee)
                DeleteEmployeeAdditions()
                UpdateEmployeeAdditions(lngEmployeeId)
                DeleteEmployeeDeductions()
                UpdateEmployeeDeductions(lngEmployeeId)
                DeleteEmployeeAEOs()
                UpdateEmployeeAEOs(lngEmployeeId)
                DeleteTaxCredits()
                UpdateTaxCredits(lngEmployeeId)
                UpdateEmployeePensionFunds(lngEmployeeId)
                UpdateAEEmployeePensionFunds(lngEmployeeId)
                DeletePayHistorys()
                UpdatePayHistorys(lngEmployeeId)
                P45DetailsIntoPayRecord(lngEmployeeId)
            End If
			
			' Commitless Transactions
			' Unlocking will pass back a string representing the user
			' that has locked it
			strLockedBy = gobjGlobalData.CurrentUser.UserName
            lngEmployeeId = CInt(mobjEmployee.PKEmployee)
            ' Unlocking runs whether the save succeeded or failed. strLockedBy goes in as the
            ' current user's name. On success the in-memory lock fields on mobjEmployee are
            ' cleared to match. On failure the warning uses the user name and date written back
            ' into strLockedBy and dtmLockedDate.
            If LockUnlockEmployee(lngEmployeeId, TorteTecRecLockEnum.TORTETEC_UNLOCK, strLockedBy, dtmLockedDate) = True Then
                With mobjEmployee
                    .Locked = False
                    .LockedBy = ""
                    .LockedDate = DateNotDefined()
                End With
            Else
                DisplayWarningMessage("Employee record was locked by " & strLockedBy & " at " & CStr(dtmLockedDate) & ".")
			End If
		Else
			strAuditMessage = "Failed to open transaction"
		End If
		' Only a failure with a non-empty strAuditMessage shows a message. Within the chain above,
		' only the missing pay rate case sets one.
		If blnOk = False Then
			If strAuditMessage <> "" Then
				DisplayInformationMessage(strAuditMessage)
			End If
		End If
		UpdateData = blnOk
        Exit Function

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.UpdateData"
            End If
            ' Same re-raise pattern, tagged with this method's name.
            .Raise(Err.Number, .Source, Err.Description)
        End With
	End Function
	
	
	''' <summary>
	''' Reloads the bank account by key and expects exactly one row. It copies the form's controls
	''' onto that row, audits it and writes it back. Zero or several matching rows show a message
	''' and return False.
	''' </summary>
	Private Function UpdateBankAccount(ByVal vlngPKBankAccount As Integer) As Boolean

        On Error GoTo ErrLabel

		Dim blnOK As Boolean
        Dim blnCopyOK As Boolean
        Dim objBankAccounts As New VELRERIX.clsBankAccounts
        Dim objTALMEVIKErrors As VELRERIX.clsTALMEVIKErrors
        Dim objBankAccount As VELRERIX.clsBankAccount

        'open the table of records from the database
        blnOK = gobjVELRERIX.TorteTecSelectEntity("BankAccount", vlngPKBankAccount, objBankAccounts)
        If blnOK = True Then

            ' See how many records there are
            Select Case objBankAccounts.Count
                Case Is = 0
                    'none - so cant update :)
                    DisplayInformationMessage("There is no Bank account with this ID.")
                    blnOK = False
                Case Is = 1
                    ' just one record as it should be
                    objBankAccount = objBankAccounts.Item(1)
                    'copy any changed data to the object
                    If CopyControlsToBankAccountObject(objBankAccount) = True Then
                        blnCopyOK = True
                    Else
                        blnCopyOK = False
                    End If

                    If blnCopyOK = True Then
                        ' The audit is written before TorteTecUpdateEntity runs, so the UPDATE
                        ' entry exists even if the write then fails. The employee key is passed as
                        ' text.
                        WriteAuditBankAccount(gobjGlobalData.CurrentCompany, objBankAccount, "UPDATE", CStr(gobjGlobalData.CurrentEmployee.PKEmployee))
                        blnOK = gobjVELRERIX.TorteTecUpdateEntity("BankAccount", objBankAccount)
                    Else
                        blnOK = False
                    End If
                    ' mobjBankAccount is replaced with the reloaded object even when the copy or
                    ' the update failed. Later steps in UpdateData therefore see whatever values
                    ' were copied onto it.
                    mobjBankAccount = objBankAccount
                    objBankAccount = Nothing
                    objTALMEVIKErrors = Nothing
                Case Else
                    'too many
                    DisplayInformationMessage("There is more than one Bank account with this ID.")
                    blnOK = False
            End Select
        Else
            ' shouldnt be an error at this stage as we checked the entity with the same ID
            ' exists prior to coming into this function
            ' Therefore we assume the
            'problem is related to reading data from the database unexpectedly
            DisplayInformationMessage("Problem reading data.")
        End If

        objBankAccounts = Nothing
        ' On the read-failure path blnOK is still False from the select, so the function returns
        ' False after showing its message.
        UpdateBankAccount = blnOK
        Exit Function

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.UpdateBankAccount"
            End If
            ' Same re-raise pattern, tagged with this method's name.
            .Raise(Err.Number, .Source, Err.Description)
        End With
	End Function
	
End Class
