' Turns ADO recordsets into typed collections, one routine for company standard GL rows and one
' for company two-week period rows. Each routine walks the recordset from its first row to EOF,
' adds one object per row to a fresh collection, copies each named column onto that object, and
' hands the collection back through the ByRef argument. Database Nulls become sentinel values: -1
' for numbers and 1 January 1800 for dates. Errors from missing columns are skipped, and any other
' error is re-raised with the method name as its source.
Option Strict Off
Option Explicit On

Imports System.Math
Partial Public Class clsQTACBL


    ''' <summary>
    ''' Returns True when the recordset had at least one row and False when it was empty. In both
    ''' cases rcol is replaced by a new collection, which is empty in the second case. Rows are read
    ''' in recordset order, and the cursor is left at EOF, so a caller that reads the recordset
    ''' again must move back first.
    ''' </summary>
    Private Function CopyRstToCollForCompanyStandardGL(ByRef rst As ADODB.Recordset, ByRef rcol As clsCompanyStandardGLs) As Boolean

	'---------------------------------------------------------------
	'copies the contents of an ado recordset to
	'collection of clsCompanyStandardGL objects.
	'---------------------------------------------------------------
		On Error GoTo PROC_ERR

		Dim col As New clsCompanyStandardGLs
		Dim bln As Boolean
		Dim Super As New clsCompanyStandardGL
		
		With rst
			' An empty recordset has BOF and EOF both True, so this test skips the loop and gives
			' the False result.
			If .BOF = False Then
				
				' Moving to the first row makes the copy start from the beginning even if the
				' caller has already advanced the cursor.
				.MoveFirst()
				Do While .EOF = False
					
					' An entry is added with an empty key argument, and every column below is
					' written onto the object that Add returns.
					Super = col.Add("")
					
					' Every column follows the same rule: a Null becomes -1, and any other value
					' is copied as it is.
					If IsDBNull(.Fields("lngPKCompanyStandardGL").Value) Then
						Super.PKCompanyStandardGL = -1
					Else
						' Field.Value is typed Object, so assigning it straight to the property
						' relies on Option Strict Off for the implicit conversion. A value that
						' cannot convert raises an error that is handled at PROC_ERR.
						Super.PKCompanyStandardGL = .Fields("lngPKCompanyStandardGL").Value
					End If
					
					If IsDBNull(.Fields("lngFKCompany").Value) Then
						Super.FKCompany = -1
					Else
						Super.FKCompany = .Fields("lngFKCompany").Value
					End If
					
					If IsDBNull(.Fields("lngFKBS_TaxPaid").Value) Then
						Super.FKBS_TaxPaid = -1
					Else
						Super.FKBS_TaxPaid = .Fields("lngFKBS_TaxPaid").Value
					End If
					
					If IsDBNull(.Fields("lngFKBS_NetEmployeeNI").Value) Then
						Super.FKBS_NetEmployeeNI = -1
					Else
						Super.FKBS_NetEmployeeNI = .Fields("lngFKBS_NetEmployeeNI").Value
					End If
					
					If IsDBNull(.Fields("lngFKBS_NetEmployerNI").Value) Then
						Super.FKBS_NetEmployerNI = -1
					Else
						Super.FKBS_NetEmployerNI = .Fields("lngFKBS_NetEmployerNI").Value
					End If
					
					If IsDBNull(.Fields("lngFKBS_EmployeePension").Value) Then
						Super.FKBS_EmployeePension = -1
					Else
						Super.FKBS_EmployeePension = .Fields("lngFKBS_EmployeePension").Value
					End If
					
					If IsDBNull(.Fields("lngFKBS_EmployerPension").Value) Then
						Super.FKBS_EmployerPension = -1
					Else
						Super.FKBS_EmployerPension = .Fields("lngFKBS_EmployerPension").Value
					End If
					
					If IsDBNull(.Fields("lngFKBS_StudentLoan").Value) Then
						Super.FKBS_StudentLoan = -1
					Else
						Super.FKBS_StudentLoan = .Fields("lngFKBS_StudentLoan").Value
					End If
					
					' Worked case: a row whose lngFKBS_NetPay is Null gives FKBS_NetPay = -1, and
					' a row holding 42 gives 42.
					If IsDBNull(.Fields("lngFKBS_NetPay").Value) Then
						Super.FKBS_NetPay = -1
					Else
						Super.FKBS_NetPay = .Fields("lngFKBS_NetPay").Value
					End If
					
					If IsDBNull(.Fields("lngFKBS_SSPRecovery").Value) Then
						Super.FKBS_SSPRecovery = -1
					Else
						Super.FKBS_SSPRecovery = .Fields("lngFKBS_SSPRecovery").Value
					End If
					
					If IsDBNull(.Fields("lngFKBS_SMPRecovery").Value) Then
						Super.FKBS_SMPRecovery = -1
					Else
						Super.FKBS_SMPRecovery = .Fields("lngFKBS_SMPRecovery").Value
					End If
					
					If IsDBNull(.Fields("lngFKBS_SMPCompensation").Value) Then
						Super.FKBS_SMPCompensation = -1
					Else
						Super.FKBS_SMPCompensation = .Fields("lngFKBS_SMPCompensation").Value
					End If
					
					If IsDBNull(.Fields("lngFKBS_SAPRecovery").Value) Then
						Super.FKBS_SAPRecovery = -1
					Else
						Super.FKBS_SAPRecovery = .Fields("lngFKBS_SAPRecovery").Value
					End If
					
					If IsDBNull(.Fields("lngFKBS_SAPCompensation").Value) Then
						Super.FKBS_SAPCompensation = -1
					Else
						Super.FKBS_SAPCompensation = .Fields("lngFKBS_SAPCompensation").Value
					End If
					
					If IsDBNull(.Fields("lngFKBS_SPPRecovery").Value) Then
						Super.FKBS_SPPRecovery = -1
					Else
						Super.FKBS_SPPRecovery = .Fields("lngFKBS_SPPRecovery").Value
					End If
					
					If IsDBNull(.Fields("lngFKBS_SPPCompensation").Value) Then
						Super.FKBS_SPPCompensation = -1
					Else
						Super.FKBS_SPPCompensation = .Fields("lngFKBS_SPPCompensation").Value
					End If
					
					If IsDBNull(.Fields("lngFKBS_ASPRecovery").Value) Then
						Super.FKBS_ASPRecovery = -1
					Else
						Super.FKBS_ASPRecovery = .Fields("lngFKBS_ASPRecovery").Value
					End If
					
					If IsDBNull(.Fields("lngFKBS_ASPCompensation").Value) Then
						Super.FKBS_ASPCompensation = -1
					Else
						Super.FKBS_ASPCompensation = .Fields("lngFKBS_ASPCompensation").Value
					End If
					
					If IsDBNull(.Fields("lngFKBS_AEODeductions").Value) Then
						Super.FKBS_AEODeductions = -1
					Else
						Super.FKBS_AEODeductions = .Fields("lngFKBS_AEODeductions").Value
					End If
					
					If IsDBNull(.Fields("lngFKBS_LoanDeductions").Value) Then
						Super.FKBS_LoanDeductions = -1
					Else
						Super.FKBS_LoanDeductions = .Fields("lngFKBS_LoanDeductions").Value
					End If
					
					If IsDBNull(.Fields("lngFKPL_BasicPay").Value) Then
						Super.FKPL_BasicPay = -1
					Else
						Super.FKPL_BasicPay = .Fields("lngFKPL_BasicPay").Value
					End If
					
					If IsDBNull(.Fields("lngFKPL_TotalGrossPay").Value) Then
						Super.FKPL_TotalGrossPay = -1
					Else
						Super.FKPL_TotalGrossPay = .Fields("lngFKPL_TotalGrossPay").Value
					End If
					
					If IsDBNull(.Fields("lngFKPL_EmployerPension").Value) Then
						Super.FKPL_EmployerPension = -1
					Else
						Super.FKPL_EmployerPension = .Fields("lngFKPL_EmployerPension").Value
					End If
					
					If IsDBNull(.Fields("lngFKPL_NetEmployerNI").Value) Then
						Super.FKPL_NetEmployerNI = -1
					Else
						Super.FKPL_NetEmployerNI = .Fields("lngFKPL_NetEmployerNI").Value
					End If
					
					If IsDBNull(.Fields("lngFKPL_AEOAdminCharges").Value) Then
						Super.FKPL_AEOAdminCharges = -1
					Else
						Super.FKPL_AEOAdminCharges = .Fields("lngFKPL_AEOAdminCharges").Value
					End If
					
					If IsDBNull(.Fields("lngFKPL_SSPPaid").Value) Then
						Super.FKPL_SSPPaid = -1
					Else
						Super.FKPL_SSPPaid = .Fields("lngFKPL_SSPPaid").Value
					End If
					
					If IsDBNull(.Fields("lngFKPL_SMPPaid").Value) Then
						Super.FKPL_SMPPaid = -1
					Else
						Super.FKPL_SMPPaid = .Fields("lngFKPL_SMPPaid").Value
					End If
					
					If IsDBNull(.Fields("lngFKPL_SAPPaid").Value) Then
						Super.FKPL_SAPPaid = -1
					Else
						Super.FKPL_SAPPaid = .Fields("lngFKPL_SAPPaid").Value
					End If
					
					If IsDBNull(.Fields("lngFKPL_SPPPaid").Value) Then
						Super.FKPL_SPPPaid = -1
					Else
						Super.FKPL_SPPPaid = .Fields("lngFKPL_SPPPaid").Value
					End If
					
					If IsDBNull(.Fields("lngFKPL_ASPPaid").Value) Then
						Super.FKPL_ASPPaid = -1
					Else
						Super.FKPL_ASPPaid = .Fields("lngFKPL_ASPPaid").Value
					End If
					
					If IsDBNull(.Fields("lngFKPL_SSPRecovery").Value) Then
						Super.FKPL_SSPRecovery = -1
					Else
						Super.FKPL_SSPRecovery = .Fields("lngFKPL_SSPRecovery").Value
					End If
					
					If IsDBNull(.Fields("lngFKPL_SMPRecovery").Value) Then
						Super.FKPL_SMPRecovery = -1
					Else
						Super.FKPL_SMPRecovery = .Fields("lngFKPL_SMPRecovery").Value
					End If
					
					If IsDBNull(.Fields("lngFKPL_SMPCompensation").Value) Then
						Super.FKPL_SMPCompensation = -1
					Else
						Super.FKPL_SMPCompensation = .Fields("lngFKPL_SMPCompensation").Value
					End If
					
					If IsDBNull(.Fields("lngFKPL_SAPRecovery").Value) Then
						Super.FKPL_SAPRecovery = -1
					Else
						Super.FKPL_SAPRecovery = .Fields("lngFKPL_SAPRecovery").Value
					End If
					
					If IsDBNull(.Fields("lngFKPL_SAPCompensation").Value) Then
						Super.FKPL_SAPCompensation = -1
					Else
						Super.FKPL_SAPCompensation = .Fields("lngFKPL_SAPCompensation").Value
					End If
					
					If IsDBNull(.Fields("lngFKPL_SPPRecovery").Value) Then
						Super.FKPL_SPPRecovery = -1
					Else
						Super.FKPL_SPPRecovery = .Fields("lngFKPL_SPPRecovery").Value
					End If
					
					If IsDBNull(.Fields("lngFKPL_SPPCompensation").Value) Then
						Super.FKPL_SPPCompensation = -1
					Else
						Super.FKPL_SPPCompensation = .Fields("lngFKPL_SPPCompensation").Value
					End If
					
					If IsDBNull(.Fields("lngFKPL_ASPRecovery").Value) Then
						Super.FKPL_ASPRecovery = -1
					Else
						Super.FKPL_ASPRecovery = .Fields("lngFKPL_ASPRecovery").Value
					End If
					
					If IsDBNull(.Fields("lngFKPL_ASPCompensation").Value) Then
						Super.FKPL_ASPCompensation = -1
					Else
						Super.FKPL_ASPCompensation = .Fields("lngFKPL_ASPCompensation").Value
					End If
					
					If IsDBNull(.Fields("lngFKPLSalarayExchange").Value) Then
						Super.FKPLSalarayExchange = -1
					Else
						Super.FKPLSalarayExchange = .Fields("lngFKPLSalarayExchange").Value
					End If
					
					' Columns are matched by name string, so renaming one in the query without
					' changing it here raises error 3265, which the handler skips.
					If IsDBNull(.Fields("lngFKBS_ShPPRecovery").Value) Then
						Super.FKBS_ShPPRecovery = -1
					Else
						Super.FKBS_ShPPRecovery = .Fields("lngFKBS_ShPPRecovery").Value
					End If
					
					If IsDBNull(.Fields("lngFKBS_ShPPCompensation").Value) Then
						Super.FKBS_ShPPCompensation = -1
					Else
						Super.FKBS_ShPPCompensation = .Fields("lngFKBS_ShPPCompensation").Value
					End If
					
					If IsDBNull(.Fields("lngFKPL_ShPPRecovery").Value) Then
						Super.FKPL_ShPPRecovery = -1
					Else
						Super.FKPL_ShPPRecovery = .Fields("lngFKPL_ShPPRecovery").Value
					End If
					
					If IsDBNull(.Fields("lngFKPL_ShPPCompensation").Value) Then
						Super.FKPL_ShPPCompensation = -1
					Else
						Super.FKPL_ShPPCompensation = .Fields("lngFKPL_ShPPCompensation").Value
					End If
					
					If IsDBNull(.Fields("lngFKPL_ShPPPaid").Value) Then
						Super.FKPL_ShPPPaid = -1
					Else
						Super.FKPL_ShPPPaid = .Fields("lngFKPL_ShPPPaid").Value
					End If
					
					' Advancing the cursor is what ends the loop; without it the same row would be
					' added again and again.
					.MoveNext()
				Loop 
				Super = Nothing
				CopyRstToCollForCompanyStandardGL = True
			Else
				CopyRstToCollForCompanyStandardGL = False
			End If
		End With
		
		' This line runs after both branches, so the caller's variable is replaced even for an
		' empty recordset. Setting col to Nothing afterwards only clears the local variable,
		' because rcol holds its own reference.
		rcol = col
		Super = Nothing
		col = Nothing
		bln = CopyRstToCollForCompanyStandardGL
		
PROC_EXIT: 
		' Leaves before the handler label, so a normal run never falls into PROC_ERR.
		Exit Function
		
PROC_ERR:  
		' 3265 is ADO's item-not-found error, raised when a named column is absent from the
		' recordset. Resume Next carries on with the statement after the one that failed, so one
		' missing column does not stop the copy.
		If Err.Number = 3265 Then
			Resume Next
		End If
		' An error whose source is this application's own title gets the qualified method name as
		' its source. Errors raised by ADO or other components keep their original source.
		If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
			Err.Source = "clsQTACBL.CopyRstToCollForCompanyStandardGL"
		End If
		' Re-raising with the same number and description passes the error on to the caller's
		' handler.
		Err.Raise(Err.Number, Err.Source, Err.Description)
	End Function
	
	''' <summary>
	''' Follows the same pattern as the GL copy: it returns True when at least one row was copied
	''' and False for an empty recordset. Either way rcol is replaced by a new collection, and the
	''' cursor is left at EOF.
	''' </summary>
	Private Function CopyRstToCollForCompanyTwoWeek(ByRef rst As ADODB.Recordset, ByRef rcol As clsCompanyTwoWeeks) As Boolean
		
		'---------------------------------------------------------------
		'copies the contents of an ado recordset to
		'collection of clsCompanyTwoWeek objects.
		'---------------------------------------------------------------
		On Error GoTo PROC_ERR
		
		Dim col As New clsCompanyTwoWeeks
		Dim bln As Boolean
		Dim Super As New clsCompanyTwoWeek
		
		With rst
			If .BOF = False Then
				
				.MoveFirst()
				Do While .EOF = False
					
					Super = col.Add("")
					
					If IsDBNull(.Fields("lngPKCompanyTwoWeek").Value) Then
						Super.PKCompanyTwoWeek = -1
					Else
						Super.PKCompanyTwoWeek = .Fields("lngPKCompanyTwoWeek").Value
					End If
					
					If IsDBNull(.Fields("lngFKCompany").Value) Then
						Super.FKCompany = -1
					Else
						Super.FKCompany = .Fields("lngFKCompany").Value
					End If
					
					' A Null week number becomes -1, the same as the key columns.
					If IsDBNull(.Fields("lngWeekNumber").Value) Then
						Super.WeekNumber = -1
					Else
						Super.WeekNumber = .Fields("lngWeekNumber").Value
					End If
					
					' Date columns use 1 January 1800 as the Null marker instead of -1. For
					' example, a row with dtmPayDate Null and the other two dates filled gives
					' PayDate = #1/1/1800#, while WeekStartDate and WeekEndDate hold the stored
					' dates.
					If IsDBNull(.Fields("dtmWeekStartDate").Value) Then
						Super.WeekStartDate = #1/1/1800#
					Else
						Super.WeekStartDate = .Fields("dtmWeekStartDate").Value
					End If
					
					If IsDBNull(.Fields("dtmWeekEndDate").Value) Then
						Super.WeekEndDate = #1/1/1800#
					Else
						Super.WeekEndDate = .Fields("dtmWeekEndDate").Value
					End If
					
					If IsDBNull(.Fields("dtmPayDate").Value) Then
						Super.PayDate = #1/1/1800#
					Else
						Super.PayDate = .Fields("dtmPayDate").Value
					End If
					
					' Moving to the next row is the only step that lets the loop reach EOF.
					.MoveNext()
				Loop 
				Super = Nothing
				CopyRstToCollForCompanyTwoWeek = True
			Else
				CopyRstToCollForCompanyTwoWeek = False
			End If
		End With
		
		' The caller receives the collection even when it is empty, matching the False result.
		rcol = col
		Super = Nothing
		col = Nothing
		bln = CopyRstToCollForCompanyTwoWeek
		
PROC_EXIT: 
		Exit Function
		
PROC_ERR:  
		' As in the GL copy, a missing column is skipped and the rest of the row is still read.
		If Err.Number = 3265 Then
			Resume Next
		End If
		If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
			Err.Source = "clsQTACBL.CopyRstToCollForCompanyTwoWeek"
		End If
		Err.Raise(Err.Number, Err.Source, Err.Description)
	End Function
	
End Class
