Option Strict Off
Option Explicit On

Imports BRASAVEL
Imports VELRERIX
Imports System.IO
Imports GalneRen1718
Imports DORVAVO
Imports NORMEVEX
Imports TelreNia1718
Imports SysaVio

Partial Module modFBI
	
	''' <summary>
	''' Selects P46 starters for one employee, or for the whole company when vlngPKEmployee is 0.
	''' Only starters with status '', 'F' or none and no P453 correlation ID are included. The caller's
	''' recordset is filled in place.
	''' </summary>
	Public Function BuildP46Recordset(ByRef rrstReportData As ADODB.Recordset, vlngPKCompany As Integer, vlngPKEmployee As Integer, vblnJoinDateWhere As Boolean) As Boolean
		
		' -----------------------------------------------------------------
		' Build 1st part of FBI P46 file record set.
		' -----------------------------------------------------------------
		
		Dim mblnOK As Boolean
		Dim mconGoldLink As ADODB.Connection
		Dim mstrSQL As String
		Dim mstrWhere As String
		Dim mstrOrderBy As String = ""
		
		On Error GoTo PROC_ERR
		
		'Get connection
		mconGoldLink = New ADODB.Connection
		If gobjVELRERIX.TorteTecReturnConnection(mconGoldLink) Then
			mconGoldLink = mconGoldLink
		End If
		
		'Create SQL statement for retrieving the report data
		mstrSQL = GetSQL("qryFBIP46", mconGoldLink, modEnums.qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)
		'remove the order clause from the main sql.
		RemoveSQLClause(mstrOrderBy, mstrSQL, "ORDER")
		
		' The filter is a HAVING clause because it is appended to the grouped stored query after
		' its ORDER clause has been taken off.
		If vlngPKEmployee = 0 Then
			'No PK set get data for whole company
			mstrWhere = " HAVING tblCompany.lngPKCompany = " & vlngPKCompany & " AND (tblP46Declaration.strP46Status = '' or tblP46Declaration.strP46Status = 'F' Or ((tblP46Declaration.strP46Status) Is Null And (tblP46Declaration.lngFKEmployee) Is Not Null)) AND " & "(tblPreviousEmployment.strP453CorrelationID = '' or  (tblPreviousEmployment.strP453CorrelationID) is null ) "
		Else
			mstrWhere = " HAVING tblP46Declaration.lngFKEmployee = " & vlngPKEmployee & " AND (tblP46Declaration.strP46Status = '' or tblP46Declaration.strP46Status = 'F' Or (tblP46Declaration.strP46Status) Is Null)  AND " & "(tblPreviousEmployment.strP453CorrelationID = '' or (tblPreviousEmployment.strP453CorrelationID) is null ) "
		End If
		
		'Fault 5210 Start
		'New code allows JoinDate checking.
		If vblnJoinDateWhere Then
			' Both bounds are inclusive. The dates are written month-first, so the server's date
			' format setting must read them as month/day/year or the range shifts.
			mstrWhere = mstrWhere & " and TBLEMPLOYEE.DTMJOINDATE >= CAST('" & Format(gObjReportValues.JoinDateFrom, "MM/dd/yyyy") & "'AS DATETIME)  and TBLEMPLOYEE.DTMJOINDATE <=  CAST('" & Format(gObjReportValues.JoinDateTo, "MM/dd/yyyy") & "'AS DATETIME) "
		End If
		'Fault 5310 Fault 5210 End
		
		mstrSQL = mstrSQL & mstrWhere & mstrOrderBy
		
		' ADODB only allows LockType to be set while the recordset is closed, so callers must pass
		' a recordset that is not yet open.
		rrstReportData.LockType = ADODB.LockTypeEnum.adLockReadOnly
		mblnOK = gobjVELRERIX.TorteTecSelectRecordset(mstrSQL, rrstReportData, ADODB.LockTypeEnum.adLockReadOnly)
		
		' The result depends only on the row count, so an empty selection returns False just like
		' a failed select. The value from TorteTecSelectRecordset is discarded.
		If rrstReportData.RecordCount > 0 Then
			mblnOK = True
		Else
			mblnOK = False
		End If
		
		BuildP46Recordset = mblnOK
		
		Exit Function
		
' The source is replaced only when it still holds this assembly's default name, so errors raised
' inside called components keep their own source. The error is always re-raised to the caller.
PROC_ERR: 
		With Err()
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "modFBI.BuildP46Recordset"
			End If
			
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function

	''' <summary>
	''' With vblnPreviousEmploy False, the inline query is used instead of the stored one. With it
	''' True, starters that already carry a P453 correlation ID are also excluded.
	''' </summary>
	Public Function BuildP46PensionRecordset(ByRef rrstReportData As ADODB.Recordset, vlngPKCompany As Integer, vlngPKEmployee As Integer, vdatJoinDate As Date, vblnPreviousEmploy As Boolean) As Boolean
		
		' -----------------------------------------------------------------
		' Build 1st part of FBI P46 pension file record set.
		' -----------------------------------------------------------------
		
		Dim mblnOK As Boolean
		Dim mconGoldLink As ADODB.Connection
		Dim mstrSQL As String
		Dim mstrWhere As String
		Dim mstrOrderBy As String = ""
		
		On Error GoTo PROC_ERR
		
		'Get connection
		mconGoldLink = New ADODB.Connection
		If gobjVELRERIX.TorteTecReturnConnection(mconGoldLink) Then
			mconGoldLink = mconGoldLink
		End If
		
		'Create SQL statement for retrieving the report data
		'Fault 3870 Return Company name in end of year details
		mstrSQL = GetSQL("qryFBIP46Pension", mconGoldLink, modEnums.qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)
		' When previous employment is not wanted, the stored query is replaced by this inline
		' query. Its trailing ORDER BY is stripped just below like any other.
		If Not vblnPreviousEmploy Then
			mstrSQL = "SELECT     tblCompany.strCompanyName, tblEmployee.strAddress1 AS STRADDRESS1EE, tblEmployee.strAddress2 AS STRADDRESS2EE , tblEmployee.strAddress3 AS STRADDRESS3EE, tblEmployee.strAddress4 AS STRADDRESS4EE, tblEmployee.strPostcode AS STRPOSTCODEEE, tblLUPayrollStatus.strPayrollStatus, tblEmployee.strSurname, tblEmployee.strForenames, tblEmployee.strStaffNo, tblEmployee.strNINumber,tblEmployee.dtmLeaveDate, tblCompany.lngPKCompany, tblEmployee.lngPKEmployee, tblEmployee.blnCumulativeTaxBasis AS ThisTaxBasis, tblLUPayFrequency.strPayFrequency, tblEmployee.dblP45GP, tblEmployee.dblP45Tax, tblEmployee.dtmDOB, tblLUTitle.strTitle,  tblEmployee.lngGender, tblEmployee.dtmJoinDate, tblEmployee.strCurTaxCode, tblEmployee.strP46PenError, tblEmployee.strP46PenStatus, tblEmployee.strP46PenCorrId, tblEmployee.blnSpouseBereaved, tblEmployee.dblSalary, TBLTAXDISTRICT.strTaxDistrict, tblPreviousEmployment.strTaxRef as PreviousTaxRef, tblTaxDistrict_1.strTaxDistrict AS PreviousTaxDistrict,tblEmployee.dtmJoinDate FROM         tblLUTitle INNER JOIN  tblLUPayrollStatus INNER JOIN  tblLUPayFrequency INNER JOIN  tblContact RIGHT OUTER JOIN  tblCompany INNER JOIN  tblEmployee ON tblCompany.lngPKCompany = tblEmployee.lngFKCompany ON tblContact.lngPKContact = tblCompany.lngFKContact ON  tblLUPayFrequency.lngPKLUPayFrequency = tblEmployee.lngFKLUPayFrequency ON  tblLUPayrollStatus.lngPKLUPayrollStatus = tblEmployee.lngFKLUPayrollStatus ON  tblLUTitle.lngPKLUTitle = tblEmployee.lngFKLUTitle LEFT OUTER JOIN  tblPreviousEmployment ON tblEmployee.lngPKEmployee = tblPreviousEmployment.lngFKEmployee LEFT OUTER JOIN  tblTaxDistrict ON tblCompany.lngFKTaxDistrict = tblTaxDistrict.lngPKTaxDistrict LEFT OUTER JOIN  tblTaxDistrict AS TBLTAXDISTRICT_1 ON tblPreviousEmployment.lngFKTaxDistrict = TBLTAXDISTRICT_1.lngPKTaxDistrict ORDER by tblEmployee.lngPKEmployee "
		End If
		'remove the order clause from the main sql.
		RemoveSQLClause(mstrOrderBy, mstrSQL, "ORDER")
		
		If vlngPKEmployee = 0 Then
			'No PK set get data for whole company
			If Not vblnPreviousEmploy Then
				' The join date is written in the ISO 8601 form, so its text does not depend on
				' the current culture. The comparison is strict, so an employee
				' joining on vdatJoinDate itself is left out.
				mstrWhere = " WHERE tblCompany.lngPKCompany = " & vlngPKCompany & " AND (tblEmployee.strP46PenStatus = '' or tblEmployee.strP46PenStatus = 'F' Or (tblEmployee.strP46PenStatus) Is Null) AND tblEmployee.dtmJoinDate > CAST('" & vdatJoinDate.ToString("yyyy-MM-dd\THH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'AS DATETIME)  Order by tblEmployee.lngPKEmployee"
			Else
				mstrWhere = " WHERE tblCompany.lngPKCompany = " & vlngPKCompany & " AND (tblEmployee.strP46PenStatus = '' or tblEmployee.strP46PenStatus = 'F' Or (tblEmployee.strP46PenStatus) Is Null) AND tblEmployee.dtmJoinDate > CAST('" & vdatJoinDate.ToString("yyyy-MM-dd\THH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'AS DATETIME) AND (tblPreviousEmployment.strP453CorrelationID = '' or (tblPreviousEmployment.strP453CorrelationID) is null ) Order by tblEmployee.lngPKEmployee"
			End If
		Else
			' A single employee is selected whatever the join date; only the company-wide run
			' applies the join date cut-off.
			If Not vblnPreviousEmploy Then
				mstrWhere = " WHERE tblEmployee.lngPKEmployee = " & vlngPKEmployee & " AND (tblEmployee.strP46PenStatus = '' or tblEmployee.strP46PenStatus = 'F' Or (tblEmployee.strP46PenStatus) Is Null)  Order by tblEmployee.lngPKEmployee"
			Else
				mstrWhere = " WHERE tblEmployee.lngPKEmployee = " & vlngPKEmployee & " AND (tblEmployee.strP46PenStatus = '' or tblEmployee.strP46PenStatus = 'F' Or (tblEmployee.strP46PenStatus) Is Null) AND (tblPreviousEmployment.strP453CorrelationID = '' or (tblPreviousEmployment.strP453CorrelationID) is null ) Order by tblEmployee.lngPKEmployee"
			End If
		End If
		
		' The order clause removed above is not appended here, because every filter string above
		' already ends with its own Order by on the employee key.
		mstrSQL = mstrSQL & mstrWhere
		
		rrstReportData.LockType = ADODB.LockTypeEnum.adLockReadOnly
		mblnOK = gobjVELRERIX.TorteTecSelectRecordset(mstrSQL, rrstReportData, ADODB.LockTypeEnum.adLockReadOnly)
		
		If rrstReportData.RecordCount > 0 Then
			mblnOK = True
		Else
			mblnOK = False
		End If
		
		BuildP46PensionRecordset = mblnOK
		
		Exit Function
		
PROC_ERR: 
		With Err()
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "modFBI.BuildP46Recordset"
			End If
			
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	''' <summary>
	''' Same pattern as the P46 build, filtering on the expatriate declaration status instead of the
	''' P46 status.
	''' </summary>
	Public Function BuildP46ExPatRecordset(ByRef rrstReportData As ADODB.Recordset, vlngPKCompany As Integer, vlngPKEmployee As Integer) As Boolean
		
		' -----------------------------------------------------------------
		' Build 1st part of FBI P46 ExPat file record set.
		' Fault 5249
		' -----------------------------------------------------------------
		
		Dim mblnOK As Boolean
		Dim mconGoldLink As ADODB.Connection
		Dim mstrSQL As String
		Dim mstrWhere As String
		Dim mstrOrderBy As String = ""
		
		On Error GoTo PROC_ERR
		
		'Get connection
		mconGoldLink = New ADODB.Connection
		If gobjVELRERIX.TorteTecReturnConnection(mconGoldLink) Then
			mconGoldLink = mconGoldLink
		End If
		
		'Create SQL statement for retrieving the report data
		mstrSQL = GetSQL("qryFBIP46ExPat", mconGoldLink, modEnums.qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)
		'remove the order clause from the main sql.
		RemoveSQLClause(mstrOrderBy, mstrSQL, "ORDER")
		
		If vlngPKEmployee = 0 Then
			'No PK set get data for whole company
			mstrWhere = " HAVING tblCompany.lngPKCompany = " & vlngPKCompany & " AND (tblP46ExPatDeclaration.strP46ExPatStatus = '' or tblP46ExPatDeclaration.strP46ExPatStatus = 'F' Or (tblP46ExPatDeclaration.strP46ExPatStatus) Is Null) AND tblEmployee.dtmJoinDate <> Convert(DATETIME,'01/01/1800',103) AND (tblPreviousEmployment.strP453CorrelationID = '' or (tblPreviousEmployment.strP453CorrelationID) is null ) "
		Else
			mstrWhere = " HAVING tblP46ExPatDeclaration.lngFKEmployee = " & vlngPKEmployee & " AND (tblP46ExPatDeclaration.strP46ExPatStatus = '' or tblP46ExPatDeclaration.strP46ExPatStatus = 'F' Or (tblP46ExPatDeclaration.strP46ExPatStatus) Is Null) AND tblEmployee.dtmJoinDate <> Convert(DATETIME,'01/01/1800',103) AND (tblPreviousEmployment.strP453CorrelationID = '' or (tblPreviousEmployment.strP453CorrelationID) is null ) "
		End If
		
		mstrSQL = mstrSQL & mstrWhere & mstrOrderBy
		
		rrstReportData.LockType = ADODB.LockTypeEnum.adLockReadOnly
		mblnOK = gobjVELRERIX.TorteTecSelectRecordset(mstrSQL, rrstReportData, ADODB.LockTypeEnum.adLockReadOnly)
		
		If rrstReportData.RecordCount > 0 Then
			mblnOK = True
		Else
			mblnOK = False
		End If
		
		BuildP46ExPatRecordset = mblnOK
		
		Exit Function
		
PROC_ERR: 
		With Err()
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "modFBI.BuildP46Recordset"
			End If
			
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	''' <summary>
	''' The company-wide run selects joiners between DateFrom and DateTo, both inclusive. A single
	''' employee is selected on P453 status alone, with no date limit.
	''' </summary>
	Public Function BuildP453Recordset(ByRef rrstReportData As ADODB.Recordset, vlngPKCompany As Integer, vlngPKEmployee As Integer) As Boolean
		
		' -----------------------------------------------------------------
		' Build 1st part of FBI P453 file record set.
		' -----------------------------------------------------------------
		
		Dim mblnOK As Boolean
		Dim mconGoldLink As ADODB.Connection
		Dim mstrSQL As String
		Dim mstrWhere As String
		Dim mstrOrderBy As String = ""
		
		On Error GoTo PROC_ERR
		
		'Get connection
		mconGoldLink = New ADODB.Connection
		If gobjVELRERIX.TorteTecReturnConnection(mconGoldLink) Then
			mconGoldLink = mconGoldLink
		End If
		
		'Create SQL statement for retrieving the report data
		mstrSQL = GetSQL("qryFBIP45Part3", mconGoldLink, modEnums.qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)
		'remove the order clause from the main sql.
		RemoveSQLClause(mstrOrderBy, mstrSQL, "ORDER")
		
		' For a single employee no date range is applied.
		If vlngPKEmployee = 0 Then
			'No PK set get data for whole company
			mstrWhere = " HAVING (tblEmployee.dtmJoinDate Between #" & gObjReportValues.DateFrom & "# And #" & gObjReportValues.DateTo & "#) AND tblCompany.lngPKCompany= " & vlngPKCompany & "AND  (tblPreviousEmployment.strP453Status = '' or tblPreviousEmployment.strP453Status = 'F' Or (tblPreviousEmployment.strP453Status) Is Null)"
		Else
			mstrWhere = " HAVING tblPreviousEmployment.lngFKEmployee = " & vlngPKEmployee & " AND  (tblPreviousEmployment.strP453Status = '' or tblPreviousEmployment.strP453Status = 'F' Or (tblPreviousEmployment.strP453Status) Is Null)"
		End If
		
		mstrSQL = mstrSQL & mstrWhere & mstrOrderBy
		
		rrstReportData.LockType = ADODB.LockTypeEnum.adLockReadOnly
		mblnOK = gobjVELRERIX.TorteTecSelectRecordset(mstrSQL, rrstReportData, ADODB.LockTypeEnum.adLockReadOnly)
		
		If rrstReportData.RecordCount > 0 Then
			mblnOK = True
		Else
			mblnOK = False
		End If
		
		BuildP453Recordset = mblnOK
		
		Exit Function
		
PROC_ERR: 
		With Err()
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "modFBI.BuildP453Recordset"
			End If
			
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	''' <summary>
	''' Selects leavers for the P45 part 1 file. For the company the leave date must fall between
	''' DateFrom and DateTo inclusive; for one employee any leave date is accepted.
	''' </summary>
	Public Function BuildP451Recordset(ByRef rrstReportData As ADODB.Recordset, vlngPKCompany As Integer, vlngPKEmployee As Integer) As Boolean
		
		Dim mblnOK As Boolean
		Dim mconGoldLink As ADODB.Connection
		Dim mstrSQL As String
		Dim mstrWhere As String
		Dim mstrOrderBy As String = ""
		
		On Error GoTo PROC_ERR
		
		'Get connection
		mconGoldLink = New ADODB.Connection
		If gobjVELRERIX.TorteTecReturnConnection(mconGoldLink) Then
			mconGoldLink = mconGoldLink
		End If
		
		'Create SQL statement for retrieving the report data
		mstrSQL = GetSQL("qryFBIP45Part1", mconGoldLink, modEnums.qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)
		'remove the order clause from the main sql.
		RemoveSQLClause(mstrOrderBy, mstrSQL, "ORDER")
		
		'replacing #...# with cast(...as datetime)
		If vlngPKEmployee = 0 Then
			'No PK set get data for whole company
			mstrWhere = " HAVING CAST(tblEmployee.dtmLeaveDate AS DATETIME) between CAST('" & gObjReportValues.DateFrom & "' AS DATETIME) And CAST('" & gObjReportValues.DateTo & "' AS DATETIME) AND tblCompany.lngPKCompany= " & vlngPKCompany & " AND (tblPay.lngPayStatus <> 4 or tblPay.lngPayStatus is null ) AND (tblPay.blnQPayMode=1 or tblPay.blnQPayMode is null )  AND  (tblEmployee.strP451Status = '' or tblEmployee.strP451Status = 'F' Or (tblEmployee.strP451Status) Is Null)"
		Else
			' Pay rows with status 4 are excluded. The is null tests keep rows where the pay
			' columns are null, so a leaver with no matching pay record still appears.
			mstrWhere = " HAVING tblEmployee.lngPKEmployee = " & vlngPKEmployee & " AND (tblPay.lngPayStatus <> 4 or tblPay.lngPayStatus is null ) AND (tblPay.blnQPayMode=1 or tblPay.blnQPayMode is null ) AND  (tblEmployee.strP451Status = '' or tblEmployee.strP451Status = 'F' Or (tblEmployee.strP451Status) Is Null)"
		End If
		
		' The removed ORDER clause goes back at the end so it follows the HAVING filter.
		mstrSQL = mstrSQL & mstrWhere & mstrOrderBy
		
		rrstReportData.LockType = ADODB.LockTypeEnum.adLockReadOnly
		mblnOK = gobjVELRERIX.TorteTecSelectRecordset(mstrSQL, rrstReportData, ADODB.LockTypeEnum.adLockReadOnly)
		
		If rrstReportData.RecordCount > 0 Then
			mblnOK = True
		Else
			mblnOK = False
		End If
		
		BuildP451Recordset = mblnOK
		
ExitProc: 
		Exit Function
		
PROC_ERR: 
		With Err
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "modFBI.BuildP451Recordset"
			End If
			
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function

    ''' <summary>
    ''' Appends a PartTotals element to the return element, then a UniqueID element as its next
    ''' sibling. The children are written in the order they are appended: P14Count,
    ''' TotalContributions, TotalTax, TotalSSP, TotalSMP, TotalOSPP, TotalASPP, TotalSAP,
    ''' TotalStudentLoanDeductions. Reordering the appends changes the element order in the file.
    ''' </summary>
    Public Function PopulateP14PartTotals(ByRef rxdocGovTalk As MSXML2.DOMDocument30, ByRef rxeleEOYReturn As MSXML2.IXMLDOMElement, vobjEOYHeader As clsEndOfYearHeader, vstrUniqueID As String, vdblSummaryTotalNIC As Double, vdblSummaryNICRebates As Double, vdblSummaryP14Tax As Double, vdblSummaryStudentLoan As Double, vdblSummaryTotalNIRefund As Double, vdblSAP As Double, vdblSMP As Double, vdblOSPP As Double, vdblASPP As Double, vdblSSP As Double) As Boolean
    '-----------------------------------------------------------------------
    '1718 - Added new elements to file for QTACW-24
    ' Create XML and Add Part9:P14Counts to end of year file.
    '-----------------------------------------------------------------------19/06/2018
    'Modified on: 19/06/2018 - 2018 VERSION MNOCRZ-4 ** MNOCRZ-4 - SSP Changes
    Dim objNode As MSXML2.IXMLDOMElement
    Dim objSummaryNic As MSXML2.IXMLDOMElement
    Dim objSummaryTax As MSXML2.IXMLDOMElement
    ' 1718 - Added new elements to file for QTACW-24
    Dim objSummarySAP As MSXML2.IXMLDOMElement
    Dim objSummaryASPP As MSXML2.IXMLDOMElement
    Dim objSummaryNicTextValue As MSXML2.IXMLDOMText
    Dim objSummaryTaxTextValue As MSXML2.IXMLDOMText

    ' 1718 - Added new values for SAP values QTACW-24
    Dim objSummarySAPTextValue As MSXML2.IXMLDOMText
    Dim objSummaryASPPTextValue As MSXML2.IXMLDOMText

    Dim objP14RecordCount As MSXML2.IXMLDOMElement
    Dim objP14RecordCountTextValue As MSXML2.IXMLDOMText
    Dim objUniqueID As MSXML2.IXMLDOMElement
    Dim objUniqueIDTextValue As MSXML2.IXMLDOMText
    Dim objSummarySSPChild As MSXML2.IXMLDOMElement
    Dim objSSPTextValue As MSXML2.IXMLDOMText
    Dim objSummarySMPChild As MSXML2.IXMLDOMElement
    Dim objSMPTextValue As MSXML2.IXMLDOMText
    Dim objSummaryOSPPChild As MSXML2.IXMLDOMElement
    Dim objOSPPTextValue As MSXML2.IXMLDOMText
    Dim objSummaryStudentLoanChild As MSXML2.IXMLDOMElement
    Dim objStudLoanTextValue As MSXML2.IXMLDOMText

    On Error GoTo PROC_ERR

    'Create PartTotals child to the Return element.
    objNode = rxdocGovTalk.createElement("PartTotals")
    rxeleEOYReturn.appendChild(objNode)

    'Create new P14Count child to the Part9P14Declaration element.
    objP14RecordCount = rxdocGovTalk.createElement("P14Count")

    'Create new number element to be placed in the declaration section.
    objP14RecordCountTextValue = rxdocGovTalk.createTextNode(vobjEOYHeader.P14RecordCount)

    'Add a text value to the P14Count element
    objP14RecordCount.appendChild(objP14RecordCountTextValue)

    ' P14Count holds the header's record count as given, without the currency format.
    objNode.appendChild(objP14RecordCount)

    'Create a new html child element
    objSummaryNic = rxdocGovTalk.createElement("TotalContributions")

    'Create new number element to be placed in the declaration section.
    objSummaryNicTextValue = rxdocGovTalk.createTextNode(FormatString(CStr(vdblSummaryTotalNIC), mstr_CURRENCY_FORMAT))

    'Add a text value to the Contributions element
    objSummaryNic.appendChild(objSummaryNicTextValue)

    objNode.appendChild(objSummaryNic)

    objSummaryTax = rxdocGovTalk.createElement("TotalTax")

    'Create new number element to be placed in the declaration section.
    objSummaryTaxTextValue = rxdocGovTalk.createTextNode(FormatString(CStr(vdblSummaryP14Tax), mstr_CURRENCY_FORMAT))

    'Add a text value to the Contributions element
    objSummaryTax.appendChild(objSummaryTaxTextValue)

    objNode.appendChild(objSummaryTax)

    objSummarySSPChild = rxdocGovTalk.createElement("TotalSSP")
    'Create new number element to be placed in the declaration section.
    objSSPTextValue = rxdocGovTalk.createTextNode(FormatString(CStr(vdblSSP), mstr_CURRENCY_FORMAT))

    'Add a text value to the Contributions element
    objSummarySSPChild.appendChild(objSSPTextValue)

    objNode.appendChild(objSummarySSPChild)

    objSummarySMPChild = rxdocGovTalk.createElement("TotalSMP")
    'Create new number element to be placed in the declaration section.
    objSMPTextValue = rxdocGovTalk.createTextNode(FormatString(CStr(vdblSMP), mstr_CURRENCY_FORMAT))

    'Add a text value to the Contributions element
    objSummarySMPChild.appendChild(objSMPTextValue)

    objNode.appendChild(objSummarySMPChild)

    objSummaryOSPPChild = rxdocGovTalk.createElement("TotalOSPP")
    'Create new number element to be placed in the declaration section.
    objOSPPTextValue = rxdocGovTalk.createTextNode(FormatString(CStr(vdblOSPP), mstr_CURRENCY_FORMAT))

    'Add a text value to the Contributions element
    objSummaryOSPPChild.appendChild(objOSPPTextValue)

    objNode.appendChild(objSummaryOSPPChild)

    '1718 - Added new values for SAP values QTACW-24
    'all sap values (SAPP/ASPP/SAPP) ar added

    objSummaryASPP = rxdocGovTalk.createElement("TotalASPP")
    'Create new number element to be placed in the declaration section.
    objSummaryASPPTextValue = rxdocGovTalk.createTextNode(FormatString(CStr(vdblASPP), mstr_CURRENCY_FORMAT))

    'Add a text value to the Contributions element
    objSummaryASPP.appendChild(objSummaryASPPTextValue)

    objNode.appendChild(objSummaryASPP)

    objSummarySAP = rxdocGovTalk.createElement("TotalSAP")
    'Create new number element to be placed in the declaration section.
    objSummarySAPTextValue = rxdocGovTalk.createTextNode(FormatString(CStr(vdblSAP), mstr_CURRENCY_FORMAT))

    'Add a text value to the Contributions element
    objSummarySAP.appendChild(objSummarySAPTextValue)

    objNode.appendChild(objSummarySAP)

    'Add a text value to the Contributions element
    objSummarySAP.appendChild(objSummarySAPTextValue)

    objNode.appendChild(objSummarySAP)

    objSummaryStudentLoanChild = rxdocGovTalk.createElement("TotalStudentLoanDeductions")
    'Create new number element to be placed in the declaration section.
    objStudLoanTextValue = rxdocGovTalk.createTextNode(FormatString(CStr(vdblSummaryStudentLoan), mstr_CURRENCY_FORMAT))

    'Add a text value to the Contributions element
    objSummaryStudentLoanChild.appendChild(objStudLoanTextValue)

    ' The student loan total is the last child of PartTotals; anything appended after this point
    ' goes onto the return element instead.
    objNode.appendChild(objSummaryStudentLoanChild)

    'Add  Unique Id section element that  goes after the p14 element
    '***************************************************************
    'Create new html element ID
    objUniqueID = rxdocGovTalk.createElement("UniqueID")

    'Create new number element to be placed in the declaration section.
    objUniqueIDTextValue = rxdocGovTalk.createTextNode(vstrUniqueID)

    'Add a text value to the unique id element
    objUniqueID.appendChild(objUniqueIDTextValue)

    'Don't add the unique ID to the Part element.
    rxeleEOYReturn.appendChild(objUniqueID)

    ' True is the only value ever returned. Any DOM failure jumps to PROC_ERR and is re-raised, so
    ' callers see an error rather than False.
    PopulateP14PartTotals = True

    Exit Function

PROC_ERR:
    With Err
        If .Source = My.Application.Info.AssemblyName Then
            .Source = "modFBI.PopulateP14PartTotals"
        End If

        .Raise(Err.Number, .Source, Err.Description)
    End With

End Function

End Module
