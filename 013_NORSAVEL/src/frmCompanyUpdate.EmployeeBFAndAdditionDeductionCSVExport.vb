' Three CSV exports turn ADODB recordsets into text and write it to a file through PrintVPRecord.
' Each one fills a recordset through its own Build helper, keyed on
' gobjGlobalData.CurrentCompany.PKCompany. It then writes a fixed header row and one line per
' record, with no trailing newline, and hands the whole string over to be written. Each returns
' True when the recordset is empty, so no file is written; otherwise it returns PrintVPRecord's
' result. All three share one error pattern: an error whose source is "NORSAVEL" is raised again
' with the method's own name as its source, and any other source is kept as it is.
Imports BeldarenTax.CV2
Imports BeldarenTax.BL
Imports BeldarenTax.DAL

Partial Friend Class frmCompanyUpdate
	Inherits System.Windows.Forms.Form

#Region " Methods "

	''' <summary>
	''' Writes one row per record, putting the period figures together with the P45 and
	''' brought-forward amounts from the same row.
	''' </summary>
	Private Function EmployeeBFCSVExport(ByVal vlngPKCompany As Integer, ByVal vstrFilePath As String) As Boolean

		Dim rdoQuery As ADODB.Recordset
		Dim lngCounter As Integer
		Dim dblGrossPay As Double
		Dim dblTax As Double
		Dim dblNetPay As Double
		Dim dblSSP As Double
		Dim dblSMP As Double
		Dim dblStudentLoanRepayment As Double
		Dim dblSAP As Double
		Dim dblSPP As Double
		Dim dblCurrentTaxGrs As Double
		Dim strRecord As String = ""
		Dim strFinalRecord As String
		Const strHeaderRow As String = "StaffNo,TaxWM,GP,TaxGrs,Tax,NetPay,Round,SSP,SMP,SMPReclaim,SAP,SAPReclaim,SPP,SPPReclaim,Sloan,WFTC,HolidayCreditsAccrued,HolidayCreditsTaken,HolidayCreditsGPPerc,SharedPL,SharedPLReclaim" & vbNewLine
		Dim dblWorkingFamilyTaxCredit As Double
		Dim dblSharedPLReclaim As Double

		On Error GoTo PROC_ERR

		EmployeeBFCSVExport = True

		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

		rdoQuery = New ADODB.Recordset
		' The query is keyed on the current company held in global data.
		BuildrstEmployeeBF(rdoQuery, gobjGlobalData.CurrentCompany.PKCompany)

		' With no rows nothing is written, and the function keeps the True set above.
		If rdoQuery.RecordCount > 0 Then
			Do While rdoQuery.EOF = False

				' The newline goes in before each record except the first. The header already ends
				' with vbNewLine, so the text ends without a trailing newline.
				If lngCounter <> 0 Then
					strRecord = strRecord & vbNewLine
				End If

				' Each total is the sum of the period, P45 and brought-forward fields. For
				' example, gross 1000 plus P45 500 plus BF 200 gives a GP of 1700. TaxGrs adds the
				' P45 gross pay field as its P45 part.
				dblGrossPay = rdoQuery.Fields("dblGrossPay").Value + rdoQuery.Fields("dblP45GP").Value + rdoQuery.Fields("dblBFGP").Value
				dblCurrentTaxGrs = rdoQuery.Fields("dblTaxGrs").Value + rdoQuery.Fields("dblP45GP").Value + rdoQuery.Fields("dblBFTaxGrs").Value
				dblTax = rdoQuery.Fields("dblTax").Value + rdoQuery.Fields("dblP45Tax").Value + rdoQuery.Fields("dblBFTax").Value
				' Net pay comes from the summed query column as it is, with no brought-forward
				' part added.
				dblNetPay = rdoQuery.Fields("qryExportEmployeeSum.SumOfdblNetPay").Value
				dblSSP = rdoQuery.Fields("dblSSP").Value + rdoQuery.Fields("dblBFSSP").Value
				dblSMP = rdoQuery.Fields("dblSMP").Value + rdoQuery.Fields("dblBFSMP").Value
				dblSAP = rdoQuery.Fields("dblSAP").Value + rdoQuery.Fields("dblBFSAP").Value
				dblSPP = rdoQuery.Fields("dblSPP").Value + rdoQuery.Fields("dblBFSPP").Value
				dblStudentLoanRepayment = rdoQuery.Fields("dblSLoanDedn").Value + rdoQuery.Fields("dblBFSLoan").Value
				dblWorkingFamilyTaxCredit = rdoQuery.Fields("dblTaxCredits").Value + rdoQuery.Fields("dblBFWFTC").Value
				dblSharedPLReclaim = rdoQuery.Fields("dblSharedPL").Value + rdoQuery.Fields("dblBFSharedPL").Value

				' Columns follow the header order. The SMP, SAP, SPP and shared parental leave
				' reclaim columns come straight from the summed query fields. The SharedPL column
				' takes the period plus brought-forward sum, and the values are joined with commas
				' and no quoting.
				strRecord = strRecord & rdoQuery.Fields("strStaffNo").Value & "," & rdoQuery.Fields("lngTaxWM").Value & "," & dblGrossPay & "," & dblCurrentTaxGrs & "," & dblTax & "," & dblNetPay & "," & rdoQuery.Fields("dblCFRound").Value & "," & dblSSP & "," & dblSMP & "," & rdoQuery.Fields("SumOfdblSMPReclaim").Value & "," & dblSAP & "," & rdoQuery.Fields("SumOfdblSAPReclaim").Value & "," & dblSPP & "," & rdoQuery.Fields("SumOfdblSPPReclaim").Value & "," & dblStudentLoanRepayment & "," & dblWorkingFamilyTaxCredit & "," & rdoQuery.Fields("dblCFHolidayCreditsAccrued").Value & "," & rdoQuery.Fields("dblCFHolidayCreditsTaken").Value & "," & rdoQuery.Fields("dblHolidayGPPer").Value & "," & dblSharedPLReclaim & "," & rdoQuery.Fields("SUMOFdblSharedPLReclaim").Value
				rdoQuery.MoveNext()
				lngCounter += 1
			Loop
			strFinalRecord = strHeaderRow & strRecord
			EmployeeBFCSVExport = PrintVPRecord(strFinalRecord, vstrFilePath)
		End If

		' The recordset is closed here on the normal path.
		If Not rdoQuery Is Nothing AndAlso rdoQuery.State <> ADODB.ObjectStateEnum.adStateClosed Then rdoQuery.Close()
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

PROC_EXIT:
		Exit Function

PROC_ERR:
		' The recordset is closed before the error is raised again, because Raise leaves the
		' method.
		If Not rdoQuery Is Nothing AndAlso rdoQuery.State <> ADODB.ObjectStateEnum.adStateClosed Then rdoQuery.Close()
		With Err
			' Only errors tagged "NORSAVEL" are given this method's name, so the caller can see
			' where they came from.
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmCompanyUpdate.EmployeeBFCSVExport"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		GoTo PROC_EXIT

	End Function

	''' <summary>
	''' Writes one row per NI record. NICodeOrder numbers an employee's rows from 1 upward.
	''' </summary>
	Private Function EmployeeBFNICSVExport(ByVal vlngPKCompany As Integer, ByVal vstrFilePath As String) As Boolean

		Dim lngCounter As Integer
		Dim rdoQuery As ADODB.Recordset
		Dim strRecord As String = ""
		Dim strFinalRecord As String
		Const strHeaderRow As String = "StaffNo,NICode,NIGross,NIEe,NIEr,NITotal,NIEeRebate,NIErRebate,NIEarnings,UpToLELEarnings,LELToETEarnings,ETToUAPEarnings,UAPtoUELEarnings,AboveUEL,NICodeOrder" & vbNewLine
		Dim lngLineCount As Integer
		Dim lngPFKEmployee As Integer
		Dim strNICODE As String

		On Error GoTo PROC_ERR

		EmployeeBFNICSVExport = True
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

		rdoQuery = New ADODB.Recordset
		BuildrstEmployeeBFNI(rdoQuery, gobjGlobalData.CurrentCompany.PKCompany)

		If rdoQuery.RecordCount > 0 Then
			Do While rdoQuery.EOF = False
				If lngCounter <> 0 Then
					strRecord = strRecord & vbNewLine
				End If

				' lngPFKEmployee starts at 0, and the count restarts whenever the employee key
				' differs from the previous row's key. For example, keys 7, 7, 9 give orders 1, 2,
				' 1. Rows for one employee are only numbered in sequence when they come next to
				' each other.
				If lngPFKEmployee <> rdoQuery.Fields("lngFKEmployee").Value Then
					lngLineCount = 0
				End If

				' Only the first character of the NI code is exported.
				strNICODE = LeftString(rdoQuery.Fields("strNICode").Value, 1)
				lngLineCount = lngLineCount + 1
				strRecord = strRecord & rdoQuery.Fields("strStaffNo").Value & "," & strNICODE & "," & rdoQuery.Fields("SumOfdblNIGrs").Value & "," & rdoQuery.Fields("SumOfdblNIEe").Value & "," & rdoQuery.Fields("SumOfdblNIEr").Value & "," & rdoQuery.Fields("SumOfdblNITotal").Value & "," & rdoQuery.Fields("SumOfdblNIEeRebate").Value & "," & rdoQuery.Fields("SumOfdblNIErRebate").Value & "," & rdoQuery.Fields("SumOfdblNIEarnings").Value & "," & rdoQuery.Fields("SumOfdblUP2LELEarn").Value & "," & rdoQuery.Fields("SumOfdblLEL2ETEarn").Value & "," & rdoQuery.Fields("SumOfdblET2UAP").Value & "," & rdoQuery.Fields("SumOfdblUAP2UEL").Value & "," & rdoQuery.Fields("SumOfdblAboveUELEarn").Value & "," & lngLineCount
				' The key is saved after the row is built, so the next row compares against this
				' one.
				lngPFKEmployee = rdoQuery.Fields("lngFKEmployee").Value
				rdoQuery.MoveNext()
				lngCounter += 1
			Loop
			strFinalRecord = strHeaderRow & strRecord
			EmployeeBFNICSVExport = PrintVPRecord(strFinalRecord, vstrFilePath)
		End If

		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

PROC_EXIT:
		Exit Function

PROC_ERR:
		With Err
			' Errors from other sources keep their source when raised again.
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmCompanyUpdate.EmployeeBFNICSVExport"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		GoTo PROC_EXIT

	End Function

	''' <summary>
	''' Writes one row per employee addition or deduction item, with the payment method coded as a
	''' number, hours as YES/NO and an optional start date.
	''' </summary>
	Private Function EmployeeAdditionDeductionCSVExport(ByVal vlngPKCompany As Integer, ByVal vstrFilePath As String) As Boolean

		Dim rdoQuery As ADODB.Recordset
		Dim lngCounter As Integer
		Dim strRecord As String = ""
		Dim strFinalRecord As String
		Dim strPaymentMethod As String
		Dim strHours As String
		Dim dtmDate As String
		Const strHeaderRow As String = "StaffNo,FKAdditionDeduction,PaymentMethod,Hours,Value,LoanAmount,BFLoanAmount,LoanDeduction,BFLoanDeduction,RBStartDate" & vbNewLine

		On Error GoTo PROC_ERR

		EmployeeAdditionDeductionCSVExport = True
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

		rdoQuery = New ADODB.Recordset
		BuildrstEmployeeAdditionDeduction(rdoQuery, gobjGlobalData.CurrentCompany.PKCompany)

		If rdoQuery.RecordCount > 0 Then
			Do While rdoQuery.EOF = False
				' Method names map to codes 1 to 10. Any name not listed falls to 1, the same as
				' Cash. The number is stored through implicit conversion into a String.
				Select Case rdoQuery.Fields("strPaymentMethod").Value
					Case Is = "Cash" : strPaymentMethod = 1
					Case Is = "Cheque" : strPaymentMethod = 2
					Case Is = "Giro" : strPaymentMethod = 3
					Case Is = "BOBS" : strPaymentMethod = 4
					Case Is = "Autopay" : strPaymentMethod = 5
					Case Is = "BACS" : strPaymentMethod = 6
					Case Is = "Faxpay" : strPaymentMethod = 7
					Case Is = "Telepay" : strPaymentMethod = 8
					Case Is = "Pay Flow" : strPaymentMethod = 9
					Case Is = "N/A" : strPaymentMethod = 10
					Case Else : strPaymentMethod = 1

				End Select
				' blnHours becomes the text YES or NO; any value other than True gives NO.
				If rdoQuery.Fields("blnHours").Value = True Then
					strHours = "YES"
				Else
					strHours = "NO"
				End If

				' The date is left blank when it equals DateNotDefined(), the 30/12/1899 zero
				' date, or a time-only "00:00:00". Or evaluates all three tests. Any other value
				' is written with its default string conversion.
				If rdoQuery.Fields("dtmRBStartDate").Value = DateNotDefined() Or rdoQuery.Fields("dtmRBStartDate").Value = "30/12/1899" Or rdoQuery.Fields("dtmRBStartDate").Value = "00:00:00" Then
					dtmDate = ""
				Else
					dtmDate = rdoQuery.Fields("dtmRBStartDate").Value
				End If

				' As in the other exports, the separator comes before each record except the
				' first, so no newline follows the last row.
				If lngCounter <> 0 Then
					strRecord = strRecord & vbNewLine
				End If
				strRecord = strRecord & rdoQuery.Fields("strStaffNo").Value & "," & rdoQuery.Fields("lngFKAdditionDeduction").Value & "," & strPaymentMethod & "," & strHours & "," & rdoQuery.Fields("dblValue").Value & "," & rdoQuery.Fields("dblLoanAmount").Value & "," & rdoQuery.Fields("dblBFLoanAmount").Value & "," & rdoQuery.Fields("dblLoanDeduction").Value & "," & rdoQuery.Fields("dblBFLoanDeduction").Value & "," & dtmDate
				rdoQuery.MoveNext()
				lngCounter += 1
			Loop
			strFinalRecord = strHeaderRow & strRecord
			' When rows exist, the return value comes from PrintVPRecord rather than staying True.
			EmployeeAdditionDeductionCSVExport = PrintVPRecord(strFinalRecord, vstrFilePath)
		End If


		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

PROC_EXIT:
		Exit Function

PROC_ERR:
		With Err
			' The same renaming rule applies here: only "NORSAVEL" errors take this method's name.
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmCompanyUpdate.EmployeeAdditionDeductionCSVExport"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		GoTo PROC_EXIT

	End Function

#End Region

End Class
