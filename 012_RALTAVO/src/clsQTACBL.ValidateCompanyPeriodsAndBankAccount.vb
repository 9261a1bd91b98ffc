Option Strict Off
Option Explicit On

Imports QTAC1617DAEOY
Imports ADODB


Partial Public Class clsQTACBL



	''' <summary>
	''' Checks a monthly pay-period record and adds one critical error to rcolErrors for each
	''' missing value. It returns True only when the collection holds no errors afterwards, counting
	''' errors already in a collection the caller passed in, so earlier failures also make this
	''' return False.
	''' </summary>
	Public Function TorteTecValidateCompanyMonth(ByVal vobjCompanyMonth As clsCompanyMonth, ByRef rcolErrors As clsTALMEVIKErrors) As Boolean
		' Set before any conversion, so a failed conversion of a record value goes to PROC_ERR and
		' is raised to the caller instead of giving a result.
		On Error GoTo PROC_ERR
		
		Dim lstrDescription As String
		Dim lobjError As clsTALMEVIKError
		'set the return value
		TorteTecValidateCompanyMonth = True
		'check if the error collection was passed
		If rcolErrors Is Nothing Then
			' rcolErrors is ByRef, so the caller gets this new collection back and can read the
			' errors added below.
			rcolErrors = New clsTALMEVIKErrors
		End If
		' Missing values are marked by -1 for the period number and 1 Jan 1800 for the dates. Each
		' check runs on its own, so all missing fields are reported in one call rather than only
		' the first.
		With vobjCompanyMonth
			'MonthNumber
			If CDbl(Trim(.MonthNumber)) = -1 Then
				' A period number that cannot be read as a number raises an error here rather than
				' adding an entry to the list.
				lstrDescription = "Tax month must be provided"
				lobjError = rcolErrors.Add("")
				'set the properties of the error object
				With lobjError
					.ErrorPropertyName = "MonthNumber"
					.ErrorDescription = lstrDescription
					.ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
				End With
			End If
			'PayDate
			If Trim(.PayDate) = #1/1/1800# Then
				lstrDescription = "Monthly Payslip Date must be provided"
				lobjError = rcolErrors.Add("")
				'set the properties of the error object
				With lobjError
					.ErrorPropertyName = "PayDate"
					.ErrorDescription = lstrDescription
					.ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
				End With
			End If
			
			'MonthEndDate
			If Trim(.MonthEndDate) = #1/1/1800# Then
				lstrDescription = "Monthly Pay Period end date must be provided"
				lobjError = rcolErrors.Add("")
				'set the properties of the error object
				With lobjError
					.ErrorPropertyName = "MonthEndDate"
					.ErrorDescription = lstrDescription
					.ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
				End With
			End If
			
		End With
		
		'check to see if the error collection has errors
		'also for others
		If rcolErrors.Count > 0 Then
			' Counts every error in the collection, not only those added by this call.
			TorteTecValidateCompanyMonth = False
		Else
			TorteTecValidateCompanyMonth = True
		End If
		
PROC_EXIT: 
		' Keeps the normal path from running on into the error handler.
		Exit Function
		
PROC_ERR: 
		'set the error object
		With Err
			'Add the source of the error
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				' Only errors raised within this application get this procedure name as their
				' source. Errors from other components keep their own source.
				.Source = "clsQTACBL.TorteTecValidateCompanyMonth"
			End If
			
			'raise this error to the calling procedure
			.Raise(Err.Number, .Source, Err.Description)
			
		End With
		'resume at clean up code in the procedure.
		Resume PROC_EXIT
		
	End Function
	
	
	''' <summary>
	''' Makes the same three checks as TorteTecValidateCompanyMonth for a weekly record, with the same
	''' return rule.
	''' </summary>
	Public Function TorteTecValidateCompanyWeek(ByVal vobjCompanyWeek As clsCompanyWeek, ByRef rcolErrors As clsTALMEVIKErrors) As Boolean
		
		On Error GoTo PROC_ERR
		
		Dim lstrDescription As String
		Dim lobjError As clsTALMEVIKError
		'set the return value
		TorteTecValidateCompanyWeek = True
		'check if the error collection was passed
		If rcolErrors Is Nothing Then
			rcolErrors = New clsTALMEVIKErrors
		End If
		
		With vobjCompanyWeek
			'WeekNumber
			If CDbl(Trim(.WeekNumber)) = -1 Then
				lstrDescription = "Tax week must be provided"
				lobjError = rcolErrors.Add("")
				'set the properties of the error object
				With lobjError
					.ErrorPropertyName = "WeekNumber"
					.ErrorDescription = lstrDescription
					.ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
				End With
			End If
			'PayDate
			If Trim(.PayDate) = #1/1/1800# Then
				lstrDescription = "Monthly Payslip Date must be provided"
				lobjError = rcolErrors.Add("")
				'set the properties of the error object
				With lobjError
					.ErrorPropertyName = "PayDate"
					.ErrorDescription = lstrDescription
					.ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
				End With
			End If
			'WeekEndDate
			If Trim(.WeekEndDate) = #1/1/1800# Then
				lstrDescription = "Weekly Pay Period end date must be provided"
				lobjError = rcolErrors.Add("")
				'set the properties of the error object
				With lobjError
					.ErrorPropertyName = "WeekEndDate"
					.ErrorDescription = lstrDescription
					.ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
				End With
			End If
			
		End With
		
		'check to see if the error collection has errors
		'also for others
		If rcolErrors.Count > 0 Then
			TorteTecValidateCompanyWeek = False
		Else
			TorteTecValidateCompanyWeek = True
		End If
		
PROC_EXIT: 
		Exit Function
		
PROC_ERR: 
		'set the error object
		With Err
			'Add the source of the error
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsQTACBL.TorteTecValidateCompanyWeek"
			End If
			
			'raise this error to the calling procedure
			.Raise(Err.Number, .Source, Err.Description)
			
		End With
		'resume at clean up code in the procedure.
		Resume PROC_EXIT
		
	End Function
	
	
	''' <summary>
	''' Makes the same three checks for a two-weekly record. It reads WeekNumber and WeekEndDate but
	''' reports them under the property names TwoWeekNumber and TwoWeekEndDate.
	''' </summary>
	Public Function TorteTecValidateCompanyTwoWeek(ByVal vobjCompanyTwoWeek As clsCompanyTwoWeek, ByRef rcolErrors As clsTALMEVIKErrors) As Boolean
		On Error GoTo PROC_ERR
		
		Dim lstrDescription As String
		Dim lobjError As clsTALMEVIKError
		'set the return value
		TorteTecValidateCompanyTwoWeek = True
		'check if the error collection was passed
		If rcolErrors Is Nothing Then
			rcolErrors = New clsTALMEVIKErrors
		End If
		
		With vobjCompanyTwoWeek
			'WeekNumber
			If CDbl(Trim(.WeekNumber)) = -1 Then
				lstrDescription = "Tax TwoWeek must be provided"
				lobjError = rcolErrors.Add("")
				'set the properties of the error object
				With lobjError
					.ErrorPropertyName = "TwoWeekNumber"
					.ErrorDescription = lstrDescription
					.ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
				End With
			End If
			'PayDate
			If Trim(.PayDate) = #1/1/1800# Then
				lstrDescription = "Monthly Payslip Date must be provided"
				lobjError = rcolErrors.Add("")
				'set the properties of the error object
				With lobjError
					.ErrorPropertyName = "PayDate"
					.ErrorDescription = lstrDescription
					.ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
				End With
			End If
			'WeekEndDate
			If Trim(.WeekEndDate) = #1/1/1800# Then
				lstrDescription = "TwoWeekly Pay Period end date must be provided"
				lobjError = rcolErrors.Add("")
				'set the properties of the error object
				With lobjError
					.ErrorPropertyName = "TwoWeekEndDate"
					.ErrorDescription = lstrDescription
					.ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
				End With
			End If
			
		End With
		
		'check to see if the error collection has errors
		'also for others
		If rcolErrors.Count > 0 Then
			TorteTecValidateCompanyTwoWeek = False
		Else
			TorteTecValidateCompanyTwoWeek = True
		End If
		
PROC_EXIT: 
		Exit Function
		
PROC_ERR: 
		'set the error object
		With Err
			'Add the source of the error
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsQTACBL.TorteTecValidateCompanyTwoWeek"
			End If
			
			'raise this error to the calling procedure
			.Raise(Err.Number, .Source, Err.Description)
			
		End With
		'resume at clean up code in the procedure.
		Resume PROC_EXIT
		
	End Function
	
	
	''' <summary>
	''' Makes the same three checks for a four-weekly record. It reads WeekNumber and WeekEndDate
	''' but reports them under the property names FourWeekNumber and FourWeekEndDate.
	''' </summary>
	Public Function TorteTecValidateCompanyFourWeek(ByVal vobjCompanyFourWeek As clsCompanyFourWeek, ByRef rcolErrors As clsTALMEVIKErrors) As Boolean
		On Error GoTo PROC_ERR
		
		Dim lstrDescription As String
		Dim lobjError As clsTALMEVIKError
		'set the return value
		TorteTecValidateCompanyFourWeek = True
		'check if the error collection was passed
		If rcolErrors Is Nothing Then
			rcolErrors = New clsTALMEVIKErrors
		End If
		
		With vobjCompanyFourWeek
			'WeekNumber
			If CDbl(Trim(.WeekNumber)) = -1 Then
				lstrDescription = "Tax FourWeek must be provided"
				lobjError = rcolErrors.Add("")
				'set the properties of the error object
				With lobjError
					.ErrorPropertyName = "FourWeekNumber"
					.ErrorDescription = lstrDescription
					.ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
				End With
			End If
			'PayDate
			If Trim(.PayDate) = #1/1/1800# Then
				lstrDescription = "Monthly Payslip Date must be provided"
				lobjError = rcolErrors.Add("")
				'set the properties of the error object
				With lobjError
					.ErrorPropertyName = "PayDate"
					.ErrorDescription = lstrDescription
					.ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
				End With
			End If
			'WeekEndDate
			If Trim(.WeekEndDate) = #1/1/1800# Then
				lstrDescription = "FourWeekly Pay Period end date must be provided"
				lobjError = rcolErrors.Add("")
				'set the properties of the error object
				With lobjError
					.ErrorPropertyName = "FourWeekEndDate"
					.ErrorDescription = lstrDescription
					.ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
				End With
			End If
			
		End With
		
		'check to see if the error collection has errors
		'also for others
		If rcolErrors.Count > 0 Then
			TorteTecValidateCompanyFourWeek = False
		Else
			TorteTecValidateCompanyFourWeek = True
		End If
		
PROC_EXIT: 
		Exit Function
		
PROC_ERR: 
		'set the error object
		With Err
			'Add the source of the error
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsQTACBL.TorteTecValidateCompanyFourWeek"
			End If
			
			'raise this error to the calling procedure
			.Raise(Err.Number, .Source, Err.Description)
			
		End With
		'resume at clean up code in the procedure.
		Resume PROC_EXIT
		
	End Function
	
	
	''' <summary>
	''' Adds no errors of its own. It returns False only when a collection passed in already holds
	''' errors, and otherwise returns True.
	''' </summary>
	Public Function TorteTecValidateBankAccount(ByVal vobjBankAccount As clsBankAccount, ByRef rcolErrors As clsTALMEVIKErrors) As Boolean
		On Error GoTo PROC_ERR
		
		Dim lstrDescription As String
		Dim lobjError As clsTALMEVIKError
		'set the return value
		TorteTecValidateBankAccount = True
		'check if the error collection was passed
		If rcolErrors Is Nothing Then
			rcolErrors = New clsTALMEVIKErrors
		End If
		
		With vobjBankAccount
			
			
		End With
		
		'check to see if the error collection has errors
		'also for others
		If rcolErrors.Count > 0 Then
			TorteTecValidateBankAccount = False
		Else
			TorteTecValidateBankAccount = True
		End If
		
PROC_EXIT: 
		Exit Function
		
PROC_ERR: 
		'set the error object
		With Err
			'Add the source of the error
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsQTACBL.TorteTecValidateBankAccount"
			End If
			
			'raise this error to the calling procedure
			.Raise(Err.Number, .Source, Err.Description)
			
		End With
		'resume at clean up code in the procedure.
		Resume PROC_EXIT
		
	End Function
	
	
	
End Class
