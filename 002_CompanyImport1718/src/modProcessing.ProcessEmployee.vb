Option Strict Off
Option Explicit On

Imports VELRERIX
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6.Support


Partial Module modProcessing
	
	''' <summary>
	''' Imports one source employee. It builds the employee from the source fields and writes the
	''' bank, employee, AE history, previous employment, P46 and pay history rows. It then reads
	''' brought-forward pay and NI from the BF files, pensions, additions and deductions and AEOs,
	''' and finally updates the employee. Returns False when the P45 checks fail or a type mismatch
	''' is logged; otherwise the result of the last database call made. vblnQPayMode only changes
	''' the log label, the progress count and the final pay status.
	''' </summary>
	Public Function ProcessEmployee(ByVal vblnQPayMode As Boolean, ByVal vlngCompanyNumber As Integer, ByVal vlngEmployeeNumber As Integer, ByVal vobjSourceEmployee As clsSourceEmployee, ByVal vlngPKCompany As Integer, ByVal vlngPKUser As Integer, ByVal vcolLUTaxYears As clsLUTaxYears, ByVal vcolLUTitles As clsLUTitles, ByVal vcolLUNICodes As clsLUNICodes, ByVal vcolLUPayrollStatuss As clsLUPayrollStatuss, ByVal vcolLUPaymentMethods As clsLUPaymentMethods, ByVal vcolLUPayFrequencys As clsLUPayFrequencys, ByVal vcolLUPensionSchemeTypesMain As clsLUPensionSchemeTypes, ByVal vcolLUPensionSchemeTypesAdd As clsLUPensionSchemeTypes, ByRef rcolLUVPDBNames As clsLUVPDBNames, ByRef rlngPKEeeInserted As Integer, ByRef robjEmployeePensionFundMain As clsEmployeePensionFund, ByRef robjEmployeePensionFundAdd As clsEmployeePensionFund, ByVal vcolSourcePensions As clsSourcePensions, ByVal vlngEmployeeNoDigits As Integer, ByVal vcolSourceAdditionDeductions As clsSourceAddDeds, ByVal vobjSourceCompany As clsSourceCompany, ByRef rblnAlphaNumericStaffNumber As Boolean, ByVal vblnP45CheckUsePreBudgetTaxRates As Boolean) As Boolean
		
		Dim objEmployee As clsEmployee
		Dim lngPKEmployee As Integer
		Dim lngPKBankAccount As Integer
		Dim objBankAccount As clsBankAccount
		Dim blnOK As Boolean
		Dim lngPKPensionFund As Integer
		Dim sThisPeriod As String
		Dim sCompanyFilesFolder As String
		Dim objLUAEOs As clsLUAEOs
		Dim objLUAEOIssuingBodys As clsLUAEOIssuingBodys
		Dim objLUPayrollStatus As clsLUPayrollStatus
		Dim lngPKLUPayrollStatusLeft As Integer
		Dim lngPKLUAEO As Integer
		Dim objEmployeeAEO As clsEmployeeAEO
		Dim objSourceEmpAddDeds As New clsSourceEmpAddDeds
		Dim objLUPaymentMethods As clsLUPaymentMethods
		Dim lngPKLUPaymentMethod As Integer
		Dim lngPKAddDedCode As Integer
		Dim objEmployeeAddDed As clsEmployeeAdditionDeduction
		Dim objSourceEmpBF As New clsSourceEmpBF
		Dim objSourceEmpBFs As New clsSourceEmpBFs
		Dim objEmployeeBF As clsEmployeeBF
		Dim objEmployeeBFNI As clsEmployeeBFNI
		Dim objEmployeeBFNIs As clsEmployeeBFNIs
		Dim objSourceEmpPensions As New clsSourceEmpPensions
		Dim objLUPensionSchemeType As clsLUPensionSchemeType
		Dim objLUPensionSchemeTypes As clsLUPensionSchemeTypes
		Dim objEmployeePensionFund As clsEmployeePensionFund
		Dim lngPKLUPensionSchemeTypeMain As Integer
		Dim lngPKLUPensionSchemeTypeAdd As Integer
		Dim strPayPeriod As String = ""
		Dim dblTCStoredForNIC As Double
		Dim objTaxDistricts As New clsTaxDistricts
		Dim objCompanyBankRecord As clsLUBank
		Dim objP46DeclarationTemp As clsP46Declaration
		Dim objPayHistoryTemp As clsPayHistory
		Dim objSourceAddDedTemp As clsSourceAddDed
		Dim objSourceEmpAddDedTemp As clsSourceEmpAddDed
		Dim objSourceEmpAEOTemp As New clsSourceEmpAEO
		Dim objSourceEmpAEOsTemp As New clsSourceEmpAEOs
		Dim objSourceEmpBFNITemp As New clsSourceEmpBFNI
		Dim objSourceEmpBFNIsTemp As New clsSourceEmpBFNIs
		Dim objSourcePensionTemp As New clsSourcePension
		Dim objSourcePensionsTemp As New clsSourcePensions
		Dim objTaxCredit As VELRERIX.clsTaxCredit
		Dim objUserEmployee As clsUserEmployee
		Dim objLUVPDBName As clsLUVPDBName
		Dim objPay As clsPay
		Dim objPayments As clsPays
		Dim objBillingRates As clsBillingRates
		Dim objCustomers As clsCustomers
		Dim objLUNICodes As clsLUNICodes
		Dim objAEGroups As New clsAEGroups
		Dim objPaymentSources As New clsPaymentSources
		Dim blnObsoleteDBError As Boolean
		Dim lngActualFieldcount As Integer
		Dim sIgnoredFields As String = ""
		Dim sWorkingEmployeeNumbers As String = ""
		Dim sSource As String
		Dim bHasBFs As Boolean = False
		Dim blnAEFileExists As Boolean
		Dim blnAEOFileExists As Boolean
		Dim blnEmployeeOptedOut As Boolean = False
		Dim sValidationMessage As String = ""
		Dim objPreviousEmployment As clsPreviousEmployment
		Dim lngPKTaxDistrict As Long
		Dim strErrorType As String = ""
		Dim bBackdatedCheck As Boolean
		Dim dblTaxPaid_TC As Double
		Dim dblTempTaxCredit As Double
		Dim dblNIEeRebate_BF As Double
		Dim dblNIErRebate_BF As Double
		Dim dblNIGross_BF As Double
		Dim dblNITotal_BF As Double
		Dim dblUAP2UEL_BF As Double
		Dim dblLELToPriT_BF As Double
		Dim dblLELToSecT_BF As Double
		Dim dblPriTToSecT_BF As Double
		Dim dblSecTToPriT_BF As Double
		Dim dblPriTToUAP_BF As Double
		Dim dblSecTToUAP_BF As Double
		Dim dblSecTToUEL_BF As Double
		Dim dblAboveUEL_BF As Double
		Dim dblUpToLELEarnings_BF As Double
		Dim dblNIEe_BF As Double
		Dim dblNIEr_BF As Double
		Dim dblNIEarnings_BF As Double
		Dim dblLELToET_BF As Double
		Dim lngPKEmployeeBF As Integer
		Dim lngPKLUPensionSchemeTypePQ As Integer
		Dim dblCFHolCreditsAccrued As Double
		Dim dblCFHolCreditsTaken As Double
		Dim dblCFHolidayCreditGPPer As Double
		Dim lngPKAEgroupCMN As Long
		Dim lngPKPaymentSource As Long
		Dim lngNICodeOrder As Integer
		Dim lngPKBillingRate As Integer
		Dim lngPKCustomer As Integer
		Dim lngPKTitle As Integer
		Dim lngPKLUNICode As Integer
		Dim lngPKLUPayrollStatus As Integer
		Dim lngPKLUPayFrequency As Integer
		Dim lngPKDepartment As Integer
		Dim lngPKLocation As Integer
		Dim lngPKDivision As Integer
		Dim lngPKLUAEOIssuingBody As Integer
		Dim lngPKLUVPDBName As Integer
		Dim lngPKDefaultBankAccount As Integer
		
		' Any runtime error jumps to the handler at the end. Nothing is rolled back, so rows
		' inserted before the error remain.
		On Error GoTo Err_Handler
		
		If vblnQPayMode Then
			sSource = "Process QPay Employee"
		Else
			sSource = "Process CyneTec Employee"
		End If
		
		'Write employee name to output
		Call WriteToFile("", True, "")
		' The name header is written first so the messages that follow in the log sit under the
		' right employee.
		Call WriteToFile(sSource, True, "[" & Trim(vobjSourceEmployee.Surname) & ", " & vobjSourceEmployee.Forenames & "]")
		If vblnQPayMode Then
			' The count and progress display move only in QPay mode.
			gobjGlobalData.EmployeeCount = gobjGlobalData.EmployeeCount + 1
			Call gfrmMainObject.DisplayProgress()
		End If
		
		' The "(None)" billing rate and customer keys are found once per employee and used for
		' every addition or deduction below. If a selection fails, the key stays 0.
		objBillingRates = New clsBillingRates
		'UPGRADE_WARNING: Couldn't resolve default property of object objBillingRates.TorteTecSelectEntities. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If gobjVELRERIX.TorteTecSelectEntities("BillingRate", clsQTACBL.TorteTecFieldSelectionEnum.SelectNone, objBillingRates) Then
			'UPGRADE_WARNING: Couldn't resolve default property of object objBillingRates. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			Call IdentifyBillingRateRecord("(None)", objBillingRates, lngPKBillingRate)
		End If
		
		objCustomers = New clsCustomers
		'UPGRADE_WARNING: Couldn't resolve default property of object objCustomers.TorteTecSelectEntities. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If gobjVELRERIX.TorteTecSelectEntities("Customer", clsQTACBL.TorteTecFieldSelectionEnum.SelectNone, objCustomers) Then
			'UPGRADE_WARNING: Couldn't resolve default property of object objCustomers. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			Call IdentifyCustomerRecord("(None)", objCustomers, lngPKCustomer)
		End If
		
		' Initialise database values to a default setting
		Call IdentifyLUTitleRecord(vobjSourceEmployee.Title, vcolLUTitles, lngPKTitle, Trim(vobjSourceEmployee.Surname) & ", " & vobjSourceEmployee.Forenames)
		Call IdentifyLUNICodeRecord(vobjSourceEmployee.NICode, vcolLUNICodes, lngPKLUNICode)
		Call IdentifyLUPayrollStatusRecord((vobjSourceEmployee.PayrollStatus), vcolLUPayrollStatuss, lngPKLUPayrollStatus)
		' Finds the key of the status whose name is exactly Left; it is applied below when the
		' file gives a leave date.
		For	Each objLUPayrollStatus In vcolLUPayrollStatuss.CollectionObj
			With objLUPayrollStatus
				If .PayrollStatus = "Left" Then
					lngPKLUPayrollStatusLeft = .PKLUPayrollStatus
					Exit For
				End If
			End With
		Next objLUPayrollStatus
		Call IdentifyLUPaymentMethodRecord( _
			vobjSourceEmployee.PaymentMethod, _
		vcolLUPaymentMethods, _
		lngPKLUPaymentMethod)
		Call IdentifyLUPayFrequencyRecord((vobjSourceEmployee.PayFrequency), vcolLUPayFrequencys, lngPKLUPayFrequency)
		' Department, location and division names are resolved within this company.
		Call IdentifyDepartmentRecord(vobjSourceEmployee.DepartmentName, vlngPKCompany, lngPKDepartment)
		Call IdentifyLocationRecord(vobjSourceEmployee.LocationName, vlngPKCompany, lngPKLocation)
		Call IdentifyDivisionRecord(vobjSourceEmployee.DivisionName, vlngPKCompany, lngPKDivision)

        objLUAEOIssuingBodys = New clsLUAEOIssuingBodys
		Call SelectLUAEOIssuingBodyRecords(objLUAEOIssuingBodys)
		Call IdentifyLUAEOIssuingBodyRecord("(None)", objLUAEOIssuingBodys, lngPKLUAEOIssuingBody)

		Call SelectAEGroupsByCompany(objAEGroups, vlngPKCompany)
		Call SelectPaymentSources(objPaymentSources, vlngPKCompany)
		
		' This key becomes the employee's VPDB name.
		Call gobjVELRERIX.TorteTecSelectPrimaryKeyNone("LUVPDBName", vlngPKCompany, lngPKLUVPDBName)
		
		objEmployee = New clsEmployee
		' Defaults are set first, so the assignments below override them and anything not assigned
		' keeps its default.
		Call SetEmployeeDefaultDateValues(objEmployee)
		'UPGRADE_WARNING: Couldn't resolve default property of object objEmployee. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		With objEmployee
			.FKCompany = vlngPKCompany
			' Stays -1 until the bank account is inserted further down.
			.FKBankAccount = -1
			' Set picklist data values
			.FKDivision = lngPKDivision
			.FKDepartment = lngPKDepartment
			.FKLocation = lngPKLocation
			.FKLUTitle = lngPKTitle
			.FKLUNICode = lngPKLUNICode
			.FKLUPayrollStatus = lngPKLUPayrollStatus
			.FKLUPaymentMethod = lngPKLUPaymentMethod
			.FKLUVPDBName = lngPKLUVPDBName
			.FKLUPayFrequency = lngPKLUPayFrequency
			.RecLock = False
			.QPayMode = True
			.TUPE = #1/1/1800#
			.LongTermSicknessenddate = #1/1/1800#
			
			'Staff Number
			If CStr(vobjSourceEmployee.StaffNo) = "" Then
				.StaffNo = ""
				'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.StaffNo. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			ElseIf rblnAlphaNumericStaffNumber Then 
				' Alphanumeric staff numbers are only trimmed. Otherwise the number is left-padded
				' with zeros to vlngEmployeeNoDigits: with 6 digits, 42 becomes 000042, while
				' 1234567 keeps its last six characters, 234567.
				.StaffNo = Trim(vobjSourceEmployee.StaffNo)
			Else
				'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.StaffNo. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.StaffNo = Right(New String("0"c, vlngEmployeeNoDigits) & Trim(vobjSourceEmployee.StaffNo), vlngEmployeeNoDigits)
			End If
			'CostCode
			.CostCode = ""
			'Surname
			
			If CStr(vobjSourceEmployee.Surname) = "" Then
				.Surname = ""
			Else
				'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.Surname. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.Surname = Trim(vobjSourceEmployee.Surname)
			End If
			'Forenames
			If CStr(vobjSourceEmployee.Forenames) = "" Then
				.Forenames = ""
			Else
				'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.Forenames. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.Forenames = Trim(vobjSourceEmployee.Forenames)
			End If
			' Salutation
			If CStr(vobjSourceEmployee.Salutation) = "" Then
				.Salutation = ""
			Else
				'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.Salutation. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.Salutation = Trim(vobjSourceEmployee.Salutation)
			End If
			'Gender
			If CStr(vobjSourceEmployee.Gender) = "" Then
				.Gender = 0
			Else
				'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.Gender. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                Select Case vobjSourceEmployee.Gender
                    ' Only F maps to 1. M, blanks and any other code map to 0.
                    Case "M"
                        .Gender = 0
                    Case "F"
                        .Gender = 1
                    Case Else
                        .Gender = 0
                End Select
			End If
			'Email Address
			'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.EmailAddress. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			If CStr(vobjSourceEmployee.EmailAddress) = "" Then
				.EmailAddress = ""
			Else
				'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.EmailAddress. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.EmailAddress = vobjSourceEmployee.EmailAddress
			End If
			'Address1
			If CStr(vobjSourceEmployee.Address1) = "" Then
				.Address1 = ""
			Else
				'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.Address1. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.Address1 = Trim(vobjSourceEmployee.Address1)
			End If
			'Address2
			If CStr(vobjSourceEmployee.Address2) = "" Then
				.Address2 = ""
			Else
				'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.Address2. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.Address2 = Trim(vobjSourceEmployee.Address2)
			End If
			'Address3
			If CStr(vobjSourceEmployee.Address3) = "" Then
				.Address3 = ""
			Else
				'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.Address3. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.Address3 = Trim(vobjSourceEmployee.Address3)
			End If
			'Address4
			'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.Address4. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			If IsPostCode(Trim(vobjSourceEmployee.Address4)) Then
				.Address4 = ""
				'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.Address4. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.Postcode = Trim(vobjSourceEmployee.Address4)
			Else
				'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.Address4. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.Address4 = Trim(vobjSourceEmployee.Address4)
				.Postcode = Trim(vobjSourceEmployee.PostCode)
			End If
			'PhoneNumber
			If CStr(vobjSourceEmployee.PhoneNumber) = "" Then
				.PhoneNumber = ""
			Else
				'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.PhoneNumber. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.PhoneNumber = Trim(vobjSourceEmployee.PhoneNumber)
			End If
			'MaritalStatus
			If CStr(vobjSourceEmployee.MaritalStatus) = "" Then
				.MaritalStatus = 0
			Else
				'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.MaritalStatus. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				Select Case vobjSourceEmployee.MaritalStatus
					' Codes 0 to 3 are kept; anything else becomes 0.
					Case 0
						.MaritalStatus = 0
					Case 1
						.MaritalStatus = 1
					Case 2
						.MaritalStatus = 2
					Case 3
						.MaritalStatus = 3
					Case Else
						.MaritalStatus = 0
				End Select
			End If
			'DOB
			'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.DOB. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			If CStr(vobjSourceEmployee.DOB) = "" Then
				.DOB = #1/1/1800#
			Else
				'UPDATE2006
				'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.DOB. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.DOB = CDate(vobjSourceEmployee.DOB)
				' A birth date that parses into the future is moved back a century. The date is
				' written as dd/mm/yyyy and the first two year digits are replaced with 19,
				' keeping day, month and the last two digits.
				If .DOB > Now Then
					sThisPeriod = VB6.Format(.DOB, "dd/mm/yyyy")
					sThisPeriod = Left(sThisPeriod, 6) & "19" & Right(sThisPeriod, 2)
					.DOB = CDate(sThisPeriod)
				End If
			End If
			'JoinDate
			'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.JoinDate. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			If CStr(vobjSourceEmployee.JoinDate) = "" Then
				.JoinDate = #1/1/1800#
			Else
				'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.JoinDate. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.JoinDate = CDate(vobjSourceEmployee.JoinDate)
			End If
			'LeaveDate
			'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.LeaveDate. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			
			If CStr(vobjSourceEmployee.LeaveDate) = "" Then
				.LeaveDate = #1/1/1800#
			Else
				'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.LeaveDate. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.LeaveDate = CDate(vobjSourceEmployee.LeaveDate)
				' Any leave date moves the employee to the status named Left found above, unless
				' the status key is already 5. If no status is named Left, the key used is 0.
				If .FKLUPayrollStatus <> 5 Then
					.FKLUPayrollStatus = lngPKLUPayrollStatusLeft
				End If
			End If
			' Director
			'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.Director. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			If CStr(vobjSourceEmployee.Director) = "" Then
				' Director is true for YES, Y or TRUE in any case, or for exactly T or -1. Any
				' other value, including 1, is false.
				.Director = 0
			Else
				'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.Director. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.Director = UCase(vobjSourceEmployee.Director) = "YES" Or UCase(vobjSourceEmployee.Director) = "Y" Or UCase(vobjSourceEmployee.Director) = "TRUE" Or vobjSourceEmployee.Director = "T" Or vobjSourceEmployee.Director = "-1"
			End If
			'DirectorDate
			'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.DirectorDate. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			If CStr(vobjSourceEmployee.DirectorDate) = "" Then
				.DirectorDate = #1/1/1800#
			Else
				'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.DirectorDate. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				If (CDate2Julian(vobjSourceEmployee.DirectorDate) < CDate2Julian(#4/6/2017#)) Or (CDate2Julian(vobjSourceEmployee.DirectorDate) > CDate2Julian("2018-04-05")) Then
					' A director date outside the tax-year range in the comparison is stored as
					' not defined.
					.DirectorDate = DateNotDefined()
				Else
					'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.DirectorDate. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					.DirectorDate = CDate(vobjSourceEmployee.DirectorDate)
				End If
			End If
			'UPGRADE_WARNING: Couldn't resolve default property of object .DirectorDate. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			If (CDate2Julian(.DirectorDate) < CDate2Julian(#4/6/2017#)) Or (CDate2Julian(.DirectorDate) > CDate2Julian("2018-04-05")) Then
				' This second check also catches the placeholder date set for a blank director
				' date. It falls before the range, so a blank value ends up not defined too.
				.DirectorDate = DateNotDefined()
			End If

			.ClearDirectorBFNI = False
			'CurTaxCode
			'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.CurTaxCode. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			.CurTaxCode = Trim(vobjSourceEmployee.CurTaxCode)
			'CumulativeTaxBasis
			'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.CumulativeTaxBasis. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			If CStr(vobjSourceEmployee.CumulativeTaxBasis) = "" Then
				' Tax basis is true for YES, Y, TRUE or T in any case, or for exactly -1 or 1.
				' Anything else is false.
				.CumulativeTaxBasis = 0
			Else
				'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.CumulativeTaxBasis. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.CumulativeTaxBasis = UCase(vobjSourceEmployee.CumulativeTaxBasis) = "YES" Or UCase(vobjSourceEmployee.CumulativeTaxBasis) = "Y" Or UCase(vobjSourceEmployee.CumulativeTaxBasis) = "TRUE" Or UCase(vobjSourceEmployee.CumulativeTaxBasis) = "T" Or vobjSourceEmployee.CumulativeTaxBasis = "-1" Or vobjSourceEmployee.CumulativeTaxBasis = "1"
			End If
			'calculation type
			'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.CalculationType. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			.CalculationType = vobjSourceEmployee.CalculationType
			'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.CalculationType. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			If CStr(vobjSourceEmployee.CalculationType) = "" Then
				.CalculationType = 0
			Else
				'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.CalculationType. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                Select Case vobjSourceEmployee.CalculationType
                    ' Only 0 and 1 are kept; other values become 0.
                    Case 0
                        .CalculationType = 0
                    Case 1
                        .CalculationType = 1
                    Case Else
                        .CalculationType = 0
                End Select
			End If
			'NINumber
			'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.NINumber. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			If CStr(vobjSourceEmployee.NINumber) = "" Then
				.NINumber = ""
			Else
				'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.NINumber. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.NINumber = Trim(vobjSourceEmployee.NINumber)
			End If
			'NIHoliday
			.NIHoliday = False
			'Nicodechanged
			.NICodeChanged = False
			'ProRataFirstPayment
			.ProRataFirstPayment = False
			'ProRataCalculationType
			.ProRataCalculationType = 0
			'ProRataDaysWorked
			.ProRataDaysWorked = 0
			'PayRate
			'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.PayRate. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			If CStr(vobjSourceEmployee.PayRate) = "" Then
				.PayRate = 0
			Else
				'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.PayRate. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.PayRate = vobjSourceEmployee.PayRate
			End If
			'Salaried
			'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.Salaried. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			If CStr(vobjSourceEmployee.Salaried) = "" Then
				' Salaried accepts YES and TRUE in any case, Y and T only in upper case, and -1. A
				' value of 1 is false.
				.Salaried = 0
			Else
				'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.Salaried. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.Salaried = UCase(vobjSourceEmployee.Salaried) = "YES" Or vobjSourceEmployee.Salaried = "Y" Or UCase(vobjSourceEmployee.Salaried) = "TRUE" Or vobjSourceEmployee.Salaried = "T" Or vobjSourceEmployee.Salaried = "-1"
			End If
			'PayDate
			'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.PayDate. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object .PayDate. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			If CStr(vobjSourceEmployee.PayDate) = "" Or CStr(.PayDate) = "00:00:00" Then
				.PayDate = #1/1/1800#
			Else
				'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.PayDate. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.PayDate = CDate(vobjSourceEmployee.PayDate)
			End If
			'StdHours
			'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.StdHours. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			If CStr(vobjSourceEmployee.StdHours) = "" Then
				.StdHours = 0
			Else
				'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.StdHours. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.StdHours = vobjSourceEmployee.StdHours
			End If
			'PayOvertime
			.PayOvertime = False
			'sLoan
			.StudentLoan = 0
			'CurTaxPeriodWM
			'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.CurTaxPeriodWM. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			If CStr(vobjSourceEmployee.CurTaxPeriodWM) = "" Then
				' A blank period is stored as -1 and copied into CurTaxAtWM, LastPayWM and
				' LastTaxWM below. A non-numeric value raises an error in CInt.
				.CurTaxPeriodWM = -1
			Else
				'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.CurTaxPeriodWM. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.CurTaxPeriodWM = CInt(vobjSourceEmployee.CurTaxPeriodWM)
			End If
			'CurTaxAtWM
			.CurTaxAtWM = .CurTaxPeriodWM
			'LastPayWM
			.LastPayWM = .CurTaxPeriodWM
			'LastTaxWM
			.LastTaxWM = .CurTaxPeriodWM
			' This is only the starting status. A BF tax period resets it to 0 or 3, and non-QPay
			' runs set -1 before the final update.
			.LastPayStatus = 3
			.SSPAllowed = True
			.SSPStartDate = #1/1/1800#
			.SSPQualifyingDays = 62
			'HolidayHours
			'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.HolidayHours. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			If CStr(vobjSourceEmployee.HolidayHours) = "" Then
				' Holiday hours are true for YES, Y, TRUE or T in any case, or for exactly -1. A
				' value of 1 is false.
				.HolidayHours = 0
			Else
				'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.HolidayHours. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.HolidayHours = UCase(vobjSourceEmployee.HolidayHours) = "YES" Or UCase(vobjSourceEmployee.HolidayHours) = "Y" Or UCase(vobjSourceEmployee.HolidayHours) = "TRUE" Or UCase(vobjSourceEmployee.HolidayHours) = "T" Or vobjSourceEmployee.HolidayHours = "-1"
			End If
			'HolsAllowance
			'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.HolsAllowance. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			If CStr(vobjSourceEmployee.HolsAllowance) = "" Then
				.HolsAllowance = 0
			Else
				'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.HolsAllowance. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.HolsAllowance = vobjSourceEmployee.HolsAllowance
			End If
			'HolsTaken
			'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.HolsTaken. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			If CStr(vobjSourceEmployee.HolsTaken) = "" Then
				.HolsTaken = 0
			Else
				'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.HolsTaken. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.HolsTaken = vobjSourceEmployee.HolsTaken
			End If
			'HolidayGPPer
			.HolidayGPPer = vobjSourceEmployee.HolidayGPPer
			'CF Holidaycreditsaccrued
			.CFHolidayCreditsAccrued = vobjSourceEmployee.CFHolidayCreditsAccrued
			'PensWks
			.PensWks = False
			If CStr(Trim(vobjSourceEmployee.P45GP)) = "" Then
				.P45GP = 0
			Else
				'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.P45GP. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.P45GP = vobjSourceEmployee.P45GP
			End If
			If CStr(Trim(vobjSourceEmployee.P45Tax)) = "" Then
				.P45Tax = 0
			Else
				'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.P45Tax. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.P45Tax = vobjSourceEmployee.P45Tax
			End If
			'IRPRNumber
			'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.IRPRNumber. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			.IRPRNumber = vobjSourceEmployee.IRPRNumber
			'PGA
			.Paid = True
			'IR35
			.IR35 = 0
			'Notes
			.Notes = ""
			'Locked
			.Locked = 0
			'LockedDate
			.LockedDate = #1/1/1800#
			'LockedBy
			.LockedBy = ""
			'CreationDate
			.CreationDate = Now
			'ModificationDate
			.ModificationDate = #1/1/1800#
			'StartPayWM -Not in disk file - ntaxcl
			.StartPayWM = -1
			' Salary is kept only for salaried employees. Otherwise it is zero whatever the file
			' holds.
			If Trim(vobjSourceEmployee.Salary) = "" Or .Salaried = 0 Then
				.Salary = 0
			Else
				'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.Salary. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.Salary = vobjSourceEmployee.Salary
			End If
			
			' A blank IRPR number is replaced with a generated 8-character string.
			If .IRPRNumber = "" Then
				'UPGRADE_WARNING: Couldn't resolve default property of object .IRPRNumber. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.IRPRNumber = GenerateRandomString(8, True)
			Else
				'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.IRPRNumber. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.IRPRNumber = Trim(vobjSourceEmployee.IRPRNumber)
			End If
			
			.NoWeeksSSP = -1
			.LastPIWDate = #1/1/1800#
			.HolCreditsChanged = False
			
			'UPGRADE_WARNING: Couldn't resolve default property of object .HolsTaken. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			If .HolsTaken > 0 Then
				' Holiday days are marked as changed whenever any holidays taken are imported.
				.HolDaysChanged = True
			Else
				.HolDaysChanged = False
			End If
			'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.PaymentType. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			.PaymentType = vobjSourceEmployee.PaymentType
			
			'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceCompany.UserDefinedLabel1. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			If vobjSourceCompany.UserDefinedLabel1 <> "" Then
				'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.UserDefinedFlag1. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				If CStr(vobjSourceEmployee.UserDefinedFlag1) = "" Then
					' A user-defined flag is read only when the company file names that label;
					' otherwise it keeps its default.
					.UserDefinedFlag1 = False
				Else
					'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.UserDefinedFlag1. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    .UserDefinedFlag1 = UCase(vobjSourceEmployee.UserDefinedFlag1) = "YES" Or vobjSourceEmployee.UserDefinedFlag1 = "Y" Or UCase(vobjSourceEmployee.UserDefinedFlag1) = "TRUE" Or vobjSourceEmployee.UserDefinedFlag1 = "T" Or vobjSourceEmployee.UserDefinedFlag1 = "-1"
                End If
			End If
			
			'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceCompany.UserDefinedLabel2. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			If vobjSourceCompany.UserDefinedLabel2 <> "" Then
				'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.UserDefinedFlag2. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				If CStr(vobjSourceEmployee.UserDefinedFlag2) = "" Then
					.UserDefinedFlag2 = False
				Else
					'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.UserDefinedFlag2. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    .UserDefinedFlag2 = UCase(vobjSourceEmployee.UserDefinedFlag2) = "YES" Or vobjSourceEmployee.UserDefinedFlag2 = "Y" Or UCase(vobjSourceEmployee.UserDefinedFlag2) = "TRUE" Or vobjSourceEmployee.UserDefinedFlag2 = "T" Or vobjSourceEmployee.UserDefinedFlag2 = "-1"
                End If
			End If
			
			'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceCompany.UserDefinedLabel3. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			If vobjSourceCompany.UserDefinedLabel3 <> "" Then
				'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.UserDefinedFlag3. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				If CStr(vobjSourceEmployee.UserDefinedFlag3) = "" Then
					.UserDefinedFlag3 = False
				Else
					'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.UserDefinedFlag3. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    .UserDefinedFlag3 = UCase(vobjSourceEmployee.UserDefinedFlag3) = "YES" Or vobjSourceEmployee.UserDefinedFlag3 = "Y" Or UCase(vobjSourceEmployee.UserDefinedFlag3) = "TRUE" Or vobjSourceEmployee.UserDefinedFlag3 = "T" Or vobjSourceEmployee.UserDefinedFlag3 = "-1"
                End If
			End If
			
			
			'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceCompany.UserDefinedLabel4. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			If vobjSourceCompany.UserDefinedLabel4 <> "" Then
				'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.UserDefinedFlag4. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				If CStr(vobjSourceEmployee.UserDefinedFlag4) = "" Then
					.UserDefinedFlag4 = False
				Else
					'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.UserDefinedFlag4. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    .UserDefinedFlag4 = UCase(vobjSourceEmployee.UserDefinedFlag4) = "YES" Or vobjSourceEmployee.UserDefinedFlag4 = "Y" Or UCase(vobjSourceEmployee.UserDefinedFlag4) = "TRUE" Or vobjSourceEmployee.UserDefinedFlag4 = "T" Or vobjSourceEmployee.UserDefinedFlag4 = "-1"
                End If
			End If
			'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceCompany.UserDefinedLabel5. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			If vobjSourceCompany.UserDefinedLabel5 <> "" Then
				'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.UserDefinedFlag5. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				If CStr(vobjSourceEmployee.UserDefinedFlag5) = "" Then
					.UserDefinedFlag5 = False
				Else
					'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.UserDefinedFlag5. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    .UserDefinedFlag5 = UCase(vobjSourceEmployee.UserDefinedFlag5) = "YES" Or vobjSourceEmployee.UserDefinedFlag5 = "Y" Or UCase(vobjSourceEmployee.UserDefinedFlag5) = "TRUE" Or vobjSourceEmployee.UserDefinedFlag5 = "T" Or vobjSourceEmployee.UserDefinedFlag5 = "-1"
                End If
			End If
			
			'NewTaxCode
			'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.NewTaxCode. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			.NewTaxCode = Trim(vobjSourceEmployee.NewTaxCode)
			'NewTaxCodeChangeRequired
			'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.NewTaxCodeTaxBasis. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			If CStr(vobjSourceEmployee.NewTaxCodeTaxBasis) = "" Then
				' Parsed in the same way as the current tax basis, with 1 and -1 also counting as
				' true.
				.NewTaxCodeTaxBasis = False
			Else
				'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.NewTaxCodeTaxBasis. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                .NewTaxCodeTaxBasis = UCase(vobjSourceEmployee.NewTaxCodeTaxBasis) = "YES" Or UCase(vobjSourceEmployee.NewTaxCodeTaxBasis) = "Y" Or UCase(vobjSourceEmployee.NewTaxCodeTaxBasis) = "TRUE" Or UCase(vobjSourceEmployee.NewTaxCodeTaxBasis) = "T" Or vobjSourceEmployee.NewTaxCodeTaxBasis = "-1" Or vobjSourceEmployee.NewTaxCodeTaxBasis = "1"
            End If
			'NewTaxCodeEffectiveDate
			'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.NewTaxCodeEffectiveDate. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			If CStr(vobjSourceEmployee.NewTaxCodeEffectiveDate) = "" Then
				.NewTaxCodeEffectiveDate = #1/1/1800#
			Else
				'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.NewTaxCodeEffectiveDate. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.NewTaxCodeEffectiveDate = CDate(vobjSourceEmployee.NewTaxCodeEffectiveDate)
			End If
			'SLoanStopDate
			'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.SLoanStopDate. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			If CStr(vobjSourceEmployee.SLoanStopDate) = "" Then
				.SLoanStopDate = #1/1/1800#
			Else
				'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.SLoanStopDate. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.SLoanStopDate = CDate(vobjSourceEmployee.SLoanStopDate)
			End If
			'EmailPassword
			'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.EmailPassword. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			If CStr(vobjSourceEmployee.EmailPassword) = "" Then
				.EmailPassword = ""
			Else
				'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.EmailPassword. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.EmailPassword = vobjSourceEmployee.EmailPassword
			End If
			'sLoan
			'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.sLoan. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			If vobjSourceEmployee.SLoan = "YES" Then
				' Only the exact upper-case value YES sets a student loan. Values such as yes, Y
				' or TRUE leave it false.
				.StudentLoan = True
			Else
				.StudentLoan = False
			End If
			
			'subcontractor
			'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.Subcontractor. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			If vobjSourceEmployee.Subcontractor = "YES" Then
				' Same rule as the student loan: only an exact YES marks a subcontractor.
				.Subcontractor = True
			Else
				.Subcontractor = False
			End If
			
			'BusinessType
			'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.BusinessType. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			.BusinessType = vobjSourceEmployee.BusinessType
			
			'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.SubConUTR. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			If CStr(vobjSourceEmployee.SubConUTR) <> "" Then
				'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.SubConUTR. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.SubContractorUTR = VB6.Format(vobjSourceEmployee.SubConUTR, "0")
			End If
			
			'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.VerificationNo. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			.SubcontractorVerificationNumber = vobjSourceEmployee.VerificationNo
			
			
			'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.CoRegNo. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			.CompanyRegistrationNumber = vobjSourceEmployee.CoRegNo
			'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.VerificationNo. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			If CStr(vobjSourceEmployee.VerificationNo) <> "" Then
				'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.VerificationNo. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.SubcontractorVerificationNumber = vobjSourceEmployee.VerificationNo
			End If
			
			'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.TradingName. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			.TradingName = vobjSourceEmployee.TradingName
			'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.PartnershipUTR. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			If CStr(vobjSourceEmployee.PartnershipUTR) <> "" Then
				'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.PartnershipUTR. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.PartnershipUTR = VB6.Format(vobjSourceEmployee.PartnershipUTR, "0")
			End If
			'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.PartnershipName. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			.PartnershipName = vobjSourceEmployee.PartnershipName
			'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.PassportNo. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			.PassportNo = vobjSourceEmployee.PassportNo
			'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.ForeignCountry. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			.ForeignCountry = vobjSourceEmployee.ForeignCountry
			'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.IrregularPayment. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			.IrregularPayment = vobjSourceEmployee.IrregularPayment
			'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.NormalHoursWorked. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			.NormalHoursWorked = vobjSourceEmployee.NormalHoursWorked
			'UPGRADE_WARNING: Couldn't resolve default property of object objEmployee.WorkerPostponeDate. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			.WorkerPostponeDate = #1/1/1800#
			.JobholderOptOut = #1/1/1800#
			.ContractualEnrolment = #1/1/1800#
			'UPGRADE_WARNING: Couldn't resolve default property of object objEmployee.EmpPostponementEndDate. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			.EmpPostponementEndDate = #1/1/1800#
			.OptInEnrolment = #1/1/1800#
			.OptInEnrolment = vobjSourceEmployee.OptInEnrolment
			.JobholderOptOut = vobjSourceEmployee.JobholderOptOut
			.ContractualEnrolment = vobjSourceEmployee.ContractualEnrolment
			.OptoutRef = vobjSourceEmployee.OptoutRef
			.WorkerPostponeDate = vobjSourceEmployee.WorkerPostponeDate
			.EJPostponementDate = vobjSourceEmployee.EJPostponementDate
			.ExludedFromAE = vobjSourceEmployee.ExludedFromAE
			.AECategory = vobjSourceEmployee.AECategory
			.ActiveAEPension = vobjSourceEmployee.ActiveAEPension
			.AlreadyInQualifyingScheme = vobjSourceEmployee.AlreadyInQualifyingScheme
			'UPGRADE_WARNING: Couldn't resolve default property of object objEmployee.DateEmpLastOptedOut. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			.DateEmpLastOptedOut = vobjSourceEmployee.DateEmpLastOptedOut
			'UPGRADE_WARNING: Couldn't resolve default property of object objEmployee.enmStudentLoanPlanType. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			.enmStudentLoanPlanType = vobjSourceEmployee.StudentLoanPlanType
			
			'  V1.20 start changes
			
			' Start changes V1.25
			'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.NoPostponement. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			.NoPostponement = vobjSourceEmployee.NoPostponement
			
			
			'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.BFAlreadyPayingintoAEScheme. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			.BFAlreadyPayingIntoAEScheme = vobjSourceEmployee.BFAlreadyPayingintoAEScheme
			' End changes V1.25
			'UPGRADE_WARNING: Couldn't resolve default property of object objEmployee.EmpPostponementEndDate. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			.EmpPostponementEndDate = vobjSourceEmployee.EmpPostponementEndDate
			'UPGRADE_WARNING: Couldn't resolve default property of object objEmployee.DateEmpLastOptedOut. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			.DateEmpLastOptedOut = vobjSourceEmployee.DateEmpLastOptedOut
			'UPGRADE_WARNING: Couldn't resolve default property of object objEmployee.DateEmpCeasedContribs. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			.DateEmpCeasedContribs = vobjSourceEmployee.DateEmpCeasedContribs
			'UPGRADE_WARNING: Couldn't resolve default property of object objEmployee.ApplyDirectorNIRules. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			.ApplyDirectorNIRules = vobjSourceEmployee.ApplyDirectorNIRules
			'UPGRADE_WARNING: Couldn't resolve default property of object objEmployee.OldPayrollIDUnknown. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			.OldPayrollIDUnknown = vobjSourceEmployee.OldPayrollIDUnknown
			
			'UPGRADE_WARNING: Couldn't resolve default property of object objEmployee.TaxableBenefitsYTD. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			.TaxableBenefitsYTD = vobjSourceEmployee.TaxableBenefitsYTD
			
			' V1.20 end changes
			
			' Check if P45Tax is populated - in which case Tax Code and Weekly must also be populated
            If .P45Tax > 0 Then
                ' A positive P45 tax needs a tax code, Weekly and LastPayPeriod. Returning here
                ' happens before any bank, employee or other row is written, so nothing is stored
                ' for this staff number.
                If vobjSourceEmployee.TaxCode Is Nothing Or IsDBNull(vobjSourceEmployee.Weekly) Or IsDBNull(vobjSourceEmployee.LastPayPeriod) Then
                    Call WriteToFile(vbNewLine & "* Employee " & vobjSourceEmployee.StaffNo & vobjSourceEmployee.Surname & " " & vobjSourceEmployee.Forenames & " has invalid data for previous employment" & vbNewLine & _
                        "Please ensure that if P45 GP is entered you also enter Last pay period, Tax code and Weekly.", False, "[" & gobjGlobalData.CurrentCompanyName & "]")
                    Return False
                ElseIf vobjSourceEmployee.LastPayPeriod = 0 Or vobjSourceEmployee.TaxCode.Length = 0 Then
                    ' A zero last pay period or an empty tax code fails in the same way as missing
                    ' values.
                    Call WriteToFile(vbNewLine & "* Employee " & vobjSourceEmployee.StaffNo & vobjSourceEmployee.Surname & " " & vobjSourceEmployee.Forenames & " has invalid data for previous employment" & vbNewLine & _
                        "Please ensure that if P45 GP is entered you also enter Last pay period, Tax code and Weekly.", False, "[" & gobjGlobalData.CurrentCompanyName & "]")
                    Return False
                End If
            End If

		End With
		
		' Insert LUBank record
		objCompanyBankRecord = New clsLUBank
		
		' Dashes are removed first, so 12-34-56 becomes 123456. A sort code still containing a
		' slash is logged for manual correction instead of being padded.
		With objCompanyBankRecord
			' Strip out "-" and "/" from Sort Code if present
			vobjSourceEmployee.BankSortCode = Replace(vobjSourceEmployee.BankSortCode, "-", "")
			If InStr(1, vobjSourceEmployee.BankSortCode, "/") > 0 Then
				Call WriteToFile("* The Bank Sort Code for " & objEmployee.Surname & ", " & objEmployee.Forenames & " is invalid. It has temporarily been been set to 00-00-00 and will be need to be manually corrected.", False, "")
				.BankSortCode = "000000"
			Else
                ' Left-pads to six characters, so 1234 becomes 001234. A longer value keeps only
                ' its last six characters.
                .BankSortCode = Right("000000" & vobjSourceEmployee.BankSortCode, 6)
            End If
			.BankName = vobjSourceEmployee.BankName
			' Branch names longer than 30 characters are cut to their first 30.
			.BankBranch = Left(vobjSourceEmployee.BankBranch, 30)
			.Modifiable = True
		End With
		
		' The bank goes in first because the account below needs its PKLUBank.
		Call InsertLUBankRecord(objCompanyBankRecord)
		
		objBankAccount = New clsBankAccount
		With objBankAccount
			.FKLUBank = objCompanyBankRecord.PKLUBank
			' Padded in the same way to eight characters, so 1234567 becomes 01234567. A longer
			' value keeps its last eight.
			.BankAccountNo = Right("00000000" & vobjSourceEmployee.BankAccountNo, 8)
			.BankAccountName = Trim(vobjSourceEmployee.BankAccountName)
			.BSocRollNo = Trim(vobjSourceEmployee.BSocRollNo)
			.BOBSAutopayNo = Trim(vobjSourceEmployee.BOBSAutopayNo)
		End With
		Call InsertBankAccountRecord(objBankAccount)
		
		' Replaces the -1 placeholder with the new account's key. The account has to exist before
		' the employee row that refers to it.
		objEmployee.FKBankAccount = objBankAccount.PKBankAccount
		
		Call InsertEmployeeRecord(objEmployee)
		' Every later row references this key: AE history, previous employment, P46, pay history,
		' BF, pensions, additions and deductions and AEOs. The employee must therefore be inserted
		' before any of them.
		lngPKEmployee = objEmployee.PKEmployee
		
		'  V1.3 start changes
		InsertAEHistoryfromEmployee(lngPKEmployee, lngPKLUPayFrequency, vlngPKCompany, vobjSourceEmployee, blnEmployeeOptedOut)
		
		sValidationMessage = ""
		
		' AE date checks and AE validation add to one message, which is logged once with the staff
		' number.
		CheckandUpdateBFAEDateFields(objEmployee, sValidationMessage)
		
		ValidateAEFields(objEmployee, sValidationMessage)
		
		If sValidationMessage <> "" Then
			Call WriteToFile(vbNewLine & "* Staff Number " & vobjSourceEmployee.StaffNo & " - " & sValidationMessage, False, "[" & gobjGlobalData.CurrentCompanyName & "]")
		End If
		
		' Insert the previous employment details for the employee. Note that the original calculation type is stored
		' on the employee record (calculation type) and is used by the test tool
		If vobjSourceEmployee.P45GP.Length > 0 Then
			' Previous employment is stored only when P45GP is non-blank and positive, a tax code
			' is present and LastPayPeriod is above zero. Otherwise no row is written and nothing
			' is logged here.
			If CStr(vobjSourceEmployee.P45GP) > 0 Then
				'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.TaxCode. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				If Not vobjSourceEmployee.TaxCode Is Nothing Then
					If vobjSourceEmployee.LastPayPeriod > 0 And vobjSourceEmployee.TaxCode.Length > 0 Then
						objPreviousEmployment = New clsPreviousEmployment
						
						With objPreviousEmployment
							' Tax districts are reloaded for each employee that has previous
							' employment.
							Call SelectTaxDistrictRecords(objTaxDistricts)
							'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.TaxDistrict. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
							Call IdentifyTaxDistrictRecord(vobjSourceEmployee.TaxDistrict, objTaxDistricts, lngPKTaxDistrict, strErrorType)
							
							.FKTaxDistrict = lngPKTaxDistrict
							
							.FKEmployee = lngPKEmployee
							'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.PrevEmpCumulativeTaxBasis. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
							If vobjSourceEmployee.PrevEmpCumulativeTaxBasis = True Then
								.CumulativeTaxBasis = True
							Else
								.CumulativeTaxBasis = False
							End If
							'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.DateLeft. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
							If IsDate(vobjSourceEmployee.DateLeft) Then
								'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.DateLeft. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
								.DateLeft = vobjSourceEmployee.DateLeft
							Else
								.DateLeft = #1/1/1800#
							End If
							'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.NoPayUntilApril. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
							If vobjSourceEmployee.NoPayUntilApril = True Then
								.NoPayUntilApril = True
							Else
								.NoPayUntilApril = False
							End If
							'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.Weekly. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
							If vobjSourceEmployee.Weekly Then
								' Weekly selects the period string passed to P45Check. Any value
								' that is not true is treated as monthly.
								.Weekly = True
								strPayPeriod = "Weekly"
							Else
								.Weekly = False
								strPayPeriod = "Monthly"
							End If
							'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.P45GP. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
							.P45GP = vobjSourceEmployee.P45GP
							'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.P45Tax. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
							.P45Tax = vobjSourceEmployee.P45Tax
							'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.PrevEmpSloan. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
							If vobjSourceEmployee.PrevEmpSloan = True Then
								.StudentLoan = True
							Else
								.StudentLoan = False
							End If
							.TaxCode = vobjSourceEmployee.TaxCode
							'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.TaxRef. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
							.TaxRef = vobjSourceEmployee.TaxRef
							'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.LastPayPeriod. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
							.LastPayPeriod = vobjSourceEmployee.LastPayPeriod
							
							' Check P45 tax figure is what system expects
							Call P45Check(dblTaxPaid_TC, vblnP45CheckUsePreBudgetTaxRates, .TaxCode, strPayPeriod, .P45GP, .LastPayPeriod, gobjGlobalData.CurrentCompanyPK)
							
							' P45Check works out the tax from the tax code, period type, P45 pay
							' and last period. That result is kept in P11Tax only when it differs
							' from the P45 tax in the file; P45Tax itself is stored unchanged.
							If dblTaxPaid_TC <> .P45Tax Then
								.P11Tax = dblTaxPaid_TC
							End If
						End With
						blnOK = gobjVELRERIX.TorteTecInsertEntity("PreviousEmployment", objPreviousEmployment)
					End If
				End If
			End If
		End If
		
		'Insert P46 Declarations
		'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.P46Option. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If vobjSourceEmployee.P46Option = "A" Or vobjSourceEmployee.P46Option = "B" Or vobjSourceEmployee.P46Option = "C" Then
            objP46DeclarationTemp = New clsP46Declaration
            With objP46DeclarationTemp
                ' Only A, B or C in upper case create a declaration, and exactly one of the three
                ' flags is set.
                If vobjSourceEmployee.P46Option = "A" Then
                    .Declaration1 = True
                    .Declaration2 = False
                    .Declaration3 = False
                ElseIf vobjSourceEmployee.P46Option = "B" Then
                    .Declaration1 = False
                    .Declaration2 = True
                    .Declaration3 = False
                ElseIf vobjSourceEmployee.P46Option = "C" Then
                    .Declaration1 = False
                    .Declaration2 = False
                    .Declaration3 = True
                End If

                .FKEmployee = lngPKEmployee
                ' The declaration's student loan flag follows the employee's, which is true only
                ' for an exact YES.
                .SLoan = objEmployee.StudentLoan
                blnOK = gobjVELRERIX.TorteTecInsertEntity("P46Declaration", objP46DeclarationTemp)
            End With
        End If
		
		' Insert new PayHistory record
		objPayHistoryTemp = New clsPayHistory
		
		With objPayHistoryTemp
			.CalculationType = objEmployee.CalculationType
			.FKEmployee = lngPKEmployee
			.FKPayFrequency = objEmployee.FKLUPayFrequency
			.PayRate = objEmployee.PayRate
			.Salaried = objEmployee.Salaried
			.Salary = objEmployee.Salary
			' A blank source pay date has length 0 and falls through to the join date.
			If Len(CStr(vobjSourceEmployee.PayDate)) > 0 Then
				.StartDate = vobjSourceEmployee.PayDate
			Else
				If Len(CStr(vobjSourceEmployee.JoinDate)) > 0 Then
					.StartDate = CDate(vobjSourceEmployee.JoinDate)
				Else
					' With no pay date and no join date, the pay history starts 90 days before the
					' pay date for LastPayWM. At this point that is still the period from the
					' employee file. The BF file read later can change LastPayWM, but this row is
					' already written by then.
					.StartDate = DateAdd(DateInterval.Day, -90, GetPayDate(objEmployee.LastPayWM))
				End If
			End If
			.StdHours = objEmployee.StdHours
		End With
		
		' Pay history is written before the employee key is returned to the caller and before any
		' BF file is read.
		blnOK = gobjVELRERIX.TorteTecInsertEntity("PayHistory", objPayHistoryTemp)
		
		' From here on the caller has the new employee key, even if a later step ends in the error
		' handler.
		rlngPKEeeInserted = lngPKEmployee
		
		sCompanyFilesFolder = gobjGlobalData.SourceFolder & mstrCompanyName
		
		
		' Check file exists AND has correct file structure before importing!
        If ValidInputFileFormat(sCompanyFilesFolder, "EmployeeBF.csv", blnObsoleteDBError, sIgnoredFields, lngActualFieldcount) = False Then
			' When the BF file fails the format check, the BF, BFNI and pay-record steps are all
			' skipped and the employee is kept without brought-forward figures. A missing file is
			' reported only once per run through the module flag.
			If blnObsoleteDBError = False Then
				'flag this if not already done so
				If mblnBFFileWarning = False Then
					Call WriteToFile("* " & sCompanyFilesFolder & "\EmployeeBF.csv does not exist", False, "")
					mblnBFFileWarning = True
				End If
			Else
				If Not sIgnoredFields = "" Then
					Call WriteToFile("* " & sIgnoredFields & " field does not exist within " & sCompanyFilesFolder & "\EmployeeBF.csv", False, "")
				Else
					If Not lngActualFieldcount = 0 Then
						' The 21 here appears only in the message; the field count check itself is
						' made inside ValidInputFileFormat.
						Call WriteToFile(vbNewLine & "* " & sCompanyFilesFolder & "\EmployeeBF.csv contains the wrong number of fields." & vbNewLine & "It should contain " & 21 & " but currently contains " & lngActualFieldcount, False, "")
					End If
				End If
			End If
		Else
			' The alphanumeric flag and digit count are passed so rows can be matched against the
			' staff number in its padded form. When no row matches, the message below asks for
			' zero-padding.
			Call PopulateSourceEmployeeBFs(gobjGlobalData.SourceFolder, gobjGlobalData.CurrentCompanyName, vobjSourceEmployee.StaffNo, objSourceEmpBFs, rblnAlphaNumericStaffNumber, vlngEmployeeNoDigits)
			
			If objSourceEmpBFs.Count > 0 Then
				' Only the first BF row found for the staff number is used; any further rows are
				' ignored.
				objSourceEmpBF = objSourceEmpBFs.Item(1)
				'Insert EmployeeBF record
				objEmployeeBF = New clsEmployeeBF
				' Default totals
				dblTCStoredForNIC = 0
				
				With objEmployeeBF
					.FKEmployee = lngPKEmployee
					' A blank BF tax period stores -1 here and leaves the employee's periods as
					' they came from the employee file.
					If CStr(objSourceEmpBF.TaxWM) = "" Then
						.TaxWM = -1
					Else
						.TaxWM = CLng(objSourceEmpBF.TaxWM)
						'updating the current payroll w/m fields by using the figures from the BF input file
						objEmployee.LastPayWM = .TaxWM
						' The BF tax period replaces the week or month numbers copied from the
						' employee file. The in-memory employee, used later by InsertPayRecord,
						' and the already inserted row both get the new period. A period of 0 sets
						' LastPayStatus to 0; any other value sets 3.
						objEmployee.LastTaxWM = .TaxWM
						objEmployee.CurTaxPeriodWM = .TaxWM
						If .TaxWM = 0 Then
							objEmployee.LastPayStatus = 0
						Else
							objEmployee.LastPayStatus = 3
						End If
						blnOK = gobjVELRERIX.TorteTecUpdateEntity("Employee", objEmployee)
					End If
					If CStr(objSourceEmpBF.GP) = "" Then
						.GP = 0
					Else
						.GP = objSourceEmpBF.GP
					End If
					If CStr(objSourceEmpBF.TaxGrs) = "" Then
						.TaxGrs = 0
					Else
						.TaxGrs = objSourceEmpBF.TaxGrs
					End If
					If CStr(objSourceEmpBF.Tax) = "" Then
						.Tax = 0
					Else
						.Tax = objSourceEmpBF.Tax
					End If
					If CStr(objSourceEmpBF.NetPay) = "" Then
						.NetPay = 0
					Else
						.NetPay = objSourceEmpBF.NetPay
					End If
					If CStr(objSourceEmpBF.Round) = "" Then
						.Round = 0
					Else
						.Round = objSourceEmpBF.Round
					End If
					If CStr(objSourceEmpBF.SSP) = "" Then
						.SSP = 0
					Else
						.SSP = objSourceEmpBF.SSP
					End If
					If CStr(objSourceEmpBF.SMP) = "" Then
						.SMP = 0
					Else
						.SMP = objSourceEmpBF.SMP
					End If
					If CStr(objSourceEmpBF.SMPReclaim) = "" Then
						.SMPReclaim = 0
					Else
						.SMPReclaim = objSourceEmpBF.SMPReclaim
					End If
					If CStr(objSourceEmpBF.SAP) = "" Then
						.SAP = 0
					Else
						.SAP = objSourceEmpBF.SAP
					End If
					If CStr(objSourceEmpBF.SAPReclaim) = "" Then
						.SAPReclaim = 0
					Else
						.SAPReclaim = objSourceEmpBF.SAPReclaim
					End If
					If CStr(objSourceEmpBF.OSPP) = "" Then
						.OSPP = 0
					Else
						.OSPP = objSourceEmpBF.OSPP
					End If
					If CStr(objSourceEmpBF.OSPPReclaim) = "" Then
						.OSPPReclaim = 0
					Else
						.OSPPReclaim = objSourceEmpBF.OSPPReclaim
					End If
					If CStr(objSourceEmpBF.ASPP) = "" Then
						.ASPP = 0
					Else
						.ASPP = objSourceEmpBF.ASPP
					End If
					If CStr(objSourceEmpBF.ASPPReclaim) = "" Then
						.ASPPReclaim = 0
					Else
						.ASPPReclaim = objSourceEmpBF.ASPPReclaim
					End If
					If CStr(objSourceEmpBF.SHPP) = "" Then
						.ShPP = 0
					Else
						.ShPP = objSourceEmpBF.SHPP
					End If
					If CStr(objSourceEmpBF.SHPPReclaim) = "" Then
						.ShPPReclaim = 0
					Else
						.ShPPReclaim = objSourceEmpBF.SHPPReclaim
					End If
					If CStr(objSourceEmpBF.SLoan) = "" Then
						.SLoan = 0
					Else
						.SLoan = objSourceEmpBF.SLoan
					End If
					If CStr(objSourceEmpBF.WFTC) = "" Then
						.WFTC = 0
					Else
						.WFTC = objSourceEmpBF.WFTC
					End If
					If CStr(objSourceEmpBF.HolidayCreditsAccrued) = "" Then
						.HolidayAccrued = 0
					Else
						.HolidayAccrued = objSourceEmpBF.HolidayCreditsAccrued
					End If
					' Holiday credits and the GP percentage are kept aside for the final employee
					' update.
					dblCFHolCreditsAccrued = .HolidayAccrued
					If CStr(objSourceEmpBF.HolidayCreditsTaken) = "" Then
						.HolidayCredits = 0
					Else
						.HolidayCredits = objSourceEmpBF.HolidayCreditsTaken
					End If
					dblCFHolCreditsTaken = .HolidayCredits
					If CStr(objSourceEmpBF.HolidayCreditsGPPerc) = "" Then
						dblCFHolidayCreditGPPer = 0
					Else
						dblCFHolidayCreditGPPer = objSourceEmpBF.HolidayCreditsGPPerc
					End If
				End With
				
				'
				' The employeeBF may be a reject, only write when the tax period is not 0
				' Keep the rejected employee numbers
				'
                If objEmployeeBF.TaxWM = 0 Then
                    ' A BF tax period of 0 means no EmployeeBF row is written. The employee key is
                    ' remembered here so the BFNI inserts and the pay record below are skipped as
                    ' well. bHasBFs stays False, so FPSSubmitted is not set at the end.
                    sWorkingEmployeeNumbers = sWorkingEmployeeNumbers & objEmployeeBF.FKEmployee & ","
                Else
                    Call InsertEmployeeBFRecord(objEmployeeBF)
                    lngPKEmployeeBF = objEmployeeBF.PKEmployeeBF
                    bHasBFs = True
                End If

			Else
				'UPGRADE_WARNING: Couldn't resolve default property of object vobjSourceEmployee.staffNo. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				Call WriteToFile(vbNewLine & "* Staff Number " & vobjSourceEmployee.StaffNo & " is missing in the file employeebf.csv" & vbNewLine & "Please ensure all staff numbers are padded with the correct amount of leading zeroes where necessary", False, "[" & gobjGlobalData.CurrentCompanyName & "]")
				' Leaving here keeps the employee, bank, previous employment, P46 and pay-history
				' rows already written. NI totals, pensions, additions and deductions and AEOs are
				' not imported for this staff number. The return value is whatever the last
				' database call gave.
				ProcessEmployee = blnOK
				Exit Function
			End If
			
			Call PopulateSourceEmployeeBFNIs(gobjGlobalData.SourceFolder, gobjGlobalData.CurrentCompanyName, vobjSourceEmployee.StaffNo, objSourceEmpBFNIsTemp, rblnAlphaNumericStaffNumber, vlngEmployeeNoDigits)
			
			'Insert EmployeeBFNI records
			objEmployeeBFNIs = New clsEmployeeBFNIs
			' Every BFNI row found for the staff number is imported as its own record, keyed by
			' the NI code looked up in the current database list.
			For	Each objSourceEmpBFNITemp In objSourceEmpBFNIsTemp.CollectionObj
				objEmployeeBFNI = New clsEmployeeBFNI
				objLUNICodes = New clsLUNICodes
				blnOK = gobjVELRERIX.TorteTecSelectEntities("LUNICode", clsQTACBL.TorteTecFieldSelectionEnum.SelectNone, objLUNICodes)
                Call IdentifyLUNICodeRecord(objSourceEmpBFNITemp.NICode, objLUNICodes, lngPKLUNICode)
				
				With objEmployeeBFNI
					If lngPKLUNICode <> .FKLUNICode And .FKLUNICode <> 0 Then
						Call WriteToFile(vbNewLine & "* Employee " & vobjSourceEmployee.StaffNo & " has multiple BFNI records on the same NI Code." & vbNewLine & "Please ensure all staff numbers are padded with the correct amount of leading zeroes where necessary", False, "[" & gobjGlobalData.CurrentCompanyName & "]")
						ProcessEmployee = blnOK
						Exit Function
					End If
					.FKEmployee = lngPKEmployee
					.FKLUNICode = lngPKLUNICode
					If CStr(objSourceEmpBFNITemp.NIGross) = "" Then
						.NIGross = 0
					Else
						.NIGross = objSourceEmpBFNITemp.NIGross
					End If
					' Blank cells are turned into zero before being added to the running total, so
					' a blank counts as nothing rather than failing the conversion.
					dblNIGross_BF = dblNIGross_BF + .NIGross
					If CStr(objSourceEmpBFNITemp.NIEe) = "" Then
						.NIEe = 0
					Else
						.NIEe = objSourceEmpBFNITemp.NIEe
					End If
					dblNIEe_BF = dblNIEe_BF + .NIEe
					If CStr(objSourceEmpBFNITemp.NIEr) = "" Then
						.NIEr = 0
					Else
						.NIEr = objSourceEmpBFNITemp.NIEr
					End If
					dblNIEr_BF = dblNIEr_BF + .NIEr
					If CStr(objSourceEmpBFNITemp.NITotal) = "" Then
						.NITotal = 0
					Else
						.NITotal = objSourceEmpBFNITemp.NITotal
					End If
					dblNITotal_BF = dblNITotal_BF + .NITotal
					If CStr(objSourceEmpBFNITemp.NIEeRebate) = "" Then
						.NIEeRebate = 0
					Else
						.NIEeRebate = objSourceEmpBFNITemp.NIEeRebate
					End If
					dblNIEeRebate_BF = dblNIEeRebate_BF + .NIEeRebate
					If CStr(objSourceEmpBFNITemp.NIErRebate) = "" Then
						.NIErRebate = 0
					Else
						.NIErRebate = objSourceEmpBFNITemp.NIErRebate
					End If
					dblNIErRebate_BF = dblNIErRebate_BF + .NIErRebate
					If CStr(objSourceEmpBFNITemp.NIEarnings) = "" Then
						.NIEarnings = 0
					Else
						.NIEarnings = objSourceEmpBFNITemp.NIEarnings
					End If
					dblNIEarnings_BF = dblNIEarnings_BF + .NIEarnings
					' LEL to ET and ET to UAP are not read from the file. They are stored as zero,
					' so their totals stay zero as well.
					.LELToETEarnings = 0
					dblLELToET_BF = dblLELToET_BF + .LELToETEarnings
					.ET2UAP = 0
					If CStr(objSourceEmpBFNITemp.UAPToUELEarnings) = "" Then
						.UAP2UEL = 0
					Else
						.UAP2UEL = objSourceEmpBFNITemp.UAPToUELEarnings
					End If
					dblUAP2UEL_BF = dblUAP2UEL_BF + .UAP2UEL
					If CStr(objSourceEmpBFNITemp.AboveUEL) = "" Then
						.AboveUEL = 0
					Else
						.AboveUEL = objSourceEmpBFNITemp.AboveUEL
					End If
					dblAboveUEL_BF = dblAboveUEL_BF + .AboveUEL
					If CStr(objSourceEmpBFNITemp.UpToLELEarnings) = "" Then
						.UpToLELEarnings = 0
					Else
						.UpToLELEarnings = objSourceEmpBFNITemp.UpToLELEarnings
					End If
					dblUpToLELEarnings_BF = dblUpToLELEarnings_BF + .UpToLELEarnings
					.LELToEeTEarnings = 0
					.EeTToErTEarnings = 0
					.ErTToUELEarnings = 0
					' The global flag chooses which set of threshold band columns is read. Only
					' that set is filled; the fields and running totals of the other set stay at
					' zero. ST2UEL is read in both cases.
					If gobjGlobalData.STGreaterThanPT = True Then
						If CStr(objSourceEmpBFNITemp.LEL2PT) = "" Then
							.LELToPriTEarnings = 0
						Else
							.LELToPriTEarnings = objSourceEmpBFNITemp.LEL2PT
						End If
						dblLELToPriT_BF = dblLELToPriT_BF + .LELToPriTEarnings
						If CStr(objSourceEmpBFNITemp.PT2ST) = "" Then
							.PriTToSecTEarnings = 0
						Else
							.PriTToSecTEarnings = objSourceEmpBFNITemp.PT2ST
						End If
						dblPriTToSecT_BF = dblPriTToSecT_BF + .PriTToSecTEarnings
						If CStr(objSourceEmpBFNITemp.ST2UAP) = "" Then
							.SecTToUAPEarnings = 0
						Else
							.SecTToUAPEarnings = objSourceEmpBFNITemp.ST2UAP
						End If
						dblSecTToUAP_BF = dblSecTToUAP_BF + .SecTToUAPEarnings
						If CStr(objSourceEmpBFNITemp.ST2UEL) = "" Then
							.SecTToUELEarnings = 0
						Else
							.SecTToUELEarnings = objSourceEmpBFNITemp.ST2UEL
						End If
						dblSecTToUEL_BF = dblSecTToUEL_BF + .SecTToUELEarnings
					Else
						If CStr(objSourceEmpBFNITemp.LEL2ST) = "" Then
							.LELToSecTEarnings = 0
						Else
							.LELToSecTEarnings = objSourceEmpBFNITemp.LEL2ST
						End If
						dblLELToSecT_BF = dblLELToSecT_BF + .LELToSecTEarnings
						If CStr(objSourceEmpBFNITemp.ST2PT) = "" Then
							.SecTToPriTEarnings = 0
						Else
							.SecTToPriTEarnings = objSourceEmpBFNITemp.ST2PT
						End If
						dblSecTToPriT_BF = dblSecTToPriT_BF + .SecTToPriTEarnings
						If CStr(objSourceEmpBFNITemp.PT2UAP) = "" Then
							.PriTToUAPEarnings = 0
						Else
							.PriTToUAPEarnings = objSourceEmpBFNITemp.PT2UAP
						End If
						dblPriTToUAP_BF = dblPriTToUAP_BF + .PriTToUAPEarnings
						If CStr(objSourceEmpBFNITemp.ST2UEL) = "" Then
							.SecTToUELEarnings = 0
						Else
							.SecTToUELEarnings = objSourceEmpBFNITemp.ST2UEL
						End If
						dblSecTToUEL_BF = dblSecTToUEL_BF + .SecTToUELEarnings
					End If
					.NICodeOrder = lngNICodeOrder
				End With
				
				' When the BF tax period was 0, this employee's key is in sWorkingEmployeeNumbers.
				' The row still adds to the running totals above but is neither written nor added
				' to objEmployeeBFNIs.
				If sWorkingEmployeeNumbers.Contains(lngPKEmployee & ",") = True Then
					Continue For
				End If
				Call InsertEmployeeBFNIRecord(objEmployeeBFNI)
				' A blank item is added and then filled from the inserted row, so objEmployeeBFNIs
				' holds one entry per record written.
				objEmployeeBFNIs.Add("")
				gobjVELRERIX.CopyTableObjectValues("EmployeeBFNI", objEmployeeBFNI, objEmployeeBFNIs.Item(objEmployeeBFNIs.Count))
			Next objSourceEmpBFNITemp
			
			'Insert Blank record
			objEmployeeBFNI = New clsEmployeeBFNI
			
			' This combined record is not inserted here. It carries the sums of every BFNI row
			' read for the employee: two rows with NIEe 40.00 and 15.50 give NIEe 55.50.
			' FKLUNICode is the code of the last row read, or the employee's own NI code found at
			' the start when the file gave no rows.
			With objEmployeeBFNI
				.FKEmployee = lngPKEmployee
				.FKLUNICode = lngPKLUNICode
				.NIGross = dblNIGross_BF
				.NIEe = dblNIEe_BF
				.NIEr = dblNIEr_BF
				.NITotal = dblNITotal_BF
				.NIEeRebate = dblNIEeRebate_BF
				.NIErRebate = dblNIErRebate_BF
				.NIEarnings = dblNIEarnings_BF
				.LELToETEarnings = 0
				.ET2UAP = 0
				.UAP2UEL = dblUAP2UEL_BF
				.AboveUEL = dblAboveUEL_BF
				.UpToLELEarnings = dblUpToLELEarnings_BF
				.LELToEeTEarnings = 0
				.EeTToErTEarnings = 0
				.ErTToUELEarnings = 0
				' The combined record always carries NI code order 1, whatever the order of the
				' rows it sums.
				.NICodeOrder = 1
				.LELToSecTEarnings = dblLELToSecT_BF
				.SecTToPriTEarnings = dblSecTToPriT_BF
				.PriTToUAPEarnings = dblPriTToUAP_BF
				.LELToPriTEarnings = dblLELToPriT_BF
				.PriTToSecTEarnings = dblPriTToSecT_BF
				.SecTToUAPEarnings = dblSecTToUAP_BF
				.SecTToUELEarnings = dblSecTToUEL_BF
			End With
			
			' The pay record is written only when a BF row was stored. It receives the combined
			' totals record built above, not one of the per-code rows, together with the list of
			' BFNI rows actually inserted.
			If sWorkingEmployeeNumbers.Contains(lngPKEmployee & ",") = False Then
				Call InsertPayRecord(objEmployee.PKEmployee, objEmployee, objEmployee.CurTaxPeriodWM, objEmployeeBF, objEmployeeBFNI, lngPKDefaultBankAccount, objEmployeeBFNIs)
			End If
		End If
		
		' Pensions are read only when the company-level pension flag is set; this function does
		' not change it.
		If mblnCompanyPensionsExist = True Then
			
			Call PopulateSourceEmployeePensions(gobjGlobalData.SourceFolder, gobjGlobalData.CurrentCompanyName, vobjSourceEmployee.StaffNo, objSourceEmpPensions, rblnAlphaNumericStaffNumber)
			If objSourceEmpPensions.Count > 0 Then
				lngPKLUPensionSchemeTypeMain = -1
				lngPKLUPensionSchemeTypeAdd = -1
				objLUPensionSchemeTypes = New clsLUPensionSchemeTypes
				If gobjVELRERIX.TorteTecSelectEntities("LUPensionSchemeType", clsQTACBL.TorteTecFieldSelectionEnum.SelectNone, objLUPensionSchemeTypes) = True Then
					For	Each objLUPensionSchemeType In objLUPensionSchemeTypes.CollectionObj
						With objLUPensionSchemeType
							If UCase(Left(.Description, 1)) = "B" Then
								lngPKLUPensionSchemeTypeMain = .PKLUPensionSchemeType
							ElseIf UCase(Left(.Description, 1)) = "H" Then 
								lngPKLUPensionSchemeTypeAdd = .PKLUPensionSchemeType
							End If
							If lngPKLUPensionSchemeTypeMain <> -1 And lngPKLUPensionSchemeTypeAdd <> -1 Then
								Exit For
							End If
						End With
					Next objLUPensionSchemeType
				End If
				' Only the first two pension rows are imported. The first is stored with the full
				' set of options. The second gets a reduced set and MainPension is always False.
				If objSourceEmpPensions.Count >= 1 Then
					'Insert main company Employee pension record
					lngPKPensionFund = gcolPensions.Item(objSourceEmpPensions.Item(1).FKPensionFund)
					objLUPensionSchemeTypes = New clsLUPensionSchemeTypes
					blnOK = gobjVELRERIX.TorteTecSelectEntities("LUPensionSchemeType", clsQTACBL.TorteTecFieldSelectionEnum.SelectNone, objLUPensionSchemeTypes)
					lngPKLUPensionSchemeTypePQ = -1
					' Only the first letter of the scheme type, upper-cased, is used as the lookup
					' value.
					Call IdentifyLUPensionSchemeTypeRecord(Left(UCase(objSourceEmpPensions.Item(1).PensionSchemeType), 1), objLUPensionSchemeTypes, lngPKLUPensionSchemeTypePQ)
					
					' The AE group and payment source are resolved only for the first pension; the
					' second row is stored without them.
					ProcessAEGroup(objSourceEmpPensions.Item(1).AEGroup, vlngPKCompany, objAEGroups, lngPKAEgroupCMN)
					ProcessPaymentSource(objSourceEmpPensions.Item(1).PaymentSource, vlngPKCompany, objPaymentSources, lngPKPaymentSource) ' v1.2 changes for payment source
					
					objEmployeePensionFund = New clsEmployeePensionFund

					With objEmployeePensionFund
						.FKEmployee = lngPKEmployee
						' The fund key comes from gcolPensions, keyed by the fund number given in
						' the employee pension file.
						.FKPensionFund = lngPKPensionFund
						.FKLUPensionSchemeType = lngPKLUPensionSchemeTypePQ
						.FKAEGroup = lngPKAEgroupCMN
						.FKPaymentSource = lngPKPaymentSource
						.EmployeeSchemeRef = ""
						.MPEE = 0
						.MPER = 0
						'UPGRADE_WARNING: Couldn't resolve default property of object objSourceEmpPensions().MainPension. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						If CStr(objSourceEmpPensions.Item(1).MainPension) = "" Then
							.MainPension = False
						Else
							'UPGRADE_WARNING: Couldn't resolve default property of object objSourceEmpPensions().MainPension. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            .MainPension = UCase(objSourceEmpPensions.Item(1).MainPension) = "YES" Or UCase(objSourceEmpPensions.Item(1).MainPension) = "Y" Or UCase(objSourceEmpPensions.Item(1).MainPension) = "TRUE" Or UCase(objSourceEmpPensions.Item(1).MainPension) = "T" Or objSourceEmpPensions.Item(1).MainPension = "-1" Or objSourceEmpPensions.Item(1).MainPension = "1"
                        End If
						'UPGRADE_WARNING: Couldn't resolve default property of object objSourceEmpPensions().EePercent. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						If CStr(objSourceEmpPensions.Item(1).EePercent) = "" Then
							'UPGRADE_WARNING: Couldn't resolve default property of object objSourceEmpPensions().EePercent. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
							objSourceEmpPensions.Item(1).EePercent = 0
						End If
						'UPGRADE_WARNING: Couldn't resolve default property of object objSourceEmpPensions().EePercent. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						If CDbl(objSourceEmpPensions.Item(1).EePercent) > 0 Then
							' Blank percentages were written back as 0 above so CDbl does not fail
							' on an empty string. A percentage above zero selects percentage
							' contributions. Otherwise EePercent is stored as 0 and the fixed
							' amount MPEE is used.
							.EmployeePercentage = True
							'UPGRADE_WARNING: Couldn't resolve default property of object objSourceEmpPensions().EePercent. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
							.EePercent = objSourceEmpPensions.Item(1).EePercent
						Else
							.EmployeePercentage = False
							.EePercent = 0
							'UPGRADE_WARNING: Couldn't resolve default property of object objSourceEmpPensions().MPEE. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
							If CStr(objSourceEmpPensions.Item(1).MPEE) = "" Then
								.MPEE = 0
							Else
								'UPGRADE_WARNING: Couldn't resolve default property of object objSourceEmpPensions().MPEE. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
								.MPEE = objSourceEmpPensions.Item(1).MPEE
							End If
						End If
						'UPGRADE_WARNING: Couldn't resolve default property of object objSourceEmpPensions().ErPercent. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						If CStr(objSourceEmpPensions.Item(1).ErPercent) = "" Then
							'UPGRADE_WARNING: Couldn't resolve default property of object objSourceEmpPensions().ErPercent. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
							objSourceEmpPensions.Item(1).ErPercent = 0
						End If
						'UPGRADE_WARNING: Couldn't resolve default property of object objSourceEmpPensions().ErPercent. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						If CDbl(objSourceEmpPensions.Item(1).ErPercent) > 0 Then
							' Same rule as the employee side, with MPER as the fixed amount.
							.EmployerPercentage = True
							'UPGRADE_WARNING: Couldn't resolve default property of object objSourceEmpPensions().ErPercent. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
							.ErPercent = objSourceEmpPensions.Item(1).ErPercent
						Else
							.EmployerPercentage = False
							.ErPercent = 0
							'UPGRADE_WARNING: Couldn't resolve default property of object objSourceEmpPensions().MPER. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
							If CStr(objSourceEmpPensions.Item(1).MPER) = "" Then
								.MPER = 0
							Else
								'UPGRADE_WARNING: Couldn't resolve default property of object objSourceEmpPensions().MPER. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
								.MPER = objSourceEmpPensions.Item(1).MPER
							End If
						End If
						'UPGRADE_WARNING: Couldn't resolve default property of object objSourceEmpPensions().Limits. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						If CStr(objSourceEmpPensions.Item(1).Limits) = "" Then
							.Limits = False
						Else
							'UPGRADE_WARNING: Couldn't resolve default property of object objSourceEmpPensions().Limits. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            .Limits = UCase(objSourceEmpPensions.Item(1).Limits) = "YES" Or UCase(objSourceEmpPensions.Item(1).Limits) = "Y" Or UCase(objSourceEmpPensions.Item(1).Limits) = "TRUE" Or UCase(objSourceEmpPensions.Item(1).Limits) = "T" Or objSourceEmpPensions.Item(1).Limits = "-1" Or objSourceEmpPensions.Item(1).Limits = "1"
                        End If
						'UPGRADE_WARNING: Couldn't resolve default property of object objSourceEmpPensions().EmployerPaysEeNIRebate. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						If CStr(objSourceEmpPensions.Item(1).EmployerPaysEeNIRebate) = "" Then
							.EmployerPaysEeNIRebate = False
						Else
							'UPGRADE_WARNING: Couldn't resolve default property of object objSourceEmpPensions().EmployerPaysEeNIRebate. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
							.EmployerPaysEeNIRebate = UCase(objSourceEmpPensions.Item(1).EmployerPaysEeNIRebate) = "YES" Or UCase(objSourceEmpPensions.Item(1).EmployerPaysEeNIRebate) = "Y" Or UCase(objSourceEmpPensions.Item(1).EmployerPaysEeNIRebate) = "TRUE" Or UCase(objSourceEmpPensions.Item(1).EmployerPaysEeNIRebate) = "T" Or objSourceEmpPensions.Item(1).EmployerPaysEeNIRebate = "-1" Or objSourceEmpPensions.Item(1).EmployerPaysEeNIRebate = "1"
						End If
						.PenNo = 0
						
						If CStr(objSourceEmpPensions.Item(1).EmployeeAEAVCPercentage) = "" Then
							.EeAVCPercentage = False
						Else
							.EeAVCPercentage = UCase(objSourceEmpPensions.Item(1).EmployeeAEAVCPercentage) = "YES" Or UCase(objSourceEmpPensions.Item(1).EmployeeAEAVCPercentage) = "Y" Or UCase(objSourceEmpPensions.Item(1).EmployeeAEAVCPercentage) = "TRUE" Or UCase(objSourceEmpPensions.Item(1).EmployeeAEAVCPercentage) = "T" Or objSourceEmpPensions.Item(1).EmployeeAEAVCPercentage = "-1" Or objSourceEmpPensions.Item(1).EmployeeAEAVCPercentage = "1"
						End If
						' Staff Voluntary Contribution Value - nchar(20)
						If Trim(objSourceEmpPensions.Item(1).EmployeeAEAVCValue) = "" Then
							' Blank or non-numeric values store 0. Numeric values go through CInt,
							' which rounds halves to even: 2.5 gives 2 and 3.5 gives 4.
							.EmpAVCValue = 0
						Else
							If IsNumeric(objSourceEmpPensions.Item(1).EmployeeAEAVCValue) = False Then
								.EmpAVCValue = 0
							Else
								.EmpAVCValue = CInt(objSourceEmpPensions.Item(1).EmployeeAEAVCValue)
							End If
						End If
						' Staff Permanent Contribution Value - nchar(20)
						If Trim(objSourceEmpPensions.Item(1).EmployeePerAVCValue) = "" Then
							.EEPerAVCValue = 0
						Else
							If IsNumeric(objSourceEmpPensions.Item(1).EmployeePerAVCValue) = False Then
								.EEPerAVCValue = 0
							Else
								.EEPerAVCValue = CInt(objSourceEmpPensions.Item(1).EmployeePerAVCValue)
							End If
						End If
						If IsDate(objSourceEmpPensions.Item(1).PensionEnddate) Then
							.PensionEndDate = CDate(objSourceEmpPensions.Item(1).PensionEnddate)
						Else
							If objSourceEmpPensions.Item(1).PensionEnddate = "" Then
								.PensionEndDate = #1/1/1800#
							Else
								' A non-blank value that is not a date still reaches CDate, which
								' raises an error handled at the end.
								.PensionEndDate = CDate(objSourceEmpPensions.Item(1).PensionEnddate)
							End If
						End If
						
						If CStr(objSourceEmpPensions.Item(1).SalaryExchange) = "" Then
							.SalaryExchange = False
						Else
							.SalaryExchange = UCase(objSourceEmpPensions.Item(1).SalaryExchange) = "YES" Or UCase(objSourceEmpPensions.Item(1).SalaryExchange) = "Y" Or UCase(objSourceEmpPensions.Item(1).SalaryExchange) = "TRUE" Or UCase(objSourceEmpPensions.Item(1).SalaryExchange) = "T" Or objSourceEmpPensions.Item(1).SalaryExchange = "-1" Or objSourceEmpPensions.Item(1).SalaryExchange = "1"
						End If
						
						If Trim(objSourceEmpPensions.Item(1).ErNICReinvestment) = "" Then
							' Same rule as the AVC values: blank or non-numeric gives 0, and
							' numbers are rounded by CInt.
							.ErNICReinvestment = 0
						Else
							If IsNumeric(objSourceEmpPensions.Item(1).ErNICReinvestment) = False Then
								.ErNICReinvestment = 0
							Else
								.ErNICReinvestment = CInt(objSourceEmpPensions.Item(1).ErNICReinvestment)
							End If
						End If
						
						If CStr(objSourceEmpPensions.Item(1).DBTransitionalPeriod) = "" Then
							.DBTransitionalPeriod = False
						Else
							.DBTransitionalPeriod = UCase(objSourceEmpPensions.Item(1).DBTransitionalPeriod) = "YES" Or UCase(objSourceEmpPensions.Item(1).DBTransitionalPeriod) = "Y" Or UCase(objSourceEmpPensions.Item(1).DBTransitionalPeriod) = "TRUE" Or UCase(objSourceEmpPensions.Item(1).DBTransitionalPeriod) = "T" Or objSourceEmpPensions.Item(1).DBTransitionalPeriod = "-1" Or objSourceEmpPensions.Item(1).DBTransitionalPeriod = "1"
						End If
						
						If CStr(objSourceEmpPensions.Item(1).AEPension) = "" Then
							.AEPension = False
						Else
							.AEPension = UCase(objSourceEmpPensions.Item(1).AEPension) = "YES" Or UCase(objSourceEmpPensions.Item(1).AEPension) = "Y" Or UCase(objSourceEmpPensions.Item(1).AEPension) = "TRUE" Or UCase(objSourceEmpPensions.Item(1).AEPension) = "T" Or objSourceEmpPensions.Item(1).AEPension = "-1" Or objSourceEmpPensions.Item(1).AEPension = "1"
						End If
						
						' blnEmployeeOptedOut starts False and before this point is only handed to
						' InsertAEHistoryfromEmployee.
						.OptedOut = blnEmployeeOptedOut
					End With
					blnOK = gobjVELRERIX.TorteTecInsertEntity("EmployeePensionFund", objEmployeePensionFund)
					
					If objSourceEmpPensions.Count >= 2 Then
						lngPKPensionFund = gcolPensions.Item(objSourceEmpPensions.Item(2).FKPensionFund)
						objLUPensionSchemeTypes = New clsLUPensionSchemeTypes
						blnOK = gobjVELRERIX.TorteTecSelectEntities("LUPensionSchemeType", clsQTACBL.TorteTecFieldSelectionEnum.SelectNone, objLUPensionSchemeTypes)
						
						lngPKLUPensionSchemeTypePQ = -1
						Call IdentifyLUPensionSchemeTypeRecord(Left(UCase(objSourceEmpPensions.Item(2).PensionSchemeType), 2), objLUPensionSchemeTypes, lngPKLUPensionSchemeTypePQ)
						
						objEmployeePensionFund = New clsEmployeePensionFund
						
						With objEmployeePensionFund
							.FKEmployee = lngPKEmployee
							.FKPensionFund = lngPKPensionFund
							.FKLUPensionSchemeType = lngPKLUPensionSchemeTypePQ
							.EmployeeSchemeRef = ""
							.MPEE = 0
							.MPER = 0
							' The second pension is never marked as main. Limits and
							' EmployerPaysEeNIRebate count as true only for YES in any case.
							.MainPension = False
							'UPGRADE_WARNING: Couldn't resolve default property of object objSourceEmpPensions().EePercent. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
							If CStr(objSourceEmpPensions.Item(2).EePercent) = "" Then
								'UPGRADE_WARNING: Couldn't resolve default property of object objSourceEmpPensions().EePercent. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
								objSourceEmpPensions.Item(2).EePercent = 0
							End If
							'UPGRADE_WARNING: Couldn't resolve default property of object objSourceEmpPensions().EePercent. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
							If CDbl(objSourceEmpPensions.Item(2).EePercent) > 0 Then
								.EmployeePercentage = True
								'UPGRADE_WARNING: Couldn't resolve default property of object objSourceEmpPensions().EePercent. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
								.EePercent = objSourceEmpPensions.Item(2).EePercent
							Else
								.EmployeePercentage = False
								.EePercent = 0
								'UPGRADE_WARNING: Couldn't resolve default property of object objSourceEmpPensions().MPEE. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
								If CStr(objSourceEmpPensions.Item(2).MPEE) = "" Then
									.MPEE = 0
								Else
									'UPGRADE_WARNING: Couldn't resolve default property of object objSourceEmpPensions().MPEE. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
									.MPEE = objSourceEmpPensions.Item(2).MPEE
								End If
							End If
							'UPGRADE_WARNING: Couldn't resolve default property of object objSourceEmpPensions().ErPercent. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
							If CStr(objSourceEmpPensions.Item(2).ErPercent) = "" Then
								'UPGRADE_WARNING: Couldn't resolve default property of object objSourceEmpPensions().ErPercent. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
								objSourceEmpPensions.Item(2).ErPercent = 0
							End If
							'UPGRADE_WARNING: Couldn't resolve default property of object objSourceEmpPensions().ErPercent. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
							If CDbl(objSourceEmpPensions.Item(2).ErPercent) > 0 Then
								.EmployerPercentage = True
								'UPGRADE_WARNING: Couldn't resolve default property of object objSourceEmpPensions().ErPercent. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
								.ErPercent = objSourceEmpPensions.Item(2).ErPercent
							Else
								.EmployerPercentage = False
								.ErPercent = 0
								'UPGRADE_WARNING: Couldn't resolve default property of object objSourceEmpPensions().MPER. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
								If CStr(objSourceEmpPensions.Item(2).MPER) = "" Then
									.MPER = 0
								Else
									'UPGRADE_WARNING: Couldn't resolve default property of object objSourceEmpPensions().MPER. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
									.MPER = objSourceEmpPensions.Item(2).MPER
								End If
							End If
							'UPGRADE_WARNING: Couldn't resolve default property of object objSourceEmpPensions().Limits. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
							.Limits = UCase(objSourceEmpPensions.Item(2).Limits) = "YES"
							'UPGRADE_WARNING: Couldn't resolve default property of object objSourceEmpPensions().EmployerPaysEeNIRebate. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
							.EmployerPaysEeNIRebate = UCase(objSourceEmpPensions.Item(2).EmployerPaysEeNIRebate) = "YES"
							.PenNo = 0
						End With
						blnOK = gobjVELRERIX.TorteTecInsertEntity("EmployeePensionFund", objEmployeePensionFund)
					End If
				End If
			Else
                Call WriteToFile("(No Employee Pensions)", True, "")
            End If
		End If
		
		'end of employeepensionmain and add
		
		
		' Insert addition and deductions
		blnAEFileExists = False
		blnAEOFileExists = False
		
		' Additions and deductions are read only when the company-level flag is set.
		If mblnCompanyAdditionDeductionsExist = True Then
			
			Call PopulateSourceEmployeeAdditionDeductions(gobjGlobalData.SourceFolder, gobjGlobalData.CurrentCompanyName, vobjSourceEmployee.StaffNo, objSourceEmpAddDeds, rblnAlphaNumericStaffNumber)
			If objSourceEmpAddDeds.Count > 0 Then
				bBackdatedCheck = False
				For	Each objSourceEmpAddDedTemp In objSourceEmpAddDeds.CollectionObj
					objEmployeeAddDed = New clsEmployeeAdditionDeduction
					objLUPaymentMethods = New clsLUPaymentMethods
					blnOK = gobjVELRERIX.TorteTecSelectEntities("LUPaymentMethod", clsQTACBL.TorteTecFieldSelectionEnum.SelectNone, objLUPaymentMethods)
					'UPGRADE_WARNING: Couldn't resolve default property of object objSourceEmpAddDed.PaymentMethod. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					lngPKLUPaymentMethod = -1
					' The key is reset to -1 before each lookup so that, when nothing is found, no
					' key from an earlier row is carried over.
					IdentifyLUPaymentMethodRecord(objSourceEmpAddDedTemp.PaymentMethod, objLUPaymentMethods, lngPKLUPaymentMethod)
					lngPKAddDedCode = 0
					
					' Maps the company addition or deduction number in the file to its key in this
					' database by scanning the company list passed in.
					For	Each objSourceAddDedTemp In vcolSourceAdditionDeductions.CollectionObj
						If objSourceAddDedTemp.PKAdditionDeduction = CDbl(objSourceEmpAddDedTemp.FKAdditionDeduction) Then
							lngPKAddDedCode = objSourceAddDedTemp.PKAdditionDeductionQTAC
							Exit For
						End If
					Next objSourceAddDedTemp
					
					With objEmployeeAddDed
						'UPGRADE_WARNING: Couldn't resolve default property of object objSourceAddDed.PKAdditionDeductionQTAC. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						'UPGRADE_WARNING: Couldn't resolve default property of object objSourceEmpAddDed.FKAdditionDeduction. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						.FKAdditionDeduction = lngPKAddDedCode
						.FKEmployee = lngPKEmployee
						
						'UPGRADE_WARNING: Couldn't resolve default property of object objSourceEmpAddDed.Hours. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						If CStr(objSourceEmpAddDedTemp.Hours) = "" Then
							' The hours flag is true for YES, Y, TRUE or T in any case, or for
							' exactly -1 or 1.
							.Hours = 0
						Else
							'UPGRADE_WARNING: Couldn't resolve default property of object objSourceEmpAddDed.Hours. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            .Hours = UCase(objSourceEmpAddDedTemp.Hours) = "YES" Or UCase(objSourceEmpAddDedTemp.Hours) = "Y" Or UCase(objSourceEmpAddDedTemp.Hours) = "TRUE" Or UCase(objSourceEmpAddDedTemp.Hours) = "T" Or objSourceEmpAddDedTemp.Hours = "-1" Or objSourceEmpAddDedTemp.Hours = "1"
                        End If
						'UPGRADE_WARNING: Couldn't resolve default property of object objSourceEmpAddDed.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						If CStr(objSourceEmpAddDedTemp.Value) = "" Then
							.Value = 0
						Else
							'UPGRADE_WARNING: Couldn't resolve default property of object objSourceEmpAddDed.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
							.Value = objSourceEmpAddDedTemp.Value
						End If
						'UPGRADE_WARNING: Couldn't resolve default property of object objSourceEmpAddDed.LoanAmount. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						If CStr(objSourceEmpAddDedTemp.LoanAmount) = "" Then
							.LoanAmount = 0
						Else
							'UPGRADE_WARNING: Couldn't resolve default property of object objSourceEmpAddDed.LoanAmount. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
							.LoanAmount = objSourceEmpAddDedTemp.LoanAmount
						End If
						'UPGRADE_WARNING: Couldn't resolve default property of object objSourceEmpAddDed.BFLoanAmount. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						If CStr(objSourceEmpAddDedTemp.BFLoanAmount) = "" Then
							.BFLoanAmount = 0
						Else
							'UPGRADE_WARNING: Couldn't resolve default property of object objSourceEmpAddDed.BFLoanAmount. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
							.BFLoanAmount = objSourceEmpAddDedTemp.BFLoanAmount
						End If
						'UPGRADE_WARNING: Couldn't resolve default property of object objSourceEmpAddDed.LoanDeduction. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						If CStr(objSourceEmpAddDedTemp.LoanDeduction) = "" Then
							.LoanDeduction = 0
						Else
							'UPGRADE_WARNING: Couldn't resolve default property of object objSourceEmpAddDed.LoanDeduction. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
							.LoanDeduction = objSourceEmpAddDedTemp.LoanDeduction
						End If
						'UPGRADE_WARNING: Couldn't resolve default property of object objSourceEmpAddDed.BFLoanDeduction. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						If CStr(objSourceEmpAddDedTemp.BFLoanDeduction) = "" Then
							.BFLoanDeduction = 0
						Else
							'UPGRADE_WARNING: Couldn't resolve default property of object objSourceEmpAddDed.BFLoanDeduction. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
							.BFLoanDeduction = objSourceEmpAddDedTemp.BFLoanDeduction
						End If
						
						'UPGRADE_WARNING: Couldn't resolve default property of object objSourceEmpAddDed.RBStartDate. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						If CStr(objSourceEmpAddDedTemp.RBStartDate) = "" Then
							.RBStartDate = #1/1/1800#
						Else
							'UPGRADE_WARNING: Couldn't resolve default property of object objSourceEmpAddDed.RBStartDate. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
							.RBStartDate = CDate(objSourceEmpAddDedTemp.RBStartDate)
						End If
						.FKLUPaymentMethod = lngPKLUPaymentMethod
						' Every addition or deduction gets the blank bank account key and the
						' "(None)" customer and billing rate found at the start.
						Call ReturnBlankFKBankAccount(lngPKBankAccount)
						.FKBankAccount = lngPKBankAccount
						
						.FKCustomer = lngPKCustomer
						.FKBillingRate = lngPKBillingRate
					End With
					
					Call InsertEmployeeAddDedRecord(objEmployeeAddDed)
				Next objSourceEmpAddDedTemp
			Else
                Call WriteToFile("(No Employee Addition and Deductions)", True, "")
            End If
		End If
		
		'Warning of new Tax credits
		If dblTempTaxCredit > 0 Then
			Call WriteToFile("* " & objEmployee.Surname & ", " & objEmployee.Forenames & " - Tax Credits. The Start date and Daily rate for the tax credit are missing and need to be entered manually. The year to date figures have been saved.", False, "")
		End If
		
		If ValidInputFileFormat(sCompanyFilesFolder, "EmployeeAEO.csv", blnObsoleteDBError, sIgnoredFields, lngActualFieldcount) = False Then
			If blnObsoleteDBError = False Then
				If mblnAEOFileWarning = False Then
					Call WriteToFile("* " & sCompanyFilesFolder & "\EmployeeAEO.csv does not exist.", False, "")
					mblnAEOFileWarning = True
				End If
			Else
				If Not sIgnoredFields = "" Then
					Call WriteToFile("*" & sIgnoredFields & " field does not exist within " & sCompanyFilesFolder & "\EmployeeAEO.csv", False, "")
				Else
					If Not lngActualFieldcount = 0 Then
						' The 16 here appears only in the message; the field count check itself is
						' made inside ValidInputFileFormat.
						Call WriteToFile(vbNewLine & "* " & sCompanyFilesFolder & "\EmployeeAEO.csv contains the wrong number of fields." & vbNewLine & "It should contain " & 16 & " but currently contains " & lngActualFieldcount, False, "")
					End If
				End If
			End If
		Else
			' A file that passes the format check enables the order import below. A missing file
			' is reported only once per run through the module flag.
			blnAEOFileExists = True
		End If
		
		If blnAEOFileExists = True Then
			Call PopulateSourceEmployeeAEOs(gobjGlobalData.SourceFolder, gobjGlobalData.CurrentCompanyName, vobjSourceEmployee.StaffNo, objSourceEmpAEOsTemp, rblnAlphaNumericStaffNumber)
			
			'loop thru AEOs - regardless of format
			For	Each objSourceEmpAEOTemp In objSourceEmpAEOsTemp.CollectionObj
				objLUAEOs = New clsLUAEOs
				' The AEO type list is reloaded for each order row.
				blnOK = (gobjVELRERIX.TorteTecSelectEntities("LUAEO", clsQTACBL.TorteTecFieldSelectionEnum.SelectNone, objLUAEOs) = True)
				
				Call IdentifyLUAEORecord(objSourceEmpAEOTemp.AEOType, objLUAEOs, lngPKLUAEO)
				objEmployeeAEO = New clsEmployeeAEO
				With objEmployeeAEO
					.FKEmployee = lngPKEmployee
					.FKLUAEO = lngPKLUAEO
					' Value is always stored as 0. Loan amounts and deductions come from the file,
					' with blanks stored as 0.
					.Value = 0
					If CStr(objSourceEmpAEOTemp.LoanAmount) = "" Then
						.LoanAmount = 0
					Else
						.LoanAmount = objSourceEmpAEOTemp.LoanAmount
					End If
					If CStr(objSourceEmpAEOTemp.BFLoanAmount) = "" Then
						.BFLoanAmount = 0
					Else
						.BFLoanAmount = objSourceEmpAEOTemp.BFLoanAmount
					End If
					If CStr(objSourceEmpAEOTemp.LoanDeduction) = "" Then
						.LoanDeduction = 0
					Else
						.LoanDeduction = objSourceEmpAEOTemp.LoanDeduction
					End If
					If CStr(objSourceEmpAEOTemp.BFLoanDeduction) = "" Then
						.BFLoanDeduction = 0
					Else
						.BFLoanDeduction = objSourceEmpAEOTemp.BFLoanDeduction
					End If
					' Dates and references are copied as given, with no blank handling.
					.AEODateReceived = objSourceEmpAEOTemp.AEODateReceived
					.RBStartDate = objSourceEmpAEOTemp.RBStartDate
					.AEOReferenceNumber = objSourceEmpAEOTemp.AEOReferenceNumber
					.AEODateOfIssue = objSourceEmpAEOTemp.AEODateOfIssue
					.FinishDate = objSourceEmpAEOTemp.FinishDate
					.AOEIssuingBodyReference = objSourceEmpAEOTemp.AOEIssuingBodyReference
					
					'UPGRADE_WARNING: Couldn't resolve default property of object objSourceEmpAEOTemp.AEOApplyAdminCharge. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					If CStr(objSourceEmpAEOTemp.AEOApplyAdminCharge) = "" Then
						.AEOApplyAdminCharge = False
					Else
						'UPGRADE_WARNING: Couldn't resolve default property of object objSourceEmpAEOTemp.AEOApplyAdminCharge. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        .AEOApplyAdminCharge = UCase(objSourceEmpAEOTemp.AEOApplyAdminCharge) = "YES" Or UCase(objSourceEmpAEOTemp.AEOApplyAdminCharge) = "Y" Or UCase(objSourceEmpAEOTemp.AEOApplyAdminCharge) = "TRUE" Or objSourceEmpAEOTemp.AEOApplyAdminCharge = "-1"
                    End If
					
					'UPGRADE_WARNING: Couldn't resolve default property of object objSourceEmpAEOTemp.ProtectedEarnings. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					If CStr(objSourceEmpAEOTemp.ProtectedEarnings) = "" Then
						.ProtectedEarnings = 0
					Else
						'UPGRADE_WARNING: Couldn't resolve default property of object objSourceEmpAEOTemp.ProtectedEarnings. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						.ProtectedEarnings = objSourceEmpAEOTemp.ProtectedEarnings
					End If
					'UPGRADE_WARNING: Couldn't resolve default property of object objSourceEmpAEOTemp.PaymentsFinished. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					If CStr(objSourceEmpAEOTemp.PaymentsFinished) = "" Then
						.PaymentsFinished = False
					Else
						'UPGRADE_WARNING: Couldn't resolve default property of object objSourceEmpAEOTemp.PaymentsFinished. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        .PaymentsFinished = UCase(objSourceEmpAEOTemp.PaymentsFinished) = "YES" Or UCase(objSourceEmpAEOTemp.PaymentsFinished) = "Y" Or UCase(objSourceEmpAEOTemp.PaymentsFinished) = "TRUE" Or objSourceEmpAEOTemp.PaymentsFinished = "-1"
                    End If
					'UPGRADE_WARNING: Couldn't resolve default property of object objSourceEmpAEOTemp.CAOEARequired. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					If CStr(objSourceEmpAEOTemp.CAOEARequired) = "" Then
						.CAOEARequired = False
					Else
						'UPGRADE_WARNING: Couldn't resolve default property of object objSourceEmpAEOTemp.CAOEARequired. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        .CAOEARequired = UCase(objSourceEmpAEOTemp.CAOEARequired) = "YES" Or UCase(objSourceEmpAEOTemp.CAOEARequired) = "Y" Or UCase(objSourceEmpAEOTemp.CAOEARequired) = "TRUE" Or objSourceEmpAEOTemp.CAOEARequired = "-1"
                    End If
				End With
				
				blnOK = gobjVELRERIX.TorteTecInsertEntity("EmployeeAEO", objEmployeeAEO)
				' This note is logged for every imported order, whether or not the type lookup
				' found a match.
				Call WriteToFile("* " & objEmployee.Surname & ", " & objEmployee.Forenames & " - AEOs. The AEO Order type is missing. Default values of DEO (A Starting amount does NOT exist) and CTAEO (A Starting Amount exists) have been entered. Check and amend if necessary.", False, "")
			Next objSourceEmpAEOTemp
		End If
		
		' In CyneTec mode the last pay status is set to -1 just before the final update.
		If Not vblnQPayMode Then
			objEmployee.LastPayStatus = -1
		End If
		
		' Populate Employee record with YTD data in case no BFs exist :- An exception is CFHolidayCreditsAccrued
		With objEmployee
			' These replace the holiday values copied from the employee file earlier. When the BF
			' step did not run, all three totals are still zero, so zero is stored.
			.CFHolidayCreditsAccrued = dblCFHolCreditsAccrued
			.CFHolidayCreditsTaken = dblCFHolCreditsTaken
			.HolidayGPPer = dblCFHolidayCreditGPPer
			' FPSSubmitted is set only when an EmployeeBF row was written.
			If bHasBFs = True Then
				.FPSSubmitted = True
			End If
		End With
		
		' The final update writes every change made after the insert, including the BF period,
		' holiday totals and pay status.
		blnOK = gobjVELRERIX.TorteTecUpdateEntity("Employee", objEmployee)

		' Release objects
		'============================================================
		objEmployee = Nothing
		objEmployeeBF = Nothing
		objEmployeeBFNI = Nothing
		objBankAccount = Nothing
		objEmployeeAddDed = Nothing
		objTaxCredit = Nothing

		objLUVPDBName = Nothing
		objUserEmployee = Nothing
		objPay = Nothing
		objPayments = Nothing
		' Returns the result of the final update only; earlier insert results are not combined
		' into it.
		ProcessEmployee = blnOK
		
		Exit Function
Err_Handler: 
		
		' A type mismatch is logged against the staff number and the function ends returning False
		' instead of raising. Rows already written stay in the database.
		If UCase(Err.Description) = "TYPE MISMATCH" Then
			Call WriteToFile(vbNewLine & "* There is a field containing the wrong type of data relating to Staff Number " & vobjSourceEmployee.StaffNo & vbNewLine & "Please check all fields in all related files linked to this staff number to ensure the field contents are of the correct type.", False, "[" & gobjGlobalData.CurrentCompanyName & "]")
		Else
			With Err
				' Errors raised in this application get this routine's name as their source before
				' being raised again. Errors from other components keep their own source.
				If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
					Err.Source = "modProcessing.ProcessEmployee"
				End If
				
				Err.Raise(Err.Number, Err.Source, Err.Description)
			End With
		End If
	End Function
End Module
