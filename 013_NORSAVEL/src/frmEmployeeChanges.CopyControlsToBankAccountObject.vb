' Copies the form's bank details into a bank account object: the bank ID comes from the selected
' sort code item and the other fields from trimmed text boxes; any error is re-raised to the
' caller.
Option Strict Off
Option Explicit On
Imports BRASAVEL.clsGlobals

Partial Friend Class frmEmployeeChanges
	Inherits System.Windows.Forms.Form
	
	Private Function CopyControlsToBankAccountObject(ByRef robjBankAccount As VELRERIX.clsBankAccount) As Boolean
		
		On Error GoTo ErrorHandler
		
		Dim lItemData As DataItem
		
		'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
		' get bank sort code id
		'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        With robjBankAccount
            ' With no sort code selected, SelectedIndex is -1, so this throws and control jumps to
            ' ErrorHandler.
            lItemData = cboBankSortCode.Items.Item(cboBankSortCode.SelectedIndex)
            .FKLUBank = lItemData.ID
            .BankAccountNo = Trim(txtAccountNumber.Text)
            .BankAccountName = Trim(txtAccountName.Text)
            .BSocRollNo = Trim(txtBSocRoleNumber.Text)
            .BOBSAutopayNo = Trim(txtAutopayNumber.Text)
        End With

        Return True
		
ErrorHandler: 
		With Err()
			' Only errors whose source is still the project name are relabelled with this method's
			' name.
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmEmployeeChanges.CopyControlsToBankAccountObject"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	
End Class
