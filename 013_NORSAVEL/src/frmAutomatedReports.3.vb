Option Strict Off
Option Explicit On

Imports QuantumGateway1718
Imports BRASAVEL
Imports DORVAVO
Imports VELRERIX
Imports GalneRen1718
Imports NORMEVEX
Imports TelreNia1718 'Ticket #21682
Imports NORSAVEL.BackupRestore
Imports NORSAVEL.modMessageBox

Partial Friend Class frmAutomatedReports
	Inherits System.Windows.Forms.Form

	Private Enum qgFormStateEnum
		qgFormStateDefault = 0
		qgFormStateModification = 1
	End Enum
	
	''' <summary>
	''' If the frequency is not found, or its name matches neither list below, rblnMonthly keeps the
	''' value the caller passed in and the function still returns True.
	''' </summary>
	Private Function ReturnPayFrequency(ByVal vlngFKLUPayFrequency As Integer, ByRef rblnMonthly As Boolean) As Boolean
		'================================================================================
		' Name			: ReturnPayFrequency
		' Inputs		: vlngFKLUPayFrequency,rblnMonthly
		' Outputs		: 
		' Returns		: 
		' Calls			: 
		' Description	: Is the pay frequency monthly?
		'================================================================================
		
		On Error GoTo PROC_ERR
		
		Dim objData As VELRERIX.clsLUPayFrequencys
		
		' Retrieve the entity from the database
		objData = New VELRERIX.clsLUPayFrequencys
		
		If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", vlngFKLUPayFrequency, objData) Then
			
			'Updated code below 25/04/2008 to have select case
			Select Case objData.Item(1).PayFrequency
				Case "Weekly", "2-weekly", "4-weekly"
					
					rblnMonthly = False
					
				Case "Monthly", "Quarterly", "Half-Yearly", "Annual"
					
					rblnMonthly = True
					
			End Select
			
		End If
		
		ReturnPayFrequency = True
		
		On Error GoTo 0
		Exit Function
		
PROC_ERR: 
		
		' Only errors raised in this assembly get this routine's name as their source, so errors
		' from other libraries keep their own source when re-raised.
		If Err.Source = My.Application.Info.AssemblyName Then
			Err.Source = "frmAutomatedReports.ReturnPayFrequency"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	Private Sub cmdExport_Click(ByVal sender As Object, ByVal e As System.EventArgs)
		'================================================================================
		' Name			: cmdExport_Click
		' Inputs		: 
		' Outputs		: 
		' Returns		: 
		' Calls			: 
		' Description	: To Export automated reports to pdf 
		'Title          : Ticket #14619
		'================================================================================

		Dim FolderForm As New frmSelectFolder 'Ap-Enhancement - 14163

		'Ap-Enhancement - Use the FolderForm for selecting the Folder.
		With FolderForm
			' Only a folder is picked here, so the file name input is disabled.
			.txtFileName.Enabled = False
			.lblFileName.Enabled = False
			' A missing or empty company folder falls back to the configured PDF payslip path as
			' the starting folder.
			If gobjGlobalData.CurrentCompany.AutoReportsFolder Is Nothing Or gobjGlobalData.CurrentCompany.AutoReportsFolder = "" Then
				gobjGlobalData.FilePath = gobjGlobalData.CurrentConfiguration.PDFPayslipFilePath
			Else
				gobjGlobalData.FilePath = gobjGlobalData.CurrentCompany.AutoReportsFolder
			End If

			With FolderForm
				.cmdOK.Enabled = True
				.Text = "Select Location of path to save exported pdf files."
				.ShowDialog()
			End With
			' On cancel nothing is exported and the company default folder stays as it was.
			If (FolderForm.CancelForm = False) Then

				' The picked folder becomes the company default, so the message below shows the
				' folder just used.
				If gobjGlobalData.FilePath <> gobjGlobalData.CurrentCompany.AutoReportsFolder Then
					gobjGlobalData.CurrentCompany.AutoReportsFolder = gobjGlobalData.FilePath
				End If

				FolderForm = Nothing
				PrintReports(True)
				MsgBox("Reports Exported to pdf in folder " & Trim(gobjGlobalData.CurrentCompany.AutoReportsFolder))
			End If
		End With
	End Sub
	Private Sub cmdPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
		'================================================================================
		' Name			: cmdPrint_Click
		' Inputs		: 
		' Outputs		: 
		' Returns		: 
		' Calls			: 
		' Description	: To print reports
		'================================================================================
		
		PrintReports(False)
		
	End Sub
	
	Private Sub chkAEOSummary_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs)
		Dirty = True
	End Sub
	
	Private Sub chkAutopayList_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs)
		Dirty = True
	End Sub


End Class
