Partial Friend Class frmEmployeeChanges
	Inherits System.Windows.Forms.Form

	Private Function EnableAEOControlsByOrderType(ByVal vstrOrderType As String, ByVal vblnPaymentFinished As Boolean) As Boolean

		'if the payments have finished all controls are display only
		'otherwise the appropriate controls are enabled depending on the
		'rules for the deductorder type

		On Error GoTo PROC_ERR

        ' The order-type cases below run after this base setting, so a case that locks or unlocks
        ' a control overrides it, whether or not payments have finished.
        If vblnPaymentFinished = True Then
            ShowControlColourcbo(cboOrderType, qgControlTypeEnum.qgControlTypedisplay)
            ShowControlColourTextBox(txtProtectedEarnings, qgControlTypeEnum.qgControlTypedisplay)
            ShowControlColourTextBox(txtAOEIssuingBodyReference, qgControlTypeEnum.qgControlTypedisplay)
            ShowControlColourTextBox(txtReference, qgControlTypeEnum.qgControlTypedisplay)
            ShowControlColourTextBox(txtAEOStartingAmount, qgControlTypeEnum.qgControlTypedisplay)
            ShowControlColourControl(mecDateofIssue, qgControlTypeEnum.qgControlTypedisplay)
            ShowControlColourControl(mecAEODateReceived, qgControlTypeEnum.qgControlTypedisplay)
            ShowControlColourControl(mecAEOStartDate, qgControlTypeEnum.qgControlTypedisplay)
            ShowControlColourControl(mecFinishDate, qgControlTypeEnum.qgControlTypedisplay)
            ShowControlColourTextBox(txtAEOAmount, qgControlTypeEnum.qgControlTypedisplay)
            ShowControlColourControl(chkApplyAdminCharge, qgControlTypeEnum.qgControlTypedisplay)
            ShowControlColourControl(chkCAOEARequired, qgControlTypeEnum.qgControlTypedisplay)
        Else
            ShowControlColourcbo(cboOrderType, qgControlTypeEnum.qgControlTypeEdit)
            ShowControlColourTextBox(txtProtectedEarnings, qgControlTypeEnum.qgControlTypeEdit)
            ShowControlColourTextBox(txtAOEIssuingBodyReference, qgControlTypeEnum.qgControlTypeEdit)
            ShowControlColourTextBox(txtReference, qgControlTypeEnum.qgControlTypeEdit)
            ShowControlColourTextBox(txtAEOStartingAmount, qgControlTypeEnum.qgControlTypeEdit)
            ShowControlColourControl(mecDateofIssue, qgControlTypeEnum.qgControlTypeEdit)
            ShowControlColourControl(mecAEODateReceived, qgControlTypeEnum.qgControlTypeEdit)
            ShowControlColourControl(mecAEOStartDate, qgControlTypeEnum.qgControlTypeEdit)
            ShowControlColourControl(mecFinishDate, qgControlTypeEnum.qgControlTypeEdit)
            ShowControlColourTextBox(txtAEOAmount, qgControlTypeEnum.qgControlTypeEdit)
            ShowControlColourControl(chkApplyAdminCharge, qgControlTypeEnum.qgControlTypeEdit)
            ShowControlColourControl(chkCAOEARequired, qgControlTypeEnum.qgControlTypedisplay)
        End If

        ' Order types are matched on their full display text, so any change to a lookup
        ' description has to be matched here and in IsOrderTypeValid.
        Select Case vstrOrderType

            Case "PAEO -Priority AEO", "CPAEO - Consolidated Priority AEO", _
"NPAEO - Non-Priority AEO", "CNPAEO - Consolidated non-priority AEO", _
"AE on AOS - Attachment of Earnings on an Admin Order"

                lblDailyAmount.Text = "Amount"

            Case "CCAEO - Community Charge AEO", "CTAEO - Council Tax AEO", "FAEO - Magistrates Courts Fines", "DEA - Percentage", "DEA - Higher Rate Percentage"

                ShowControlColourTextBox(txtAEOAmount, qgControlTypeEnum.qgControlTypedisplay)
                ShowControlColourTextBox(txtProtectedEarnings, qgControlTypeEnum.qgControlTypedisplay)
                lblDailyAmount.Text = "Amount"

            Case "SCMA - Scottish Current Maintenance Arrestment Order"

                ShowControlColourTextBox(txtProtectedEarnings, qgControlTypeEnum.qgControlTypedisplay)
                ShowControlColourControl(mecDateofIssue, qgControlTypeEnum.qgControlTypedisplay)
                lblDailyAmount.Text = "Daily Amount"

            Case "DEO 2012 - Child Maintenance Payments", "DEA - Percentage", "DEA - Higher Rate Percentage"

                ShowControlColourControl(txtAEOStartingAmount, qgControlTypeEnum.qgControlTypedisplay)
                ShowControlColourTextBox(txtProtectedEarnings, qgControlTypeEnum.qgControlTypedisplay)
                ' The value is written and then locked, so it replaces whatever was entered for
                ' these types.
                txtProtectedEarnings.Text = "60.00"
                ShowControlColourTextBox(txtAEOBalance, qgControlTypeEnum.qgControlTypedisplay)
                lblDailyAmount.Text = "Amount"

            Case "DEA - Fixed Value"

                ShowControlColourControl(txtAEOStartingAmount, qgControlTypeEnum.qgControlTypedisplay)
                ShowControlColourTextBox(txtProtectedEarnings, qgControlTypeEnum.qgControlTypedisplay)
                ' As above, protected earnings are forced to this value and locked.
                txtProtectedEarnings.Text = "60.00"
                lblDailyAmount.Text = "Amount"

            Case "DEO 1993 or 2003 - Deduction from Earnings Order"

                ShowControlColourTextBox(txtAEOBalance, qgControlTypeEnum.qgControlTypedisplay)
                lblDailyAmount.Text = "Amount"

            Case "SEA - Scottish Earnings Arrestment Order"

                ShowControlColourTextBox(txtProtectedEarnings, qgControlTypeEnum.qgControlTypedisplay)
                ShowControlColourControl(mecDateofIssue, qgControlTypeEnum.qgControlTypedisplay)
                ShowControlColourTextBox(txtAEOAmount, qgControlTypeEnum.qgControlTypedisplay)
                lblDailyAmount.Text = "Amount"

            Case "SCAO - Scottish Conjoined Arrestment Order"

                ShowControlColourTextBox(txtProtectedEarnings, qgControlTypeEnum.qgControlTypedisplay)
                ShowControlColourControl(mecDateofIssue, qgControlTypeEnum.qgControlTypedisplay)
                ' Only the SCAO case unlocks this checkbox; both base branches leave it
                ' display-only.
                ShowControlColourControl(chkCAOEARequired, qgControlTypeEnum.qgControlTypeEdit)
                lblDailyAmount.Text = "Daily Amount"

        End Select

        'if order type is DEO1993, DEO 2003 or DEO 2012 (entitled 'Child Maintenance Payments) -
        If vstrOrderType <> "DEO 1993 or 2003 - Deduction from Earnings Order" And _
        vstrOrderType <> "DEO 2012 - Child Maintenance Payments" Then

            'if inserting an AEO set the initial amount to be the start amount
            'otherwise for edit or view the record the AEO amount should be identified
            If ModificationModeAEO = modEnums.qgModificationModeEnum.qgModificationModeInsert Then

                ' Only the balance changes on insert; the starting amount keeps its earlier
                ' setting.
                ShowControlColourTextBox(txtAEOBalance, qgControlTypeEnum.qgControlTypeEdit)

            Else

                ' With no rows listed, the balance and starting amount keep the settings made
                ' above.
                If lvwAEO.Items.Count > 0 Then

                    Dim objEmployeeDeductionClass As New VELRERIX.clsPayAEOs

                    Dim intIndex As Integer

                    Dim listEmployeeDeductionitem As ListViewItem

                    ' With no focused row the first row is used.
                    If lvwAEO.FocusedItem Is Nothing Then

                        intIndex = 0

                    Else

                        intIndex = lvwAEO.FocusedItem.Index

                    End If

                    listEmployeeDeductionitem = lvwAEO.Items.Item(intIndex)

                    ' The collection is 1-based while list rows start at 0, so row n maps to item
                    ' n + 1. This holds only while lvwAEO lists the orders in the same order as
                    ' mcolEmployeeAEOs.
                    If gobjVELRERIX.TorteTecSelectEntityByFK("PayAEO", "EmployeeAEO", mcolEmployeeAEOs.Item(listEmployeeDeductionitem.Index + 1).PKEmployeeAEO, objEmployeeDeductionClass, "") = True Then

                        ' Any PayAEO rows for this order lock the starting amount and the balance.
                        ' With none, or if the select returns False, both stay editable.
                        If (objEmployeeDeductionClass.Count > 0) Then

                            ShowControlColourTextBox(txtAEOBalance, qgControlTypeEnum.qgControlTypedisplay)
                            ShowControlColourTextBox(txtAEOStartingAmount, qgControlTypeEnum.qgControlTypedisplay)

                        Else

                            ShowControlColourTextBox(txtAEOStartingAmount, qgControlTypeEnum.qgControlTypeEdit)
                            ShowControlColourTextBox(txtAEOBalance, qgControlTypeEnum.qgControlTypeEdit)
                        End If
                    Else

                        ShowControlColourTextBox(txtAEOStartingAmount, qgControlTypeEnum.qgControlTypeEdit)
                        ShowControlColourTextBox(txtAEOBalance, qgControlTypeEnum.qgControlTypeEdit)

                    End If

                End If

            End If

        Else

            ' DEO 1993/2003 and DEO 2012 orders always keep the balance and starting amount
            ' display-only, even on insert.
            ShowControlColourTextBox(txtAEOBalance, qgControlTypeEnum.qgControlTypedisplay)
            ShowControlColourTextBox(txtAEOStartingAmount, qgControlTypeEnum.qgControlTypedisplay)

        End If

		Return True

' Reached only through On Error, since Return True leaves first.
PROC_ERR:
		Dim objError As ErrObject
		objError = Err
		' Errors whose Source is the project name are relabelled with this method, so the caller
		' can see where they arose. Raise then passes the error up, so no error ever turns into a
		' False return.
		If UCase(objError.Source) = "NORSAVEL" Then
			objError.Source = "frmEmployeeChanges.EnableAEOControlsByOrderType"
		End If
		objError.Raise(Err.Number, objError.Source, Err.Description)
		objError = Nothing

	End Function

	Private Function EnableDeductionStartDate() As Boolean

		'if the deduction's starting amount is entered (this is done when the deduction is
		'ended), the deduction's start date can be enabled.

		On Error GoTo PROC_ERR

		' Empty text leaves the start date as it was.
		If Len(txtDeductionStartingAmount.Text) > 0 Then

			' The text is converted to a number for this comparison, so text that is not numeric
			' raises an error that goes to PROC_ERR and on to the caller. For example "12.50"
			' unlocks the start date and "0" locks it.
			If txtDeductionStartingAmount.Text > 0 Then

				ShowControlColourControl(mecStartDate, qgControlTypeEnum.qgControlTypeEdit)

			Else

				ShowControlColourControl(mecStartDate, qgControlTypeEnum.qgControlTypedisplay)

			End If

		End If

		Return True

PROC_ERR:
		Dim objError As ErrObject
		objError = Err
		If UCase(objError.Source) = "NORSAVEL" Then
			objError.Source = "frmEmployeeChanges.EnableDeductionStartDate"
		End If
		objError.Raise(Err.Number, objError.Source, Err.Description)
		objError = Nothing

	End Function

	Private Function EnableDeductionControlsByPayStatus() As Boolean

		On Error GoTo PROC_ERR

		' Pay status is not read here: these fields are always unlocked and the balance is always
		' display-only.
		ShowControlColourTextBox(txtDeductionStartingAmount, qgControlTypeEnum.qgControlTypeEdit)
		ShowControlColourTextBox(txtDeductionAmount, qgControlTypeEnum.qgControlTypeEdit)
		ShowControlColourControl(mecStartDate, qgControlTypeEnum.qgControlTypeEdit)
		ShowControlColourcbo(cboDeductionDescription, qgControlTypeEnum.qgControlTypeEdit)
        ShowControlColourTextBox(txtDeductionBalance, qgControlTypeEnum.qgControlTypedisplay)

		Return True

PROC_ERR:
		Dim objError As ErrObject
		objError = Err
		If UCase(objError.Source) = "NORSAVEL" Then
			objError.Source = "frmEmployeeChanges.EnableDeductionControlsByPayStatus"
		End If
		objError.Raise(Err.Number, objError.Source, Err.Description)
		objError = Nothing

	End Function

    ''' <summary>
    ''' Returns True when the order type may be saved alongside the employee's other orders. Orders
    ''' whose payments have finished are never counted.
    ''' </summary>
    Private Function IsOrderTypeValid(ByVal strOrderType As String, ByVal vcolEmployeeAEOs As VELRERIX.clsEmployeeAEOs) As Boolean

		Dim objEmployeeAEO As VELRERIX.clsEmployeeAEO

		Dim fblnOKToProceed As Boolean

		Dim colLUAEOs As VELRERIX.clsLUAEOs

		Dim fPKLookUpCMAType As Integer

		Dim fPKLookUpCAOEAType As Integer

		Dim fPKLookUpCCAEOType As Integer

		Dim fPKLookUpAOEActivity As Integer

		On Error GoTo PROC_ERR

		' Every Exit Function below leaves this False, so False means a conflict message has
		' already been shown.
		IsOrderTypeValid = False

		'there must only be one SCMA or SCAO.  If one is in 	
		'payment, further instances are not valid

		If ModificationModeAEO = modEnums.qgModificationModeEnum.qgModificationModeInsert Then

			'if adding and already have a CMA in payment then this is invalid
			fblnOKToProceed = True

		Else

			'if editing will already have the current valid CMA or unsatisfied CMA so
			'can proceed, with no further checks on the current CMA or unsatisfied CMA
			fblnOKToProceed = False

		End If

		' The lookup list is loaded on each call to find the keys of the order types to check
		' against.
		colLUAEOs = New VELRERIX.clsLUAEOs
		SelectLUAEORecords(colLUAEOs)

		' Order types not listed below get no checks and return True.
		Select Case strOrderType

			' A new SEA is blocked by any open SCAO or SEA.
			Case "SEA - Scottish Earnings Arrestment Order"

				IdentifyLUAEORecord("SCAO - Scottish Conjoined Arrestment Order", colLUAEOs, fPKLookUpCAOEAType)
				IdentifyLUAEORecord("SEA - Scottish Earnings Arrestment Order", colLUAEOs, fPKLookUpAOEActivity)
				For Each objEmployeeAEO In vcolEmployeeAEOs.CollectionObj

					' In edit mode the first open match is taken to be the order being edited, and
					' the loop goes on. Any later open match of either checked type is rejected.
					' In insert mode the first open match is rejected. For example, editing with
					' one open SCAO passes, but one open SCAO plus one open SEA fails.
					If objEmployeeAEO.FKLUAEO = fPKLookUpCAOEAType And Not objEmployeeAEO.PaymentsFinished Then

						If fblnOKToProceed = True Then

							'if code gets here then already have a SCAO in payment or unsatisfied for adding a SEA
							DisplayValidationMessage("There is already a SEA in operation. You should tell " & vbCrLf & "the unsuccessful creditor that a previous order is in operation.")
							Exit Function

						Else

							'if code gets here then editing and no other SCAO identified (already got the current SCAO in the record as resending it so it is OK to proceed)
							fblnOKToProceed = True

						End If

					ElseIf objEmployeeAEO.FKLUAEO = fPKLookUpAOEActivity And Not objEmployeeAEO.PaymentsFinished Then

						If fblnOKToProceed = True Then

							'if code gets here then already have a SEA in payment or unsatisfied for adding a SEA
							DisplayValidationMessage("There is already a SEA in operation. You should tell " & vbCrLf & "the unsuccessful creditor that a previous order is in operation.")
							Exit Function

						Else

							'if code gets here then editing and no other SEA identified (already got the current SEA in the record as resending it so it is OK to proceed)
							fblnOKToProceed = True

						End If

					End If

				Next

			' A new SCMA is blocked by any open SCAO or SCMA.
			Case "SCMA - Scottish Current Maintenance Arrestment Order"

				IdentifyLUAEORecord("SCAO - Scottish Conjoined Arrestment Order", colLUAEOs, fPKLookUpCAOEAType)
				IdentifyLUAEORecord("SCMA - Scottish Current Maintenance Arrestment Order", colLUAEOs, fPKLookUpCMAType)
				For Each objEmployeeAEO In vcolEmployeeAEOs.CollectionObj

					If objEmployeeAEO.FKLUAEO = fPKLookUpCAOEAType And Not objEmployeeAEO.PaymentsFinished Then

						If fblnOKToProceed = True Then

							'if code gets here then already have a SCAO in payment or unsatisfied for adding a SCMA
							DisplayValidationMessage("There is already an CAO in operation. You should tell " & vbCrLf & "the creditor which court made the CAO so that he can apply for his debt to be included")
							Exit Function

						Else

							'if code gets here then editing and no other SCAO identified (already got the current SCAO in the record as resending it so it is OK to proceed)
							fblnOKToProceed = True

						End If

					ElseIf objEmployeeAEO.FKLUAEO = fPKLookUpCMAType And Not objEmployeeAEO.PaymentsFinished Then

						If fblnOKToProceed = True Then

							'if code gets here then already have a SCMA in payment or unsatisfied for adding a SCMA
							DisplayValidationMessage("There is already a CMA in operation. You should tell " & vbCrLf & "the unsuccessful creditor that a previous order is in operation.")
							Exit Function

						Else

							'if code gets here then editing and no other SCMA identified (already got the current SCMA in the record as resending it so it is OK to proceed)
							fblnOKToProceed = True

						End If

					End If

				Next

			' A new SCAO is blocked by any open SEA or SCMA. An open SCAO is not checked here.
			Case "SCAO - Scottish Conjoined Arrestment Order"

				IdentifyLUAEORecord("SEA - Scottish Earnings Arrestment Order", colLUAEOs, fPKLookUpAOEActivity)
				IdentifyLUAEORecord("SCMA - Scottish Current Maintenance Arrestment Order", colLUAEOs, fPKLookUpCMAType)
				For Each objEmployeeAEO In vcolEmployeeAEOs.CollectionObj

					If objEmployeeAEO.FKLUAEO = fPKLookUpAOEActivity And Not objEmployeeAEO.PaymentsFinished Then

						If fblnOKToProceed = True Then

							'if code gets here then already have a SEA in payment or unsatisfied for adding a SCAO
							DisplayValidationMessage("There is a SEA in operation. " & vbCrLf & "This should be deleted before a CAO can be applied.")
							Exit Function

						Else

							'if code gets here then editing and no other SEA identified (already got the current SEA in the record as resending it so it is OK to proceed)
							fblnOKToProceed = True

						End If

					ElseIf objEmployeeAEO.FKLUAEO = fPKLookUpCMAType And Not objEmployeeAEO.PaymentsFinished Then

						If fblnOKToProceed = True Then

							'if code gets here then already have a SCMA in payment or unsatisfied for adding a SCAO
							DisplayValidationMessage("There is a CMA in operation. " & vbCrLf & "This should be deleted before a CAO can be applied.")
							Exit Function

						Else

							'if code gets here then editing and no other SCMA identified (already got the current SCMA in the record as resending it so it is OK to proceed)
							fblnOKToProceed = True

						End If

					End If

				Next

			Case "CCAEO - Community Charge AEO"

				IdentifyLUAEORecord("CCAEO - Community Charge AEO", colLUAEOs, fPKLookUpCCAEOType)

				For Each objEmployeeAEO In vcolEmployeeAEOs.CollectionObj

					' Only open CCAEOs issued before the cut-off in this condition block another
					' CCAEO. Later ones are not checked.
					If objEmployeeAEO.FKLUAEO = fPKLookUpCCAEOType And objEmployeeAEO.AEODateOfIssue < "01/04/1993" And Not objEmployeeAEO.PaymentsFinished Then

						If fblnOKToProceed = True Then

							'if code gets here then already have a CCAEO in payment or unsatisfied for adding a CCAEO
							DisplayValidationMessage("There is a CCAEO in operation from before 01/04/1993. " & vbCrLf &
"No other CCAEO's can be in operation." & vbCrLf &
"You should return the second CCAEO to the local authority ")
							Exit Function

						Else

							'if code gets here then editing and no other CCAEO identified (already got the current CCAEO in the record as resending it so it is OK to proceed)
							fblnOKToProceed = True

						End If

					End If

				Next

		End Select

		Return True

PROC_ERR:
		Dim objError As ErrObject
		objError = Err
		If UCase(objError.Source) = "NORSAVEL" Then
			objError.Source = "frmEmployeeChanges.IsOrderTypeValid"
		End If
		objError.Raise(Err.Number, objError.Source, Err.Description)
		objError = Nothing

	End Function

End Class
