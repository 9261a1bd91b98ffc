' Decides whether an employee counts as a leaver or has reached a retirement age, for use by
' payroll code. The leaver check looks up the ids of the "Left" and "Deceased" payroll statuses
' and compares them with the employee record fetched through gobjVELRERIX. The level check runs
' that test for each employee of the current company and stops at the first match. The retirement
' functions branch on tax code, gender and date of birth, and either build an anniversary date as
' dd/MM/yyyy text to compare with the pay date or hand off to IsRetired and
' ReturnFemaleAndMaleRetirementDate. Each function relabels its errors with its own name and
' re-raises them.
Option Strict Off
Option Explicit On

Imports VELRERIX
Imports GalneRen1718
Imports QPayrollCommon
Imports ADODB
Imports NORSAVEL.modEnums
Imports NORSAVEL.modGeneric


Partial Module modMain


#Region " Comments "

	'===========================================================================================
	' Module			: modMain.vb
	'
	' Description		: Contains various subs and functions that are unique to the application.
	'
	'===========================================================================================

#End Region

#Region " Methods (Module) "

#Region " IsEmployeeLeft(vlngPKEmployee) As Boolean "

	''' <summary>
	''' Determine if an employee has left or is deceased, returns "True" if so
	''' </summary>

	Public Function IsEmployeeLeft(ByVal vlngPKEmployee As Integer) As Boolean

		Dim lngLeftStatus As Integer
		Dim lngDeceasedStatus As Integer
		Dim blnIsLeft As Boolean
		Dim objEmployees As clsEmployees
		Dim objLUPayrollStatuss As New clsLUPayrollStatuss

		On Error GoTo PROC_ERR

		blnIsLeft = False

		' The status ids are looked up by description on every call, so a caller looping over many
		' employees repeats this lookup for each one.
		SelectLUPayrollStatusRecords(objLUPayrollStatuss)
		IdentifyLUPayrollStatusRecord("Left", objLUPayrollStatuss, lngLeftStatus)
		IdentifyLUPayrollStatusRecord("Deceased", objLUPayrollStatuss, lngDeceasedStatus)

		objEmployees = New clsEmployees

		' The first record's status is compared only when the fetch succeeds; a failed fetch
		' leaves the result False.
		If gobjVELRERIX.TorteTecSelectEntity("Employee", vlngPKEmployee, objEmployees) Then
			If objEmployees(1).FKLUPayrollStatus = lngLeftStatus Then
				blnIsLeft = True
			ElseIf objEmployees(1).FKLUPayrollStatus = lngDeceasedStatus Then
				blnIsLeft = True
			End If
		End If

		Return blnIsLeft

' Reached only on error, because Return exits first; a source equal to the project name is
' replaced by this method's name so the re-raised error shows where it came from.
PROC_ERR:
		With Err
			If UCase(.Source) = "NORSAVEL" Then .Source = "modMain.IsEmployeeLeft"
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

#End Region

#Region " AreEmployeesLeaversForLevel(...) As Boolean "

	''' <summary>
	''' Determine if any employee for the given levels has left or is deceased
	''' </summary>

	Private Function AreEmployeesLeaversForLevel( _
			ByVal vlngWhereLevel1Field As qgDisplayLevelsEnum, _
			ByVal vlngWhereLevel1Value As Integer, _
			ByVal vlngWhereLevel2Field As qgDisplayLevelsEnum, _
			ByVal vlngWhereLevel2Value As Integer, _
			ByVal vlngWhereLevel3Field As qgDisplayLevelsEnum, _
			ByVal vlngWhereLevel3Value As Integer, _
			ByVal vlngPKCompany As Integer) As Boolean

		On Error GoTo PROC_ERR

		Dim blnSortAscending As Boolean
		Dim blnLeaversFound As Boolean = False
		Dim objEmployeesForCompanys As New clsEmployeesForCompanys
		Dim enmSortField As clsQTACBL.TorteTecSortEmployeeField = clsQTACBL.TorteTecSortEmployeeField.Surname

		blnSortAscending = True

		Dim objEmployeeForCompany As clsEmployeesForCompany

		' Employees come from the company held in global data, filtered by up to three display
		' levels with the fourth set to None, across all employee types.
		If gobjVELRERIX.TorteTecSelectEmployeesForCompany(gobjGlobalData.CurrentCompany.PKCompany, gobjGlobalData.CurrentUser.QPayMode, objEmployeesForCompanys, gobjGlobalData.CurrentUser.PKUser, enmSortField, blnSortAscending, clsQTACBL.TorteTecSearchField.None, clsQTACBL.TorteTecSearchComparison.None, "", vlngWhereLevel1Field, vlngWhereLevel1Value, vlngWhereLevel2Field, vlngWhereLevel2Value, vlngWhereLevel3Field, vlngWhereLevel3Value, clsQTACBL.qgDisplayLevelsEnum.None, 0, clsQTACBL.enmEmployeeTypeSelection.All) Then
			For Each objEmployeeForCompany In objEmployeesForCompanys.CollectionObj
				' Each employee is checked separately and the loop exits at the first leaver, so
				' the result is True if at least one matches.
				If IsEmployeeLeft(objEmployeeForCompany.PKEmployee) Then
					blnLeaversFound = True
					Exit For
				End If
			Next
		End If

		Return blnLeaversFound

PROC_ERR:
		With Err
			If UCase(.Source) = "NORSAVEL" Then .Source = "modMain.AreEmployeesLeaversForLevel"
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

#End Region

#Region " IsEmployeeARetiree(vobjEmployee, vdatPayDate) As Boolean "

	''' <summary>
	''' Determine if a employee has retired, returns "True" is retired
	''' </summary>

	Public Function IsEmployeeARetiree(		_
			ByVal vobjEmployee As clsEmployee, _
			ByVal vdatPayDate As Date) As Boolean

		On Error GoTo PROC_ERR

		Dim blnIsRetired As Boolean
		Dim datDOB As Date
		Dim datSixtyFifthBirthday As DateTime

		blnIsRetired = False

		With vobjEmployee

			' InStr returns 0 only when the tax code is not found in "CT", so the codes "C", "T"
			' and "CT" skip the check and leave the result False.
			If InStr(1, "CT", .CurTaxCode) = 0 Then
				' The date of birth is round-tripped through dd/MM/yyyy text, and an undefined
				' date stops the check.
				datDOB = CDate(FormatString(CStr(.DOB), "dd/MM/yyyy"))
				If datDOB <> DateNotDefined() Then
					Select Case vobjEmployee.Gender

						Case qgGenderEnum.Female

							' Women born on or after this date go to IsRetired; earlier births use
							' the 65th anniversary computed here.
							If datDOB >= CDate("06/12/1954") Then

								blnIsRetired = IsRetired(datDOB, vdatPayDate, False)

							Else

								' Left on a Date converts it to text, so this match relies on the
								' text starting with day/month. A 29 February birth moves to 1
								' March: 29/02/1952 gives "01/03/" & 2017, that is 01/03/2017.
								If Left(datDOB, 5) = "29/02" Then
									datSixtyFifthBirthday = CDate(Left(FormatString(Date.FromOADate(datDOB.ToOADate + 1), "dd/MM/yyyy"), 6) & CInt(Right(FormatString(datDOB, "dd/MM/yyyy"), 4) + 65))
								Else
									' For example, 15/08/1950 gives "15/08/" & 2015. With Option
									' Strict Off, the year text plus 65 is added as a number.
									datSixtyFifthBirthday = CDate(Left(FormatString(datDOB, "dd/MM/yyyy"), 6) & CInt(Right(FormatString(datDOB, "dd/MM/yyyy"), 4) + 65))
								End If

								If datSixtyFifthBirthday <= vdatPayDate Then blnIsRetired = True

							End If

						Case qgGenderEnum.Male

							' Men born on or after this date use the 66th anniversary computed
							' below; earlier births go to IsRetired with True.
							If datDOB >= CDate("06/10/1954") Then

								If Left(datDOB, 5) = "29/02" Then
									' Same 1 March shift with 66 years, so 29/02/1956 gives
									' 01/03/2022.
									datSixtyFifthBirthday = CDate(Left(FormatString(Date.FromOADate(datDOB.ToOADate + 1), "dd/MM/yyyy"), 6) & CInt(Right(FormatString(datDOB, "dd/MM/yyyy"), 4) + 66))
								Else
									datSixtyFifthBirthday = CDate(Left(FormatString(datDOB, "dd/MM/yyyy"), 6) & CInt(Right(FormatString(datDOB, "dd/MM/yyyy"), 4) + 66))
								End If

								' An anniversary on or before the pay date counts, so a pay date
								' equal to it returns True.
								If datSixtyFifthBirthday <= vdatPayDate Then blnIsRetired = True

							Else

								blnIsRetired = IsRetired(datDOB, vdatPayDate, True)

							End If

					End Select

				End If

			End If

		End With

		Return blnIsRetired

PROC_ERR:
		With Err
			If UCase(.Source) = "NORSAVEL" Then .Source = "modMain.IsEmployeeARetiree"
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

#End Region

#Region " ReturnRetirementDate(vobjEmployee, vdatPayDate) As Boolean "

	''' <summary>
	''' Determine if a employee has retired, returns "True" is retired
	''' </summary>

	Public Function ReturnRetirementDate(		_
			ByVal vobjEmployee As clsEmployee, _
			ByVal vdatPayDate As Date, _
			ByRef rdtmCheckDate As Date) As Boolean

		Dim dtmRetirementDate As Date
		Dim dtmTempRetirementDate As Date

		On Error GoTo PROC_ERR

		Dim blnIsRetired As Boolean

		Dim objLUNICodes As New clsLUNICodes
		Dim strNICode As String
		Dim dtmDOB As Date

		Dim blnIsStatePensionDate As Boolean

		blnIsRetired = False

		' The first character of the NI code of the employee held in global data decides, together
		' with the tax code, whether any date is computed.
		gobjVELRERIX.TorteTecSelectEntity("LUNICode", gobjGlobalData.CurrentEmployee.FKLUNICode, objLUNICodes)
		strNICode = LeftString(objLUNICodes(1).NICode, 1)

		With vobjEmployee

			' Tax codes "C", "T" or "CT", or an NI letter found in "cCSX", skip everything, so
			' rdtmCheckDate receives the default Date value and False is returned.
			If InStr(1, "CT", .CurTaxCode) = 0 And InStr(1, "cCSX", strNICode) = 0 Then

				dtmDOB = CDate(FormatString(CStr(.DOB), "dd/MM/yyyy"))

				If dtmDOB <> DateNotDefined() Then

					Select Case vobjEmployee.Gender

						Case qgGenderEnum.Female

							If Left(dtmDOB, 5) = "29/02" Then
								' A 29 February birth gives a 1 March anniversary, and the birth
								' date itself is moved to 1 March before it is passed to the
								' helper.
								dtmRetirementDate = CDate(Left(FormatString(Date.FromOADate(dtmDOB.ToOADate + 1), "dd/MM/yyyy"), 6) & CInt(Right(FormatString(dtmDOB, "dd/MM/yyyy"), 4) + 65))
								dtmDOB = DateAdd(DateInterval.Day, 1, dtmDOB)
							Else
								dtmRetirementDate = CDate(Left(FormatString(dtmDOB, "dd/MM/yyyy"), 6) & CInt(Right(FormatString(dtmDOB, "dd/MM/yyyy"), 4) + 65))
							End If

							' The result flag is set from this anniversary before any replacement
							' below, so a replaced date changes only rdtmCheckDate.
							If dtmRetirementDate <= vdatPayDate Then blnIsRetired = True

							' Cater for the renewed state pension retirement dates in effect from 06/04/2019 and not known before this as at 15/1/2019 
							' onwards for the 2019-2020 tax year if this check date is after 06/03/2019
							If CDate2Julian(vdatPayDate) > CDate2Julian(CDate("06/03/2019")) Then
								' When the helper returns True, its output date replaces the
								' anniversary.
								blnIsStatePensionDate = ReturnFemaleAndMaleRetirementDate(dtmDOB, vdatPayDate, dtmTempRetirementDate, True)
								If blnIsStatePensionDate Then dtmRetirementDate = dtmTempRetirementDate
							End If

						Case qgGenderEnum.Male

							If Left(dtmDOB, 5) = "29/02" Then
								' Men use the 60th anniversary here, so 10/05/1958 gives
								' 10/05/2018. This branch does not set the result flag, so it
								' returns False, and the helper is called whatever the pay date.
								dtmRetirementDate = CDate(Left(FormatString(Date.FromOADate(dtmDOB.ToOADate + 1), "dd/MM/yyyy"), 6) & CInt(Right(FormatString(dtmDOB, "dd/MM/yyyy"), 4) + 60))
								dtmDOB = DateAdd(DateInterval.Day, 1, dtmDOB)
							Else
								dtmRetirementDate = CDate(Left(FormatString(dtmDOB, "dd/MM/yyyy"), 6) & CInt(Right(FormatString(dtmDOB, "dd/MM/yyyy"), 4) + 60))
							End If

							blnIsStatePensionDate = ReturnFemaleAndMaleRetirementDate(dtmDOB, vdatPayDate, dtmTempRetirementDate, True)

							If blnIsStatePensionDate Then dtmRetirementDate = dtmTempRetirementDate

					End Select

				End If

			End If

		End With

		' The ByRef output is written on every path that returns normally, even when no date was
		' computed.
		rdtmCheckDate = dtmRetirementDate

		Return blnIsRetired

PROC_ERR:
		With Err
			If UCase(.Source) = "NORSAVEL" Then .Source = "modMain.ReturnRetirementDate"
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

#End Region

#End Region

End Module
