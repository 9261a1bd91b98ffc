' Saves a new employee and the records entered with it on the employee changes form, and records
' auto-enrolment history from brought-forward dates typed on it. Form state links the methods:
' InsertEmployee stores the saved employee in mobjEmployee, and the pay history and addition
' inserts later pass it to their audit writes. Each child insert takes the new employee key as its
' foreign key. The bank account and employee inserts copy the controls into an entity and validate
' it. On failure they show the errors and focus the control of the first fatal one; otherwise they
' insert and audit.
Partial Friend Class frmEmployeeChanges
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Returns whatever InsertAEHistoryfromBF returns, and that call decides whether to update an
	''' existing history row of the same type or insert a new one.
	''' </summary>
	Private Function UpdateAEHistoryfromBF(ByVal vlngFKEmployee As Integer, ByVal vcolAutoEnrolHistorys As VELRERIX.clsAutoEnrolHistorys) As Boolean
		
		On Error GoTo ErrLabel
		
		UpdateAEHistoryfromBF = InsertAEHistoryfromBF(vlngFKEmployee)
		Exit Function
		
ErrLabel: 
		' Source is renamed only while it is still the bare "NORSAVEL" value, so a more specific
		' source set deeper down is passed on unchanged.
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmEmployeeChanges.UpdateAEHistoryfromBF"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	
	''' <summary>
	''' Marks the auto-enrolment pensions in mcolEmployeePensionFunds as opted in or out, in memory
	''' only, and saves nothing here. Pensions without AEPension set are left alone. An exception is
	''' shown to the user rather than raised, and the function still returns True.
	''' </summary>
	Private Function SetEmployeeOptOutState(ByVal vlngFKEmployee As Integer, ByVal vblnOptedOut As Boolean)
		
		Dim enumPensions As IEnumerator
		Dim blnSuccess As Boolean
		Dim objPension As New VELRERIX.clsEmployeePensionFund
		Dim objPensions As New VELRERIX.clsEmployeePensionFunds
		
		blnSuccess = True
		
		Try
			enumPensions = mcolEmployeePensionFunds.CollectionObj.GetEnumerator
			Do While enumPensions.MoveNext
				objPension = enumPensions.Current()
				If objPension.AEPension Then
					objPension.OptedOut = vblnOptedOut
				End If
			Loop
		Catch Ex As Exception
			gobjMessage.DisplayExceptionError(Ex)
		End Try
		
		Return blnSuccess
		
	End Function
	
	
	''' <summary>
	''' Builds one auto-enrolment history entry from the first filled brought-forward date field,
	''' checked in a fixed order. It writes that entry only when a date was found and the opt-out
	''' exclusion flag is set. It returns False when nothing is written or when an existing row of
	''' the same type cannot be located.
	''' </summary>
	Private Function InsertAEHistoryfromBF(ByVal vlngFKEmployee As Integer) As Boolean
		
		On Error GoTo ErrLabel
		
		Dim objAutoEnrolHistory As New VELRERIX.clsAutoEnrolHistory
		Dim colAutoEnrolHistorys As New VELRERIX.clsAutoEnrolHistorys
		Dim blnSuccess As Boolean
		Dim objNewAEHistory As VELRERIX.clsAutoEnrolHistory
		Dim objPay As New BRASAVEL.clsPay
		Dim objCompany As New BRASAVEL.clsCompany
		Dim blnFoundAEHistory As Boolean
		Dim blnExcludeOptedOut As Boolean
		Dim varStart As Date
		Dim varEnd As Date
		Dim enmPRPaligned As Integer
		
		blnFoundAEHistory = False
		objNewAEHistory = New VELRERIX.clsAutoEnrolHistory
		
		' Starts from the company setting, and only the qualifying-scheme branch below forces it
		' to True. With the setting off, the other dates are read but never saved.
		blnExcludeOptedOut = gobjGlobalData.CurrentCompany.AllowTalmevikToAssessWorkers
		
		With objAutoEnrolHistory
			
			' Because of the ElseIf chain, only the first valid date counts. With both the AE
			' scheme date and the opt-out date filled, the AE scheme date is used and the pension
			' opt-out flags are not touched.
			If IsDate(mecBFAlreadyPayingIntoAEScheme.Text) Then
				blnFoundAEHistory = True
				.AutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.EmployeeAutoEnrolled
				.TypeDate = mecBFAlreadyPayingIntoAEScheme.Text
				.PertinentDate = mecBFAlreadyPayingIntoAEScheme.Text
				
			ElseIf IsDate(mecBFAlreadyPayingIntoQualifyingScheme.Text) Then 
				blnFoundAEHistory = True
				blnExcludeOptedOut = True
				.AutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.EmpInQualifyingSchemePriorToStaging
				.TypeDate = mecBFAlreadyPayingIntoQualifyingScheme.Text
				.PertinentDate = mecBFAlreadyPayingIntoQualifyingScheme.Text
				
			ElseIf IsDate(mecPostponementDate.Text) Then 
				' Postponement is stored only when a pay reference period is found for the
				' postponement date. The type date becomes that period's start, while the
				' pertinent date keeps the typed date. If the lookup fails, the later branches are
				' not tried and nothing is written.
				Call objCompany.GetenmPRPDefinitionFromPRPalignedToTaxperiod(enmPRPaligned, gobjGlobalData.CurrentCompany.PRPalignedToTaxperiod)
				If objPay.GetPayReferencePeriod(Me.mecPostponementDate.Text, varStart, varEnd, gobjGlobalData.CurrentEmployee.FKLUPayFrequency, 0, gobjGlobalData.CurrentEmployee.PKEmployee, enmPRPaligned, gobjGlobalData.CurrentCompany.PKCompany) Then
					blnFoundAEHistory = True
					.AutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.PostponementApplied
					.TypeDate = varStart
					.PertinentDate = Me.mecPostponementDate.Text
				End If
				
			ElseIf IsDate(mecDateEmpLastOptedOut.Text) Then 
				blnFoundAEHistory = True
				.AutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.EmployeeOptedOutofAutoEnrolment
				.TypeDate = mecDateEmpLastOptedOut.Text
				.PertinentDate = mecDateEmpLastOptedOut.Text
				
				' Besides the history row, flags the employee's AE pensions as opted out in the
				' form's collection.
				Call SetEmployeeOptOutState(vlngFKEmployee, True)
				
			ElseIf IsDate(mecDateEmpCeasedContribs.Text) Then 
				blnFoundAEHistory = True
				.AutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.PensionContributionsEnded
				.TypeDate = mecDateEmpCeasedContribs.Text
				.PertinentDate = mecDateEmpCeasedContribs.Text
				
			End If
			
		End With
		
		If blnFoundAEHistory And blnExcludeOptedOut Then
			
			With objAutoEnrolHistory
				
				.FKEmployee = vlngFKEmployee
				.FKpay = -1
				.Created = Now
				.Modified = Now
				
				If DoesAutoEnrolHistoryTypeExistForEmployee(vlngFKEmployee, .AutoEnrolType, False, GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE) Then 'If the AE History exists you need the primary key to update
					' All history rows are loaded for the current global employee, and
					' ReturnAEHistory picks the one with the same type so its primary key can be
					' copied onto this object. If either step fails, blnSuccess stays False and
					' nothing is written.
					If gobjVELRERIX.TorteTecSelectEntityByFK("AutoEnrolHistory", "Employee", gobjGlobalData.CurrentEmployee.PKEmployee, colAutoEnrolHistorys, "") Then
						If Me.ReturnAEHistory(colAutoEnrolHistorys, objNewAEHistory, .AutoEnrolType) Then
							.PKAutoEnrolHistory = objNewAEHistory.PKAutoEnrolHistory
							blnSuccess = gobjVELRERIX.TorteTecUpdateEntity("AutoEnrolHistory", objAutoEnrolHistory)
						End If
					End If
				Else 'If AE History does not exist just insert
					blnSuccess = gobjVELRERIX.TorteTecInsertEntity("AutoEnrolHistory", objAutoEnrolHistory, -1)
				End If
				
			End With
			
		End If
		
		InsertAEHistoryfromBF = blnSuccess
		
ExitProc: 
		
		objAutoEnrolHistory = Nothing
		Exit Function
		
ErrLabel: 
		With Err
			' UCase makes the check case-insensitive, so a lower-case source is also replaced with
			' this method's name.
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmEmployeeChanges.InsertAEHistoryfromBF"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	''' <summary>
	''' Scans the collection for the first entry whose AutoEnrolType equals the requested type and
	''' returns True if one matched. robjAutoEnrolHistory is reassigned on every pass, so after a
	''' miss it holds the last entry scanned, or stays unchanged for an empty collection. Callers
	''' must check the return value before using it.
	''' </summary>
	Private Function ReturnAEHistory(ByVal vcolAutoEnrolHistorys As VELRERIX.clsAutoEnrolHistorys, ByRef robjAutoEnrolHistory As VELRERIX.clsAutoEnrolHistory, ByVal vlngAutoEnrolmentType As Long) As Boolean
		
		On Error GoTo ErrLabel
		
		Dim enumEH As IEnumerator
		Dim blnFoundEH As Boolean
		
		blnFoundEH = False
		enumEH = vcolAutoEnrolHistorys.CollectionObj.GetEnumerator
		
		While enumEH.MoveNext()
			robjAutoEnrolHistory = enumEH.Current
			If robjAutoEnrolHistory.AutoEnrolType = vlngAutoEnrolmentType Then
				blnFoundEH = True
				Exit While
			End If
		End While
		
		ReturnAEHistory = blnFoundEH
		
ExitProc: 
		
		Exit Function
		
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmEmployeeChanges.ReturnAEHistory"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	''' <summary>
	''' Copies the bank details from the controls, validates them and inserts the row, writing the
	''' audit only after a successful insert. rlngPKBankAccount is handed to the insert call as its
	''' key argument.
	''' </summary>
	Private Function InsertBankAccount(ByRef rlngPKBankAccount As Integer) As Boolean
		
		On Error GoTo ErrLabel
		
		Dim blnSuccess As Boolean
		Dim objBankAccount As New VELRERIX.clsBankAccount
		Dim objBankAccounts As VELRERIX.clsBankAccounts
		Dim objError As New VELRERIX.clsTALMEVIKErrors
		Dim ctlError As System.Windows.Forms.Control
		Dim intTabPage As Integer
		Dim varReturnVal As Object
		
		ctlError = Nothing
		
		If CopyControlsToBankAccountObject(objBankAccount) Then
			If gobjVELRERIX.TorteTecValidateBankAccount(objBankAccount, objError) Then
				blnSuccess = True
			Else
				' blnSuccess is handed to the error display, and whatever it holds afterwards
				' decides whether the insert below runs.
				Call DisplayTorteTec2ValidationErrors(objError, "Insert new", blnSuccess, False, False)
				
				' Only the first error in the collection is checked. When it is fatal, the control
				' whose Tag names the failing property is found and focused, switching to its tab.
				If objError.Item(1).ErrorImportance = VELRERIX.clsTALMEVIKError.qgErrorImportanceEnum.qgErrImpFatal Then
					If GetControlFromTagProperty(objError.Item(1).ErrorPropertyName, Me, ctlError, intTabPage) Then
						Call SetFocusByTagDetails(ctlError, intTabPage)
					End If
				End If
				
			End If
		Else
			blnSuccess = False
		End If
		
		If blnSuccess Then
			InsertBankAccount = gobjVELRERIX.TorteTecInsertEntity("BankAccount", objBankAccount, rlngPKBankAccount)
			If InsertBankAccount Then
				Call WriteAuditBankAccount(gobjGlobalData.CurrentCompany, objBankAccount, "INSERT", gobjGlobalData.CurrentEmployee.PKEmployee)
			End If
			
		Else
			InsertBankAccount = False
		End If
		
		
ExitProc: 
		objBankAccount = Nothing
		objBankAccounts = Nothing
		objError = Nothing
		
		Exit Function
		
ErrLabel: 
		With err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmEmployeeChanges.InsertBankAccount"
			End If
			
			.Raise(.Number, .Source, .Description)
			
		End With
		
	End Function
	
	''' <summary>
	''' Builds an employee from the form, fills in derived values, checks the staff number and
	''' validates before inserting. On success it copies P45 details into the pay record, sets the
	''' new key on the object and stores it in mobjEmployee before auditing. Later child inserts
	''' therefore audit against the saved employee.
	''' </summary>
	Private Function InsertEmployee(ByVal vlngFKBankAccount As Integer, ByRef rlngPKEmployee As Integer) As Boolean
		
		On Error GoTo ErrLabel
		
		Dim blnSuccess As Boolean
		Dim objEmployee As New VELRERIX.clsEmployee
		Dim objEmployees As VELRERIX.clsEmployees
		Dim objError As VELRERIX.clsTALMEVIKErrors
		Dim ctlError As System.Windows.Forms.Control
		Dim intTabPage As Integer
		Dim varReturnVal As Object
		Dim datWEAssessAfterDate As Date
		Dim intPayFrequency As Integer
		Dim lngSchemeType As Integer
		Dim strMessage As String
		Dim varCBOItem As DataItem
		
		ctlError = Nothing
		
		
		
		If CopyControlsToEmployeeObject(objEmployee) Then
			
			' The assess-after date is derived only when the opt-in date differs from the fixed
			' date literal compared here.
			If objEmployee.OptInEnrolment <> #1/1/1800# Then
				PopulateAssessAfterOptIn(objEmployee.OptInEnrolment, datWEAssessAfterDate)
				objEmployee.AssessAfterOptIn = datWEAssessAfterDate
			End If
			
			
			' The start pay week or month is recomputed only when the join date falls inside
			' mstrCurrentTaxYear. The result goes to the text box and, if an employee object
			' already exists, to that object too. objEmployee was copied from the controls before
			' this, so it does not pick up the new text.
			If IsDate(mecDateJoined.Text) Then
				If IsDateWithinTaxYear(mstrCurrentTaxYear, mecDateJoined.Text) Then
					txtStartPayWM.Text = GetStartPayWM(mecDateJoined.Text, gobjGlobalData.CurrentCompany.PKCompany, objEmployee.FKLUPayFrequency)
					If Not mobjEmployee Is Nothing Then
						mobjEmployee.StartPayWM = txtStartPayWM.Text
					End If
				End If
			End If
			
			objEmployee.FKBankAccount = vlngFKBankAccount
			objEmployee.QPayMode = True
			
			objError = New VELRERIX.clsTALMEVIKErrors
			
			' The scheme type is the id of the selected combo item. With no selection, the index
			' lookup raises and the error handler re-raises it.
			varCBOItem = _cboSchemeType_0.Items(_cboSchemeType_0.SelectedIndex)
			lngSchemeType = varCBOItem.id
			
			' A duplicate staff number is a warning, not a block. Answering No returns False and
			' puts the cursor in the staff number box on the first tab, while Yes carries on to
			' validation.
			If DoesStaffNumberExist(objEmployee.StaffNo, objEmployee.FKCompany) Then
				strMessage = "Staff number already exists. Accept?"
				If MsgBox(strMessage, MsgBoxStyle.YesNo + MsgBoxStyle.Information) = MsgBoxResult.No Then
					Me.tabEmployee.SelectedIndex = 0
					Me.txtStaffNumber.Focus()
					InsertEmployee = False
					Exit Function
				End If
			End If
			
			
			
			If gobjVELRERIX.TorteTecValidateEmployee(objEmployee, objError, lngSchemeType) Then
				blnSuccess = True
			Else
				Call DisplayTorteTec2ValidationErrors(objError, "Insert new", blnSuccess, False, gobjGlobalData.SuppressEmployeeErrorMessages)
				
				If objError.Item(1).ErrorImportance = VELRERIX.clsTALMEVIKError.qgErrorImportanceEnum.qgErrImpFatal Then
					If GetControlFromTagProperty(objError.Item(1).ErrorPropertyName, Me, ctlError, intTabPage) Then
						Call SetFocusByTagDetails(ctlError, intTabPage)
					End If
				End If
				
			End If
			
		Else
			blnSuccess = False
			
		End If
		
		
		If blnSuccess Then
			
			InsertEmployee = gobjVELRERIX.TorteTecInsertEntity("Employee", objEmployee, rlngPKEmployee)
			If InsertEmployee Then
				If InsertEmployee Then
					Call P45DetailsIntoPayRecord(rlngPKEmployee)
				End If
				' The object takes its key from rlngPKEmployee after the insert call, then becomes
				' the form's current employee for this audit and for the later child inserts.
				objEmployee.PKEmployee = rlngPKEmployee
				mobjEmployee = objEmployee
				Call WriteAuditEmployee(gobjGlobalData.CurrentCompany, mobjEmployee, "INSERT", mlngOldLUBankPK)
			End If
			
		Else
			InsertEmployee = False
		End If
		
ExitProc: 
		objEmployee = Nothing
		objEmployees = Nothing
		objError = Nothing
		Exit Function
		
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmEmployeeChanges.InsertEmployee"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	''' <summary>
	''' Works out a start date according to the company's effective date option. An option not
	''' matched below leaves the default Date value.
	''' </summary>
	Private Function ReturnStartDate() As Date
		
		On Error GoTo ErrLabel
		
		Dim objPayMonth As Date
		Dim datStartPayMonth As Date
		Dim lngTaxMonth As Long
		Dim objEmployeeBF As VELRERIX.clsEmployeeBF
		Dim blnSuccess As Boolean
		Dim objEmployeeBFs As VELRERIX.clsEmployeeBFs
		
		Select Case gobjGlobalData.CurrentCompany.EffectiveDateOption
			Case GalneRen.Generic.Constants.colEffectiveDateOptions.Start_Of_Tax_Year
				' A current employee join date before the cut-off year takes the brought-forward
				' route, where the tax week or month comes from the first EmployeeBF row. If there
				' is no row, or its value is zero, the start falls back to 31 days before the
				' fixed date literal.
				If CDate2Julian(gobjGlobalData.CurrentEmployee.JoinDate) < CDate2Julian(#1/1/1901#) Then
					objEmployeeBFs = New VELRERIX.clsEmployeeBFs
					If gobjVELRERIX.TorteTecSelectEntityByFK("EmployeeBF", "Employee", gobjGlobalData.CurrentEmployee.PKEmployee, objEmployeeBFs, "") Then
						If objEmployeeBFs.Count > 0 Then
							lngTaxMonth = objEmployeeBFs.Item(1).TaxWM
						End If
					End If
					If lngTaxMonth = 0 Then
						datStartPayMonth = FormatString(CStr(DateAdd(Microsoft.VisualBasic.DateInterval.Day, -31, CDate("06/04/2017"))), DateFormat())
					Else
						' ReturnPayPeriodStartAndEnd is given datStartPayMonth and objPayMonth for
						' the period start and end of the brought-forward tax period.
						blnSuccess = ReturnPayPeriodStartAndEnd(lngTaxMonth, gobjGlobalData.CurrentEmployee.PKEmployee, datStartPayMonth, objPayMonth, gobjGlobalData.CurrentCompany.FKLUPayFrequency)
					End If
				Else
					' Otherwise the form's join date is used. Monthly, quarterly, half-yearly and
					' annual frequencies convert it to a tax month number, and every other
					' frequency text converts it to a tax week number, before that period is
					' looked up.
					datStartPayMonth = FormatString(mecDateJoined.Text, DateFormat())
					Select Case Me.cboPayFrequency.Text
						Case "Monthly", "Quarterly", "Half-Yearly", "Annual"
							lngTaxMonth = ReturnTaxMonthNoFromDate(datStartPayMonth, gobjGlobalData.CurrentCompany.PKCompany)
							blnSuccess = ReturnPayPeriodStartAndEnd(lngTaxMonth, gobjGlobalData.CurrentEmployee.PKEmployee, datStartPayMonth, objPayMonth, gobjGlobalData.CurrentCompany.FKLUPayFrequency)
						Case Else
							lngTaxMonth = ReturnTaxWeekNoFromDate(datStartPayMonth, gobjGlobalData.CurrentCompany.PKCompany)
							blnSuccess = ReturnPayPeriodStartAndEnd(lngTaxMonth, gobjGlobalData.CurrentEmployee.PKEmployee, datStartPayMonth, objPayMonth, gobjGlobalData.CurrentCompany.FKLUPayFrequency)
					End Select
				End If
				
				
			Case GalneRen.Generic.Constants.colEffectiveDateOptions.Join_Date
				' Uses the form's join date unless the current employee's join date is before the
				' cut-off year, in which case it uses the same fallback as the tax-year option.
				If CDate2Julian(gobjGlobalData.CurrentEmployee.JoinDate) < CDate2Julian(#1/1/1901#) Then
					datStartPayMonth = FormatString(CStr(DateAdd(Microsoft.VisualBasic.DateInterval.Day, -31, CDate("06/04/2017"))), DateFormat())
				Else
					datStartPayMonth = FormatString(mecDateJoined.Text, DateFormat())
				End If
				
			Case GalneRen.Generic.Constants.colEffectiveDateOptions.Start_Of_Pay_Period
				' Takes the day before the first pay period for the frequency chosen in the combo
				' box.
				datStartPayMonth = FormatString(CStr(ReturnDayBeforeFirstPayPeriod(cboPayFrequency.Text)), DateFormat())
		End Select
		
		ReturnStartDate = datStartPayMonth
		
ExitProc: 
		
		
		Exit Function
		
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmEmployeeChanges.InsertPayHistory"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	''' <summary>
	''' Inserts every pending pay history with the new employee key, auditing each successful insert
	''' against mobjEmployee. The result is the outcome of the last insert made. When the collection
	''' is empty, one salaried default record is built from company settings and inserted instead.
	''' </summary>
	Private Function InsertPayHistory(ByVal vlngFKEmployee As Integer) As Boolean
		
		On Error GoTo ErrLabel
		
		Dim objPayHistory As VELRERIX.clsPayHistory
		Dim enumPayRecords As IEnumerator
		Dim blnSuccess As Boolean
		
		enumPayRecords = mcolPayHistorys.CollectionObj.GetEnumerator
		While enumPayRecords.MoveNext = True
			objPayHistory = enumPayRecords.Current
			With objPayHistory
				.FKEmployee = vlngFKEmployee
				blnSuccess = gobjVELRERIX.TorteTecInsertEntity("PayHistory", objPayHistory, -1)
				If blnSuccess Then
					Call WriteAuditPayHistory(gobjGlobalData.CurrentCompany, mobjEmployee, objPayHistory, "INSERT")
				End If
			End With
		End While
		
		If mcolPayHistorys.Count() = 0 Then
			' The default record is added to mcolPayHistorys itself, so it stays in the form's
			' collection after saving.
			objPayHistory = mcolPayHistorys.Add("")
			With objPayHistory
				.FKEmployee = vlngFKEmployee
				.FKPayFrequency = gobjGlobalData.CurrentCompany.FKLUPayFrequency
				.CalculationType = gobjGlobalData.CurrentCompany.CalculationType
				.Salaried = True
				Select Case gobjGlobalData.CurrentCompany.EffectiveDateOption
					Case GalneRen.Generic.Constants.colEffectiveDateOptions.Start_Of_Tax_Year
						' Unlike ReturnStartDate, the tax-year option here always uses the fixed
						' fallback date, without consulting brought-forward rows.
						.StartDate = FormatString(CStr(DateAdd(Microsoft.VisualBasic.DateInterval.Day, -31, CDate("06/04/2017"))), DateFormat())
						
					Case GalneRen.Generic.Constants.colEffectiveDateOptions.Join_Date
						If CDate2Julian(gobjGlobalData.CurrentEmployee.JoinDate) < CDate2Julian(#1/1/1901#) Then
							.StartDate = FormatString(CStr(DateAdd(Microsoft.VisualBasic.DateInterval.Day, -31, CDate("06/04/2017"))), DateFormat())
						Else
							.StartDate = FormatString(mecDateJoined.Text, DateFormat())
						End If
						
					Case GalneRen.Generic.Constants.colEffectiveDateOptions.Start_Of_Pay_Period
						.StartDate = FormatString(CStr(ReturnDayBeforeFirstPayPeriod(cboPayFrequency.Text)), DateFormat())
				End Select
			End With
			blnSuccess = gobjVELRERIX.TorteTecInsertEntity("PayHistory", objPayHistory, -1)
			If blnSuccess Then Call WriteAuditPayHistory(gobjGlobalData.CurrentCompany, mobjEmployee, objPayHistory, "INSERT")
		End If
		
ExitProc: 
		
		objPayHistory = Nothing
		
		InsertPayHistory = blnSuccess
		
		Exit Function
		
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmEmployeeChanges.InsertPayHistory"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	''' <summary>
	''' Inserts each pending addition or deduction for the new employee, giving all of them the
	''' global bank account and payment method. The loop stops at the first failed insert, leaving
	''' earlier rows saved, and the function then returns False.
	''' </summary>
	Private Function InsertEmployeeAdditions(ByVal vlngFKEmployee As Integer) As Boolean
		
		On Error GoTo ErrLabel
		
		Dim blnSuccess As Boolean
		Dim objError As VELRERIX.clsTALMEVIKErrors
		Dim objEmployeeAddition As VELRERIX.clsEmployeeAdditionDeduction
		Dim enumAdditions As IEnumerator
		
		' An empty collection leaves blnSuccess True, since nothing failed.
		blnSuccess = True
		enumAdditions = mcolEmployeeAdditions.CollectionObj.GetEnumerator()
		
		While enumAdditions.MoveNext
			objEmployeeAddition = enumAdditions.Current
			With objEmployeeAddition
				.FKEmployee = vlngFKEmployee
				.FKBankAccount = gobjGlobalData.FKBankAccount
				.FKLUPaymentMethod = gobjGlobalData.FKLUPaymentMethod
				
				If True Then
					blnSuccess = gobjVELRERIX.TorteTecInsertEntity("EmployeeAdditiondeduction", objEmployeeAddition, -1)
					Call WriteAuditAddition(gobjGlobalData.CurrentCompany, mobjEmployee, objEmployeeAddition, "INSERT")
				Else
					blnSuccess = False
				End If
			End With
			If Not blnSuccess Then
				Exit While
			End If
		End While
		
ExitProc: 
		objEmployeeAddition = Nothing
		objError = Nothing
		
		InsertEmployeeAdditions = blnSuccess
		
		Exit Function
		
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmEmployeeChanges.InsertEmployeeAdditions"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	
End Class
