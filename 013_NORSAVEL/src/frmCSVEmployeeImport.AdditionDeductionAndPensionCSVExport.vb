' Exports a company's addition/deduction definitions and pension funds as comma-separated text for
' the VP import. Each routine fills an ADODB recordset through its builder, keyed on the global
' current company, and turns every row into one line. Boolean columns become YES or NO, and commas
' inside chosen text fields become spaces. A fixed header is put in front, and the whole text goes
' to PrintVPRecord in a single call. A row count is appended to lblInfo, and runtime errors are
' re-raised to the caller with a more specific source.
Option Strict Off
Option Explicit On

Imports ADODB

Partial Friend Class frmCSVEmployeeImport
	Inherits System.Windows.Forms.Form
	
	
	''' <summary>
	''' Returns True when the recordset is empty (nothing is written and no message is added),
	''' otherwise the result of PrintVPRecord.
	''' </summary>
	Private Function AdditionDeductionCSVExport(vlngPKCompany As Integer, vstrFilePath As String) As Boolean
		
		''Purpose: Export the Addition Deduction details in VP csv format
		
		On Error GoTo PROC_ERR
		
		Dim mblnOK As Boolean
		Dim mlngRecCount As Integer
		Dim mrstAD As Recordset
		Dim mstrOutputMessage As String
		Dim mstrRecord As String
		
		''Temp variables to hold the true/false values as YES/NO for the VP import
		Dim mstrAddition As String
		Dim mstrTax As String
		Dim mstrNIC As String
		Dim mstrPension As String
		Dim mstrHoliday As String
		Dim mstrGrossUp As String
		Dim mstrReducingBalance As String
		Dim mstrCarryForward As String
		Dim mstrBACS As String
		Dim mstrHolidayCredits As String
		Dim mstrHolidayPay As String
		Dim mstrAttachableEarnings As String
		Dim mstrVARCAT As String
		Dim mstrQE As String
		
		Dim mstrVPRecord As String = ""
		Dim mstrVPHeader As String
		Dim mstrIniFilePath As String
		Dim mstrDescription As String
		Dim mstrShortDescription As String
		
		''Set up the return flag and the output message
		mblnOK = True
		mstrOutputMessage = ""
		
		'show MouseHour
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		
		''Create an instance of the RecordSet Object
		mrstAD = New ADODB.Recordset
		
		' The recordset is filled for gobjGlobalData.CurrentCompany.PKCompany, so the rows come
		' from the globally selected company.
		BuildrstAdditionDeduction(mrstAD, gobjGlobalData.CurrentCompany.PKCompany)
		' The header has 20 columns whose order must match the concatenation in the loop below, or
		' values land under the wrong headings. It ends in vbCrLf so the first data row follows
		' directly.
		mstrVPHeader = "PKAdditionDeduction,Description,ShortDesc,Addition,Tax,NIC,Pension,Holiday,GrossUp,Multiplier,OptionalRate,ReducingBalance,CarryForwardDeficit,PayslipPriority,BACSDeduction,blnHolidayCredits,blnHolidayPay,blnAttachableEarnings,Variable,QE" & vbCrLf
		If mrstAD.RecordCount > 0 Then
			Do While Not mrstAD.EOF
				' Fields are not quoted, so commas are replaced to keep the column count fixed;
				' "Bonus, annual" becomes "Bonus  annual".
				mstrDescription = Replace(mrstAD.Fields("strDescription").Value, ",", " ")
				mstrShortDescription = Replace(mrstAD.Fields("strShortDesc").Value, ",", " ")
				' With Option Strict Off this comparison is late-bound, and any stored value that
				' does not equal True is written as NO. The same rule holds for every flag below.
				If mrstAD.Fields("blnAddition").Value = True Then
					mstrAddition = "YES"
				Else
					mstrAddition = "NO"
				End If
				If mrstAD.Fields("blnTax").Value = True Then
					mstrTax = "YES"
				Else
					mstrTax = "NO"
				End If
				If mrstAD.Fields("blnNIC").Value = True Then
					mstrNIC = "YES"
				Else
					mstrNIC = "NO"
				End If
				If mrstAD.Fields("blnPension").Value = True Then
					mstrPension = "YES"
				Else
					mstrPension = "NO"
				End If
				If mrstAD.Fields("blnHoliday").Value = True Then
					mstrHoliday = "YES"
				Else
					mstrHoliday = "NO"
				End If
				If mrstAD.Fields("blnGrossUp").Value = True Then
					mstrGrossUp = "YES"
				Else
					mstrGrossUp = "NO"
				End If
				If mrstAD.Fields("blnReducingBalance").Value = True Then
					mstrReducingBalance = "YES"
				Else
					mstrReducingBalance = "NO"
				End If
				If mrstAD.Fields("blnCarryForwardDeficit").Value = True Then
					mstrCarryForward = "YES"
				Else
					mstrCarryForward = "NO"
				End If
				If mrstAD.Fields("blnBACSDeduction").Value = True Then
					mstrBACS = "YES"
				Else
					mstrBACS = "NO"
				End If
				If mrstAD.Fields("blnHolidayCredits").Value = True Then
					mstrHolidayCredits = "YES"
				Else
					mstrHolidayCredits = "NO"
				End If
				If mrstAD.Fields("blnHolidayPay").Value = True Then
					mstrHolidayPay = "YES"
				Else
					mstrHolidayPay = "NO"
				End If
				If mrstAD.Fields("blnAttachableEarnings").Value = True Then
					mstrAttachableEarnings = "YES"
				Else
					mstrAttachableEarnings = "NO"
				End If
				If mrstAD.Fields("blnVar").Value = True Then
					mstrVARCAT = "YES"
				Else
					mstrVARCAT = "NO"
				End If
				If mrstAD.Fields("blnQualifyingEarnings").Value = True Then
					mstrQE = "YES"
				Else
					mstrQE = "NO"
				End If
				' The line break goes before every row except the first, so the text has no
				' trailing line break. With three rows the result is header, row1, CRLF, row2,
				' CRLF, row3.
				If mlngRecCount <> 0 Then
					mstrVPRecord = mstrVPRecord & vbCrLf
				End If
				' Numeric columns (multiplier, optional rate, payslip priority) are written in
				' their default string form without formatting. The text fields here are the
				' comma-stripped copies made above.
				mstrVPRecord = mstrVPRecord & mrstAD.Fields("lngPKAdditionDeduction").Value & "," & mstrDescription & "," & mstrShortDescription & "," & mstrAddition & "," & mstrTax & "," & mstrNIC & "," & mstrPension & "," & mstrHoliday & "," & mstrGrossUp & "," & mrstAD.Fields("dblMultiplier").Value & "," & mrstAD.Fields("dblOptionalRate").Value & "," & mstrReducingBalance & "," & mstrCarryForward & "," & mrstAD.Fields("lngPayslipPriority").Value & "," & mstrBACS & "," & mstrHolidayCredits & "," & mstrHolidayPay & "," & mstrAttachableEarnings & "," & mstrVARCAT & "," & mstrQE
				mrstAD.MoveNext()
				' The counter rises after the row is appended, so it doubles as the "first row"
				' test above and as the final total reported to the user.
				mlngRecCount = mlngRecCount + 1
			Loop
		End If
		
		''Build the vp record and try to print the fields to the file
		If mrstAD.RecordCount > 0 Then
			' Header and rows are joined into one string, so the file content is produced by a
			' single PrintVPRecord call.
			mstrRecord = mstrVPHeader & mstrVPRecord
			' A False from PrintVPRecord is the only way this function returns False.
			mblnOK = PrintVPRecord(mstrRecord, vstrFilePath)
			
			''Set the output message and save it in accumulator; which is displayed on exit
			lblInfo.Text = lblInfo.Text & mlngRecCount & " Addition Deductions Created. " & vbCrLf
		End If
		
		'Hide MouseHour
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		
' Reached only by normal flow. The error handler re-raises and leaves before this point, so the
' wait cursor is not reset on that path.
PROC_EXIT: 
		
		AdditionDeductionCSVExport = mblnOK
		Exit Function
		
PROC_ERR: 
		Dim objError As ErrObject
		objError = Err
		' The source is replaced only when it is the bare project name, so errors that already
		' carry a more specific source from deeper calls keep it.
		If UCase(objError.Source) = "NORSAVEL" Then
			objError.Source = "frmCSVEmployeeImport.AdditionDeductionCSVExport"
		End If
		' Raising again passes the error to the caller rather than returning False, so callers
		' must handle runtime errors themselves.
		objError.Raise(Err.Number, objError.Source, Err.Description)
		objError = Nothing
		
	End Function
	
	
	''' <summary>
	''' Follows the same load, convert, join and print sequence as the addition/deduction export. An
	''' empty recordset returns True and writes nothing.
	''' </summary>
	Private Function PensionCSVExport(vlngPKCompany As Integer, vstrFilePath As String) As Boolean
		
		''Purpose: Export the Pension details in VP csv format
		
		On Error GoTo PROC_ERR
		
		Dim mblnOK As Boolean
		Dim mlngRecCount As Integer
		Dim mrstPensions As Recordset
		Dim mstrOutputMessage As String
		Dim mstrRecord As String
		
		''Temp variables to hold the true/false values as YES/NO for the VP import
		Dim mstrIRAPP As String
		Dim mstrGrossLessBasicRateTax As String
		Dim mstrHoliday As String
		Dim mstrDefaultAEPension As String
		Dim mstrQualifyingScheme As String
		Dim mstrSalaryExchange As String
		Dim mstrMaxContribution As String
		Dim mstrEmployeeCalcBetweenAELowerAndUpper As String
		Dim mstrErCalcBetweenAELowerAndUpper As String
		Dim mstrVPRecord As String = ""
		Dim mstrVPHeader As String
		Dim mstrPensionFundName As String
		Dim mstrSchemeRef As String
		Dim mstrIniFilePath As String
		Dim mstrSCONCOMP As String
		Dim mstrSCONCOMPSuffix As String
		Dim mstrSCONCOSR As String
		Dim mstrSCONCOSRRSuffix As String
		
		''Set up the return flag and the output message
		mblnOK = True
		mstrOutputMessage = ""
		
		'show MouseHour
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		
		''Create an instance of the RecordSet Object
		mrstPensions = New ADODB.Recordset
		
		' As in the other export, rows come from the globally selected company.
		BuildrstPension(mrstPensions, gobjGlobalData.CurrentCompany.PKCompany)
		' The header has 27 columns that must stay in step with the field order in the
		' concatenation below.
		mstrVPHeader = "PKPensionFund,PensionFundName,SchemeRef,SCONCOMP,SCONCOMPSuffix,SCONCOMPSchemeType,SCONCOSR,SCONCOSRSuffix,SCONCOSRSchemeType,IRAPP,ECONSCONSelection,GrossLessBasicRateTax,Holiday,DefaultAEPension,QualifyingScheme,Beneficiary,AEPensionType,SalaryExchange,ErNICReinvestment,MaxContribution,MaximumContribution,EmployeeCalcBetweenAELowerAndUpper,ErCalcBetweenAELowerAndUpper,EePercentage,ErPercentage,AEGroup,PaymentSource" & vbCrLf
		If mrstPensions.RecordCount > 0 Then
			Do While Not mrstPensions.EOF
				' Six text fields (name, scheme reference, and both SCON values with their
				' suffixes) have commas replaced by spaces before joining.
				mstrPensionFundName = Replace(mrstPensions.Fields("strPensionFundName").Value, ",", " ")
				mstrSchemeRef = Replace(mrstPensions.Fields("strSchemeRef").Value, ",", " ")
				mstrSCONCOMP = Replace(mrstPensions.Fields("strSCONCOMP").Value, ",", " ")
				mstrSCONCOMPSuffix = Replace(mrstPensions.Fields("strSCONCOMPSuffix").Value, ",", " ")
				mstrSCONCOSR = Replace(mrstPensions.Fields("strSCONCOSR").Value, ",", " ")
				mstrSCONCOSRRSuffix = Replace(mrstPensions.Fields("strSCONCOSRSuffix").Value, ",", " ")
				' Any value other than True is written as NO, as with the other flags.
				If mrstPensions.Fields("blnIRAPP").Value = True Then
					mstrIRAPP = "YES"
				Else
					mstrIRAPP = "NO"
				End If
				If mrstPensions.Fields("blnGrossLessBasicRateTax").Value = True Then
					mstrGrossLessBasicRateTax = "YES"
				Else
					mstrGrossLessBasicRateTax = "NO"
				End If
				If mrstPensions.Fields("blnHoliday").Value = True Then
					mstrHoliday = "YES"
				Else
					mstrHoliday = "NO"
				End If
				If mrstPensions.Fields("blnDefaultAEPension").Value = True Then
					mstrDefaultAEPension = "YES"
				Else
					mstrDefaultAEPension = "NO"
				End If
				If mrstPensions.Fields("blnQualifyingScheme").Value = True Then
					mstrQualifyingScheme = "YES"
				Else
					mstrQualifyingScheme = "NO"
				End If
				If mrstPensions.Fields("blnSalaryExchange").Value = True Then
					mstrSalaryExchange = "YES"
				Else
					mstrSalaryExchange = "NO"
				End If
				If mrstPensions.Fields("blnMaxContribution").Value = True Then
					mstrMaxContribution = "YES"
				Else
					mstrMaxContribution = "NO"
				End If
				If mrstPensions.Fields("blnEmployeeCalcBetweenAELowerAndUpper").Value = True Then
					mstrEmployeeCalcBetweenAELowerAndUpper = "YES"
				Else
					mstrEmployeeCalcBetweenAELowerAndUpper = "NO"
				End If
				If mrstPensions.Fields("blnErCalcBetweenAELowerAndUpper").Value = True Then
					mstrErCalcBetweenAELowerAndUpper = "YES"
				Else
					mstrErCalcBetweenAELowerAndUpper = "NO"
				End If
				' The separator is added only from the second row on, so no blank line trails the
				' last record.
				If mlngRecCount <> 0 Then
					mstrVPRecord = mstrVPRecord & vbCrLf
				End If
				' Scheme types, ECON/SCON selection, AE pension type, contribution amounts and
				' percentages are written in their default string form. Beneficiary, AE group and
				' payment source are written as stored, without the comma replacement used for the
				' earlier text fields.
				mstrVPRecord = mstrVPRecord & mrstPensions.Fields("lngPKPensionFund").Value & "," & mstrPensionFundName & "," & mstrSchemeRef & "," & mstrSCONCOMP & "," & mstrSCONCOMPSuffix & "," & mrstPensions.Fields("lngSCONCOMPSchemeType").Value & "," & mstrSCONCOSR & "," & mstrSCONCOSRRSuffix & "," & mrstPensions.Fields("lngSCONCOSRSchemeType").Value & "," & mstrIRAPP & "," & mrstPensions.Fields("lngECONSCONSelection").Value & "," & mstrGrossLessBasicRateTax & "," & mstrHoliday & "," & mstrDefaultAEPension & "," & mstrQualifyingScheme & "," & mrstPensions.Fields("strBeneficiary").Value & "," & mrstPensions.Fields("lngAEPensionType").Value & "," & mstrSalaryExchange & "," & mrstPensions.Fields("dblErNICReinvestment").Value & "," & mstrMaxContribution & "," & mrstPensions.Fields("dblMaximumContribution").Value & "," & mstrEmployeeCalcBetweenAELowerAndUpper & "," & mstrErCalcBetweenAELowerAndUpper & "," & mrstPensions.Fields("dblEePercentage").Value & "," & mrstPensions.Fields("dblErPercentage").Value & "," & mrstPensions.Fields("strAEGroup").Value & "," & mrstPensions.Fields("strPaymentSource").Value
				mrstPensions.MoveNext()
				mlngRecCount = mlngRecCount + 1
			Loop
		End If
		
		''Build the vp record and try to print the fields to the file
		If mrstPensions.RecordCount > 0 Then
			mstrRecord = mstrVPHeader & mstrVPRecord
			' PrintVPRecord receives the header plus all rows in one string, and its result
			' becomes the return value.
			mblnOK = PrintVPRecord(mstrRecord, vstrFilePath)
			
			''Set the output message and save it in accumulator; which is displayed on exit
			lblInfo.Text = lblInfo.Text & mlngRecCount & " Pensions Created. " & vbCrLf
		End If
		
		'Hide MouseHour
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		
PROC_EXIT: 
		
		PensionCSVExport = mblnOK
		Exit Function
		
PROC_ERR: 
		Dim objError As ErrObject
		objError = Err
		' Only a bare project-name source is renamed, which keeps more specific sources set by
		' nested calls.
		If UCase(objError.Source) = "NORSAVEL" Then
			objError.Source = "frmCSVEmployeeImport.PensionCSVExport"
		End If
		objError.Raise(Err.Number, objError.Source, Err.Description)
		objError = Nothing
		
	End Function

End Class
