' Confirms and carries out deletion of the current employee. The OK button deletes only when
' CONFIRM has been typed, then records a portal sync entry, decrements the global employee count
' and writes an audit record. Cancel and a wrong confirmation both show the same cancellation
' message and close the form.
Imports DORVAVO

Friend Class frmEmployeeDelete
	
	Inherits System.Windows.Forms.Form
	
	Private Const mstr_MODULE_NAME As String = "frmEmployeeDelete"
	Private Const mstr_DELETE_CANCEL_MESSAGE As String = "Employee deletion cancelled  by user request"
	
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		
		Dim blnRtn As Boolean
		Dim objClsTempSync As New BRASAVEL.clsTempSync
		On Error GoTo PROC_ERR
		
		' UCase makes the check ignore letter case, so "confirm" is accepted; any other text
		' cancels.
		If UCase(txtConfirm.Text) = "CONFIRM" Then
			blnRtn = gobjVELRERIX.TorteTecDeleteEntity("Employee", gobjGlobalData.CurrentEmployee)
			
			' The sync entry is written only after a successful delete, and a failed sync turns
			' the outcome into the failure warning.
			If blnRtn = True Then
				' Synchronize to temp table for e&d Portal sync
				If Not (objClsTempSync.SaveTempSyncDeleteForEntity("Employee", CInt(gobjGlobalData.CurrentEmployee.PKEmployee), gobjGlobalData.CurrentEmployee.WPKEmployee, gobjGlobalData.CurrentEmployee.enmPortalRowStatus, gobjGlobalData.CurrentCompany.WPKCompany)) Then blnRtn = False
			End If
			
			If blnRtn = False Then
				Call DisplayWarningMessage("Employee deletion failed")
			Else
				' The in-memory count changes only on success; the audit text names the employee's
				' forenames and surname.
				gobjGlobalData.EmployeeCount = gobjGlobalData.EmployeeCount - 1
				blnRtn = InsertAuditRecord(CInt(gobjGlobalData.CurrentCompany.PKCompany), CInt(gobjGlobalData.CurrentEmployee.PKEmployee), "*** - Employee: " & gobjGlobalData.CurrentEmployee.Forenames & " " & gobjGlobalData.CurrentEmployee.Surname & " - Deleted ***", "", "", gobjGlobalData.CurrentUser.UserName, False)
			End If
		Else
			Call DisplayInformationMessage(mstr_DELETE_CANCEL_MESSAGE)
		End If
		
		Me.Close()
		Exit Sub
' On error the form stays open. Errors whose source is the application name get this routine's
' name as their source before being shown.
PROC_ERR: 
		If Err.Source = "NORSAVEL" Then 'Error belongs to our application
			Err.Source = "frmEmployeeDelete.cmdOK_Click"
		End If
		Call DisplayErrorMessage(Err)
	End Sub
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		On Error GoTo PROC_ERR
		
		Call DisplayInformationMessage(mstr_DELETE_CANCEL_MESSAGE)
		
		Me.Close()
		
		Exit Sub
PROC_ERR: 
		If Err.Source = "NORSAVEL" Then 'Error belongs to our application
			Err.Source = "frmEmployeeDelete.cmdCancel_Click"
		End If
		Call DisplayErrorMessage(Err)
	End Sub
	
	Private Sub frmEmployeeDelete_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		If e.KeyCode = System.Windows.Forms.Keys.F1 Then
			Call ShowHelp(Me)
		End If
	End Sub
	
End Class
