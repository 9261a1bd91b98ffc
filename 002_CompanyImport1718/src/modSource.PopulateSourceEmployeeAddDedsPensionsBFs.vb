Option Strict Off
Option Explicit On

Imports System
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.VisualBasic
Imports VB = Microsoft.VisualBasic
Imports QuantumGAPDAL
Imports QuantumGAPBLL
Partial Module modSource
	
	
	''' <summary>
	''' Reads EmployeePension.csv in the company folder and adds an item for each row whose first
	''' column matches the employee number. Returns True, or raises on error.
	''' </summary>
	Public Function PopulateSourceEmployeePensions(ByVal vstrSourceDirectory As String, ByVal vstrCompanyName As String, ByVal vstrEmployeeNumber As String, ByRef rcolSourceEmployeePensions As clsSourceEmpPensions, ByRef rblnAlphaNumericStaffNumber As Boolean) As Boolean
		
		' Add the source employee pension information to the collection class for the specified employee
		Dim fsoSource As Scripting.FileSystemObject
		Dim ptsSource As Scripting.TextStream
		
		Dim strSourceData As String
		Dim strTempData As String
		Dim strTempStaff As String
		Dim strFieldDelimiter As String
		Dim strTextQualifier As String
		Dim strTempChar As String
		
		Dim lngCharacter As Integer
		Dim lngDoubleQuote As Integer
		Dim lngStaffNoDigits As Integer
		Dim objSourceEmployeePension As clsSourceEmpPension
		Dim blnFirstLine As Boolean
		
		Dim lngFieldCounter As Integer
		
		
		Dim strTempPayCode As String
		Dim blnUsePayCode As Boolean
		Dim lngNoOfDecimals As Integer
		
		Dim blnOK As Boolean
		
		On Error GoTo PopulateSourceEmployeePensions_ERROR
		
		strFieldDelimiter = Chr(44)
		
		' No separator is added between the parts, so the directory must end with one:
		' "C:\Export\" & "Co1" opens C:\Export\Co1\EmployeePension.csv.
		strSourceData = vstrSourceDirectory & vstrCompanyName
		
		blnUsePayCode = False
		
		' An existing collection is kept and appended to. A new one is handed back through the
		' ByRef argument.
		If rcolSourceEmployeePensions Is Nothing Then
			rcolSourceEmployeePensions = New clsSourceEmpPensions
		End If
		
		fsoSource = New Scripting.FileSystemObject
		With fsoSource
			
			
			' Create is True, so a missing file is created empty and the function returns True
			' having added nothing. TristateFalse opens the file as ASCII.
			ptsSource = .OpenTextFile(strSourceData & "\EmployeePension.csv", Scripting.IOMode.ForReading, True, Scripting.Tristate.TristateFalse)
			
			With ptsSource
				
				blnFirstLine = True
				
				Do While Not .AtEndOfStream
					
					' Read the data for the employee
					If blnFirstLine Then
						blnFirstLine = False
						' The first line is a header and is discarded. A file with only a header
						' adds nothing.
						strSourceData = .ReadLine
						
						If Not .AtEndOfStream Then
							strSourceData = .ReadLine
						Else
							Exit Do
						End If
					Else
						strSourceData = .ReadLine
					End If
					
					lngCharacter = InStr(1, strSourceData, strFieldDelimiter)
					If lngCharacter > 0 Then
						' The staff number is the first column. It is compared after trimming and,
						' for numeric staff numbers, after zero padding.
						strTempStaff = Left(strSourceData, lngCharacter - 1)
					End If
					
					' Check if the staff number is the one we are after
					strTempStaff = Trim(strTempStaff)
					
					' Number of digits in the Employee Number provided
					lngStaffNoDigits = Len(Trim(vstrEmployeeNumber))
					
					' Depending on whether the staff number is
					' alphanumeric or the leading zero's must be added
					If (rblnAlphaNumericStaffNumber = True) Then
						
						strTempStaff = Trim(strTempStaff)
					Else
						' Pad with zeros to the width of the wanted number and keep the rightmost
						' characters, unless that would drop non-zero digits, so a row holding 42
						' matches employee number 0042 ("000042" cut to "0042").
						If lngStaffNoDigits = 0 OrElse Len(strTempStaff) <= lngStaffNoDigits OrElse VB.Replace(Left(strTempStaff, Len(strTempStaff) - lngStaffNoDigits), "0", "") = "" Then
							strTempStaff = VB.Right(New String("0", lngStaffNoDigits) & Trim(strTempStaff), lngStaffNoDigits)
						End If
					End If
					
					' In the numeric case an empty employee number gives width 0, so every row's
					' staff number becomes "" and matches.
					If strTempStaff = Trim(vstrEmployeeNumber) Then
						
						' Add is called once for every matching row, so an employee with several
						' rows gets several items.
						objSourceEmployeePension = rcolSourceEmployeePensions.Add("")
						With objSourceEmployeePension
							
							lngFieldCounter = 1
							' The bound must reach the highest Case below, or the later properties
							' are never set.
							Do While lngFieldCounter <= 23 '***NO OF SOURCE FIELDS***
								
								strTempData = ""
								strTempChar = Left(strSourceData, 1)
								
								' Find the first comma
								lngCharacter = InStr(1, strSourceData, strFieldDelimiter)
								If lngCharacter > 0 Then
									strTempData = Left(strSourceData, lngCharacter - 1)
								Else
									strTempData = strSourceData
								End If
								
								' Check if first char of data is a speech mark
								If strTempChar = Chr(34) Then
									
									' With no comma left this is the last field on the line, so
									' the whole remainder is taken and its speech marks are
									' stripped below.
									If lngCharacter = 0 Then
										
										' The closing speech mark is the last one on the line
									Else
										' Find the second speech mark (assuming no speech marks are
										' used within the data)
										lngCharacter = InStr(2, strSourceData, Chr(34))
										' A quoted value may hold commas, so a quoted field ends
										' at its second speech mark, not at the first comma.
										If lngCharacter > 0 Then
											strTempData = Left(strSourceData, lngCharacter)
											' Point past the closing quote so the strip below
											' resumes after the comma that follows it. For "Smith,
											' J",5 the first comma is at 7 and the closing quote
											' at 10, so the field is "Smith, J", this becomes 11
											' and the rest of the line is 5.
											lngCharacter = lngCharacter + 1
										End If
									End If
									
									' Remove speech marks from the data
									strTempData = VB.Replace(strTempData, Chr(34), "")
								End If
								
								' Spaces round a value are removed after the speech marks, so " 12
								' " and "12" are stored alike.
								strTempData = Trim(strTempData)
								
								Select Case lngFieldCounter
									Case 1 'StaffNo
										.StaffNo = strTempData
									Case 2 'Fkpensionfund
										.FKPensionFund = strTempData
									Case 3 'Pensionschemetype
										.PensionSchemeType = strTempData
									Case 4 'EmployeeSchemeRef
										.EmployeeSchemeRef = strTempData
									Case 5 'MPEE
										.MPEE = strTempData
									Case 6 'MPER
										.MPER = strTempData
									Case 7 'MainPension
										.MainPension = strTempData
									Case 8 'EmployeePercentage
										.EmployeePercentage = strTempData
									Case 9 'EmployerPercentage
										.EmployerPercentage = strTempData
									Case 10 'EEPercent
										.EePercent = strTempData
									Case 11 'ErPercent
										.ErPercent = strTempData
									Case 12 'Limits
										.Limits = strTempData
									Case 13 'EmployerPaysEeNIRebate
										.EmployerPaysEeNIRebate = strTempData
									Case 14 'EmployeeAEAVCPercentage
										.EmployeeAEAVCPercentage = strTempData
									Case 15 'EmployeeAEAVCValue
										.EmployeeAEAVCValue = strTempData
									Case 16 'EmployeePerAVCValue
										.EmployeePerAVCValue = strTempData
									Case 17 'PensionEnddate
										.PensionEnddate = strTempData
									Case 18 'SalaryExchange
										.SalaryExchange = strTempData
									Case 19 'ERNICReinvestment
										.ErNICReinvestment = strTempData
									Case 20 'DBTransitionalPeriod
										.DBTransitionalPeriod = strTempData
									Case 21 'AEPension
										.AEPension = strTempData
									Case 22 'AEGroup
										.AEGroup = strTempData
									Case 23 'PaymentSource
										.PaymentSource = strTempData
										
								End Select
								
								' Drop the consumed field and its delimiter. Once the line is used
								' up it stays empty, so any remaining fields are set to "".
								' Columns beyond the counter bound are never read.
								If lngCharacter > 0 Then
									strSourceData = Mid(strSourceData, lngCharacter + 1)
								Else
									strSourceData = ""
								End If
								
								lngFieldCounter = lngFieldCounter + 1
							Loop 
							
						End With
						
					End If
				Loop 
				
			End With
			
		End With
		ptsSource.Close()
		
		blnOK = True
		
PopulateSourceEmployeePensions_EXIT: 
		
		PopulateSourceEmployeePensions = blnOK
		Exit Function
		
PopulateSourceEmployeePensions_ERROR: 
		
		If Not ptsSource Is Nothing Then ptsSource.Close()
		With Err
			' Errors are raised to the caller rather than returned as False. The source is
			' replaced with this function's name only when it still holds the application title,
			' so a source set by a deeper call is kept.
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "modSource.PopulateSourceEmployeePensions"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
		Resume PopulateSourceEmployeePensions_EXIT
	End Function
	
	''' <summary>
	''' Reads EmployeeAdditionDeduction.csv in the company folder the same way as
	''' PopulateSourceEmployeePensions and stores the first ten columns of each matching row.
	''' </summary>
	Public Function PopulateSourceEmployeeAdditionDeductions(ByVal vstrSourceDirectory As String, ByVal vstrCompanyName As String, ByVal vstrEmployeeNumber As String, ByRef rcolSourceEmployeeAdditionDeductions As clsSourceEmpAddDeds, ByRef rblnAlphaNumericStaffNumber As Boolean) As Boolean
		
		' Add the source employee addition/deduction information to the collection class for the specified employee
		Dim fsoSource As Scripting.FileSystemObject
		Dim ptsSource As Scripting.TextStream
		
		Dim strSourceData As String
		Dim strTempData As String
		Dim strTempStaff As String
		Dim strFieldDelimiter As String
		Dim strTextQualifier As String
		Dim strTempChar As String
		
		Dim lngCharacter As Integer
		Dim lngDoubleQuote As Integer
		Dim lngStaffNoDigits As Integer
		Dim objSourceEmployeeAdditionDeduction As clsSourceEmpAddDed
		Dim blnFirstLine As Boolean
		
		Dim lngFieldCounter As Integer
		
		
		Dim strTempPayCode As String
		Dim blnUsePayCode As Boolean
		Dim lngNoOfDecimals As Integer
		
		Dim blnOK As Boolean
		
		On Error GoTo PopulateSourceEmployeeAdditionDeductions_ERROR
		
		strFieldDelimiter = Chr(44)
		
		strSourceData = vstrSourceDirectory & vstrCompanyName
		
		blnUsePayCode = False
		
		If rcolSourceEmployeeAdditionDeductions Is Nothing Then
			rcolSourceEmployeeAdditionDeductions = New clsSourceEmpAddDeds
		End If
		
		fsoSource = New Scripting.FileSystemObject
		With fsoSource
			
			
			ptsSource = .OpenTextFile(strSourceData & "\EmployeeAdditionDeduction.csv", Scripting.IOMode.ForReading, True, Scripting.Tristate.TristateFalse)
			
			With ptsSource
				
				blnFirstLine = True
				
				Do While Not .AtEndOfStream
					
					' Read the data for the employee
					If blnFirstLine Then
						blnFirstLine = False
						strSourceData = .ReadLine
						
						If Not .AtEndOfStream Then
							strSourceData = .ReadLine
						Else
							Exit Do
						End If
					Else
						strSourceData = .ReadLine
					End If
					
					lngCharacter = InStr(1, strSourceData, strFieldDelimiter)
					If lngCharacter > 0 Then
						' The staff number is the first column, matched with the same trimming and
						' padding rules as the pension file.
						strTempStaff = Left(strSourceData, lngCharacter - 1)
					End If
					
					' Check if the staff number is the one we are after
					strTempStaff = Trim(strTempStaff)
					
					' Number of digits in the Employee Number provided
					lngStaffNoDigits = Len(Trim(vstrEmployeeNumber))
					
					' Depending on whether the staff number is
					' alphanumeric or the leading zero's must be added
					If (rblnAlphaNumericStaffNumber = True) Then
						
						strTempStaff = Trim(strTempStaff)
					Else
						If lngStaffNoDigits = 0 OrElse Len(strTempStaff) <= lngStaffNoDigits OrElse VB.Replace(Left(strTempStaff, Len(strTempStaff) - lngStaffNoDigits), "0", "") = "" Then
							strTempStaff = VB.Right(New String("0", lngStaffNoDigits) & Trim(strTempStaff), lngStaffNoDigits)
						End If
					End If
					
					If strTempStaff = Trim(vstrEmployeeNumber) Then
						
						' Add is called once for every matching row, so each of the employee's
						' additions and deductions becomes its own item.
						objSourceEmployeeAdditionDeduction = rcolSourceEmployeeAdditionDeductions.Add("")
						With objSourceEmployeeAdditionDeduction
							
							lngFieldCounter = 1
							' Columns after the tenth have no Case, so they are walked through and
							' dropped.
							Do While lngFieldCounter <= 105 '***NO OF SOURCE FIELDS***
								
								strTempData = ""
								strTempChar = Left(strSourceData, 1)
								
								' Find the first comma
								lngCharacter = InStr(1, strSourceData, strFieldDelimiter)
								If lngCharacter > 0 Then
									strTempData = Left(strSourceData, lngCharacter - 1)
								Else
									strTempData = strSourceData
								End If
								
								' Check if first char of data is a speech mark
								If strTempChar = Chr(34) Then
									
									If lngCharacter = 0 Then
										
										' The closing speech mark is the last one on the line
									Else
										' Find the second speech mark (assuming no speech marks are
										' used within the data)
										lngCharacter = InStr(2, strSourceData, Chr(34))
										If lngCharacter > 0 Then
											strTempData = Left(strSourceData, lngCharacter)
											lngCharacter = lngCharacter + 1
										End If
									End If
									
									' Remove speech marks from the data
									strTempData = VB.Replace(strTempData, Chr(34), "")
								End If
								
								strTempData = Trim(strTempData)
								
								Select Case lngFieldCounter
									Case 1 'StaffNo
										.StaffNo = strTempData
									Case 2 'FKAdditionDeduction
										.FKAdditionDeduction = strTempData
									Case 3 'PaymentMethod
										.PaymentMethod = strTempData
									Case 4 'Hours
										.Hours = strTempData
									Case 5 'Value
										.Value = strTempData
									Case 6 'LoanAmount
										.LoanAmount = strTempData
									Case 7 'BFLoanAmount
										.BFLoanAmount = strTempData
									Case 8 'LoanDeduction
										.LoanDeduction = strTempData
									Case 9 'BFLoanDeduction
										.BFLoanDeduction = strTempData
									Case 10 'RBStartDate
										.RBStartDate = strTempData
										
								End Select
								
								If lngCharacter > 0 Then
									strSourceData = Mid(strSourceData, lngCharacter + 1)
								Else
									strSourceData = ""
								End If
								
								lngFieldCounter = lngFieldCounter + 1
							Loop 
							
						End With
						
					End If
				Loop 
				
			End With
			
		End With
		ptsSource.Close()
		
		blnOK = True
		
PopulateSourceEmployeeAdditionDeductions_EXIT: 
		
		PopulateSourceEmployeeAdditionDeductions = blnOK
		Exit Function
		
PopulateSourceEmployeeAdditionDeductions_ERROR: 
		
		If Not ptsSource Is Nothing Then ptsSource.Close()
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "modSource.PopulateSourceEmployeeAdditionDeductions"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
		Resume PopulateSourceEmployeeAdditionDeductions_EXIT
	End Function
	
	''' <summary>
	''' Reads EmployeeBF.csv. Unlike the pension and addition/deduction readers, the padding width
	''' comes from vlngEmployeeNoDigits and the wanted number is padded as well.
	''' </summary>
	Public Function PopulateSourceEmployeeBFs(ByVal vstrSourceDirectory As String, ByVal vstrCompanyName As String, ByVal vstrEmployeeNumber As String, ByRef rcolSourceEmployeeBFs As clsSourceEmpBFs, ByRef rblnAlphaNumericStaffNumber As Boolean, ByVal vlngEmployeeNoDigits As Integer) As Boolean
		
		' Add the source employee brought forward info to the collection class for the specified employee
		Dim fsoSource As Scripting.FileSystemObject
		Dim ptsSource As Scripting.TextStream
		
		Dim strSourceData As String
		Dim strTempData As String
		Dim strTempStaff As String
		Dim strFieldDelimiter As String
		Dim strTextQualifier As String
		Dim strTempChar As String
		
		Dim lngCharacter As Integer
		Dim lngDoubleQuote As Integer
		Dim lngStaffNoDigits As Integer
		Dim objSourceEmployeeBF As clsSourceEmpBF
		Dim blnFirstLine As Boolean
		
		Dim lngFieldCounter As Integer
		
		
		Dim strTempPayCode As String
		Dim blnUsePayCode As Boolean
		Dim lngNoOfDecimals As Integer
		
		Dim blnOK As Boolean
		
		On Error GoTo PopulateSourceEmployeeBFs_ERROR
		
		strFieldDelimiter = Chr(44)
		
		strSourceData = vstrSourceDirectory & vstrCompanyName
		
		blnUsePayCode = False
		
		If rcolSourceEmployeeBFs Is Nothing Then
			rcolSourceEmployeeBFs = New clsSourceEmpBFs
		End If
		
		fsoSource = New Scripting.FileSystemObject
		With fsoSource
			
			
			' A missing file is created empty, as with the other readers, so the function returns
			' True having added nothing.
			ptsSource = .OpenTextFile(strSourceData & "\EmployeeBF.csv", Scripting.IOMode.ForReading, True, Scripting.Tristate.TristateFalse)
			
			With ptsSource
				
				blnFirstLine = True
				
				Do While Not .AtEndOfStream
					
					' Read the data for the employee
					If blnFirstLine Then
						blnFirstLine = False
						strSourceData = .ReadLine
						
						If Not .AtEndOfStream Then
							strSourceData = .ReadLine
						Else
							Exit Do
						End If
					Else
						strSourceData = .ReadLine
					End If
					
					lngCharacter = InStr(1, strSourceData, strFieldDelimiter)
					If lngCharacter > 0 Then
						strTempStaff = Left(strSourceData, lngCharacter - 1)
					End If
					
					' Check if the staff number is the one we are after
					strTempStaff = Trim(strTempStaff)
					
					' Number of digits in the Employee Number provided
					lngStaffNoDigits = vlngEmployeeNoDigits
					
					' Depending on whether the staff number is
					' alphanumeric or the leading zero's must be added
					If (rblnAlphaNumericStaffNumber = True) Then
						
						strTempStaff = Trim(strTempStaff)
					Else
						' Both sides are padded to the caller's width here because the number
						' passed in may be shorter than the stored one. With width 6, 42 and
						' 000042 both become 000042.
						If lngStaffNoDigits = 0 OrElse Len(strTempStaff) <= lngStaffNoDigits OrElse VB.Replace(Left(strTempStaff, Len(strTempStaff) - lngStaffNoDigits), "0", "") = "" Then
							strTempStaff = VB.Right(New String("0", lngStaffNoDigits) & Trim(strTempStaff), lngStaffNoDigits)
						End If
						' vstrEmployeeNumber is ByVal, so the caller's value is unchanged. Padding
						' an already padded value to the same width leaves it as it is, so
						' repeating this for each row gives the same result.
						vstrEmployeeNumber = VB.Right(New String("0", lngStaffNoDigits) & Trim(vstrEmployeeNumber), lngStaffNoDigits)
					End If
					
					If strTempStaff = Trim(vstrEmployeeNumber) Then
						
						objSourceEmployeeBF = rcolSourceEmployeeBFs.Add("")
						With objSourceEmployeeBF
							
							lngFieldCounter = 1
							Do While lngFieldCounter <= 21 '***NO OF SOURCE FIELDS***
								
								strTempData = ""
								strTempChar = Left(strSourceData, 1)
								
								' Find the first comma
								lngCharacter = InStr(1, strSourceData, strFieldDelimiter)
								If lngCharacter > 0 Then
									strTempData = Left(strSourceData, lngCharacter - 1)
								Else
									strTempData = strSourceData
								End If
								
								' Check if first char of data is a speech mark
								If strTempChar = Chr(34) Then
									
									If lngCharacter = 0 Then
										
										' The closing speech mark is the last one on the line
									Else
										' Find the second speech mark (assuming no speech marks are
										' used within the data)
										lngCharacter = InStr(2, strSourceData, Chr(34))
										If lngCharacter > 0 Then
											strTempData = Left(strSourceData, lngCharacter)
											lngCharacter = lngCharacter + 1
										End If
									End If
									
									' Remove speech marks from the data
									strTempData = VB.Replace(strTempData, Chr(34), "")
								End If
								
								strTempData = Trim(strTempData)
								
								Select Case lngFieldCounter
									Case 1 'StaffNo
										.StaffNo = strTempData
									Case 2 'TaxWM
										.TaxWM = strTempData
									Case 3 'GP
										.GP = strTempData
									Case 4 'TaxGrs
										.TaxGrs = strTempData
									Case 5 'Tax
										.Tax = strTempData
									Case 6 'NetPay
										.NetPay = strTempData
									Case 7 'Round
										.Round = strTempData
									Case 8 'SSP
										.SSP = strTempData
									Case 9 'SMP
										.SMP = strTempData
									Case 10 'SMPReclaim
										.SMPReclaim = strTempData
									Case 11 'SAP
										.SAP = strTempData
									Case 12 'SAPReclaim
										.SAPReclaim = strTempData
									Case 13 'OSPP
										.OSPP = strTempData
									Case 14 'OSPPReclaim
										.OSPPReclaim = strTempData
									Case 15 'SLoan
										.SLoan = strTempData
									Case 16 'WFTC
										.WFTC = strTempData
									Case 17 'HolidayCreditsAccrued
										.HolidayCreditsAccrued = strTempData
									Case 18 'HolidayCreditsTaken
										.HolidayCreditsTaken = strTempData
									Case 19 'HolidayCreditsGPPerc
										.HolidayCreditsGPPerc = strTempData
									Case 20 'SHPP
										.SHPP = strTempData
									Case 21 'SHPPReclaim
										.SHPPReclaim = strTempData
								End Select
								
								If lngCharacter > 0 Then
									strSourceData = Mid(strSourceData, lngCharacter + 1)
								Else
									strSourceData = ""
								End If
								
								lngFieldCounter = lngFieldCounter + 1
							Loop 
							
						End With
						
					End If
				Loop 
				
			End With
			
		End With
		ptsSource.Close()
		
		blnOK = True
		
PopulateSourceEmployeeBFs_EXIT: 
		
		PopulateSourceEmployeeBFs = blnOK
		Exit Function
		
PopulateSourceEmployeeBFs_ERROR: 
		
		If Not ptsSource Is Nothing Then ptsSource.Close()
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "modSource.PopulateSourceEmployeeBFs"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
		Resume PopulateSourceEmployeeBFs_EXIT
	End Function
	
	''' <summary>
	''' Reads EmployeeBFNI.csv with the same matching rules as PopulateSourceEmployeeBFs. Two
	''' columns are routed by gobjGlobalData.STGreaterThanPT.
	''' </summary>
	Public Function PopulateSourceEmployeeBFNIs(ByVal vstrSourceDirectory As String, ByVal vstrCompanyName As String, ByVal vstrEmployeeNumber As String, ByRef rcolSourceEmployeeBFNIs As clsSourceEmpBFNIs, ByRef rblnAlphaNumericStaffNumber As Boolean, ByVal vlngEmployeeNoDigits As Integer) As Boolean
		
		' Add the source employee NI info to the collection class for the specified employee
		Dim fsoSource As Scripting.FileSystemObject
		Dim ptsSource As Scripting.TextStream
		
		Dim strSourceData As String
		Dim strTempData As String
		Dim strTempStaff As String
		Dim strFieldDelimiter As String
		Dim strTextQualifier As String
		Dim strTempChar As String
		
		Dim lngCharacter As Integer
		Dim lngDoubleQuote As Integer
		Dim lngStaffNoDigits As Integer
		Dim objSourceEmployeeBFNI As clsSourceEmpBFNI
		Dim blnFirstLine As Boolean
		
		Dim lngFieldCounter As Integer
		
		
		Dim strTempPayCode As String
		Dim blnUsePayCode As Boolean
		Dim lngNoOfDecimals As Integer
		
		Dim blnOK As Boolean
		
		On Error GoTo PopulateSourceEmployeeBFNIs_ERROR
		
		strFieldDelimiter = Chr(44)
		
		strSourceData = vstrSourceDirectory & vstrCompanyName
		
		blnUsePayCode = False
		
		If rcolSourceEmployeeBFNIs Is Nothing Then
			rcolSourceEmployeeBFNIs = New clsSourceEmpBFNIs
		End If
		
		fsoSource = New Scripting.FileSystemObject
		With fsoSource
			
			
			' A missing file is created empty, so the function returns True having added nothing.
			ptsSource = .OpenTextFile(strSourceData & "\EmployeeBFNI.csv", Scripting.IOMode.ForReading, True, Scripting.Tristate.TristateFalse)
			
			With ptsSource
				
				blnFirstLine = True
				
				Do While Not .AtEndOfStream
					
					' Read the data for the employee
					If blnFirstLine Then
						blnFirstLine = False
						strSourceData = .ReadLine
						
						If Not .AtEndOfStream Then
							strSourceData = .ReadLine
						Else
							Exit Do
						End If
					Else
						strSourceData = .ReadLine
					End If
					
					lngCharacter = InStr(1, strSourceData, strFieldDelimiter)
					If lngCharacter > 0 Then
						strTempStaff = Left(strSourceData, lngCharacter - 1)
					End If
					
					' Check if the staff number is the one we are after
					strTempStaff = Trim(strTempStaff)
					
					' Number of digits in the Employee Number provided
					lngStaffNoDigits = vlngEmployeeNoDigits
					
					' Depending on whether the staff number is
					' alphanumeric or the leading zero's must be added
					If (rblnAlphaNumericStaffNumber = True) Then
						
						strTempStaff = Trim(strTempStaff)
					Else
						If lngStaffNoDigits = 0 OrElse Len(strTempStaff) <= lngStaffNoDigits OrElse VB.Replace(Left(strTempStaff, Len(strTempStaff) - lngStaffNoDigits), "0", "") = "" Then
							strTempStaff = VB.Right(New String("0", lngStaffNoDigits) & Trim(strTempStaff), lngStaffNoDigits)
						End If
						' Same padding as the staff number, to the width passed in, for the
						' reasons given in PopulateSourceEmployeeBFs.
						vstrEmployeeNumber = VB.Right(New String("0", lngStaffNoDigits) & Trim(vstrEmployeeNumber), lngStaffNoDigits)
					End If
					
					If strTempStaff = Trim(vstrEmployeeNumber) Then
						
						objSourceEmployeeBFNI = rcolSourceEmployeeBFNIs.Add("")
						With objSourceEmployeeBFNI
							
							lngFieldCounter = 1
							Do While lngFieldCounter <= 15 '***NO OF SOURCE FIELDS***
								
								strTempData = ""
								strTempChar = Left(strSourceData, 1)
								
								' Find the first comma
								lngCharacter = InStr(1, strSourceData, strFieldDelimiter)
								If lngCharacter > 0 Then
									strTempData = Left(strSourceData, lngCharacter - 1)
								Else
									strTempData = strSourceData
								End If
								
								' Check if first char of data is a speech mark
								If strTempChar = Chr(34) Then
									
									If lngCharacter = 0 Then
										
										' The closing speech mark is the last one on the line
									Else
										' Find the second speech mark (assuming no speech marks are
										' used within the data)
										lngCharacter = InStr(2, strSourceData, Chr(34))
										If lngCharacter > 0 Then
											strTempData = Left(strSourceData, lngCharacter)
											lngCharacter = lngCharacter + 1
										End If
									End If
									
									' Remove speech marks from the data
									strTempData = VB.Replace(strTempData, Chr(34), "")
								End If
								
								strTempData = Trim(strTempData)
								
								Select Case lngFieldCounter
									Case 1 'StaffNo
										.StaffNo = strTempData
									Case 2 'NICode
										.NICode = strTempData
									Case 3 'NIGross
										.NIGross = strTempData
									Case 4 'NIEe
										.NIEe = strTempData
									Case 5 'NIEr
										.NIEr = strTempData
									Case 6 'NITotal
										.NITotal = strTempData
									Case 7 'NIEeRebate
										.NIEeRebate = strTempData
									Case 8 'NIErRebate
										.NIErRebate = strTempData
									Case 9 'NIEarnings
										.NIEarnings = strTempData
									Case 10 'UpToLELEarnings
										.UpToLELEarnings = strTempData
									Case 11 'AboveUEL
										.AboveUEL = strTempData
									Case 12 'NICodeOrder
										.NICodeOrder = strTempData
									Case 13 'LEL2PT or LEL2ST
										' Column 13 goes to LEL2PT or LEL2ST depending on
										' gobjGlobalData.STGreaterThanPT, read for each row, so
										' the flag must be set before this function is called.
										If gobjGlobalData.STGreaterThanPT Then
											.LEL2PT = strTempData
										Else
											.LEL2ST = strTempData
										End If
									Case 14 'PT2ST or ST2PT
										' Column 14 follows the same flag, going to PT2ST or
										' ST2PT.
										If gobjGlobalData.STGreaterThanPT Then
											.PT2ST = strTempData
										Else
											.ST2PT = strTempData
										End If
									Case 15 'ST2UEL
										.ST2UEL = strTempData
								End Select
								
								If lngCharacter > 0 Then
									strSourceData = Mid(strSourceData, lngCharacter + 1)
								Else
									strSourceData = ""
								End If
								
								lngFieldCounter = lngFieldCounter + 1
							Loop 
							
						End With
						
					End If
				Loop 
				
			End With
			
		End With
		ptsSource.Close()
		
		blnOK = True
		
PopulateSourceEmployeeBFNIs_EXIT: 
		
		PopulateSourceEmployeeBFNIs = blnOK
		Exit Function
		
PopulateSourceEmployeeBFNIs_ERROR: 
		
		If Not ptsSource Is Nothing Then ptsSource.Close()
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "modSource.PopulateSourceEmployeeBFNIs"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
		Resume PopulateSourceEmployeeBFNIs_EXIT
	End Function
End Module
