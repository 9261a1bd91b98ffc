''' <summary>
''' Presents a checked list of eight fixed absence categories and a select-all box so the user can
''' choose which categories a report covers. On load the list is filled with every item ticked and
''' then disabled, and ticking or clearing select-all ticks or clears every item and disables or
''' enables the list to match. OK first requires at least one ticked item, then writes one
''' True/False flag per category onto the shared gObjReportValues object and closes the form. Event
''' handlers tag errors with this form's name and display them; the helper functions tag them and
''' raise them again to their caller.
''' </summary>
Friend Class frmAbsenceTypeReport
	Inherits System.Windows.Forms.Form
	
	'Purpose : Allows the user to Select the Report Range
	
	'----------------------------------------------------------------------------------------------------------------------------
	
	Private Const mstr_MODULE_NAME As String = "frmAbsenceTypeReport"
	Private Const mbln_DEBUG_MODE As Boolean = False
	''' <summary>
	''' Backs Populated, which is False while the code rewrites the list's ticks and True once it
	''' has finished.
	''' </summary>
	Private mblnPopulated As Boolean
	'-----------------------------------------------------------------------------------------------------------------------------
	
	Public Property Populated() As Boolean
		Get
			Populated = mblnPopulated
		End Get
		Set(ByVal Value As Boolean)
			mblnPopulated = Value
		End Set
	End Property
	
	''' <summary>
	''' Setting the ticks here does not depend on the list being enabled, so select-all can still
	''' drive a disabled list.
	''' </summary>
	Private Sub chkSelectAll_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSelectAll.CheckStateChanged
		
		' DESCRIPTION:  Deals with Ticking and Clearing the Tickbox in the listbox
		
		'--------------------------------------------------------------
		
		Dim lngIndex As Integer
		Dim blnTicked As Boolean
		
On Error GoTo Err_Handler
		
		' Populated is set to False before the ticks are changed and back to True only on success;
		' if an error jumps to the handler, it stays False.
		Populated = False
		
		If chkSelectAll.CheckState = System.Windows.Forms.CheckState.Checked Then
			blnTicked = True
			With lstAbsence
				For lngIndex = 0 To .Items.Count - 1
					.SetItemChecked(lngIndex, blnTicked)
				Next 
				' The selection is reset only when items exist, because index 0 is not valid on an
				' empty list.
				If .Items.Count > 0 Then
					.SelectedIndex = 0
				End If
			End With 
			' While select-all is ticked, the list is locked so individual items cannot be
			' changed; clearing select-all unticks every item and unlocks the list for the user's
			' own choice.
			lstAbsence.Enabled = False
		Else
			blnTicked = False
			With lstAbsence
				For lngIndex = 0 To .Items.Count - 1
					.SetItemChecked(lngIndex, blnTicked)
				Next 
				If .Items.Count > 0 Then
					.SelectedIndex = 0
				End If
			End With 
			lstAbsence.Enabled = True
		End If
		
		Populated = True
		
		Exit Sub
Err_Handler: 
		
		'----------------
		'   ERROR TRAP
		'----------------
		With Err
			' The Source is tagged with this routine's name only when it still holds the project's
			' own name, compared case-insensitively, so a more specific source set deeper in the
			' call stays as it is.
			If UCase(.Source) = "NORSAVEL" Then
				.Source = mstr_MODULE_NAME & ".chkSelectAll_Click"
			End If
		End With 
		
		Call DisplayErrorMessage(Err)
		
	End Sub
	
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		
		' Nothing is saved and the form stays open when no item is ticked; the validation message
		' has already been shown by then.
		If CheckforSelectedItems() Then
			Call ModificationSave()
			Me.Close()
		End If
		
	End Sub
	
	Private Sub frmAbsenceTypeReport_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		
		' DESCRIPTION:  allows the user to press the F1 key to show the help screen
		
		If e.KeyCode = System.Windows.Forms.Keys.F1 Then
			ShowHelp(Me)
		End If
		
	End Sub
	
	''' <summary>
	''' Initialise raises its errors again, so any failure while filling the list is reported by
	''' this handler.
	''' </summary>
	Private Sub frmAbsenceTypeReport_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		' DESCRIPTION:  Load Form of Type Employee Update
		
		'--------------------------------------------------------------
		
On Error GoTo Err_Handler
		
		Initialise()
		
		Exit Sub
Err_Handler: 
		
		'----------------
		'   ERROR TRAP
		'----------------
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = mstr_MODULE_NAME & ".Form_Load"
			End If
		End With 
		
		Call DisplayErrorMessage(Err)
		
	End Sub
	
	Private Function Initialise() As Boolean
		
		' DESCRIPTION:  Called from the Form Load Process
		
		'--------------------------------------------------------------
		
On Error GoTo Err_Handler
		
		Call DisplayFormIcon(Me)
		
		Populated = False
		
		Call PopulateAbsenceListBox()
		' The list starts disabled to match an all-ticked state.
		lstAbsence.Enabled = False
		
		Populated = True
		
		Exit Function
Err_Handler: 
		
		'----------------
		'   ERROR TRAP
		'----------------
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = mstr_MODULE_NAME & ".Initialise"
			End If
			' The error is raised again rather than shown, so the caller (the Load handler)
			' displays it.
			.Raise(Err.Number, .Source, Err.Description)
		End With 
		
	End Function
	
	Private Function PopulateAbsenceListBox() As Boolean
		
		' DESCRIPTION:  Populates the Absence Listbox
		' This routine is called from the Initialise Function
		
		'--------------------------------------------------------------
		
On Error GoTo Err_Handler
		
		Dim i As Integer
		
		With lstAbsence
			
			.Items.Clear()
			' ModificationSave matches these exact texts to pick a flag, so renaming an item here
			' means its flag is no longer set.
			.Items.Add("Authorised")
			.Items.Add("Unauthorised")
			.Items.Add("Sick Leave")
			.Items.Add("Adoption Leave")
			.Items.Add("Maternity Leave")
			.Items.Add("Paternity Leave")
			.Items.Add("Shared Parental Leave")
			.Items.Add("Holiday")
			.SelectedIndex = 0
			
			'default as being ticked
			For i = 0 To .Items.Count - 1
				' Every category starts ticked, so OK passes validation with no changes and saves
				' all eight flags as True.
				.SetItemChecked(i, True)
			Next 
			
		End With 
		
		Exit Function
Err_Handler: 
		
		'----------------
		'   ERROR TRAP
		'----------------
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = mstr_MODULE_NAME & ".PopulateAbsenceListBox"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With 
		
	End Function
	
	''' <summary>
	''' Copies the user's choices onto the shared gObjReportValues object. It has no error trap, so
	''' failures go to the caller's handler, and it always returns True.
	''' </summary>
	Private Function ModificationSave() As Boolean
		'--------------------------------------------------------------
		Dim i As Integer
		Dim blnTicked As Boolean
		Dim objReportValues As clsReportValues
		Dim strTemp As String
		
		' With select-all ticked, all eight flags are set True directly, without reading the list.
		If chkSelectAll.CheckState = System.Windows.Forms.CheckState.Checked Then
			objReportValues = gObjReportValues
			'    set all Variables true
			With objReportValues
				.AbsenceAdoption = True
				.AbsenceAuthorised = True
				.AbsenceHoliday = True
				.AbsenceMaternity = True
				.AbsencePaternity = True
				.AbsenceSharedParentalLeave = True
				.AbsenceSick = True
				.AbsenceUnauthorised = True
			End With 
			objReportValues = Nothing
			ModificationSave = True
			Exit Function
			
		End If
		
		With lstAbsence
			For i = 0 To .Items.Count - 1
				
				' Each item is matched by its text, not its position, so reordering the items is
				' harmless. A text outside the eight leaves every flag unchanged, and a category
				' with no item keeps its earlier value.
				strTemp = GetItemStringNET(lstAbsence, i)
				
				' Example: with only "Holiday" ticked, AbsenceHoliday becomes True and the other
				' seven flags become False.
				If strTemp = "Authorised" Then
					
					blnTicked = .GetItemChecked(i)
					If blnTicked Then
						gObjReportValues.AbsenceAuthorised = True
					Else
						gObjReportValues.AbsenceAuthorised = False
					End If
					
				ElseIf strTemp = "Unauthorised" Then 
					
					blnTicked = .GetItemChecked(i)
					If blnTicked Then
						gObjReportValues.AbsenceUnauthorised = True
					Else
						gObjReportValues.AbsenceUnauthorised = False
					End If
					
				ElseIf strTemp = "Sick Leave" Then 
					
					blnTicked = .GetItemChecked(i)
					If blnTicked Then
						gObjReportValues.AbsenceSick = True
					Else
						gObjReportValues.AbsenceSick = False
					End If
					
				ElseIf strTemp = "Adoption Leave" Then 
					
					blnTicked = .GetItemChecked(i)
					If blnTicked Then
						gObjReportValues.AbsenceAdoption = True
					Else
						gObjReportValues.AbsenceAdoption = False
					End If
					
				ElseIf strTemp = "Maternity Leave" Then 
					
					blnTicked = .GetItemChecked(i)
					If blnTicked Then
						gObjReportValues.AbsenceMaternity = True
					Else
						gObjReportValues.AbsenceMaternity = False
					End If
					
				ElseIf strTemp = "Paternity Leave" Then 
					
					blnTicked = .GetItemChecked(i)
					If blnTicked Then
						gObjReportValues.AbsencePaternity = True
					Else
						gObjReportValues.AbsencePaternity = False
					End If
					
				ElseIf strTemp = "Shared Parental Leave" Then 
					
					blnTicked = .GetItemChecked(i)
					If blnTicked Then
						gObjReportValues.AbsenceSharedParentalLeave = True
					Else
						gObjReportValues.AbsenceSharedParentalLeave = False
					End If
					
				ElseIf strTemp = "Holiday" Then 
					
					blnTicked = .GetItemChecked(i)
					If blnTicked Then
						gObjReportValues.AbsenceHoliday = True
					Else
						gObjReportValues.AbsenceHoliday = False
					End If
					
				End If
			Next i
		End With 
		
		ModificationSave = True
		
	End Function
	
	''' <summary>
	''' It does not stop at the first ticked item. With eight items and only the last one ticked,
	''' the result is still True; with none ticked, it shows the message and returns False.
	''' </summary>
	Public Function CheckforSelectedItems() As Boolean
		' DESCRIPTION:  Checks the list box to ensure that something has been selected
		'--------------------------------------------------------------
		Dim intCounter As Integer
		Dim strMessage As String
		
		
On Error GoTo Err_Handler
		
		CheckforSelectedItems = False
		
		With lstAbsence
			For intCounter = 0 To .Items.Count - 1
				If .GetItemChecked(intCounter) Then
					CheckforSelectedItems = True
				End If
			Next intCounter
		End With 
		
		If Not (CheckforSelectedItems) Then
			'Message to the user
			strMessage = "You must select at least one item"
			Call DisplayValidationMessage(strMessage)
		End If
		
		Exit Function
		
Err_Handler: 
		
		'----------------
		'   ERROR TRAP
		'----------------
		With Err
			' Unlike the other handlers, this comparison uses the assembly name and is
			' case-sensitive.
			If .Source = My.Application.Info.AssemblyName Then
				.Source = mstr_MODULE_NAME & ".CheckforSelectedItems"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With 
		
	End Function
	
	
	Private Sub lstAbsence_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstAbsence.SelectedIndexChanged
		
	End Sub
End Class
