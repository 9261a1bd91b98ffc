' Sets the enabled and visible state of the employee popup menus and related report items on
' frmMDI. It uses the selected tree node, the current user's mode and company rights, and records
' held for the current employee. It reads shared state in gobjGlobalData, so the current employee,
' user and company must be set before the call. Blocks run in order and later ones override
' earlier ones: a QPayMode baseline comes first, then the rights checks, then employee-specific
' checks. Errors are re-raised to the caller instead of being returned as False.
Imports VELRERIX

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

	''' <summary>
	''' Returns True on success, including when no node is selected. Failures never return False;
	''' they raise through the handler at the end.
	''' </summary>
	Public Function EnablePopupMenus() As Boolean

		On Error GoTo EnablePopupMenus_Error

		' These objects only serve as fill targets for the existence lookups near the end; their
		' contents are not read afterwards.
		Dim objP46Declaration As clsP46Declarations
        Dim objPreviousEmployment As clsPreviousEmployments

		Dim p_strKey As String

		' With no selection, every menu keeps its previous state.
		If tvwCompany.SelectedNode Is Nothing Then
			EnablePopupMenus = True
			Exit Function
		End If

		p_strKey = tvwCompany.SelectedNode.Name

		' Node names starting with "Emp" mark employee nodes. The P45 report item is enabled only
		' for an employee who has left and is not a subcontractor.
		If LeftString(p_strKey, 3&) = "Emp" Then
			If IsEmployeeLeft(gobjGlobalData.CurrentEmployee.PKEmployee) And Not gobjGlobalData.CurrentEmployee.Subcontractor Then
				frmMDI.mnuReportsEmployeeP45.Enabled = True
			Else
				frmMDI.mnuReportsEmployeeP45.Enabled = False
			End If

		End If

        ' In QPay mode only the six main actions are set, so the individual print sub-items keep
        ' whatever state they had before. Outside QPay mode, most print sub-items and the
        ' subcontractor details item are switched off.
        If gobjGlobalData.CurrentUser.QPayMode Then
            With frmMDI
                .mnuPopupEmployeeChanges.Enabled = True
                .mnuPopupEmployeeClosePayPeriod.Enabled = True
                .mnuPopupEmployeeDelete.Enabled = True
                .mnuPopupEmployeeLoad.Enabled = True
                .mnuPopupEmployeeOpenandPay.Enabled = True
                .mnuPopupEmployeePrint.Enabled = True
            End With
        Else
            With frmMDI
                .mnuPopupEmployeeChanges.Enabled = False
                .mnuPopupEmployeeClosePayPeriod.Enabled = False
                .mnuPopupEmployeeDelete.Enabled = True
                .mnuPopupEmployeeLoad.Enabled = True
                .mnuPopupEmployeeOpenandPay.Enabled = False
                ' Print is available outside QPay mode only while cmdSave is hidden.
                If cmdSave.Visible Then
                    .mnuPopupEmployeePrint.Enabled = False
                Else
                    .mnuPopupEmployeePrint.Enabled = True
                End If
                .mnuPopupEmployeePrintEmployeeRecordCard.Enabled = False
                .mnuPopupEmployeePrintEmployeeNotes.Enabled = False
                .mnuPopupEmployeePrintPayrollLabels38mm.Enabled = False
                .mnuPopupEmployeePrintPayrollLabels.Enabled = False
                .mnuPopupEmployeePrintGiros.Enabled = False
                .mnuPopupEmployeePrintP11NIC.Enabled = False
                .mnuPopupEmployeePrintP11Tax.Enabled = False
                .mnuPopupEmployeePrintP11Combo.Enabled = False
                .mnuPopupEmployeePrintP45Certificate.Enabled = False
                .mnuPopupEmployeePrintP45Starter.Enabled = False
                .mnuPopupEmployeePrintP46Declaration.Enabled = False
                .mnuPopupEmployeePrintYearEnd(1).Enabled = False
                .mnuPopupEmployeePrintYearEnd(2).Enabled = False
                .mnuPopupEmployeePrintYearEnd(3).Enabled = False
                .mnuPopupEmployeePrintYearEnd(4).Enabled = False
                .mnuPopupEmployeeSubcontractorDetails.Enabled = False
            End With
        End If

        ' The view and edit checks can only disable items, so a missing right wins over the
        ' QPayMode baseline.
        If Not gobjGlobalData.CurrentUserCompany.EmployeeView Then
            With frmMDI
                .mnuPopupEmployeeChanges.Enabled = False
                .mnuPopupEmployeeClosePayPeriod.Enabled = False
                .mnuPopupEmployeeLoad.Enabled = False
                .mnuPopupEmployeeOpenandPay.Enabled = False
                .mnuPopupEmployeePrint.Enabled = False
            End With
        End If

        If Not gobjGlobalData.CurrentUserCompany.EmployeeEdit Then
            With frmMDI
                .mnuPopupEmployeeClosePayPeriod.Enabled = False
                .mnuPopupEmployeeLoad.Enabled = False
                .mnuPopupEmployeeOpenandPay.Enabled = False
            End With
        End If

        ' Delete is decided by this right alone, replacing both baseline settings.
        If Not gobjGlobalData.CurrentUserCompany.EmployeeDelete Then
            With frmMDI
                .mnuPopupEmployeeDelete.Enabled = False
            End With
        Else
            With frmMDI
                .mnuPopupEmployeeDelete.Enabled = True
            End With
        End If

        ' An employee key of -1 disables the P45 certificate. Otherwise, the item follows the
        ' employee's left status, but only when the company key is not -1 and an employee node is
        ' selected. Subcontractors are handled further down.
        If gobjGlobalData.CurrentEmployee.PKEmployee = -1 Then
            frmMDI.mnuPopupEmployeePrintP45Certificate.Enabled = False
        Else
            If gobjGlobalData.CurrentCompany.PKCompany <> -1 Then
                p_strKey = tvwCompany.SelectedNode.Name

                If LeftString(p_strKey, 3&) = "Emp" Then
                    If IsEmployeeLeft(gobjGlobalData.CurrentEmployee.PKEmployee) Then
                        frmMDI.mnuPopupEmployeePrintP45Certificate.Enabled = True
                    Else
                        frmMDI.mnuPopupEmployeePrintP45Certificate.Enabled = False
                    End If
                End If
            End If
        End If

        ' The RTI maintenance and second payment items are shown only when the bureau menu is
        ' visible and the user is bureau or specialist in QPay mode. Even then, they are enabled
        ' only when LastPayStatus equals 3.
        If frmMDI.mnuBureau.Visible Then
            If ((gobjGlobalData.Bureau Or gobjGlobalData.Specialist) And gobjGlobalData.CurrentUser.QPayMode) Then
                frmMDI.mnuEmployeeMaintenance(mint_RTI_ON).Visible = True
                frmMDI.mnuPopupSeparator0.Visible = True
                frmMDI.mnuPopupEmployeeSecondPayment.Visible = True
                If gobjGlobalData.CurrentEmployee.LastPayStatus = 3 Then
                    frmMDI.mnuEmployeeMaintenance(mint_RTI_ON).Enabled = True
                    frmMDI.mnuPopupEmployeeSecondPayment.Enabled = True
                Else
                    frmMDI.mnuEmployeeMaintenance(mint_RTI_ON).Enabled = False
                    frmMDI.mnuPopupEmployeeSecondPayment.Enabled = False
                End If
            Else
                frmMDI.mnuEmployeeMaintenance(mint_RTI_ON).Visible = False
                frmMDI.mnuPopupSeparator0.Visible = False
                frmMDI.mnuPopupEmployeeSecondPayment.Visible = False
            End If
        Else
            frmMDI.mnuEmployeeMaintenance(mint_RTI_ON).Visible = False
            frmMDI.mnuPopupSeparator0.Visible = False
            frmMDI.mnuPopupEmployeeSecondPayment.Visible = False
        End If

        ' P46 declaration printing depends on whether TorteTecSelectEntityByFK finds a
        ' P46Declaration linked to the employee's key.
        objP46Declaration = New clsP46Declarations
        If gobjVELRERIX.TorteTecSelectEntityByFK("P46Declaration", "Employee", gobjGlobalData.CurrentEmployee.PKEmployee, objP46Declaration, "") Then
            frmMDI.mnuPopupEmployeePrintP46Declaration.Enabled = True
        Else
            frmMDI.mnuPopupEmployeePrintP46Declaration.Enabled = False
        End If

        ' The same lookup against PreviousEmployment decides whether the P45 starter can be
        ' printed.
        objPreviousEmployment = New clsPreviousEmployments
        If gobjVELRERIX.TorteTecSelectEntityByFK("PreviousEmployment", "Employee", gobjGlobalData.CurrentEmployee.PKEmployee, objPreviousEmployment, "") Then
            frmMDI.mnuPopupEmployeePrintP45Starter.Enabled = True
        Else
            frmMDI.mnuPopupEmployeePrintP45Starter.Enabled = False
        End If

        ' This runs last, so it overrides earlier P45 certificate and year-end settings. For a
        ' non-subcontractor, year-end items 1 to 4 end up enabled even though the non-QPay
        ' baseline disabled them.
        If gobjGlobalData.CurrentEmployee.Subcontractor Then 'SC
            frmMDI.mnuPopupEmployeePrintP45Certificate.Enabled = False
            frmMDI.mnuPopupEmployeePrintYearEnd(1).Enabled = False
            frmMDI.mnuPopupEmployeePrintYearEnd(2).Enabled = False
            frmMDI.mnuPopupEmployeePrintYearEnd(3).Enabled = False
            frmMDI.mnuPopupEmployeePrintYearEnd(4).Enabled = False
        Else
            frmMDI.mnuPopupEmployeePrintYearEnd(1).Enabled = True
            frmMDI.mnuPopupEmployeePrintYearEnd(2).Enabled = True
            frmMDI.mnuPopupEmployeePrintYearEnd(3).Enabled = True
            frmMDI.mnuPopupEmployeePrintYearEnd(4).Enabled = True
        End If


		EnablePopupMenus = True

		Exit Function

' The Err values are copied first so nothing can reset them. A source of "NORSAVEL", in any case,
' is replaced with this method's name before the error is re-raised.
EnablePopupMenus_Error:

		Dim lngErrNum As Long
		Dim strErrDesc As String
		Dim strErrSource As String

		lngErrNum = Err.Number
		strErrDesc = Err.Description
		strErrSource = Err.Source

		If UCase(strErrSource) = "NORSAVEL" Then
			strErrSource = "frmMain.EnablePopupMenus"
		End If

		Err.Raise(lngErrNum, strErrSource, strErrDesc)

	End Function

End Class
