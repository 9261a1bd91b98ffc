Option Strict Off
Option Explicit On

Imports VELRERIX
Imports BRASAVEL
Imports NORMEVEX
Imports BELDAVO
Imports NORSAVEL.modMain
Imports ADODB

Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form
	
	'Source of pension contributions calculated and year-to-date values
	
	'Collection of pension contribution categories: Used to store the rates to be applied and year-to-date values.
	
	'Employees Pension Fund collection
	
	'Values stored so that the employee's auto-enrolment figures can be restored
	
	'Auto-enrolment history record kept in case the enrolment is cancelled
	
	'Values used to cancel AEPension details in the EmployeePensionFund and Employee tables.
	
	Private Sub ClearValuesForReenrolment()
		'   Purpose : Clears the auto-enrolment opt-out values of the employee and of the employee's
		'           : AE pension funds for reenrolment.
		
		On Error GoTo Err_ClearEmployeeForm
		Dim objEmployeePensionFund As VELRERIX.clsEmployeePensionFund
		
		For	Each objEmployeePensionFund In mcolEmployeePensionFunds.CollectionObj
			If objEmployeePensionFund.AEPension = True Then
				' 1/1/1800 is the value this code treats as no date, as the DutyStart test in
				' EmployeeQualifiesForAE shows.
				objEmployeePensionFund.PensionEndDate = #1/1/1800#
				objEmployeePensionFund.OptedOut = False
			End If
			
			' Funds without a positive key are changed in memory only.
			If objEmployeePensionFund.PKEmployeePensionFund > 0 Then
				' A failed update only warns, and the loop carries on with the next fund.
				If gobjVELRERIX.TorteTecUpdateEntity("EmployeePensionFund", objEmployeePensionFund) = False Then
					DisplayWarningMessage("Failed to update Employee Pension Fund for Reenrolment.")
				End If
			End If
		Next 
		
		'Ensure no set values for the AE related fields of the employee record
		
		gobjGlobalData.CurrentEmployee.JobholderOptOut = #1/1/1800#
		gobjGlobalData.CurrentEmployee.DateEmpLastOptedOut = #1/1/1800#
		gobjGlobalData.CurrentEmployee.DateEmpCeasedContribs = #1/1/1800#
		gobjGlobalData.CurrentEmployee.OptOutViaAPI = 0
		' Portal row status 1 is moved to 2 before each Employee save; other values are left
		' unchanged.
		If gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
			gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
		End If
		If gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee) = False Then
			DisplayWarningMessage("Failed to update Employee for Reenrolment.")
		End If
		
		Exit Sub
		
Err_ClearEmployeeForm: 
		With Err
			' Only errors whose source is this component, in any letter case, get the procedure
			' name. Others keep their own source.
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmMain.ClearValuesForReenrolment"
			End If
			DisplayErrorMessage(Err)
		End With
	End Sub
	
	'Removes the AE pensions from the pay's pension fund collection.
	Private Sub RemoveAEPayPension()
		Dim intCounter As Integer
		
		On Error GoTo Err_RemoveAEPayPension
		
		Dim objPayPensionFund As Object
		
		For intCounter = mcolPayPensionFunds.CollectionObj.Count To 1 Step -1
			objPayPensionFund = mcolPayPensionFunds.CollectionObj.Item(intCounter)
			If objPayPensionFund.AEPension = True Then
				mcolPayPensionFunds.Remove(intCounter)
			End If
		Next 
		
		Exit Sub
		
Err_RemoveAEPayPension: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmMain.RemoveAEPayPension"
			End If
			DisplayErrorMessage(Err)
		End With
	End Sub

	Private Function AddOnePeriodToDate(ByVal vdtmOriginalDate As Date, ByVal dtmPayReferenceStartDate As Date, _
										ByVal dtmPayReferenceEndDate As Date, ByRef rdtmAdjustedDate As Date) As Boolean
		'	Purpose	:	Adds one pay period, according to the employee's pay frequency, to a date.
		'   Input	:	vdtmOriginalDate - Date to be adjusted
		'   Input	:	dtmPayReferenceStartDate - start date for pay reference
		'	Input	:	dtmPayReferenceEndDate - end date for the pay reference
		'	Output	:	rdtmAdjustedDate - Adjusted Value
		'************************************************************************************************************
		
		On Error GoTo Err_AddOnePeriodToDate
		
		'Only change the date if it is not the start date of the pay reference,
		'otherwise the original date is returned
		If vdtmOriginalDate <> dtmPayReferenceStartDate Then
			' Frequency codes are 2 weekly, 3 two-weekly, 4 four-weekly, 1 monthly, 5 quarterly, 6
			' half-yearly and 7 yearly. Any other code leaves rdtmAdjustedDate as the caller
			' passed it.
			Select Case ReturnPayFrequency(CInt(gobjGlobalData.CurrentEmployee.PKEmployee), "")
				Case 2 'Weekly
					rdtmAdjustedDate = DateAdd(Microsoft.VisualBasic.DateInterval.WeekOfYear, 1, vdtmOriginalDate)
				Case 3 'Two weekly
					rdtmAdjustedDate = DateAdd(Microsoft.VisualBasic.DateInterval.WeekOfYear, 2, vdtmOriginalDate)
				Case 4 'Four weekly
					rdtmAdjustedDate = DateAdd(Microsoft.VisualBasic.DateInterval.WeekOfYear, 4, vdtmOriginalDate)
				Case 1 'Monthly
					' DateAdd keeps the day of the month where it can, otherwise it uses the
					' month's last day. For example, 31/01 plus one month gives 28/02 or 29/02.
					rdtmAdjustedDate = DateAdd(Microsoft.VisualBasic.DateInterval.Month, 1, vdtmOriginalDate)
				Case 5 'Quarterly
					rdtmAdjustedDate = DateAdd(Microsoft.VisualBasic.DateInterval.Month, 3, vdtmOriginalDate)
				Case 6 'Half yearly
					rdtmAdjustedDate = DateAdd(Microsoft.VisualBasic.DateInterval.Month, 6, vdtmOriginalDate)
				Case 7 'Yearly
					rdtmAdjustedDate = DateAdd(Microsoft.VisualBasic.DateInterval.Month, 12, vdtmOriginalDate)
			End Select
		Else
			rdtmAdjustedDate = vdtmOriginalDate
		End If
		
		Exit Function
		
Err_AddOnePeriodToDate: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmMain.ReturnOptInDates"
			End If
			DisplayErrorMessage(Err)
		End With
	End Function
	
	Private Function EmployeeQualifiesForAE( _
	ByVal vdtmPayReferenceEndDate As Date _
	) As Boolean
		
		' Purpose: Determine whether or not the employee passes the test required
		'          to be enrolled into the auto enrolment pension scheme
		
		' Input:   vdtmPayReferenceEndDate - the PayReferenceEndDate of the current pay record, holding
		'						     the earnings values of the employee
		
		' Return:  True if employee qualifies, otherwise False
		
		On Error GoTo Err_EmployeeQualifiesForAE
		'If a Employee is either Excluded from AE or a 'Final Payment' pay then return FALSE
		If gobjGlobalData.CurrentEmployee.ExludedFromAE = True Then
			' The first matching check returns False. An employee excluded from AE, a company
			' whose duty start is 1/1/1800, a subcontractor or a final payment never qualifies.
			EmployeeQualifiesForAE = False
		ElseIf gobjGlobalData.CurrentCompany.DutyStart = #1/1/1800# Then 
			EmployeeQualifiesForAE = False
		ElseIf gobjGlobalData.CurrentEmployee.Subcontractor = True Then 
			EmployeeQualifiesForAE = False
        ElseIf FinalPayment = True Then
            EmployeeQualifiesForAE = False
		Else
            ' A duty start on the pay reference end date still qualifies; only a later one fails.
            If CDate2Julian(gobjGlobalData.CurrentCompany.DutyStart) > CDate2Julian(vdtmPayReferenceEndDate) Then
				'Duty start is after the end of the pay reference
				EmployeeQualifiesForAE = False
			Else
				EmployeeQualifiesForAE = True
			End If
		End If
		
		Exit Function
		
' On a caught error the function returns False unless True was already set.
Err_EmployeeQualifiesForAE: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmMain.EmployeeQualifiesForAE"
			End If
			DisplayErrorMessage(Err)
		End With
	End Function
	
	Private Function ResetAEFields() As Boolean
		'   Purpose : Resets the auto-enrolment fields of the employee and of the employee's
		'           : pension funds according to the action that was taken.
		
		On Error GoTo Err_ResetAEFields
		Dim objEmployeePension As VELRERIX.clsEmployeePensionFund
		Dim objPayPensionFund As VELRERIX.clsPayPensionFund
		
		' Nothing is reset unless the company lets QTAC assess workers. Only the first set flag is
		' handled, in the order opt-in, auto-enrol, pension end date, cancelled, opt-out.
		If gobjGlobalData.CurrentCompany.AllowTalmevikToAssessWorkers = True Then
			If mblnOptinNow = True Then
				mblnOptinNow = False
				gobjGlobalData.CurrentEmployee.ActiveAEPension = False
				If gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
					gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
				End If
				
				ResetAEFields = gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)
				
				If ReturnCurrentAEPension(objEmployeePension) = True Then
					objEmployeePension.OptIn = 0
					ResetAEFields = gobjVELRERIX.TorteTecUpdateEntity("EmployeePensionFund", objEmployeePension)
				End If
				
			ElseIf mblnAutoEnrolEmployee = True Then 
				' ActiveAEPension is turned off only when the pay has been calculated, but the
				' flag is cleared either way.
				If HasBeenCalculated Then
					gobjGlobalData.CurrentEmployee.ActiveAEPension = False
					
					If gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
						gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
					End If
					ResetAEFields = gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)
				End If
				mblnAutoEnrolEmployee = False
			ElseIf mblnPensionEndDate = True Then 
				mblnPensionEndDate = False
				gobjGlobalData.CurrentEmployee.ActiveAEPension = True
				' Without a loaded fund collection, only the Employee record is updated.
				If Not mcolEmployeePensionFunds Is Nothing Then
					For	Each objEmployeePension In mcolEmployeePensionFunds.CollectionObj
						If objEmployeePension.AEPension = True Then
							objEmployeePension.PensionEndDate = #1/1/1800#
							ResetAEFields = gobjVELRERIX.TorteTecUpdateEntity("EmployeePensionFund", objEmployeePension)
						End If
					Next 
				End If
				If gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
					gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
				End If
				ResetAEFields = gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)
			ElseIf mblnEnrollCancelled = True Then 
				'Restore the deleted AutoEnrolHistory record
				gobjGlobalData.CurrentEmployee.ActiveAEPension = True
				ResetAEFields = gobjVELRERIX.TorteTecInsertEntity("AutoEnrolHistory", mobjAutoEnrolHistoryDeleted, -1)
				
				If gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
					gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
				End If
				ResetAEFields = gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)
			ElseIf mblnOptOutNow = True And Not mcolEmployeePensionFunds Is Nothing Then 
				'reset the Employee's EmployeePension objects optedout value to false.
				For	Each objEmployeePension In mcolEmployeePensionFunds.CollectionObj
					' These OptedOut changes stay in memory. This branch saves only the Employee
					' record.
					If objEmployeePension.AEPension = True Then
						objEmployeePension.OptedOut = False
					End If
				Next 
				'reset the Pay's PayPension Fund object.
				If Not mcolPayPensionFunds Is Nothing Then
					For	Each objPayPensionFund In mcolPayPensionFunds.CollectionObj
						If objPayPensionFund.AEPension = True Then
							' Formatting 0 with the currency format and converting back gives 0.
							objPayPensionFund.EmpAVCValue = CDbl(FormatString(0, mstr_CURRENCY_FORMAT))
							objPayPensionFund.GovPenContribution = CDbl(FormatString(0, mstr_CURRENCY_FORMAT))
							objPayPensionFund.MPEE = CDbl(FormatString(0, mstr_CURRENCY_FORMAT))
							objPayPensionFund.MPER = CDbl(FormatString(0, mstr_CURRENCY_FORMAT))
						End If
					Next 
				End If
				gobjGlobalData.CurrentEmployee.ActiveAEPension = True
				If gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
					gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
				End If
				ResetAEFields = gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)
				mblnOptOutNow = False
			End If
			If HasBeenCalculated Then
				' Restores the values saved before calculation. Rounding is away from zero, so
				' 10.125 becomes 10.13, not 10.12.
				gobjGlobalData.CurrentEmployee.QualifyingEarnings = Math.Round(mdblQualifyingEarningsStored, 2, MidpointRounding.AwayFromZero)
				gobjGlobalData.CurrentEmployee.AECategory = CLng(mlngAECategoryStored)
			End If
			If gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
				gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
			End If
			
			' Each write overwrites the return value, so it reports only this final Employee
			' update.
			ResetAEFields = gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)
		End If
		
		
		Exit Function
		
Err_ResetAEFields: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmMain.ResetAEFields"
			End If
			DisplayErrorMessage(Err)
		End With
	End Function
	
	'*******************************************************************************************************
	' Procedure Name : ReturnCurrentAEPension
	' Purpose        : Return the current AEPension from the Employee's pension fund collection.
	' Inputs         : None
	' Passed         : robjEmployeePension The current AEPension
	' Returns        : True if an AEPension exists in the collection.
	'*******************************************************************************************************
	
	Private Function ReturnCurrentAEPension(ByRef robjEmployeePension As VELRERIX.clsEmployeePensionFund) As Boolean
		' If several AE pensions exist, the last one in the collection is returned. If there are
		' none, robjEmployeePension is left as passed.
		ReturnCurrentAEPension = False
		Dim objEmployeePension As New VELRERIX.clsEmployeePensionFund
		
		On Error GoTo Err_ReturnCurrentAEPension
		
		If Not mcolEmployeePensionFunds Is Nothing Then
			For	Each objEmployeePension In mcolEmployeePensionFunds.CollectionObj
				If objEmployeePension.AEPension = True Then
					ReturnCurrentAEPension = True
					robjEmployeePension = objEmployeePension
				End If
			Next 
		End If
		
		Exit Function
		
Err_ReturnCurrentAEPension: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmMain.ReturnCurrentAEPension"
			End If
			DisplayErrorMessage(Err)
		End With
	End Function
	
    Private Function FinalPaymentBonusCalculation(ByRef robjPAYE As BELDAVO.PAYEX) As Boolean
		
		' Purpose: Sets up main part of parameters for PAYE call for quick recalculation of bonuses.
		
		FinalPaymentBonusCalculation = True
		
		' Each later PAYE step runs only while PAYErr is 0, so the first error skips the rest. The
		' return value stays True even when an error is caught here.
		On Error GoTo Err_FinalPaymentBonusCalculation
		
		Select Case gobjGlobalData.PayFrequency
			Case 2 'Weekly
				robjPAYE.PayFreq = "W"
			Case 3 'Two weekly
				robjPAYE.PayFreq = "2"
			Case 4 'Four weekly
				robjPAYE.PayFreq = "4"
			Case 1 'Monthly
				robjPAYE.PayFreq = "M"
			Case 7 'Yearly
				robjPAYE.PayFreq = "A"
			Case Else
                ' Quarterly and half-yearly (5 and 6), and any other code, are sent to PAYE as
                ' monthly.
                robjPAYE.PayFreq = "M"
		End Select
		
		'Calculate pension contributions
		robjPAYE.Pension()
		
		'Calculate tax
        If robjPAYE.PAYErr = 0 Then robjPAYE.Tax()
		
		'If it is an arrear payment and for the Final Payment then set the frequency to 'W' before the NIC calculation as
        'over-ride needed because the previous Monthly payments totals may take the Employee over the NI threshold limit,
        'and this will have an effect on the current bonus payment and therefore could be inaccurate.
        If FinalPayment = True And BonusArrears = True Then
            ' Tax has already run on the real frequency. Only NIC and student loan below see this
            ' weekly override.
            robjPAYE.PayFreq = "W"
        End If

        'Calculate NI contributions
        If robjPAYE.PAYErr = 0 Then robjPAYE.NIC()

        'Calculate student loan
        If robjPAYE.PAYErr = 0 And robjPAYE.TaxYear > 1999 And robjPAYE.SLoanInd <> 0 Then robjPAYE.SLoan()
		
		' NetPay adds the pay items, N2GPayAdj and BFNIEE, then takes off pensions, deductions,
		' tax, employee NI and student loan. For example, 1000 basic less 100 tax and 50 NI gives
		' 850. It is set even when PAYErr stopped an earlier step, so it then uses whatever the
		' PAYE object already held.
		robjPAYE.NetPay = robjPAYE.BasicPay + robjPAYE.PayTaxNIC + robjPAYE.PayTaxNoNIC + robjPAYE.PayNoTaxNIC + robjPAYE.PayNoTaxNoNIC - robjPAYE.EePens1 - robjPAYE.EePens2 - robjPAYE.EePens3 - robjPAYE.EePens4 - robjPAYE.DedTaxNIC - robjPAYE.DedTaxNoNIC - robjPAYE.DedNoTaxNIC - robjPAYE.DedNoTaxNoNIC + robjPAYE.N2GPayAdj - robjPAYE.TaxTP - robjPAYE.NIEEPaid + robjPAYE.BFNIEE - robjPAYE.SLoanDedn
		
		Exit Function
		
Err_FinalPaymentBonusCalculation: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmMain.FinalPaymentBonusCalculation"
			End If
			DisplayErrorMessage(Err)
		End With
	End Function
	
	Private Function CalcDirectorOnAlternateMethodForLastPayPeriod(ByVal vobjEmployee As VELRERIX.clsEmployee, ByVal vobjPay As VELRERIX.clsPay, ByRef robjPAYE1 As BELDAVO.PAYEX, ByRef robjPAYE2 As BELDAVO.PAYEX) As Boolean
		
		' Purpose : To benefit directors, if they earn more than the upper earnings limit,
		'           in the last tax period of the tax year. Procedure calculates the NIC
		'           for the NI codes used this tax year, using the NI code of most benefit
		'           to the director first.
		
		' Input:  vobjEmployee - class instance of employee
		'         vobjPay      - class instance of pay
		'         robjPAYE1    - instance of class PAYEX
		'         robjPAYE2    - instance of class PAYEX
		
		' Output: robjPAYE1, robjPAYE2 - NIC calculated for each of the NI codes
		'*************************************************************************************************************
		
		' Declare Variables.
		Dim dblEarnings_1 As Double
		Dim dblEarnings_2 As Double
		Dim dblPrimaryEarnings As Double
		Dim dblSecondaryEarnings As Double
		Dim lngUELNICode As Integer
		Dim lngLELNICode As Integer
		Dim lngPrimaryNICode As Integer
		Dim lngSecondaryNICode As Integer
		Dim dblBasicPay As Double
		Dim lngCounter As Integer
		Dim intFKLUNICode As Integer
		Dim objLUNICode As clsLUNICodes
		Dim strUELNICode As String
		Dim strLELNICode As String
		Dim strPrimaryNICode As String
		Dim strSecondaryNICode As String
		Dim blnAPP As Boolean
		Dim rsMain As ADODB.Recordset
		Dim strSQL As String = ""
		
		
		' Set variables.
		lngCounter = 1
		strUELNICode = ""
		strLELNICode = ""
		strPrimaryNICode = ""
		strSecondaryNICode = ""
		
		On Error GoTo Err_CalcDirectorOnAlternateMethodForLastPayPeriod
		
		' Get gross pay per NI code for this tax year.
		rsMain = New ADODB.Recordset
		intFKLUNICode = CInt(mObjPay.FKLUNICode)
		
		dblBasicPay = mObjPay.BasicPay
		' Sums gross pay per NI code across every pay of this employee except those with status 4.
		' The query does not fix the row order, so "UEL" and "LEL" below only mean the first and
		' second rows. A third or later NI code is ignored.
		strSQL = "select lngfklunicode, sum(dblgrosspay) as dblGrossPay from tblpay where lngfkemployee = " & vobjEmployee.PKEmployee & " and lngPayStatus <> 4  group by lngfklunicode"
		If gobjVELRERIX.TorteTecSelectRecordset(strSQL, rsMain, 1) = True Then
			If Not (rsMain.BOF And rsMain.EOF) Then
				Call rsMain.MoveFirst()
				Do While Not rsMain.EOF
					If lngCounter = 1 Then
						lngUELNICode = rsMain.Fields("lngfklunicode").Value
						dblEarnings_1 = rsMain.Fields("dblGrossPay").Value
						' This pay's basic pay is added to the total for the NI code it carries.
						' For example, 30000 already stored on a code plus 2500 now on that code
						' gives 32500.
						If rsMain.Fields("lngfklunicode").Value = intFKLUNICode Then
							dblEarnings_1 = dblEarnings_1 + dblBasicPay
						End If
					ElseIf lngCounter = 2 Then 
						lngLELNICode = rsMain.Fields("lngfklunicode").Value
						dblEarnings_2 = rsMain.Fields("dblGrossPay").Value
						If rsMain.Fields("lngfklunicode").Value = intFKLUNICode Then
							dblEarnings_2 = dblEarnings_2 + dblBasicPay
						End If
					End If
					rsMain.MoveNext()
					lngCounter = lngCounter + 1
				Loop 
			End If
		End If
		
		If rsMain.State = ADODB.ObjectStateEnum.adStateOpen Then rsMain.Close()
		
		'   Get current NI codes.
		objLUNICode = New clsLUNICodes
		SelectLUNICodeRecords(objLUNICode)
		
		Dim objNICode As Object
		For	Each objNICode In objLUNICode.CollectionObj
			If objNICode.PKLUNICode = lngUELNICode Then
				' Only the first character of the NI code is kept, and the ranking uses that
				' letter.
				strUELNICode = LeftString(objNICode.NICode, 1)
				lngUELNICode = objNICode.PKLUNICode
			End If
			
			If objNICode.PKLUNICode = lngLELNICode Then
				strLELNICode = LeftString(objNICode.NICode, 1)
				lngLELNICode = objNICode.PKLUNICode
			End If
		Next 
		
		blnAPP = IsAPP()
		' Order the NI codes by rank
		If NICodeRank(strUELNICode, True) < NICodeRank(strLELNICode, blnAPP) Then
			strPrimaryNICode = strUELNICode
			strSecondaryNICode = strLELNICode
			lngPrimaryNICode = lngUELNICode
			lngSecondaryNICode = lngLELNICode
			dblPrimaryEarnings = dblEarnings_1
			dblSecondaryEarnings = dblEarnings_2
		Else
			strPrimaryNICode = strLELNICode
			strSecondaryNICode = strUELNICode
			lngPrimaryNICode = lngLELNICode
			lngSecondaryNICode = lngUELNICode
			dblPrimaryEarnings = dblEarnings_2
			dblSecondaryEarnings = dblEarnings_1
		End If
		
		'   Assign earnings and re-calculate PAYE.
		If robjPAYE1.NICode = strPrimaryNICode Then
			'Reset BFNIPayTD to 0
			robjPAYE1.BFNIPayTD = 0
			' robjPAYE1 already carries the primary code, so it is charged first with no pay on
			' another code. Its brought-forward NI pay is zeroed and its basic pay is set to the
			' summed total.
			robjPAYE1.NICode = strPrimaryNICode
			robjPAYE1.PayonOtherNICodeForDirector = 0
			robjPAYE1.PayonOtherNICodeForDirectorYTD = 0
			robjPAYE1.BasicPay = dblPrimaryEarnings
			robjPAYE1.NIC()
			
			'Reset BFNIPayTD to 0
			robjPAYE2.BFNIPayTD = 0
			' The secondary code is charged after the primary. It is given the primary earnings as
			' pay on another code, so its NIC is worked on top of them.
			robjPAYE2.NICode = strSecondaryNICode
			'Pay on the other NI code
			robjPAYE2.PayonOtherNICodeForDirector = dblPrimaryEarnings
			robjPAYE2.PayonOtherNICodeForDirectorYTD = dblPrimaryEarnings
			robjPAYE2.BasicPay = dblSecondaryEarnings
			robjPAYE2.NIC()
		Else
            'Reset BFNIPayTD to 0
            robjPAYE2.BFNIPayTD = 0
            robjPAYE2.NICode = strPrimaryNICode
            robjPAYE2.PayonOtherNICodeForDirector = 0
			robjPAYE2.PayonOtherNICodeForDirectorYTD = 0
            robjPAYE2.BasicPay = dblPrimaryEarnings
            robjPAYE2.NIC()

            Debug.Print(robjPAYE2.UP2LELEarn)
			Debug.Print(robjPAYE2.LEL2PriTEarn)
			Debug.Print(robjPAYE2.PriT2SecTEarn)
			Debug.Print(robjPAYE2.SecT2UAPEarn)
			Debug.Print(robjPAYE2.SecT2UELEarn)
			Debug.Print(robjPAYE2.UAP2UELEarn)
			Debug.Print(robjPAYE2.AboveUEL)
			'Reset BFNIPayTD to 0
            robjPAYE1.BFNIPayTD = 0
            robjPAYE1.NICode = strSecondaryNICode
            'Pay on the other NI code
            robjPAYE1.PayonOtherNICodeForDirector = dblPrimaryEarnings
			robjPAYE1.PayonOtherNICodeForDirectorYTD = dblPrimaryEarnings
            robjPAYE1.BasicPay = dblSecondaryEarnings
            robjPAYE1.NIC()
			Debug.Print(robjPAYE1.UP2LELEarn)
			Debug.Print(robjPAYE1.LEL2PriTEarn)
			Debug.Print(robjPAYE1.PriT2SecTEarn)
			Debug.Print(robjPAYE1.SecT2UAPEarn)
			Debug.Print(robjPAYE1.SecT2UELEarn)
			Debug.Print(robjPAYE1.UAP2UELEarn)
			Debug.Print(robjPAYE1.AboveUEL)
		End If
		
		Exit Function
		
Err_CalcDirectorOnAlternateMethodForLastPayPeriod: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmMain.CalcDirectorOnAlternateMethodForLastPayPeriod"
			End If
			DisplayErrorMessage(Err)
		End With
		If Not rsMain Is Nothing Then
			If rsMain.State = ADODB.ObjectStateEnum.adStateOpen Then rsMain.Close()
		End If
	End Function
	
	Private Function ClearAEPensionCancelFields() As Boolean
		'   Purpose : This is a common procedure that sets variables storing the back-up values to their
		'           : default Zero or False values in the event that the values are to be reset.
		
		On Error GoTo Err_ClearAEPensionCancelFields
		
		' Only the cancel back-ups are cleared. mblnPensionEndDate, mblnOptinNow and mblnOptOutNow
		' are left for ResetAEFields.
		mobjAutoEnrolHistoryCancel = Nothing
		mobjPayPensionCancel = Nothing
		mintAECategoryCancel = 0
		mblnActiveAEPensionCancel = False
		mblnRestoreDeletedAEPensionAfterCancel = False
		
		ClearAEPensionCancelFields = True
		
		Exit Function
		
Err_ClearAEPensionCancelFields: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmMain.ClearAEPensionCancelFields"
			End If
			DisplayErrorMessage(Err)
		End With
	End Function
End Class
