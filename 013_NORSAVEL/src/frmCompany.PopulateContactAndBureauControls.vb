' Fills frmCompany's controls from stored data. One routine loads a contact record through
' gobjVELRERIX and copies its fields into the contact text boxes and check boxes. The other shows
' the last closed tax period for each pay frequency and switches the parallel-run and
' client-number controls on or off. Both jump to PROC_ERR on any runtime error. There, a source of
' "NORSAVEL" in any letter case is replaced with the routine's qualified name, and the error is
' raised again for the caller.
Imports VELRERIX

Partial Friend Class frmCompany
    Inherits System.Windows.Forms.Form

	''' <summary>
	''' Returns True even when the lookup finds no contact, in which case every control keeps its
	''' previous value.
	''' </summary>
	Private Function PopulateControlsforContact(ByVal vlngContact As Integer) As Boolean
		
		On Error GoTo PROC_ERR
		
        Dim lclsContacts As clsContacts
        Dim lclsContact As clsContact
		
		lclsContacts = New clsContacts
		
        If gobjVELRERIX.TorteTecSelectEntity("Contact", vlngContact, lclsContacts) = True Then
			' Only the first item of the returned collection is shown; any further items are
			' ignored.
			lclsContact = lclsContacts.Item(1)
			txtEmail.Text = lclsContact.Email
			If lclsContact.EmailPreferred = True Then
				chkEmailPreferred.Checked = CheckState.Checked
			Else
				chkEmailPreferred.Checked = CheckState.Unchecked
			End If
			' The Work box is ticked only when EmailType equals the string form of the work enum
			' value, so any other value, empty included, clears it.
			If lclsContact.EmailType = CStr(qgWorkHomeType.qgWorkHomeTypeWork) Then
				chkEmailWork.Checked = True
			Else
				chkEmailWork.Checked = False
			End If
			If lclsContact.FaxMobile = True Then
				chkFaxMobile.Checked = True
			Else
				chkFaxMobile.Checked = False
			End If
			txtFax.Text = lclsContact.FaxNumber
			txtFaxExtension.Text = lclsContact.FaxExtension
			If lclsContact.FaxPreferred = True Then
				chkFaxPreferred.Checked = True
			Else
				chkFaxPreferred.Checked = False
			End If
			If lclsContact.FaxType = CStr(qgWorkHomeType.qgWorkHomeTypeWork) Then
				chkFaxWork.Checked = True
			Else
				chkFaxWork.Checked = False
			End If
			' Selects the list entry whose item data matches the stored FKLUTitle key.
			cboTitle.SelectedIndex = GetListIndexFromItemDataCbo(cboTitle, lclsContact.FKLUTitle)
			txtForename.Text = lclsContact.Forename
			txtSurname.Text = lclsContact.Surname
			txtTelephoneExtension.Text = lclsContact.TelephoneExtension
			If lclsContact.TelephoneMobile = True Then
				chkTelephoneMobile.Checked = True
			Else
				chkTelephoneMobile.Checked = False
			End If
			txtTelephone.Text = lclsContact.TelephoneNumber
			If lclsContact.TelephonePreferred = True Then
				chkTelephonePreferred.Checked = True
			Else
				chkTelephonePreferred.Checked = False
			End If
			If lclsContact.TelephoneType = CStr(qgWorkHomeType.qgWorkHomeTypeWork) Then
				chkTelephoneWork.Checked = True
			Else
				chkTelephoneWork.Checked = False
			End If
			
			lclsContact = Nothing
			
		End If
		
		' Reached only when nothing above raised an error, since errors divert to PROC_ERR.
		PopulateControlsforContact = True
		
		Exit Function
		
PROC_ERR: 
		
		If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmCompany.PopulateControlsforContact"
		End If
		' Re-raising means the caller gets the error rather than a False result.
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	Private Function PopulateBureauControls(ByVal vobjCompany As clsCompany) As Boolean
		Dim lintWeekly, lint2Weekly, lint4Weekly, lintMonthly As Integer
		
		On Error GoTo PROC_ERR
		
		' The four integers are filled by reference from the form's mobjCompany key, while the
		' flags below come from the vobjCompany argument.
		Call gobjVELRERIX.TorteTecSelectLatestClosedTaxPeriodForAllPayFreqs(CInt(mobjCompany.PKCompany), lintWeekly, lint2Weekly, lint4Weekly, lintMonthly)
		
		txtWeekly.Text = CStr(lintWeekly)
		txt2Weekly.Text = CStr(lint2Weekly)
		txt4Weekly.Text = CStr(lint4Weekly)
        txtMonthly.Text = CStr(lintMonthly)
        If vobjCompany.ParallelRun = True Then
            chkParallelRun.CheckState = CheckState.Checked
            ' chkBacsReport is made visible in both branches; only the parallel-run controls are
            ' toggled.
            chkBacsReport.Visible = True
            cmdSetEmpBFFigs.Visible = True
            lblSetEmpBFFigs.Visible = True
            cmdGoLive.Visible = True
            lblGoLive.Visible = True
            cboCompany.Visible = True
            cboCompany.BackColor = System.Drawing.ColorTranslator.FromOle(&H80C0FF)
            ' The highlighted combo box starts out showing the company name already on the form.
            cboCompany.Text = txtCompanyName.Text
            lblParallelRun.Visible = True
        Else
            chkParallelRun.CheckState = CheckState.Unchecked
            chkBacsReport.Visible = True
            cmdSetEmpBFFigs.Visible = False
            lblSetEmpBFFigs.Visible = False
            cmdGoLive.Visible = False
            lblGoLive.Visible = False
            cboCompany.Visible = False
            lblParallelRun.Visible = False
        End If
        If vobjCompany.BacsReportIncOpenedEmp = True Then
            chkBacsReport.CheckState = CheckState.Checked
        Else
            chkBacsReport.CheckState = CheckState.Unchecked
        End If

        ' The client number appears when either the Bureau or the Specialist flag is set.
        If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
            Me.lblClientNumber.Visible = True
            Me.txtClientNumber.Visible = True
        Else
            Me.lblClientNumber.Visible = False
            Me.txtClientNumber.Visible = False
        End If
		
        ' Returning here keeps execution from falling into the error handler below.
        Return True
		
PROC_ERR: 
		
		If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmCompany.PopulateBureauControls"
		End If
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
End Class
