' Copies the rows of ADODB recordsets into typed collection objects, with one function each for
' FBI registrations, general ledger codes, invoices and invoice lines. Each function starts at the
' first row and asks a new collection to add an item for every row. It then copies each named
' column into the matching property and replaces database nulls with fixed defaults. All four
' return the new collection through the ByRef parameter and report through the return value
' whether any rows were found. They share the same error handling: ADO's item-not-found error 3265
' is ignored and every other error is raised again.
Option Strict Off
Option Explicit On

Imports ADODB

Imports QTAC1617DAEOY

Partial Public Class clsQTACBL
	
	
	''' <summary>
	''' Fills rcol with one clsFBIRegistration per row of rst and returns True when the recordset
	''' had at least one row. An empty recordset still puts an empty collection in rcol and returns
	''' False. Nulls become -1 for the three long columns and an empty string for every text column.
	''' </summary>
	Private Function CopyRstToCollForFBIRegistration(ByRef rst As Recordset, ByRef rcol As clsFBIRegistrations) As Boolean
'**********************************************************************************
	'Description:
'   Purpose of Routine is to copy data extracted via SQL
'   recordsets to the required collection.
	'Parameters:
'
	'Notes:
'   CAUTION - requires correct field names
	'Mods:
'
	'**********************************************************************************
		
		On Error GoTo ErrorHandler
		
		' The collection is built locally and only handed to rcol at TidyUpAndExit, so if another
		' error is raised again the caller's rcol keeps its old value.
		Dim col As New clsFBIRegistrations
		Dim blnAns As Boolean
		Dim FBIRegistration As New clsFBIRegistration
		Dim MySource As String
		
		With rst
			' An empty recordset is at both BOF and EOF, so it takes the False branch. Otherwise
			' MoveFirst makes the copy begin at row one.
			If Not .BOF Then
				.MoveFirst()
				Do While Not .EOF
					
					' Add is called with an empty key and returns the new item, and the properties
					' below are set on that returned item.
					FBIRegistration = col.Add("")
					' Example: a row whose lngPKFBIRegistration is Null gives PKFBIRegistration =
					' -1, while a stored 42 is copied as 42. Here -1 is the null marker for every
					' long column.
					If IsDBNull(.Fields("lngPKFBIRegistration").Value) Then
						FBIRegistration.PKFBIRegistration = -1
					Else
						FBIRegistration.PKFBIRegistration = .Fields("lngPKFBIRegistration").Value
					End If
					If IsDBNull(.Fields("lngFKContact").Value) Then
						FBIRegistration.FKContact = -1
					Else
						FBIRegistration.FKContact = .Fields("lngFKContact").Value
					End If
					If IsDBNull(.Fields("strSenderId").Value) Then
						FBIRegistration.SenderId = ""
					Else
						FBIRegistration.SenderId = .Fields("strSenderId").Value
					End If
					' The field name must match the query's column exactly as written, or the 3265
					' handler passes over it without any message.
					If IsDBNull(.Fields("strAuthenicationValue").Value) Then
						FBIRegistration.AuthenicationValue = ""
					Else
						FBIRegistration.AuthenicationValue = .Fields("strAuthenicationValue").Value
					End If
					If IsDBNull(.Fields("strEmailAddress").Value) Then
						FBIRegistration.EmailAddress = ""
					Else
						FBIRegistration.EmailAddress = .Fields("strEmailAddress").Value
					End If
					If IsDBNull(.Fields("strAgentID").Value) Then
						FBIRegistration.AgentID = ""
					Else
						FBIRegistration.AgentID = .Fields("strAgentID").Value
					End If
					If IsDBNull(.Fields("strCompany").Value) Then
						FBIRegistration.Company = ""
					Else
						FBIRegistration.Company = .Fields("strCompany").Value
					End If
					If IsDBNull(.Fields("strAgentAddressLine1").Value) Then
						FBIRegistration.AgentAddressLine1 = ""
					Else
						FBIRegistration.AgentAddressLine1 = .Fields("strAgentAddressLine1").Value
					End If
					If IsDBNull(.Fields("strAgentAddressLine2").Value) Then
						FBIRegistration.AgentAddressLine2 = ""
					Else
						FBIRegistration.AgentAddressLine2 = .Fields("strAgentAddressLine2").Value
					End If
					If IsDBNull(.Fields("strAgentAddressLine3").Value) Then
						FBIRegistration.AgentAddressLine3 = ""
					Else
						FBIRegistration.AgentAddressLine3 = .Fields("strAgentAddressLine3").Value
					End If
					If IsDBNull(.Fields("strAgentAddressLine4").Value) Then
						FBIRegistration.AgentAddressLine4 = ""
					Else
						FBIRegistration.AgentAddressLine4 = .Fields("strAgentAddressLine4").Value
					End If
					If IsDBNull(.Fields("strAgentPostCode").Value) Then
						FBIRegistration.AgentPostCode = ""
					Else
						FBIRegistration.AgentPostCode = .Fields("strAgentPostCode").Value
					End If
					If IsDBNull(.Fields("strAgentCountry").Value) Then
						FBIRegistration.AgentCountry = ""
					Else
						FBIRegistration.AgentCountry = .Fields("strAgentCountry").Value
					End If
					If IsDBNull(.Fields("strDefaultCurrency").Value) Then
						FBIRegistration.DefaultCurrency = ""
					Else
						FBIRegistration.DefaultCurrency = .Fields("strDefaultCurrency").Value
					End If
					If IsDBNull(.Fields("lngFKLUSender").Value) Then
						FBIRegistration.FKLUSender = -1
					Else
						FBIRegistration.FKLUSender = .Fields("lngFKLUSender").Value
					End If
					' MoveNext stays last so that every field read above comes from the same row.
					' The loop ends when it steps past the last row to EOF.
					.MoveNext()
				Loop 
				
				FBIRegistration = Nothing
				blnAns = True
			Else
				blnAns = False
			End If
		End With 
		
' Both branches fall through to this point, and so does any statement resumed by the 3265 handler.
TidyUpAndExit: 
		rcol = col
		FBIRegistration = Nothing
		col = Nothing
		CopyRstToCollForFBIRegistration = blnAns
		Exit Function
		
ErrorHandler: 
		With Err
			'this was error 3021 - modified to 3265
			If Err.Number = 3265 Then
				' ADO raises 3265 when a named field is not in the recordset. Resume Next carries
				' on at the next statement, so a missing column does not stop the copy of the
				' other fields and rows.
				Resume Next
			End If
			' Errors whose source is this application's own title get the function name as their
			' source, which shows the caller where they arose. Errors from ADO or other components
			' keep their own source.
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsQTACBL.CopyRstToCollForFBIRegistration"
			End If
			' Raising again leaves the function without passing TidyUpAndExit, so rcol is not
			' assigned on this path.
			.Raise(Err.Number, .Source, Err.Description)
		End With 
		
	End Function
	
	''' <summary>
	''' Uses the same pattern for general ledger rows. Nulls become -1 for the two long keys, an
	''' empty string for GLCode and GLDescription, and False for blnModifiable.
	''' </summary>
	Private Function CopyRstToCollForGeneralLedger(ByRef rst As Recordset, ByRef rcol As clsGeneralLedgers) As Boolean
'**********************************************************************************
	'Description:
'   Purpose of Routine is to copy data extracted via SQL
'   recordsets to the required collection.
	'Parameters:
'
	'Notes:
'   CAUTION - requires correct field names
	'Mods:
'
	'**********************************************************************************
		
		On Error GoTo ErrorHandler
		
		Dim col As New clsGeneralLedgers
		Dim blnAns As Boolean
		Dim GLR As New clsGeneralLedger
		Dim MySource As String
		
		With rst
			If Not .BOF Then
				.MoveFirst()
				Do While Not .EOF
					
					GLR = col.Add("")
					If IsDBNull(.Fields("lngPKGeneralLedger").Value) Then
						GLR.PKGeneralLedger = -1
					Else
						GLR.PKGeneralLedger = .Fields("lngPKGeneralLedger").Value
					End If
					If IsDBNull(.Fields("lngFKCompany").Value) Then
						GLR.FKCompany = -1
					Else
						GLR.FKCompany = .Fields("lngFKCompany").Value
					End If
					If IsDBNull(.Fields("strGLCode").Value) Then
						GLR.GLCode = ""
					Else
						GLR.GLCode = .Fields("strGLCode").Value
					End If
					' A Null boolean becomes False, so after the copy a null cannot be told apart
					' from a stored False.
					If IsDBNull(.Fields("blnModifiable").Value) Then
						GLR.Modifiable = False
					Else
						GLR.Modifiable = .Fields("blnModifiable").Value
					End If
					If IsDBNull(.Fields("strGLDescription").Value) Then
						GLR.GLDescription = ""
					Else
						GLR.GLDescription = .Fields("strGLDescription").Value
					End If
					.MoveNext()
				Loop 
				
				GLR = Nothing
				blnAns = True
			Else
				blnAns = False
			End If
		End With 
		
TidyUpAndExit: 
		' On every normal exit rcol gets the local collection, which is empty when there were no
		' rows. Callers therefore learn about missing data from the return value, not from rcol
		' being Nothing.
		rcol = col
		GLR = Nothing
		col = Nothing
		CopyRstToCollForGeneralLedger = blnAns
		Exit Function
		
ErrorHandler: 
		With Err
			'this was error 3021 - modified to 3265
			If Err.Number = 3265 Then
				Resume Next
			End If
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsQTACBL.CopyRstToCollForGeneralLedger"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With 
		
	End Function
	
	''' <summary>
	''' Copies invoice headers. Long columns fall back to -1, money columns to 0, the two date
	''' columns to 1 January 1800, and blnInvoiceAmended to False.
	''' </summary>
	Private Function CopyRstToCollForInvoice(ByRef rst As Recordset, ByRef rcol As clsInvoices) As Boolean
		'**********************************************************************************
		'Description: Purpose of Routine is to copy data extracted via SQL
		'   recordsets to the required collection.
		'Parameters:
		'
		'Notes: CAUTION - requires correct field names
		'Mods:
		'
		'**********************************************************************************
		
		On Error GoTo ErrorHandler
		
		Dim col As New clsInvoices
		Dim blnAns As Boolean
		Dim Invoice As New clsInvoice
		Dim MySource As String
		
		With rst
			If Not .BOF Then
				.MoveFirst()
				Do While Not .EOF
					
					' Each row becomes a new clsInvoice returned by Add, filled field by field
					' from the current row.
					Invoice = col.Add("")
					If IsDBNull(.Fields("lngPKInvoice").Value) Then
						Invoice.PKInvoice = -1
					Else
						Invoice.PKInvoice = .Fields("lngPKInvoice").Value
					End If
					If IsDBNull(.Fields("lngFKCompany").Value) Then
						Invoice.FKCompany = -1
					Else
						Invoice.FKCompany = .Fields("lngFKCompany").Value
					End If
					If IsDBNull(.Fields("lngFKCustomer").Value) Then
						Invoice.FKCustomer = -1
					Else
						Invoice.FKCustomer = .Fields("lngFKCustomer").Value
					End If
					If IsDBNull(.Fields("lngInvoiceNumber").Value) Then
						Invoice.InvoiceNumber = -1
					Else
						Invoice.InvoiceNumber = .Fields("lngInvoiceNumber").Value
					End If
					If IsDBNull(.Fields("dtmInvoiceDate").Value) Then
						' #1/1/1800# marks a null date, so after the copy a null date and a stored
						' 1 January 1800 look the same.
						Invoice.InvoiceDate = #1/1/1800#
					Else
						Invoice.InvoiceDate = .Fields("dtmInvoiceDate").Value
					End If
					If IsDBNull(.Fields("blnInvoiceAmended").Value) Then
						Invoice.InvoiceAmended = False
					Else
						Invoice.InvoiceAmended = .Fields("blnInvoiceAmended").Value
					End If
					If IsDBNull(.Fields("lngDraftType").Value) Then
						Invoice.DraftType = -1
					Else
						Invoice.DraftType = .Fields("lngDraftType").Value
					End If
					' Null totals become 0. An invoice with a null net amount then reads the same
					' as one with a stored zero.
					If IsDBNull(.Fields("dblTotalNet").Value) Then
						Invoice.TotalNet = 0
					Else
						Invoice.TotalNet = .Fields("dblTotalNet").Value
					End If
					' Column and property names differ here: dblTotalVAT fills VAT and, below,
					' dblInvoiceTotal fills TotalGross. Renaming either side means updating this
					' mapping.
					If IsDBNull(.Fields("dblTotalVAT").Value) Then
						Invoice.VAT = 0
					Else
						Invoice.VAT = .Fields("dblTotalVAT").Value
					End If
					If IsDBNull(.Fields("dblInvoiceTotal").Value) Then
						Invoice.TotalGross = 0
					Else
						Invoice.TotalGross = .Fields("dblInvoiceTotal").Value
					End If
					If IsDBNull(.Fields("lngPayPeriod").Value) Then
						Invoice.PayPeriod = -1
					Else
						Invoice.PayPeriod = .Fields("lngPayPeriod").Value
					End If
					If IsDBNull(.Fields("dtmDateCreated").Value) Then
						Invoice.DateCreated = #1/1/1800#
					Else
						Invoice.DateCreated = .Fields("dtmDateCreated").Value
					End If
					' PayPeriodEnd comes from its own column, so a null in either period column
					' gives -1 only for that property.
					If IsDBNull(.Fields("lngPayPeriodEnd").Value) Then
						Invoice.PayPeriodEnd = -1
					Else
						Invoice.PayPeriodEnd = .Fields("lngPayPeriodEnd").Value
					End If
					.MoveNext()
				Loop 
				
				Invoice = Nothing
				blnAns = True
			Else
				blnAns = False
			End If
		End With 
		
TidyUpAndExit: 
		rcol = col
		Invoice = Nothing
		col = Nothing
		CopyRstToCollForInvoice = blnAns
		Exit Function
		
ErrorHandler: 
		With Err
			'this was error 3021 - modified to 3265
			If Err.Number = 3265 Then
				Resume Next
			End If
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsQTACBL.CopyRstToCollForInvoice"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With 
		
	End Function
	
	''' <summary>
	''' Copies invoice lines. Every long column falls back to -1, including FKInvoice and the
	''' employee, addition/deduction, billing-rate and pay addition/deduction links. Description
	''' falls back to an empty string and Amount to 0.
	''' </summary>
	Private Function CopyRstToCollForInvoiceDetail(ByRef rst As Recordset, ByRef rcol As clsInvoiceDetails) As Boolean
'**********************************************************************************
	'Description:
'   Purpose of Routine is to copy data extracted via SQL
'   recordsets to the required collection.
	'Parameters:
'
	'Notes:
'   CAUTION - requires correct field names
	'Mods:
     '
	'**********************************************************************************
		
		On Error GoTo ErrorHandler
		
		Dim col As New clsInvoiceDetails
		Dim blnAns As Boolean
		Dim InvoiceDetail As New clsInvoiceDetail
		Dim MySource As String
		
		With rst
			If Not .BOF Then
				.MoveFirst()
				Do While Not .EOF
					
					InvoiceDetail = col.Add("")
					' Example: a row with lngPKInvoiceDetail 7 and lngFKInvoice Null gives
					' PKInvoiceDetail 7 and FKInvoice -1, so the line keeps its own key but has no
					' invoice link.
					If IsDBNull(.Fields("lngPKInvoiceDetail").Value) Then
						InvoiceDetail.PKInvoiceDetail = -1
					Else
						InvoiceDetail.PKInvoiceDetail = .Fields("lngPKInvoiceDetail").Value
					End If
					If IsDBNull(.Fields("lngFKInvoice").Value) Then
						InvoiceDetail.FKInvoice = -1
					Else
						InvoiceDetail.FKInvoice = .Fields("lngFKInvoice").Value
					End If
					If IsDBNull(.Fields("strDescription").Value) Then
						InvoiceDetail.Description = ""
					Else
						InvoiceDetail.Description = .Fields("strDescription").Value
					End If
					' Example: a line with dblAmount Null and lngFKEmployee 17 gives Amount 0 and
					' FKEmployee 17.
					If IsDBNull(.Fields("dblAmount").Value) Then
						InvoiceDetail.Amount = 0
					Else
						InvoiceDetail.Amount = .Fields("dblAmount").Value
					End If
					If IsDBNull(.Fields("lngFKEmployee").Value) Then
						InvoiceDetail.FKEmployee = -1
					Else
						InvoiceDetail.FKEmployee = .Fields("lngFKEmployee").Value
					End If
					If IsDBNull(.Fields("lngFKAdditionDeduction").Value) Then
						InvoiceDetail.FKAdditionDeduction = -1
					Else
						InvoiceDetail.FKAdditionDeduction = .Fields("lngFKAdditionDeduction").Value
					End If
					If IsDBNull(.Fields("lngFKBillingRate").Value) Then
						InvoiceDetail.FKBillingRate = -1
					Else
						InvoiceDetail.FKBillingRate = .Fields("lngFKBillingRate").Value
					End If
					If IsDBNull(.Fields("lngFKPayAdditionDeduction").Value) Then
						InvoiceDetail.FKPayAdditionDeduction = -1
					Else
						InvoiceDetail.FKPayAdditionDeduction = .Fields("lngFKPayAdditionDeduction").Value
					End If
					If IsDBNull(.Fields("lngPayPeriod").Value) Then
						InvoiceDetail.PayPeriod = -1
					Else
						InvoiceDetail.PayPeriod = .Fields("lngPayPeriod").Value
					End If
					.MoveNext()
				Loop 
				
				InvoiceDetail = Nothing
				blnAns = True
			Else
				blnAns = False
			End If
		End With 
		
TidyUpAndExit: 
		' Even with zero rows, the caller's reference is replaced here by the new collection.
		rcol = col
		InvoiceDetail = Nothing
		col = Nothing
		CopyRstToCollForInvoiceDetail = blnAns
		Exit Function
		
ErrorHandler: 
		
		With Err
			'this was error 3021 - modified to 3265
			If Err.Number = 3265 Then
				' As in the other copy functions, a field missing from the query is passed over
				' and copying goes on with the next statement.
				Resume Next
			End If
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsQTACBL.CopyRstToCollForInvoiceDetail"
			End If
			' Any error other than 3265 leaves the function here with rcol unchanged and no return
			' value set.
			.Raise(Err.Number, .Source, Err.Description)
		End With 
		
	End Function
End Class
