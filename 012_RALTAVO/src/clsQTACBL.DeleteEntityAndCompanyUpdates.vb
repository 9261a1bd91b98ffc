Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports ADODB
Imports TALMEVIK1617DAEOY.clsQTACDA
Partial Public Class clsQTACBL
	
	''' <summary>
	''' Runs the stored procedure "qryDelete" plus the entity type, passing the key read from the
	''' entity's "PK" plus type property. For type "Employee", it calls qryDeleteEmployee with the
	''' value of vobjEntity.PKEmployee.
	''' </summary>
	Public Function TorteTecDeleteEntity(ByVal vstrEntityType As String, ByVal vobjEntity As Object) As Boolean
		'**************************************************
		'Purpose: Deletes a specified entity from the TorteTec database
		'Inputs:  vstrEntityType - the data entity being deleted
		'         vobjEntity - an object representing the entity
		'Returns: True if successful, false otherwise
		'Modification history:

		'Date      By      Reason

		'**************************************************

		On Error GoTo ErrLabel

		Dim lngRecsAffected As Integer
		Dim objCmd As ADODB.Command
		Dim intDeleteRecordID As Integer
		Dim strProperty As String
		Dim blnSuccess As Boolean

		Const strProcName As String = "TorteTecDeleteEntity"

		objCmd = New ADODB.Command
		objCmd.CommandTimeout = TimeDelay

		'Set the command object's Active Connection property to be the Connection object
		With objCmd
			.ActiveConnection = mcnnTorteTec
			.CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
			.CommandText = mstr_QUERY_PREFIX_DELETE & vstrEntityType
		End With

		'The Record ID to Delete Is PK[Entity type], so concatenate the entity
		'type string with PK and then call the object(vobjEntity) property 
		'strEntity
		strProperty = "PK" & vstrEntityType
		' Late-bound read of the key property. If the object has no such property, or its value is
		' not a valid Integer, an error is raised and goes to the error handler.
		intDeleteRecordID = CallByName(vobjEntity, strProperty, VbGet)
		AppendGenericQueryParamPK(objCmd, intDeleteRecordID)

		'Execute the command against the database
		TorteTecDeleteEntity = mobjTalmevikDA.TalmevikExecuteCommand(objCmd, lngRecsAffected, "")

		'Destroy teh command object
		objCmd = Nothing

		'Check to see that one row was deleted. If not, the execution was not
		'saccessful
		If lngRecsAffected <> 1 Then
			TorteTecDeleteEntity = False
		End If

		Exit Function

ErrLabel:
		'General error handler...just raise the error back to the caller
		With Err
			' Errors raised by this application are relabelled with the class and method name so
			' the caller can see where they arose. Errors from ADO or other components keep their
			' own Source. Every error is re-raised, so callers get False only for row-count
			' results, never for exceptions.
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsQTACBL.TorteTecDeleteEntity"
			End If
			.Raise(.Number, .Source, .Description)
		End With

	End Function

	''' <summary>
	''' Deletes child rows whose lngFK&lt;related entity&gt; column equals the key. For ("Pay",
	''' "Employee", 42), the text is "DELETE FROM tblPay WHERE tblPay.lngFKEmployee = 42".
	''' </summary>
	Public Function TorteTecDeleteEntityByFK(ByVal vstrEntityToDelete As String, ByVal vstrRelatedEntity As String, ByRef vlngFKRelatedEntity As Integer) As Integer
		'**************************************************
		'Purpose: Deletes all rows from a specified table (vstrEntityToDelete) based
		'         on the Foreign Key that is being passed in
		'Inputs:  vstrEntityToDelete - the name of the entity to be deleted
		'         vstrRelatedEntity - the name of the parent entity associated with
		'                             the entity to be deleted
		'         vlngFKRelatedEntity - the Primary Key value of the parent entity
		'Returns: -1 if successful, 0 otherwise

		'Date      By      Reason

		'**************************************************

		On Error GoTo ErrLabel

		Dim blnSuccess As Boolean
		Dim objCmd As ADODB.Command
		Dim lngRecsAffected As Integer
		Dim strSQL As String

		Const strProcName As String = "TorteTecDeleteEntityByFK"

		blnSuccess = False
		objCmd = New ADODB.Command
		objCmd.CommandTimeout = TimeDelay

		'Set the command object's Active Connection property to be the Connection object
		With objCmd
			.ActiveConnection = mcnnTorteTec
			.CommandType = ADODB.CommandTypeEnum.adCmdText
			'Build the desired DELETE FROM...WHERE statement
			strSQL = "DELETE FROM tbl" & vstrEntityToDelete & _
			" WHERE tbl" & vstrEntityToDelete & ".lngFK" & vstrRelatedEntity & _
			" = " & vlngFKRelatedEntity

			.CommandText = strSQL
		End With

		'Execute the command against the database
		blnSuccess = mobjTalmevikDA.TalmevikExecuteCommand(objCmd, lngRecsAffected, "")

		'Destroy the command object
		objCmd = Nothing

		'Check to see that at least one row was deleted. If not, the execution was not
		'successful
		If (lngRecsAffected < 1) Then
			blnSuccess = False
		End If

		'Return the ADO command value
		TorteTecDeleteEntityByFK = CInt(blnSuccess)

		Exit Function

ErrLabel:
		'General error handler...just raise the error back to the caller
		With Err 
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsQTACBL.TorteTecDeleteEntityByFK"
			End If
			.Raise(.Number, .Source, .Description)
		End With

	End Function
	
	''' <summary>
	''' For one company, moves employees with lngLastPayStatus 3 and their pay rows with
	''' lngPayStatus 3 to status 2, limited to the chosen tax period of each pay frequency. A value
	''' of -1 leaves that frequency out. Employees are updated first, then pay rows, using the same
	''' joins.
	''' </summary>
	Public Function TorteTecUpdateClosedEmpandPaytoStatusOpenandPaid(ByVal vlngFKCompany As Integer, ByVal vlngWeeklyTaxWM As Integer, ByVal vlng2WeeklyTaxWM As Integer, ByVal vlng4WeeklyTaxWM As Integer, ByVal vlngMonthlyTaxWM As Integer) As Boolean
		
		'**************************************************
		'Purpose: Update if Employee and Pay status as Open and Pay in an company
		'Inputs: ByVal vlngFKCompany As Integer
		'        ByVal vlngWeeklyTaxWM As Integer
		'        ByVal vlng2WeeklyTaxWM As Integer
		'        ByVal vlng4WeeklyTaxWM As Integer
		'        ByVal vlngMonthlyTaxWM As Integer
		'Returns: Boolean: Flag to indicate success (True) or failure (False)
		'Date      By      Reason
		'21/10/2004         Created
		'02/11/2004         Added a logic to check Pay status in regular command
		'**************************************************
		
		On Error GoTo ErrLabel
		
		Dim objADOCommand_Open As ADODB.Command
		Dim intRecordsAffected_Open As Integer
		Dim intRecordsAffected_Paid As Integer
		Dim strADOCommand_Open As String
		Dim strADOCommand_Paid As String
		Dim strADOCommandAnd As String
		Dim strADOCommandFrom As String
		Dim blnSuccess As Boolean
		Dim blnStatus As Boolean
		
		Dim strUpdateOpenTable As String
		Dim strUpdatePaidTable As String
		
		Const strProcName As String = "TorteTecUpdateClosedEmpandPaytoStatusOpenandPaid"
		
		'Create a new ADO command
		objADOCommand_Open = New ADODB.Command
		objADOCommand_Open.CommandTimeout = TimeDelay
		
		'Set the command object's Active Connection property to be the Connection object
		With objADOCommand_Open
			.ActiveConnection = mcnnTorteTec
			.CommandType = ADODB.CommandTypeEnum.adCmdText
		End With
		
		'Make storedprocedure command that will update the tblEmployee
		strUpdateOpenTable = "UPDATE tblEmployee SET tblEmployee.lngLastPayStatus = 2 "
		
		strUpdatePaidTable = "UPDATE tblPay SET  tblPay.lngPayStatus = 2 "
		
		'Make storedprocedure command that will update the tblEmployee
		strADOCommandAnd = " WHERE (tblEmployee.lngFKCompany="
		strADOCommandAnd = strADOCommandAnd & CStr(vlngFKCompany) & " AND tblEmployee.lngLastPayStatus=3 AND tblPay.lngPayStatus=3)"
		' The inner joins mean an employee with no pay row, or with a pay frequency missing from
		' tblLUPayFrequency, is never updated.
		strADOCommandFrom = " from tblEmployee INNER JOIN tblPay ON tblEmployee.lngPKEmployee = tblPay.lngFKEmployee INNER JOIN tblLUPayFrequency ON tblPay.lngFKLUPayFrequency = tblLUPayFrequency.lngPKLUPayFrequency "
		
		blnStatus = False
		
		' blnStatus records whether the bracket group has been opened. The first chosen frequency
		' opens it with " AND ( (", and each later one joins with " OR (". For company 7 with
		' Weekly 5 and Monthly 2 chosen, the tail reads ...AND tblPay.lngPayStatus=3) AND (
		' (Weekly AND lngLastTaxWM=5) OR (Monthly AND lngLastTaxWM=2))
		If vlngWeeklyTaxWM <> -1 Then
			blnStatus = True
			strADOCommandAnd = strADOCommandAnd & " AND ( (tblLUPayFrequency.strPayFrequency='Weekly' AND tblEmployee.lngLastTaxWM=" & CStr(vlngWeeklyTaxWM) & ")"
		End If
		
		If vlng2WeeklyTaxWM <> -1 Then
			If blnStatus = True Then
				strADOCommandAnd = strADOCommandAnd & " OR (tblLUPayFrequency.strPayFrequency='2-Weekly' AND tblEmployee.lngLastTaxWM=" & CStr(vlng2WeeklyTaxWM) & ")"
			Else 
				strADOCommandAnd = strADOCommandAnd & " AND ( (tblLUPayFrequency.strPayFrequency='2-Weekly' AND tblEmployee.lngLastTaxWM=" & CStr(vlng2WeeklyTaxWM) & ")"
			End If
			blnStatus = True
		End If
		
		If vlng4WeeklyTaxWM <> -1 Then
			If blnStatus = True Then
				strADOCommandAnd = strADOCommandAnd & " OR (tblLUPayFrequency.strPayFrequency='4-Weekly' AND tblEmployee.lngLastTaxWM=" & CStr(vlng4WeeklyTaxWM) & ")"
			Else 
				strADOCommandAnd = strADOCommandAnd & " AND ( (tblLUPayFrequency.strPayFrequency='4-Weekly' AND tblEmployee.lngLastTaxWM=" & CStr(vlng4WeeklyTaxWM) & ")"
			End If
			blnStatus = True
		End If
		
		If vlngMonthlyTaxWM <> -1 Then
			If blnStatus = True Then
				strADOCommandAnd = strADOCommandAnd & " OR (tblLUPayFrequency.strPayFrequency='Monthly' AND tblEmployee.lngLastTaxWM=" & CStr(vlngMonthlyTaxWM) & ")"
			Else 
				strADOCommandAnd = strADOCommandAnd & " AND ( (tblLUPayFrequency.strPayFrequency='Monthly' AND tblEmployee.lngLastTaxWM=" & CStr(vlngMonthlyTaxWM) & ")"
			End If
			blnStatus = True
		End If
		
		If blnStatus Then strADOCommandAnd = strADOCommandAnd & ")"
		
		'Combines all the Update statments into one Sql statment to execute
		strADOCommand_Open = strUpdateOpenTable & strADOCommandFrom & strADOCommandAnd
		
		'Set the command text for the new Update Sql comand
		objADOCommand_Open.CommandText = strADOCommand_Open
		
		'Execute the command against the database
		blnSuccess = mobjTalmevikDA.TalmevikExecuteCommand(objADOCommand_Open, intRecordsAffected_Open, "")
		
		strADOCommandAnd = Replace(strADOCommandAnd, "AND tblEmployee.lngLastPayStatus=3 ", "")
		' Every frequency clause now compares each pay row's own tax period instead of the
		' employee's last tax period. The tblPay.lngPayStatus=3 condition is kept.
		strADOCommandAnd = Replace(strADOCommandAnd, "tblEmployee.lngLastTaxWM", "tblPay.lngTaxWM")
		
		'Combines all the Update statments into one Sql statment to execute
		strADOCommand_Paid = strUpdatePaidTable & strADOCommandFrom & strADOCommandAnd
		
		'Set the command text for the new Update Sql comand
		objADOCommand_Open.CommandText = strADOCommand_Paid
		
		'Execute the command against the database
		blnSuccess = mobjTalmevikDA.TalmevikExecuteCommand(objADOCommand_Open, intRecordsAffected_Paid, "") And blnSuccess
		
		'Destroy the command object
		objADOCommand_Open = Nothing
		
		'Check to see that at least one row was updated. If not, the execution was not
		'successful
		If intRecordsAffected_Open + intRecordsAffected_Paid = 0 Then
			blnSuccess = False
		End If
		
		'Return the ADO command value
		TorteTecUpdateClosedEmpandPaytoStatusOpenandPaid = blnSuccess
		
		Exit Function
		
ErrLabel: 
		'General error handler...just raise the error back to the caller
		With Err 
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsQTACBL.TorteTecUpdateClosedEmpandPaytoStatusOpenandPaid"
			End If
			.Raise(.Number, .Source, .Description)
		End With
		
	End Function
	
	''' <summary>
	''' Renumbers lngCompanyIndex from 1 upward for the open companies of one section. They are
	''' ordered by client number when vblnClientCodeSet is True, otherwise by company name.
	''' </summary>
	Public Function TorteTecUpdateCompanyIndex(ByVal vblnClientCodeSet As Boolean, ByVal vlngSection As Integer) As Boolean
		'**************************************************
		'Purpose: Update the Rows in tblCompany
		'Inputs: ByVal vblnClientCodeSet As Boolean
		'        ByVal vlngSection As Integer
		'Returns: Boolean: Flag to indicate success (True) or failure (False)
		'Date      By      Reason
		
		'**************************************************
		
		On Error GoTo ErrLabel
		
		Dim objADOCommand As ADODB.Command
		Dim objADOCommandTest As ADODB.Command
		Dim lngRecsAffected As Integer
		Dim blnSuccess As Boolean
		Dim rsCompany As ADODB.Recordset
		Dim rsCompanyIndex As ADODB.Recordset
		Dim lngCount As Integer
		Dim strSQL As String
		Dim strOrderBy As String
		Dim strCompanySQL As String
		Const strProcName As String = "TorteTecUpdateCompanyIndex"
		
		'Create a new ADO command
		objADOCommand = New ADODB.Command
		objADOCommand.CommandTimeout = TimeDelay
		
		'Set the command object's Active Connection property to be the Connection object
		With objADOCommand
			.ActiveConnection = mcnnTorteTec
			.CommandType = ADODB.CommandTypeEnum.adCmdText
		End With
		
		If vblnClientCodeSet Then
			strOrderBy = " ORDER BY tblCompany.strClientNumber"
		Else 
			strOrderBy = " ORDER BY tblCompany.strCompanyName"
		End If
		
		' Companies named with 20 "X" characters are left out of the numbering. The inner join
		' also skips companies with no tblCompanyIndex row, so the numbers stay contiguous over
		' the companies selected.
		strCompanySQL = "SELECT tblCompany.strCompanyName,tblCompany.lngPKCompany,tblCompanyIndex.lngCompanyIndex FROM tblCompany INNER JOIN tblCompanyIndex ON tblCompany.lngPKCompany = tblCompanyIndex.lngFKCompany WHERE tblCompany.strCompanyName <> '" & New String("X"c, 20) & "' and tblCompany.blnClosed = 0 and tblCompany.lngFKSection = " & vlngSection & strOrderBy
		
		'Set the command text for the new Select Sql comand
		objADOCommand.CommandText = strCompanySQL
		'Create the new Connection object's ADO Recordset
		rsCompany = New ADODB.Recordset
		
		blnSuccess = mobjTalmevikDA.TalmevikGetRecordset(objADOCommand, rsCompany, 1)
		
		If (Not (rsCompany.BOF And rsCompany.EOF)) Then
			rsCompany.MoveFirst()
			lngCount = 1
			Do While Not rsCompany.EOF
				With rsCompany
					
					'Create a new ADO command
					objADOCommandTest = New ADODB.Command
					
					'Set the command text for the new Select Sql comand
					strSQL = "SELECT tblCompanyIndex.lngFKCompany, tblCompanyIndex.lngCompanyIndex From tblCompanyIndex WHERE tblCompanyIndex.lngFKCompany= " & .Fields("lngPKCompany").Value
					
					'Set the command object's Active Connection property to be the Connection object
					With objADOCommandTest
						.ActiveConnection = mcnnTorteTec
						.CommandType = ADODB.CommandTypeEnum.adCmdText
					End With
					objADOCommandTest.CommandText = strSQL
					
					rsCompanyIndex = New ADODB.Recordset
					
					blnSuccess = mobjTalmevikDA.TalmevikGetUpdatableRecordset(objADOCommandTest, rsCompanyIndex)
					
					If (Not (rsCompanyIndex.BOF And rsCompanyIndex.EOF)) Then
						' Only the first index row found for the company receives the number.
						rsCompanyIndex.MoveFirst()
						rsCompanyIndex.Fields("lngCompanyIndex").Value = lngCount
						rsCompanyIndex.Update()
					End If
					If rsCompanyIndex.State = ADODB.ObjectStateEnum.adStateOpen Then rsCompanyIndex.Close()
					
					.MoveNext()
					' The counter advances for every listed company, so the sort order alone
					' decides each index.
					lngCount = lngCount + 1
				End With
				
			Loop 
		End If
		
		
		'Destroy the command object
		objADOCommand = Nothing
		If rsCompany.State = ADODB.ObjectStateEnum.adStateOpen Then rsCompany.Close()
		rsCompany = Nothing
		rsCompanyIndex = Nothing
		objADOCommandTest = Nothing
		
		'Return the ADO command value
		TorteTecUpdateCompanyIndex = blnSuccess
		
		Exit Function
		
ErrLabel: 
		'General error handler...just raise the error back to the caller
		With Err 
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsQTACBL.TorteTecUpdateCompanyIndex"
			End If
			.Raise(.Number, .Source, .Description)
		End With
	End Function
	
	''' <summary>
	''' Removes processed rows from tblTempBatchInput and reports the count through
	''' rlngRecordsAffected. A table with no processed rows returns False although nothing failed.
	''' </summary>
	Public Function TorteTecDeleteProcessedBatches(ByRef rlngRecordsAffected As Integer) As Boolean
		
		'**************************************************
		'Purpose: Deletes all processed batches in the temp batch table from the TorteTec database
		'Inputs:  N/a
		'Returns: True if successful, false otherwise
		'Modification history:
		
		'Date      By      Reason
		'**************************************************
		
		On Error GoTo ErrLabel
		
		Dim objADOCommand As ADODB.Command
		Dim blnSuccess As Boolean
		Dim strSQL As String
		
		Dim rstTempBatchInput As ADODB.Recordset
		
		Const strProcName As String = "TorteTecDeleteProcessedBatches"
		
		'Create a new ADO command
		objADOCommand = New ADODB.Command
		objADOCommand.CommandTimeout = TimeDelay
		
		'Set the command object's Active Connection property to be the Connection object
		With objADOCommand
			.ActiveConnection = mcnnTorteTec
			.CommandType = ADODB.CommandTypeEnum.adCmdText
		End With
		
		strSQL = "DELETE From tblTempBatchInput WHERE tblTempBatchInput.blnProcessed =1"
		
		objADOCommand.CommandText = strSQL
		
		rstTempBatchInput = New ADODB.Recordset
		
		blnSuccess = mobjTalmevikDA.TalmevikExecuteCommand(objADOCommand, rlngRecordsAffected, "")
		
		'Destroy the command object
		objADOCommand = Nothing
		rstTempBatchInput = Nothing
		
		'Check to see that at least one row was updated. If not, the execution was not
		'successful
		If rlngRecordsAffected = 0 Then
			blnSuccess = False
		End If
		
		'Return the ADO command value
		TorteTecDeleteProcessedBatches = blnSuccess
		
		Exit Function
		
ErrLabel: 
		'General error handler...just raise the error back to the caller
		With Err 
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsQTACBL.TorteTecDeleteProcessedBatches"
			End If
			.Raise(.Number, .Source, .Description)
		End With
		
	End Function
	
	''' <summary>
	''' Empties tblEOYValidation. An already empty table returns False, with rlngRecordsAffected set
	''' to 0.
	''' </summary>
	Public Function TorteTecDeleteEOYValidation(ByRef rlngRecordsAffected As Integer) As Boolean
		
		'**************************************************
		'Purpose: Deletes all data in the EOYValidation table
		'Inputs:  N/a
		'Returns: True if successful, false otherwise
		'Modification history:
		
		'Date      By      Reason
		'17/11/2004         Created
		'**************************************************
		
		On Error GoTo ErrLabel
		
		Dim objADOCommand As ADODB.Command
		Dim blnSuccess As Boolean
		Dim strSQL As String
		
		Dim rstEOYValidation As ADODB.Recordset
		
		Const strProcName As String = "TorteTecDeleteEOYValidation"
		
		'Create a new ADO command
		objADOCommand = New ADODB.Command
		objADOCommand.CommandTimeout = TimeDelay
		
		'Set the command object's Active Connection property to be the Connection object
		With objADOCommand
			.ActiveConnection = mcnnTorteTec
			.CommandType = ADODB.CommandTypeEnum.adCmdText
		End With
		
		strSQL = "DELETE from tblEOYValidation"
		
		objADOCommand.CommandText = strSQL
		
		rstEOYValidation = New ADODB.Recordset
		
		blnSuccess = mobjTalmevikDA.TalmevikExecuteCommand(objADOCommand, rlngRecordsAffected, "")
		
		'Destroy the command object
		objADOCommand = Nothing
		rstEOYValidation = Nothing
		
		'Check to see that at least one row was updated. If not, the execution was not
		'successful
		If rlngRecordsAffected = 0 Then
			blnSuccess = False
		End If
		
		'Return the ADO command value
		TorteTecDeleteEOYValidation = blnSuccess
		
		Exit Function
		
ErrLabel: 
		'General error handler...just raise the error back to the caller
		With Err 
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsQTACBL.TorteTecDeleteEOYValidation"
			End If
			.Raise(.Number, .Source, .Description)
		End With
		
	End Function
	
	''' <summary>
	''' Moves every company in the comma-separated key list to section vlngSection. Returns False
	''' when no row was changed.
	''' </summary>
	Public Function TorteTecUpdateCompanySection(ByVal strCompanyPK As String, ByVal vlngSection As Integer, ByRef rlngRecordsAffected As Integer) As Boolean
		
		'**************************************************
		'Purpose: Update rows in tblCompany
		'Inputs: ByVal strCompanyPK As String
		'        ByVal vlngSection As Integer
		'        ByRef rlngRecordsAffected As Integer
		'Date      By      Reason
		
		'**************************************************
		
		On Error GoTo ErrLabel
		
		Dim objADOCommand As ADODB.Command
		Dim blnSuccess As Boolean
		Dim rsCompany As ADODB.Recordset
		Dim strSQL As String
		Dim strcomapnypk As String = ""
		Dim lngcmppk As Integer
		Const strProcName As String = "TorteTecUpdateCompanySection"
		
		'Create a new ADO command
		objADOCommand = New ADODB.Command
		objADOCommand.CommandTimeout = TimeDelay
		
		'Set the command object's Active Connection property to be the Connection object
		With objADOCommand
			.ActiveConnection = mcnnTorteTec
			.CommandType = ADODB.CommandTypeEnum.adCmdText
		End With
		
		strSQL = "UPDATE tblCompany SET tblCompany.lngFKSection = " & CStr(vlngSection)
		
		' strCompanyPK changes only through GetNextStr, so each call must shorten it or this loop
		' never ends.
		Do While Len(strCompanyPK) <> 0
			lngcmppk = GetNextStr(strCompanyPK, ",")
			' Each piece passes through the Integer lngcmppk, so the IN list is rebuilt from
			' numbers. For example, "12,7" becomes "12,7," here.
			strcomapnypk = strcomapnypk & lngcmppk & ","
		Loop 
		
		If Len(strcomapnypk) > 0 Then
			' Drops the trailing comma, so "12,7," becomes "12,7".
			strcomapnypk = VB.Left(strcomapnypk, Len(strcomapnypk) - 1)
		End If
		
		strSQL = strSQL & " WHERE tblCompany.lngPKCompany IN (" & strcomapnypk & ")"
		
		objADOCommand.CommandText = strSQL
		
		rsCompany = New ADODB.Recordset
		
		blnSuccess = mobjTalmevikDA.TalmevikExecuteCommand(objADOCommand, rlngRecordsAffected, "")
		
		'Destroy the command object
		objADOCommand = Nothing
		rsCompany = Nothing
		
		'Check to see that at least one row was updated. If not, the execution was not
		'successful
		If rlngRecordsAffected = 0 Then
			blnSuccess = False
		End If
		
		'Return the ADO command value
		TorteTecUpdateCompanySection = blnSuccess
		
		Exit Function
		
ErrLabel: 
		'General error handler...just raise the error back to the caller
		With Err 
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsQTACBL.TorteTecUpdateCompanySection"
			End If
			.Raise(.Number, .Source, .Description)
		End With
		
	End Function
	
	''' <summary>
	''' Sets lngEmploymentAllowance to 1 for the open companies of one section that still have 0. A
	''' second run changes nothing and returns False, so False can also mean there was nothing left
	''' to change.
	''' </summary>
	Public Function TorteTecUpdateCompanyEmployeementAllowance(ByVal vlngFKSection As Integer, ByRef rlngRecordsAffected As Integer) As Boolean
		
		'**************************************************
		'Purpose: Update all companies of a section that are not closed and have
		'         Employment Allowance false, to have Employment Allowance true
		'Inputs: vlngFKSection As Integer
		'Date      By      Reason
		'**************************************************
		
		On Error GoTo ErrLabel
		
		Dim objADOCommand As ADODB.Command
		Dim blnSuccess As Boolean
		Dim rsCompany As ADODB.Recordset
		Dim strSQL As String
		
		Const strProcName As String = "TorteTecUpdateCompanyEmployeementAllowance"
		
		'Create a new ADO command
		objADOCommand = New ADODB.Command
		objADOCommand.CommandTimeout = TimeDelay
		
		'Set the command object's Active Connection property to be the Connection object
		With objADOCommand
			.ActiveConnection = mcnnTorteTec
			.CommandType = ADODB.CommandTypeEnum.adCmdText
		End With
		
		strSQL = "UPDATE tblCompany SET tblCompany.lngEmploymentAllowance = 1 "
		
		strSQL = strSQL & "  WHERE tblCompany.lngFKSection = " & CStr(vlngFKSection) & " and tblCompany.blnClosed = 0 " & " and tblCompany.lngEmploymentAllowance = 0 "
		
		objADOCommand.CommandText = strSQL
		
		rsCompany = New ADODB.Recordset
		
		blnSuccess = mobjTalmevikDA.TalmevikExecuteCommand(objADOCommand, rlngRecordsAffected, "")
		
		'Destroy the command object
		objADOCommand = Nothing
		rsCompany = Nothing
		
		'Check to see that at least one row was updated. If not, the execution was not
		'successful
		If rlngRecordsAffected = 0 Then
			blnSuccess = False
		End If
		
		'Return the ADO command value
		TorteTecUpdateCompanyEmployeementAllowance = blnSuccess
		
		Exit Function
		
ErrLabel: 
		'General error handler...just raise the error back to the caller
		With Err 
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsQTACBL.TorteTecUpdateCompanyEmployeementAllowance"
			End If
			.Raise(.Number, .Source, .Description)
		End With
		
	End Function
	
	''' <summary>
	''' Same as TorteTecDeleteEntityByFK, but the column is "lng" plus vstrRelatedEntity with no "FK"
	''' inserted. For ("Pay", "FKCompany", 7), the text is "DELETE FROM tblPay WHERE
	''' tblPay.lngFKCompany = 7".
	''' </summary>
	Public Function TorteTecDeleteEntityBylng(ByVal vstrEntityToDelete As String, ByVal vstrRelatedEntity As String, ByRef vlngRelatedEntity As Integer) As Integer
		'**************************************************
		'Purpose: Deletes all rows from a specified table (vstrEntityToDelete) based
		'         on the Company Key that is being passed in
		'Inputs:  vstrEntityToDelete - the name of the entity to be deleted
		'         vstrRelatedEntity - the name of the parent entity associated with
		'                             the entity to be deleted
		'         vlngRelatedEntity - the key value of the parent entity
		'Returns: -1 if successful, 0 otherwise

		'Date      By      Reason

		'**************************************************

		On Error GoTo ErrLabel

		Dim blnSuccess As Boolean
		Dim objCmd As ADODB.Command
		Dim lngRecsAffected As Integer
		Dim strSQL As String

		Const strProcName As String = "TorteTecDeleteEntityBylng"

		blnSuccess = False
		objCmd = New ADODB.Command
		objCmd.CommandTimeout = TimeDelay

		'Set the command object's Active Connection property to be the Connection object
		With objCmd
			.ActiveConnection = mcnnTorteTec
			.CommandType = ADODB.CommandTypeEnum.adCmdText
			'Build the desired DELETE FROM...WHERE statement
			strSQL = "DELETE FROM tbl" & vstrEntityToDelete & _
			" WHERE tbl" & vstrEntityToDelete & ".lng" & vstrRelatedEntity & _
			" = " & vlngRelatedEntity

			.CommandText = strSQL
		End With

		'Execute the command against the database
		blnSuccess = mobjTalmevikDA.TalmevikExecuteCommand(objCmd, lngRecsAffected, "")

		'Destroy the command object
		objCmd = Nothing

		'Check to see that at least one row was deleted. If not, the execution was not
		'successful
		If (lngRecsAffected < 1) Then
			blnSuccess = False
		End If

		'Return the ADO command value
		TorteTecDeleteEntityBylng = CInt(blnSuccess)

		Exit Function

ErrLabel:
		'General error handler...just raise the error back to the caller
		With Err 
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsQTACBL.TorteTecDeleteEntityBylng"
			End If
			.Raise(.Number, .Source, .Description)
		End With

	End Function
	
	''' <summary>
	''' Loads every row of tbl&lt;entity type&gt;, optionally sorted, into rcolEntities through
	''' ReturnCollectionOfEntities. vlngFields plays no part in the query.
	''' </summary>
	Public Function TorteTecSelectEntities(ByVal vstrEntityType As String, ByVal vlngFields As TorteTecFieldSelectionEnum, ByRef rcolEntities As Object, Optional ByVal vcolOrderPropertyNames As Collection = Nothing, Optional ByVal lngSortOrder As TorteTecSortOrderEnum = clsQTACBL.TorteTecSortOrderEnum.qgAscending) As Boolean
		
		'**************************************************
		'Purpose: Returns a collection of entity objects based on search criteria
		'Inputs:  vstrEntityType - the data entity being retrieved
		'         vlngFields - an enumeration representing whether all the fields,
		'                      or just the entity RecID should be returned
		'         rcolEntities - the collection returned from this function
		'Returns: True if successful, false otherwise
		'Modification history:
		
		'Date      By      Reason
		'**************************************************
		
		On Error GoTo ErrLabel
		
		Dim objADOCommand As ADODB.Command
		Dim lngCount As Integer
		Dim blnSuccess As Boolean
		Dim rstEntities As ADODB.Recordset
		Dim strSQL As String
		Dim strOrderBy As String = ""
		Dim strName As String = ""
		
		Const strProcName As String = "TorteTecSelectEntities"
		
		'Create a new ADO command
		objADOCommand = New ADODB.Command
		objADOCommand.CommandTimeout = TimeDelay
		
		'Set the command object's Active Connection property to be the Connection object
		With objADOCommand
			.ActiveConnection = mcnnTorteTec
			.CommandType = ADODB.CommandTypeEnum.adCmdText
		End With
		
		'Build the desired SELECT statement
		strSQL = "SELECT * FROM tbl" & vstrEntityType
		
		'If a collection of order by properties is specified, then modify
		'the SELECT statement to include an ORDER BY command
		If Not vcolOrderPropertyNames Is Nothing Then
			If vcolOrderPropertyNames.Count > 0 Then
				For lngCount = 1 To vcolOrderPropertyNames.Count
					strOrderBy = strOrderBy & vcolOrderPropertyNames.Item(lngCount) & ", "
				Next lngCount
				'Strip off the trailing comma
				strOrderBy = Mid(strOrderBy, 1, Len(strOrderBy) - 2)
				'Concatenate the orderby column names to the SQL SELECT statement
				strSQL = strSQL & " ORDER BY " & strOrderBy
				If lngSortOrder = TorteTecSortOrderEnum.qgAscending Then
					strSQL = strSQL & " ASC"
				Else
					strSQL = strSQL & " DESC"
				End If
			End If
		End If
		
		'Set the command text for the new Select Sql comand
		objADOCommand.CommandText = strSQL
		
		'Create the new Connection object's ADO Recordset
		rstEntities = New ADODB.Recordset
		' Set before the recordset is opened, because ADO allows LockType to change only while a
		' recordset is closed.
		rstEntities.LockType = LockTypeEnum.adLockReadOnly
		
		blnSuccess = mobjTalmevikDA.TalmevikGetRecordset(objADOCommand, rstEntities, 1)
		
		'Destroy the command object
		objADOCommand = Nothing
		
		' rcolEntities is filled only after a successful fetch. Otherwise it is left as the caller
		' passed it.
		If blnSuccess Then
			'Return the selected entities to the caller
			blnSuccess = ReturnCollectionOfEntities(vstrEntityType, rstEntities, rcolEntities)
		End If
		
		rstEntities = Nothing
		
		TorteTecSelectEntities = blnSuccess
		
		Exit Function
		
ErrLabel: 
		'General error handler...just raise the error back to the caller
		With Err 
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsQTACBL.TorteTecSelectEntities"
			End If
			.Raise(.Number, .Source, .Description)
		End With
		
	End Function
End Class
