Imports ADODB
Imports ADODB.ParameterDirectionEnum
Imports adTypes = ADODB.DataTypeEnum

Partial Public Class clsQTACBL

	''' <summary>
	''' Adds seven input parameters to the end of rcmdTorteTec's Parameters collection. Parameters
	''' already on the command are neither cleared nor checked, so calling this twice on one command
	''' leaves two sets. It returns True whenever it returns at all, because every failure is
	''' re-raised.
	''' </summary>
	Private Function AppendPayAbsenceQueryParams(ByRef rcmdTorteTec As Command, _
												 ByVal vobjPayAbsence As clsPayAbsence) As Boolean
		'**************************************************************************
		'Purpose: Appends the TorteTec command object with the parameters that identify
		'         what to update on the table.
		'
		'Inputs:  rcmdTorteTec, the ADODB command object representing the TorteTec stored
		'           procedure. The row to be updated is appended to this command
		'           object.
		'         vobjPayAbsence, clsPayAbsence the data that is to be updated.
		'Outputs: rcmdTorteTec, the command object that represents the TorteTec stored
		'           procedure to update the clsPayAbsence object passed into this procedure.
		'
		'Error handling: Returns True on success; raises the error on failure.
		'**************************************************************************

		On Error GoTo AppendPayAbsenceQueryParams_Error

		' ADO passes these values to the stored procedure by position unless the command binds by
		' name. The order of the Append calls below is therefore the contract with the procedure:
		' moving, removing or inserting a line shifts every later value onto the wrong argument.
		With rcmdTorteTec

			.Parameters.Append(.CreateParameter("lngFKPay:", adTypes.adInteger, adParamInput, , vobjPayAbsence.FKPay))
			.Parameters.Append(.CreateParameter("dtmAbsenceStartDate:", adTypes.adDate, adParamInput, , vobjPayAbsence.AbsenceStartDate))
			.Parameters.Append(.CreateParameter("dtmAbsenceEndDate:", adTypes.adDate, adParamInput, , vobjPayAbsence.AbsenceEndDate))
			.Parameters.Append(.CreateParameter("lngAbsenceHours:", adTypes.adInteger, adParamInput, , vobjPayAbsence.AbsenceHours))
			.Parameters.Append(.CreateParameter("blnAbsenceAuthorised:", adTypes.adBoolean, adParamInput, , vobjPayAbsence.AbsenceAuthorised))
			' Nothing is swapped for a blank string so the text parameter always receives a
			' string. vobjPayAbsence refers to the caller's object, so the caller also holds ""
			' after this call.
			If vobjPayAbsence.AbsenceDescription Is Nothing Then vobjPayAbsence.AbsenceDescription = ""
			' 60 is the declared maximum length of this parameter, so a longer description does
			' not fit it.
			.Parameters.Append(.CreateParameter("strAbsenceDescription:", adTypes.adVarChar, adParamInput, 60, vobjPayAbsence.AbsenceDescription))
			.Parameters.Append(.CreateParameter("lngFKEmployeeAbsence:", adTypes.adInteger, adParamInput, , vobjPayAbsence.FKEmployeeAbsence))

		End With 'rcmdTorteTec

		' Reached only when all seven appends have succeeded.
		AppendPayAbsenceQueryParams = True

		Exit Function

' If an Append fails part way, the parameters already added stay on the command. The caller gets
' the error, not a command restored to its earlier state.
AppendPayAbsenceQueryParams_Error:

		With Err
			' Only an error whose source is still the application's own title is tagged with this
			' routine's name, compared without regard to case. Errors already tagged by a deeper
			' routine, or raised by ADO itself, keep their own source.
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsQTACBL.AppendPayAbsenceQueryParams"
			End If

			' Re-raises with the original number and description, so this function never returns
			' False.
			Call .Raise(.Number, .Source, .Description)

		End With 'ERR

	End Function 'AppendPayAbsenceQueryParams
	''' <summary>
	''' Same pattern as AppendPayAbsenceQueryParams, appending twenty-two parameters for one pay
	''' addition or deduction line.
	''' </summary>
	Private Function AppendPayAddDedQueryParams(ByRef rcmdTorteTec As Command, _
												ByVal vobjPayAdditionDeduction As clsPayAdditionDeduction) As Boolean
		'**************************************************************************
		'Purpose: Appends the TorteTec command object with the parameters that identify
		'         what to update on the table.
		'
		'Inputs:  rcmdTorteTec, the ADODB command object representing the TorteTec stored
		'           procedure. The row to be updated is appended to this command
		'           object.
		'         vobjPayAdditionDeduction, clsPayAdditionDeduction the data that is to be updated.
		'Outputs: rcmdTorteTec, the command object that represents the TorteTec stored
		'           procedure to update the clsPayAdditionDeduction object passed into this procedure.
		'
		'Error handling: Returns True on success; raises the error on failure.
		'**************************************************************************

		On Error GoTo AppendPayAddDedQueryParams_Error

		' The order of these appends must follow the stored procedure's argument order, for the
		' same reason as in AppendPayAbsenceQueryParams.
		With rcmdTorteTec
			.Parameters.Append(.CreateParameter("lngFKPay:", adTypes.adInteger, adParamInput, , vobjPayAdditionDeduction.FKPay))
			.Parameters.Append(.CreateParameter("lngFKAdditionDeduction:", adTypes.adInteger, adParamInput, , vobjPayAdditionDeduction.FKAdditionDeduction))
			.Parameters.Append(.CreateParameter("blnHours:", adTypes.adBoolean, adParamInput, , vobjPayAdditionDeduction.Hours))
			.Parameters.Append(.CreateParameter("dblNumberOfHours:", adTypes.adDouble, adParamInput, , vobjPayAdditionDeduction.NumberOfHours))
			.Parameters.Append(.CreateParameter("dblRate:", adTypes.adDouble, adParamInput, , vobjPayAdditionDeduction.Rate))
			.Parameters.Append(.CreateParameter("dblAmount:", adTypes.adDouble, adParamInput, , vobjPayAdditionDeduction.Amount))
			.Parameters.Append(.CreateParameter("dblGrossedUpAmount:", adTypes.adDouble, adParamInput, , vobjPayAdditionDeduction.GrossedUpAmount))
			.Parameters.Append(.CreateParameter("dblBFLoanAmount:", adTypes.adDouble, adParamInput, , vobjPayAdditionDeduction.BFLoanAmount))
			.Parameters.Append(.CreateParameter("dblBFLoanDeduction:", adTypes.adDouble, adParamInput, , vobjPayAdditionDeduction.BFLoanDeduction))
            .Parameters.Append(.CreateParameter("lngFKLUPaymentMethod:", adTypes.adInteger, adParamInput, , vobjPayAdditionDeduction.FKLUPaymentMethod))
            .Parameters.Append(.CreateParameter("lngFKBankAccount:", adTypes.adInteger, adParamInput, , vobjPayAdditionDeduction.FKBankAccount))
            .Parameters.Append(.CreateParameter("blnInvoice:", adTypes.adInteger, adParamInput, , vobjPayAdditionDeduction.Invoice))

            .Parameters.Append(.CreateParameter("blnCISDedn:", adTypes.adBoolean, adParamInput, , vobjPayAdditionDeduction.CISDedn))
            .Parameters.Append(.CreateParameter("lngFKCustomer:", adTypes.adInteger, adParamInput, , vobjPayAdditionDeduction.FKCustomer))
            .Parameters.Append(.CreateParameter("lngFKBillingRate:", adTypes.adInteger, adParamInput, , vobjPayAdditionDeduction.FKBillingRate))
            ' Nothing becomes "" here and on the caller's object, as with the absence description.
            ' VarName below gets the same treatment.
            If vobjPayAdditionDeduction.PayandBillRef Is Nothing Then vobjPayAdditionDeduction.PayandBillRef = ""
            ' Limited to 15 characters, whereas VarName below allows 90.
            .Parameters.Append(.CreateParameter("strPayandBillRef:", adTypes.adVarChar, adParamInput, 15, vobjPayAdditionDeduction.PayandBillRef))
            .Parameters.Append(.CreateParameter("blnUmbrellaExp:", adTypes.adBoolean, adParamInput, , vobjPayAdditionDeduction.UmbrellaExp))
            .Parameters.Append(.CreateParameter("lngInvoiceNumber:", adTypes.adInteger, adParamInput, , vobjPayAdditionDeduction.InvoiceNumber))
            If vobjPayAdditionDeduction.VarName Is Nothing Then vobjPayAdditionDeduction.VarName = ""
            .Parameters.Append(.CreateParameter("strVarName:", adTypes.adVarChar, adParamInput, 90, vobjPayAdditionDeduction.VarName))
            .Parameters.Append(.CreateParameter("lngFKGeneralLedger:", adTypes.adInteger, adParamInput, , vobjPayAdditionDeduction.FKGeneralLedger))
            .Parameters.Append(.CreateParameter("lngFKDepartment:", adTypes.adInteger, adParamInput, , vobjPayAdditionDeduction.FKDepartment))
            .Parameters.Append(.CreateParameter("blnSalaryExchange:", adTypes.adBoolean, adParamInput, , vobjPayAdditionDeduction.SalaryExchange))
        End With

		AppendPayAddDedQueryParams = True

		Exit Function

' Tags only errors whose source is still the application title, then re-raises with the original
' number and description.
AppendPayAddDedQueryParams_Error:
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsQTACBL.AppendPayAddDedQueryParams"
			End If

			Call .Raise(.Number, .Source, .Description)

		End With 'ERR

	End Function 'AppendPayAddDedQueryParams
	''' <summary>
	''' Same pattern for an attachment of earnings order line, appending twelve parameters. Reason
	''' is forced to "" when it is Nothing.
	''' </summary>
	Private Function AppendPayAEOQueryParams(ByRef rcmdTorteTec As Command, _
											 ByVal vobjPayAEO As clsPayAEO) As Boolean
		'**************************************************************************
		'Purpose: Appends the TorteTec command object with the parameters that identify
		'         what to update on the table.
		'
		'Inputs:  rcmdTorteTec, the ADODB command object representing the TorteTec stored
		'           procedure. The row to be updated is appended to this command
		'           object.
		'         vobjPayAEO, clsPayAEO the data that is to be updated.
		'Outputs: rcmdTorteTec, the command object that represents the TorteTec stored
		'           procedure to update the clsPayAEO object passed into this procedure.
		'
		'Error handling: Returns True on success; raises the error on failure.
		'**************************************************************************

		On Error GoTo AppendPayAEOQueryParams_Error

		' The order must match the procedure's arguments, as for the other Append routines.
		With rcmdTorteTec

			.Parameters.Append(.CreateParameter("lngFKPay:", adTypes.adInteger, adParamInput, , vobjPayAEO.FKPay))
			.Parameters.Append(.CreateParameter("lngFKLUAEO:", adTypes.adInteger, adParamInput, , vobjPayAEO.FKLUAEO))
			.Parameters.Append(.CreateParameter("lngFKEmployeeAEO:", adTypes.adInteger, adParamInput, , vobjPayAEO.FKEmployeeAEO))
			.Parameters.Append(.CreateParameter("dblAmount:", adTypes.adDouble, adParamInput, , vobjPayAEO.Amount))
			.Parameters.Append(.CreateParameter("dblBFLoanAmount:", adTypes.adDouble, adParamInput, , vobjPayAEO.BFLoanAmount))
			.Parameters.Append(.CreateParameter("dblBFLoanDeduction:", adTypes.adDouble, adParamInput, , vobjPayAEO.BFLoanDeduction))
			.Parameters.Append(.CreateParameter("dblAdminCharge:", adTypes.adDouble, adParamInput, , vobjPayAEO.AdminCharge))
			.Parameters.Append(.CreateParameter("dblCFDeficitAmount:", adTypes.adDouble, adParamInput, , vobjPayAEO.CFDeficitAmount))
			.Parameters.Append(.CreateParameter("dblCFPERAmount:", adTypes.adDouble, adParamInput, , vobjPayAEO.CFPERAmount))
			' Changes the caller's object as well, since vobjPayAEO is a reference to it.
			If vobjPayAEO.Reason Is Nothing Then vobjPayAEO.Reason = ""
			' Reason is limited to 30 characters.
			.Parameters.Append(.CreateParameter("strReason:", adTypes.adVarChar, adParamInput, 30, vobjPayAEO.Reason))
			.Parameters.Append(.CreateParameter("dtmStartDate:", adTypes.adDate, adParamInput, , vobjPayAEO.StartDate))
			.Parameters.Append(.CreateParameter("dtmEndDate:", adTypes.adDate, adParamInput, , vobjPayAEO.EndDate))

		End With 'rcmdTorteTec

		AppendPayAEOQueryParams = True

		Exit Function

' Same tagging rule: only a source equal to the application title is replaced before re-raising.
AppendPayAEOQueryParams_Error:

		With Err

			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsQTACBL.AppendPayAEOQueryParams"
			End If

			Call .Raise(.Number, .Source, .Description)
		End With 'ERR
	End Function 'AppendPayAEOQueryParams
    ''' <summary>
    ''' Same pattern for a pension fund line, appending twenty-four parameters. EmployeeSchemeRef
    ''' (25 characters) and ScheduleRefNumber (30 characters) are set to "" on the caller's object
    ''' when they are Nothing.
    ''' </summary>
    Private Function AppendPayPensionFundQueryParams(ByRef rcmdTorteTec As Command, _
													  ByVal vobjPayPensionFund As clsPayPensionFund) As Boolean
        '**************************************************************************
        'Purpose: Appends the TorteTec command object with the parameters that identify
        '         what to update on the table.
        '
        'Inputs:  rcmdTorteTec, the ADODB command object representing the TorteTec stored
        '           procedure. The row to be updated is appended to this command
        '           object.
        '         vobjPayPensionFund, clsPayPensionFund the data that is to be updated.
        'Outputs: rcmdTorteTec, the command object that represents the TorteTec stored
        '           procedure to update the clsPayPensionFund object passed into this procedure.
        '
        'Error handling: Returns True on success; raises the error on failure.
        '**************************************************************************

        On Error GoTo AppendPayPensionFundQueryParams_Error

        ' The order must match the procedure's arguments. The two SalaryExchange flags, here and
        ' in the addition and deduction routine, sit at different positions in their lists.
        With rcmdTorteTec
            .Parameters.Append(.CreateParameter("lngFKPay:", adTypes.adInteger, adParamInput, , vobjPayPensionFund.FKPay))
            .Parameters.Append(.CreateParameter("lngFKPensionFund:", adTypes.adInteger, adParamInput, , vobjPayPensionFund.FKPensionFund))
            .Parameters.Append(.CreateParameter("lngFKLUPensionSchemeType:", adTypes.adInteger, adParamInput, , vobjPayPensionFund.FKLUPensionSchemeType))
            ' A blank string replaces Nothing so the 25-character text parameter always gets a
            ' string.
            If vobjPayPensionFund.EmployeeSchemeRef Is Nothing Then vobjPayPensionFund.EmployeeSchemeRef = ""
            .Parameters.Append(.CreateParameter("strEmployeeSchemeRef:", adTypes.adVarChar, adParamInput, 25, vobjPayPensionFund.EmployeeSchemeRef))
            .Parameters.Append(.CreateParameter("dblMPEE:", adTypes.adDouble, adParamInput, , vobjPayPensionFund.MPEE))
            .Parameters.Append(.CreateParameter("dblMPER:", adTypes.adDouble, adParamInput, , vobjPayPensionFund.MPER))
            .Parameters.Append(.CreateParameter("blnMainPension:", adTypes.adBoolean, adParamInput, , vobjPayPensionFund.MainPension))
            .Parameters.Append(.CreateParameter("blnEmployeePercentage:", adTypes.adBoolean, adParamInput, , vobjPayPensionFund.EmployeePercentage))
            .Parameters.Append(.CreateParameter("blnEmployerPercentage:", adTypes.adBoolean, adParamInput, , vobjPayPensionFund.EmployerPercentage))
            .Parameters.Append(.CreateParameter("dblEePercent:", adTypes.adDouble, adParamInput, , vobjPayPensionFund.EePercent))
            .Parameters.Append(.CreateParameter("dblErPercent:", adTypes.adDouble, adParamInput, , vobjPayPensionFund.ErPercent))
            .Parameters.Append(.CreateParameter("blnLimits:", adTypes.adBoolean, adParamInput, , vobjPayPensionFund.Limits))
            .Parameters.Append(.CreateParameter("blnEmployerPaysEeNIRebate:", adTypes.adBoolean, adParamInput, , vobjPayPensionFund.EmployerPaysEeNIRebate))
            .Parameters.Append(.CreateParameter("dblEePensionablePay:", adTypes.adDouble, adParamInput, , vobjPayPensionFund.EePensionablePay))
            .Parameters.Append(.CreateParameter("dblErPensionablePay:", adTypes.adDouble, adParamInput, , vobjPayPensionFund.ErPensionablePay))
            .Parameters.Append(.CreateParameter("blnAEPension:", adTypes.adBoolean, adParamInput, , vobjPayPensionFund.AEPension))
            .Parameters.Append(.CreateParameter("blnEeAVCPercentage:", adTypes.adBoolean, adParamInput, , vobjPayPensionFund.EeAVCPercentage))
            .Parameters.Append(.CreateParameter("dblEmpAVCValue:", adTypes.adDouble, adParamInput, , vobjPayPensionFund.EmpAVCValue))
            .Parameters.Append(.CreateParameter("dblEEPerAVCValue:", adTypes.adDouble, adParamInput, , vobjPayPensionFund.EEPerAVCValue))
            .Parameters.Append(.CreateParameter("dblGovPenContribution:", adTypes.adDouble, adParamInput, , vobjPayPensionFund.GovPenContribution))
            .Parameters.Append(.CreateParameter("lngFKPaymentSource:", adTypes.adInteger, adParamInput, , vobjPayPensionFund.FKPaymentSource))
            .Parameters.Append(.CreateParameter("blnSalaryExchange:", adTypes.adBoolean, adParamInput, , vobjPayPensionFund.SalaryExchange))
            .Parameters.Append(.CreateParameter("lngFKAEGroup:", adTypes.adInteger, adParamInput, , vobjPayPensionFund.FKAEGroup))
            .Parameters.Append(.CreateParameter("blnERNISavingIncluded:", adTypes.adBoolean, adParamInput, , vobjPayPensionFund.ERNISavingIncluded))
            ' Same blank-for-Nothing rule for the 30-character schedule reference.
            If vobjPayPensionFund.ScheduleRefNumber Is Nothing Then vobjPayPensionFund.ScheduleRefNumber = ""
            .Parameters.Append(.CreateParameter("strScheduleRefNumber:", adTypes.adVarChar, adParamInput, 30, vobjPayPensionFund.ScheduleRefNumber))
        End With

        AppendPayPensionFundQueryParams = True

        Exit Function

' Replaces only a source equal to the application title, then re-raises unchanged.
AppendPayPensionFundQueryParams_Error:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.AppendPayPensionFundQueryParams"
            End If

            Call .Raise(.Number, .Source, .Description)
        End With 'ERR
    End Function 'AppendPayPensionFundQueryParams
    ''' <summary>
    ''' Same pattern for a tax credit line, appending five parameters. None is declared as text, so
    ''' there is no Nothing check.
    ''' </summary>
    Private Function AppendPayTaxCreditQueryParams(ByRef rcmdTorteTec As Command, _
                                                   ByVal vobjPayTaxCredit As clsPayTaxCredit) As Boolean
        '**************************************************************************
        'Purpose: Appends the TorteTec command object with the parameters that identify
        '         what to update on the table.
        '
        'Inputs:  rcmdTorteTec, the ADODB command object representing the TorteTec stored
        '           procedure. The row to be updated is appended to this command
        '           object.
        '         vobjPayTaxCredit, clsPayTaxCredit the data that is to be updated.
        'Outputs: rcmdTorteTec, the command object that represents the TorteTec stored
        '           procedure to update the clsPayTaxCredit object passed into this procedure.
        '
        'Error handling: Returns True on success; raises the error on failure.
        '**************************************************************************

        On Error GoTo AppendPayTaxCreditQueryParams_Error

        ' The order must match the procedure's arguments.
        With rcmdTorteTec
            .Parameters.Append(.CreateParameter("lngFKPay:", adTypes.adInteger, adParamInput, , vobjPayTaxCredit.FKPay))
            .Parameters.Append(.CreateParameter("lngFKTaxCredit:", adTypes.adInteger, adParamInput, , vobjPayTaxCredit.FKTaxCredit))
            .Parameters.Append(.CreateParameter("lngDaysPaid:", adTypes.adInteger, adParamInput, , vobjPayTaxCredit.DaysPaid))
            .Parameters.Append(.CreateParameter("dblDailyRate:", adTypes.adDouble, adParamInput, , vobjPayTaxCredit.DailyRate))
            .Parameters.Append(.CreateParameter("dblCFValueToDate:", adTypes.adDouble, adParamInput, , vobjPayTaxCredit.CFValueToDate))
        End With

        AppendPayTaxCreditQueryParams = True

        Exit Function

' Same tagging rule as the other routines before the error is re-raised.
AppendPayTaxCreditQueryParams_Error:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.AppendPayTaxCreditQueryParams"
            End If

            Call .Raise(.Number, .Source, .Description)
        End With 'ERR
    End Function 'AppendPayTaxCreditQueryParams
    ''' <summary>
    ''' Same pattern for a monthly pay period, appending five parameters. The week routine below
    ''' appends the same five in the same order, with week number and week dates in place of the
    ''' month ones.
    ''' </summary>
    Private Function AppendPeriodMonthQueryParams(ByRef rcmdTorteTec As Command, _
                                                  ByVal vobjPeriodMonth As clsPeriodMonth) As Boolean
        '**************************************************************************
        'Purpose: Appends the TorteTec command object with the parameters that identify
        '         what to update on the table.
        '
        'Inputs:  rcmdTorteTec, the ADODB command object representing the TorteTec stored
        '           procedure. The row to be updated is appended to this command
        '           object.
        '         vobjPeriodMonth, clsPeriodMonth the data that is to be updated.
        'Outputs: rcmdTorteTec, the command object that represents the TorteTec stored
        '           procedure to update the clsPeriodMonth object passed into this procedure.
        '
        'Error handling: Returns True on success; raises the error on failure.
        '**************************************************************************

        On Error GoTo AppendPeriodMonthQueryParams_Error

        ' The tax year key comes first, then the period number, then the three dates. Keep this
        ' order in step with the procedure.
        With rcmdTorteTec
            .Parameters.Append(.CreateParameter("lngFKLUTaxYear:", adTypes.adInteger, adParamInput, , vobjPeriodMonth.FKLUTaxYear))
            .Parameters.Append(.CreateParameter("lngMonthNumber:", adTypes.adInteger, adParamInput, , vobjPeriodMonth.MonthNumber))
            .Parameters.Append(.CreateParameter("dtmMonthStartDate:", adTypes.adDate, adParamInput, , vobjPeriodMonth.MonthStartDate))
            .Parameters.Append(.CreateParameter("dtmMonthEndDate:", adTypes.adDate, adParamInput, , vobjPeriodMonth.MonthEndDate))
            .Parameters.Append(.CreateParameter("dtmPayDate:", adTypes.adDate, adParamInput, , vobjPeriodMonth.PayDate))
        End With

        AppendPeriodMonthQueryParams = True

        Exit Function

' Re-raises with the original number and description after tagging an untagged source.
AppendPeriodMonthQueryParams_Error:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.AppendPeriodMonthQueryParams"
            End If

            Call .Raise(.Number, .Source, .Description)
        End With 'ERR
    End Function 'AppendPeriodMonthQueryParams
    ''' <summary>
    ''' Weekly counterpart of AppendPeriodMonthQueryParams. It keeps the same parameter order, so
    ''' both period procedures receive their arguments in matching positions.
    ''' </summary>
    Private Function AppendPeriodWeekQueryParams(ByRef rcmdTorteTec As Command, _
                                                 ByVal vobjPeriodWeek As clsPeriodWeek) As Boolean
        '**************************************************************************
        'Purpose: Appends the TorteTec command object with the parameters that identify
        '         what to update on the table.
        '
        'Inputs:  rcmdTorteTec, the ADODB command object representing the TorteTec stored
        '           procedure. The row to be updated is appended to this command
        '           object.
        '         vobjPeriodWeek, clsPeriodWeek the data that is to be updated.
        'Outputs: rcmdTorteTec, the command object that represents the TorteTec stored
        '           procedure to update the clsPeriodWeek object passed into this procedure.
        '
        'Error handling: Returns True on success; raises the error on failure.
        '**************************************************************************

        On Error GoTo AppendPeriodWeekQueryParams_Error

        ' The order must match the procedure's arguments.
        With rcmdTorteTec
            .Parameters.Append(.CreateParameter("lngFKLUTaxYear:", adTypes.adInteger, adParamInput, , vobjPeriodWeek.FKLUTaxYear))
            .Parameters.Append(.CreateParameter("lngWeekNumber:", adTypes.adInteger, adParamInput, , vobjPeriodWeek.WeekNumber))
            .Parameters.Append(.CreateParameter("dtmWeekStartDate:", adTypes.adDate, adParamInput, , vobjPeriodWeek.WeekStartDate))
            .Parameters.Append(.CreateParameter("dtmWeekEndDate:", adTypes.adDate, adParamInput, , vobjPeriodWeek.WeekEndDate))
            .Parameters.Append(.CreateParameter("dtmPayDate:", adTypes.adDate, adParamInput, , vobjPeriodWeek.PayDate))
        End With

        AppendPeriodWeekQueryParams = True

        Exit Function

' Tags an untagged source with this routine's name and re-raises, so False is never returned.
AppendPeriodWeekQueryParams_Error:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.AppendPeriodWeekQueryParams"
            End If

            Call .Raise(.Number, .Source, .Description)
        End With 'ERR
    End Function 'AppendPeriodWeekQueryParams
End Class
