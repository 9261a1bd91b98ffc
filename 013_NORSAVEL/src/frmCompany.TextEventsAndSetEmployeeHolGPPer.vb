' Event handlers for the company form's text boxes. Most boxes follow one pattern: they select
' their text on entry, pass keystrokes through a ValidDigit, ValidAlpha or ValidAlphaNumeric
' filter, mark the form Dirty on change, and call ValidateControl when focus leaves, cancelling
' the move if it fails. The category length box also rewrites the selected entry in
' lstGLCodeFormat, and PadCompanyGLCode reads the "Company" entry of that list to zero-pad the
' company GL code. The holiday GP percentage box sets the shared HolGPPerChanged flag when its
' text changes, and its Validating handler reads that flag to offer a bulk update of matching
' employees through SetEmployeeHolGPPer. Most event handlers show errors with DisplayErrorMessage,
' while the helper methods and the holiday handlers re-raise errors to their caller.
Option Strict Off
Option Explicit On
Imports ADODB
Imports VELRERIX
Partial Friend Class frmCompany
	Inherits System.Windows.Forms.Form

	Private Sub txtAccountsRef5_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAccountsRef5.Enter
		SelectText(txtAccountsRef5, 0)
	End Sub

	''' <summary>
	''' Each KeyPress filter here works the same way: the ASCII code goes through a Valid* filter
	''' and is written back as the typed character. A result of 0 is treated as a rejected key, and
	''' setting Handled stops it reaching the box.
	''' </summary>
	Private Sub txtAccountsRef5_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtAccountsRef5.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		KeyAscii = ValidAlphaNumeric(KeyAscii, True, False)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

	''' <summary>
	''' Starting from the incoming Cancel keeps a cancel set by earlier code. ValidateControl is
	''' looked up by the control's name, and setting Cancel keeps focus in the box until its rule
	''' passes.
	''' </summary>
	Private Sub txtAccountsRef5_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtAccountsRef5.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		If Not (ValidateControl("txtAccountsRef5")) Then
			Cancel = True
		End If

		eventArgs.Cancel = Cancel
	End Sub

	Private Sub txtAutopayCustomerNumber_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAutopayCustomerNumber.TextChanged
		' Unlike txtClientNumber and txtDayNumber, there is no Populated guard here. Text set from
		' code therefore also marks the form dirty.
		Dirty = True
	End Sub

	Private Sub txtAutopayCustomerNumber_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAutopayCustomerNumber.Enter
		SelectText(txtAutopayCustomerNumber, 0)
	End Sub

	Private Sub txtAutopayCustomerNumber_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtAutopayCustomerNumber.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		KeyAscii = ValidAlphaNumeric(KeyAscii, True, False)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

	Private Sub txtAutopayReference_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAutopayReference.TextChanged
		Dirty = True
	End Sub

	Private Sub txtAutopayReference_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAutopayReference.Enter
		SelectText(txtAutopayReference, 0)
	End Sub

	Private Sub txtAutopayReference_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtAutopayReference.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		' This differs from the Autopay customer number filter only in the third argument passed
		' to ValidAlphaNumeric.
		KeyAscii = ValidAlphaNumeric(KeyAscii, True, True)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

	Private Sub txtBrowseInvoiceTemplate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBrowseInvoiceTemplate.Click
		' One handler serves the control array. Index 0 browses for the invoice template, 1 for
		' the invoice schedule template, and 2 for the invoice folder.
		Dim Index As Short = txtBrowseInvoiceTemplate.GetIndex(eventSender)
		Dim strFilter As String = ""
		Dim strExtension As String
		Dim strFileSpec As String
		Dim strFolderName As String
		Dim strFileName As String
		Dim dlg As System.Windows.Forms.OpenFileDialog

		strExtension = ""
		strFileSpec = ""
		strFileName = ""


		' Any error jumps to PROC_ERR, which shows a message and then leaves through PROC_EXIT
		' without touching the text boxes.
		On Error GoTo PROC_ERR


		dlg = dlgBrowseOpen
		' The dialog opens in the application directory by default. For indexes 0 and 1 it opens
		' at the folder and file already typed in the box, when there is one.
		strFolderName = My.Application.Info.DirectoryPath
		Select Case Index
			Case 0
				strFilter = "Excel Files (*.xls)"
				strExtension = ".xls"
				dlg.Title = "Select Excel Template"
				If txtInvoiceTemplate.Text = "" Then
					strFolderName = My.Application.Info.DirectoryPath
					strFileName = ""
				Else
					strFolderName = GetPathFromFileSpec(txtInvoiceTemplate.Text)
					strFileName = GetFileNameFromFileSpec(txtInvoiceTemplate.Text)
				End If

			Case 1
				strFilter = "Excel Files (*.xls)"
				strExtension = ".xls"
				dlg.Title = "Select Excel Template"
				If txtInvoiceScheduleTemplate.Text = "" Then
					strFolderName = My.Application.Info.DirectoryPath
					strFileName = ""
				Else
					strFolderName = GetPathFromFileSpec(txtInvoiceScheduleTemplate.Text)
					strFileName = GetFileNameFromFileSpec(txtInvoiceScheduleTemplate.Text)
				End If
			' No folder dialog is used here. The user picks any file, and FileName starts as the
			' placeholder "Select Folder" so the code can tell afterwards whether a file was
			' chosen.
			Case 2
				strFilter = "All files (*.*)|*.*"
				strExtension = ".xls"
				dlg.Title = "Select Invoice Folder"
				strFileName = "Select Folder"


		End Select

		dlg.InitialDirectory = strFolderName
		dlg.ShowReadOnly = False
		dlg.FileName = strFileName
		dlg.Filter = strFilter
		dlg.ShowDialog()
		' The dialog's FileName is copied straight into the text box that matches Index.
		Select Case Index
			Case 0
				txtInvoiceTemplate.Text = dlgBrowseOpen.FileName
			Case 1
				txtInvoiceScheduleTemplate.Text = dlgBrowseOpen.FileName
			Case 2
				' While FileName still equals the placeholder, txtInvoiceFolder is left unchanged.
				If dlgBrowseOpen.FileName <> "Select Folder" Then
					' Cuts the part that GetFileNameFromFileSpec returns off the end of the full
					' path and upper-cases the rest. For example, if it gives "a.xls" for
					' "C:\Inv\a.xls", the box gets "C:\INV\".
					strFileSpec = UCase(LeftString(dlgBrowseOpen.FileName, Len(dlgBrowseOpen.FileName) - Len(GetFileNameFromFileSpec(dlgBrowseOpen.FileName))))
					txtInvoiceFolder.Text = strFileSpec
				End If

		End Select

PROC_EXIT:
		dlg = Nothing
		Exit Sub

PROC_ERR:
		With Err()
			' Only errors whose Source is NORSAVEL, in any case, are relabelled with a procedure
			' name. Errors raised by other components keep their own source.
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmCompany.cmdLogoBrowse_Click"
			End If
			DisplayErrorMessage(Err())
		End With
		GoTo PROC_EXIT
	End Sub

	Private Sub txtCategoryLength_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCategoryLength.TextChanged
		' The list entry is rewritten on every keystroke, so lstGLCodeFormat follows the box while
		' the user types, even before the box is validated.
		UpdateGLCodeFormatLength()
		Dirty = True
	End Sub

	Private Sub txtCategoryLength_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCategoryLength.Enter
		SelectText(txtCategoryLength, 0)
	End Sub

	Private Sub txtCategoryLength_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtCategoryLength.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		On Error GoTo PROC_ERR


		' Once validation passes, the list entry is refreshed again. When txtCategory trimmed
		' reads "Company", the company GL code box is limited to that many characters: a length of
		' "6" gives MaxLength 6. If the text cannot be converted by CInt, the error goes to
		' PROC_ERR and is displayed, and Cancel keeps its incoming value.
		If Not ValidateControl("txtCategoryLength") Then
			Cancel = True
		Else
			UpdateGLCodeFormatLength()
			If txtCategoryLength.Text <> "" Then
				If Trim(txtCategory.Text) = "Company" Then
					txtCompanyGLCode.MaxLength = CInt(txtCategoryLength.Text)
				End If
			End If

		End If


PROC_EXIT:
		eventArgs.Cancel = Cancel
		Exit Sub

PROC_ERR:
		With Err()
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmCompany.txtCategoryLength_Validate"
			End If
			DisplayErrorMessage(Err())
		End With
		GoTo PROC_EXIT
	End Sub

	''' <summary>
	''' Rebuilds the selected format entry as its 11-character label, a tab, then the category
	''' length. Errors are re-raised to the caller rather than displayed.
	''' </summary>
	Public Function UpdateGLCodeFormatLength() As Boolean
		Dim strText As String
		On Error GoTo PROC_ERR
		' With nothing selected (SelectedIndex -1), the list is left as it is and the function
		' still returns True.
		If lstGLCodeFormat.SelectedIndex >= 0 Then
			strText = GetItemStringNET((CType(lstGLCodeFormat, Object)), (CType(lstGLCodeFormat, Object)).SelectedIndex)
			' The first 11 characters hold the padded label, and everything after the tab is
			' replaced. For example, "Company    " & vbTab & "4" with txtCategoryLength "6"
			' becomes "Company    " & vbTab & "6".
			strText = LeftString(strText, 11) & vbTab & txtCategoryLength.Text
			lstGLCodeFormat.Text = strText
			lstGLCodeFormat.Items(lstGLCodeFormat.SelectedIndex) = strText
		End If
		UpdateGLCodeFormatLength = True
PROC_EXIT:
		Exit Function

PROC_ERR:
		With Err()
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmCompany.UpdateGLCodeFormatLength"
			End If
			.Raise(.Number, .Source, .Description)
		End With
		GoTo PROC_EXIT
	End Function

	Private Sub txtClientNumber_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtClientNumber.TextChanged
		' Changes made before Populated is set do not mark the form dirty.
		If Me.Populated = True Then
			Me.Dirty = True
		End If
	End Sub

	Private Sub txtClientNumber_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtClientNumber.Enter
		SelectText(txtClientNumber, 0)
	End Sub

	Private Sub txtClientNumber_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtClientNumber.KeyPress
		' No filter is applied to this box. Every key is passed through unchanged except character
		' 0.
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

	Private Sub txtCompanyAddress_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCompanyAddress.TextChanged
		Dim Index As Short = txtCompanyAddress.GetIndex(eventSender)
		Dirty = True
	End Sub

	Private Sub txtCompanyAddress_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCompanyAddress.Enter
		Dim Index As Short = txtCompanyAddress.GetIndex(eventSender)
		' GetIndex picks the array member that raised the event, so the text is selected in that
		' address line only.
		SelectText(txtCompanyAddress(Index), 0)
	End Sub

	Private Sub txtCompanyAddress_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtCompanyAddress.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim Index As Short = txtCompanyAddress.GetIndex(eventSender)

		' The rule is looked up by the array's name, not by Index, so every address line is
		' checked against the same rule.
		If Not (ValidateControl("txtCompanyAddress")) Then
			Cancel = True
		End If

		eventArgs.Cancel = Cancel
	End Sub

	Private Sub txtCompanyGLCode_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCompanyGLCode.TextChanged
		Dirty = True
	End Sub

	Private Sub txtCompanyGLCode_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCompanyGLCode.Enter
		SelectText(txtCompanyGLCode, 0)
	End Sub

	Private Sub txtCompanyGLCode_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtCompanyGLCode.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		KeyAscii = ValidDigit(KeyAscii, False, False)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

	''' <summary>
	''' This handler never cancels. It only pads the code, using the format that PadCompanyGLCode
	''' finds.
	''' </summary>
	Private Sub txtCompanyGLCode_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtCompanyGLCode.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		PadCompanyGLCode()
		eventArgs.Cancel = Cancel
	End Sub

	''' <summary>
	''' Left-pads txtCompanyGLCode with zeros to the length stored after the tab in the "Company"
	''' entry of lstGLCodeFormat. Only the first matching entry is used, and an empty box is left
	''' alone.
	''' </summary>
	Public Sub PadCompanyGLCode()
		Dim lngLength As Integer
		On Error GoTo PROC_ERR
		Dim i As Integer, intPos As Integer
		Dim strLine As String, strBankCode As String
		If Me.txtCompanyGLCode.Text <> "" Then
			For i = 0 To lstGLCodeFormat.Items.Count - 1
				strLine = GetItemStringNET((CType(lstGLCodeFormat, Object)), i)
				' This matches the 11-character label layout that UpdateGLCodeFormatLength writes:
				' "Company" followed by four spaces.
				If LeftString(strLine, 11) = "Company    " Then
					intPos = InStr(1, strLine, vbTab)
					If intPos > 0 Then
						' If the text after the tab is not numeric, CInt raises an error, and the
						' handler re-raises it to the caller.
						lngLength = CInt(Mid(strLine, intPos + 1))
					End If
					' Prefixes lngLength zeros and keeps the rightmost lngLength characters. With
					' a length of 4, "12" becomes "0012", and "123456" becomes "3456".
					strBankCode = RightString(New String("0", lngLength) & Me.txtCompanyGLCode.Text, lngLength)
					Me.txtCompanyGLCode.Text = strBankCode
					Exit For
				End If
			Next i
		End If


PROC_EXIT:
		Exit Sub

PROC_ERR:
		With Err()
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmCompany.PopulateBankAccountControls"
			End If
			.Raise(.Number, .Source, .Description)
		End With
		GoTo PROC_EXIT
	End Sub

	Private Sub txtCompanyName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCompanyName.TextChanged
		Dirty = True
	End Sub

	Private Sub txtCompanyName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCompanyName.Enter
		SelectText(txtCompanyName, 0)
	End Sub

	Private Sub txtCompanyName_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtCompanyName.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		' The name is checked only when the form is dirty and mrstCompanys has rows. An unchanged
		' name, or an empty recordset, is accepted without checking.
		If Dirty Then
			If mrstCompanys.RecordCount > 0 Then
				If Not (ValidateControl("txtCompanyName")) Then
					Cancel = True
				End If
			End If
		End If

		eventArgs.Cancel = Cancel
	End Sub

	Private Sub txtContractorUTR_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtContractorUTR.TextChanged
		Dirty = True
	End Sub

	Private Sub txtContractorUTR_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtContractorUTR.Enter
		SelectText(txtContractorUTR, 0)
	End Sub

	Private Sub txtContractorUTR_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtContractorUTR.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		KeyAscii = ValidDigit(KeyAscii, False, False)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

	Private Sub txtContractorUTR_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtContractorUTR.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		' An empty UTR is accepted. The KeyPress filter does not stop pasted text, so the value is
		' tested with IsNumericNet first, and then with CheckCharacter on its numeric value.
		' Either failure shows the same message and cancels.
		If txtContractorUTR.Text <> "" Then
			If IsNumericNet(txtContractorUTR.Text) Then
				If Not (CheckCharacter(CDbl(txtContractorUTR.Text))) Then
					DisplayValidationMessage("Invalid Company UTR.")
					Cancel = True
				End If
			Else
				DisplayValidationMessage("Invalid Company UTR.")
				Cancel = True
			End If
		End If

		eventArgs.Cancel = Cancel
	End Sub

	Private Sub txtCoRegNo_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCoRegNo.TextChanged
		Dirty = True
	End Sub

	Private Sub txtCoRegNo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCoRegNo.Enter
		SelectText(txtCoRegNo, 0)
	End Sub

	Private Sub txtDayNumber_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDayNumber.TextChanged
		' cmdMonths becomes available only for edits made after the form is populated.
		If Me.Populated = True Then
			Me.Dirty = True
			cmdMonths.Enabled = True
		End If
	End Sub

	Private Sub txtDayNumber_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDayNumber.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		KeyAscii = ValidDigit(KeyAscii, False, False)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

	Private Sub txtDayNumber_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtDayNumber.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		' Empty is accepted. Any day below 6, including 0, is rejected, and so is text that does not
		' start with a number, which Val reads as 0.
		If Len(txtDayNumber.Text) > 0 Then
			If Val(txtDayNumber.Text) < 6 Then
				DisplayValidationMessage("You can not Generate Months for days 1 to 5.")
				Cancel = True
			End If
		End If


		eventArgs.Cancel = Cancel
	End Sub

	''' <summary>
	''' Each forbidden character is checked on its own. A match shows its message and sets Handled,
	''' so the key is dropped. Chr(34) is the double quote.
	''' </summary>
	Private Sub txtEmail_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEmail.KeyPress
		Dim strMsg As String
		Dim blnIsNotValid As Boolean

		blnIsNotValid = txtEmail.Text.IndexOf("@") > 0 And e.KeyChar = "@"

		' Keep @ to occur only once in the string.
		If blnIsNotValid Then
			strMsg = "Only one @ may be entered."
			DisplayValidationMessage(strMsg)
			e.Handled = True
		End If

		blnIsNotValid = e.KeyChar = "^"
		If blnIsNotValid Then
			strMsg = "^ is an invalid character."
			DisplayValidationMessage(strMsg)
			e.Handled = True
		End If

		blnIsNotValid = e.KeyChar = "'"
		If blnIsNotValid Then
			strMsg = "' is an invalid character."
			DisplayValidationMessage(strMsg)
			e.Handled = True
		End If

		blnIsNotValid = e.KeyChar = "<"
		If blnIsNotValid Then
			strMsg = "< is an invalid character."
			DisplayValidationMessage(strMsg)
			e.Handled = True
		End If
		blnIsNotValid = e.KeyChar = ">"
		If blnIsNotValid Then
			strMsg = "> is an invalid character."
			DisplayValidationMessage(strMsg)
			e.Handled = True
		End If
		blnIsNotValid = e.KeyChar = Chr(34)
		If blnIsNotValid Then
			strMsg = "Invalid character entered."
			DisplayValidationMessage(strMsg)
			e.Handled = True
		End If
	End Sub

	Private Sub txtEmail_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEmail.TextChanged
		Dirty = True
	End Sub

	Private Sub txtEmail_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEmail.Enter
		SelectText(txtEmail, 0)
	End Sub

	Private Sub txtEmail_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtEmail.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		If Not (ValidateControl("txtEmail")) Then
			Cancel = True
		End If

		eventArgs.Cancel = Cancel
	End Sub

	Private Sub txtEmailAddress_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEmailAddress.TextChanged
		Dirty = True
	End Sub

	Private Sub txtEmailAddress_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEmailAddress.Enter
		SelectText(txtEmailAddress, 0)
	End Sub

	Private Sub txtEmailAddress_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtEmailAddress.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		If Not (ValidateControl("txtEmailAddress")) Then
			Cancel = True
		End If

		eventArgs.Cancel = Cancel
	End Sub

	Private Sub txtEmailPassword_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEmailPassword.TextChanged
		Dirty = True
	End Sub

	Private Sub txtEmailPassword_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEmailPassword.Enter
		SelectText(txtEmailPassword, 0)
	End Sub

	Private Sub txtFax_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFax.TextChanged
		Dirty = True
	End Sub

	Private Sub txtFax_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFax.Enter
		SelectText(txtFax, 0)
	End Sub

	Private Sub txtFax_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtFax.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		If Not (ValidateControl("txtFax")) Then
			Cancel = True
		End If


		eventArgs.Cancel = Cancel
	End Sub

	Private Sub txtFaxExtension_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFaxExtension.TextChanged
		Dirty = True
	End Sub

	Private Sub txtFaxExtension_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFaxExtension.Enter
		SelectText(txtFaxExtension, 0)
	End Sub

	Private Sub txtFaxExtension_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtFaxExtension.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		If Not (ValidateControl("txtFaxExtension")) Then
			Cancel = True
		End If


		eventArgs.Cancel = Cancel
	End Sub

	Private Sub txtForename_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtForename.TextChanged
		Dirty = True
	End Sub

	Private Sub txtForename_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtForename.Enter
		SelectText(txtForename, 0)
	End Sub

	Private Sub txtGPLimit_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtGPLimit.TextChanged
		Dirty = True
	End Sub

	Private Sub txtGPLimit_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtGPLimit.Enter
		SelectText(txtGPLimit, 0)
	End Sub

	Private Sub txtGPLimit_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtGPLimit.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		KeyAscii = ValidDigit(KeyAscii, False, True)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

	Private Sub txtGPLimit_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtGPLimit.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		' The value is formatted to 2 decimal places before ValidateControl runs, so the rule
		' checks the formatted text.
		FormatNumber_Renamed(Me.txtGPLimit, 2)

		If Not (ValidateControl("txtGPLimit")) Then
			Cancel = True
		End If


		eventArgs.Cancel = Cancel
	End Sub

	Private Sub txtHolidayGPPer_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHolidayGPPer.TextChanged
		' The flag and the holiday addition are touched only after Populated is set. This keeps
		' values loaded into the box from triggering them.
		On Error GoTo PROC_ERR
		If Populated Then
			Dirty = True
			If Len(txtHolidayGPPer.Text) > 0 Then
				' If CDbl cannot convert the text, it raises an error, which PROC_ERR re-raises to
				' the caller. An empty or zero value leaves HolGPPerChanged as it was.
				If CDbl(txtHolidayGPPer.Text) > 0 Then
					' Makes sure a holiday addition exists once a positive percentage is entered.
					' InsertHolidayAddition(False) runs only when CheckForHolidayAddition reports
					' none.
					If Not CheckForHolidayAddition() Then
						InsertHolidayAddition(False)
					End If
					' The Validating handler reads this flag to decide whether to offer the
					' employee update.
					HolGPPerChanged = True
				End If
			End If
		End If
PROC_EXIT:
		Exit Sub
PROC_ERR:
		With Err()
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmCompany.txtHolidayGPPer_Change"
			End If
			.Raise(.Number, .Source, .Description)
		End With
		GoTo PROC_EXIT
	End Sub

	Private Sub txtHolidayGPPer_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHolidayGPPer.Enter
		SelectText(txtHolidayGPPer, 0)
	End Sub

	Private Sub txtHolidayGPPer_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtHolidayGPPer.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		KeyAscii = ValidDigit(KeyAscii, False, True)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

	Private Sub txtHolidayGPPer_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtHolidayGPPer.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		On Error GoTo PROC_ERR
		' Formats and validates first, then offers the employee update when the flag is set.
		' SetEmployeeHolGPPer runs even if ValidateControl has just failed.
		FormatNumber_Renamed(Me.txtHolidayGPPer, 2)
		If Not (ValidateControl("txtHolidayGPPer")) Then
			Cancel = True
		End If
		If HolGPPerChanged Then
			SetEmployeeHolGPPer()
		End If

		' This jump skips the error block on the normal path, so the Cancel write-back at
		' PROC_EXIT still runs.
		GoTo PROC_EXIT

PROC_ERR:
		With Err()
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmCompany.txtHolidayGPPer_Validate"
			End If
			.Raise(.Number, .Source, .Description)
		End With
PROC_EXIT:
		eventArgs.Cancel = Cancel
	End Sub

	''' <summary>
	''' Asks the user, then copies the new percentage to every employee of the current company whose
	''' HolidayGPPer equals the company's stored HolidayGPPer. Employees with any other value are
	''' left alone.
	''' </summary>
	Private Function SetEmployeeHolGPPer() As Boolean
		Dim strMsg As String, intAnswer As Integer
		Dim objEmployees As clsEmployees, objEmployee As clsEmployee
		On Error GoTo PROC_ERR
		If Len(txtHolidayGPPer.Text) > 0 Then
			If CDbl(txtHolidayGPPer.Text) > 0 Then
				strMsg = "Do you want all employees with the old percentage to be changed to the new percentage. "
				' If the user answers No, no employee is loaded or changed.
				intAnswer = MsgBox((strMsg), CType(vbQuestion + vbYesNo, MsgBoxStyle), (gobjGlobalData.CurrentVariant.ApplicationTitle))
				If intAnswer = vbYes Then
					objEmployees = New clsEmployees
					' Loads the company's employees by the Company foreign key. If the select
					' returns False, the loop is skipped.
					If gobjVELRERIX.TorteTecSelectEntityByFK("Employee", "Company", gobjGlobalData.CurrentCompany.PKCompany, objEmployees, "") Then
						For Each objEmployee In objEmployees.CollectionObj
							' This is an exact Double comparison with
							' gobjGlobalData.CurrentCompany.HolidayGPPer, not with the text box.
							' Only employees still on that value are moved to the new one.
							If objEmployee.HolidayGPPer = gobjGlobalData.CurrentCompany.HolidayGPPer Then
								objEmployee.HolidayGPPer = CDbl(txtHolidayGPPer.Text)
								' Employees with Sent status are marked SendAndUpdate, and any
								' other status is left unchanged.
								If objEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
									objEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
								End If
								If objEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
									objEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
								End If
								' Each matching employee is saved with its own
								' TorteTecUpdateEntity call, inside the loop.
								SetEmployeeHolGPPer = gobjVELRERIX.TorteTecUpdateEntity("Employee", objEmployee)
							End If
						Next
					End If

				End If

			End If
		End If
		' Every path that reaches this line returns True, including a No answer and an empty or
		' zero box.
		SetEmployeeHolGPPer = True
PROC_EXIT:
		Exit Function

PROC_ERR:
		With Err()
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmCompany.SetEmployeeHolGPPer"
			End If
			.Raise(.Number, .Source, .Description)
		End With
		GoTo PROC_EXIT

	End Function

	Private Sub txtInvoiceDetailColumn_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInvoiceDetailColumn.TextChanged

		Dim Index As Short = txtInvoiceDetailColumn.GetIndex(eventSender)
		Dirty = True

	End Sub

	Private Sub txtInvoiceDetailColumn_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInvoiceDetailColumn.Enter
		Dim Index As Short = txtInvoiceDetailColumn.GetIndex(eventSender)

		' GetIndex picks the array member that raised the event, so the text is selected in that
		' column box only.
		SelectText(txtInvoiceDetailColumn(Index), 0)
	End Sub

	Private Sub txtInvoiceDetailColumn_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtInvoiceDetailColumn.KeyPress
		Dim Index As Short
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Index = txtInvoiceDetailColumn.GetIndex(eventSender)

		' These boxes use ValidAlpha, unlike the reference boxes above, which use
		' ValidAlphaNumeric.
		KeyAscii = ValidAlpha(KeyAscii, True, False)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If


	End Sub

	Private Sub txtInvoiceFolder_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInvoiceFolder.TextChanged
		' This box is filled both by typing and by browse index 2, and both routes mark the form
		' dirty.
		Dirty = True
	End Sub

	Private Sub txtInvoiceFolder_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInvoiceFolder.Enter
		SelectText(txtInvoiceFolder, 0)
	End Sub

	Private Sub txtInvoiceLayout_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInvoiceLayout.TextChanged
		Dim Index As Short = txtInvoiceLayout.GetIndex(eventSender)
		Dirty = True
	End Sub

	Private Sub txtInvoiceLayout_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInvoiceLayout.Enter
		Dim Index As Short = txtInvoiceLayout.GetIndex(eventSender)
		' GetIndex picks the layout box that raised the event, so only that member has its text
		' selected.
		SelectText(txtInvoiceLayout(Index), 0)
	End Sub

End Class
