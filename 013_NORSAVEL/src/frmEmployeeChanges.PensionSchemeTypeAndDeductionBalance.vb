' Fills a pension scheme type combo from the scheme type lookup list, checks an NI code letter
' against a scheme letter, and handles typing, focus and validation for the start pay, pay
' frequency and deduction balance fields. The scheme list is filtered by three inputs: the first
' letter of the selected NI code, the selection value of the employer fund chosen in the fund
' combo, and, for the additional pension, the first letter of the main scheme combo, so the main
' combo must be filled and chosen before the additional one. It also writes brought-forward loan
' figures onto the addition/deduction rows of one stored pay, and offers to work out a rate per
' hour from pay rate and standard hours. Routines with an error trap re-raise the error, and when
' its Source is "NORSAVEL" they first replace it with the form and routine name so callers can see
' where it came from.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmEmployeeChanges
	Inherits System.Windows.Forms.Form
	
	'** Local Business Logic Components
	
	Private Function PopulatePensionSchemeType(ByRef rcboSchemeType As ComboBox, ByVal vcboFundName As ComboBox, Optional ByVal vblnMainPension As Boolean = False, Optional ByVal vblnAdditionalPension As Boolean = False) As Object
		'+
		' COMMENTS : Populate cboSchemeType according to Fund Name as in the Pension Scheme Type
		'            passed in. This could be the first Pensions Tab combo, ie cbo0 or the
		'            second Additional Pensions Tab combo cbo1st1.
		' PARAMETERS : rcboSchemeType - Scheme type combo to populate.
		'              vcboFundName  - Fund name combo for search
		'-
		Dim enmPensionType As qgPensionSelectionEnum
		
		
		' blnOK holds only the result of the scheme type lookup; the fund lookup result is tested
		' in place and never stored, so a failed fund fetch still lets the filtering run.
		Dim blnOK As Boolean
		Dim cllLUPensionSchemeTypes As VELRERIX.clsLUPensionSchemeTypes
		Dim objLUPensionSchemeType As VELRERIX.clsLUPensionSchemeType
		Dim cllPensionFunds As VELRERIX.clsPensionFunds
		Dim objPensionFund As VELRERIX.clsPensionFund
		Dim objDataItem As DataItem
		Dim crsCursor As Cursor
		On Error GoTo ErrorTrap
		
		' The current cursor is saved here and put back just before the normal return.
		crsCursor = System.Windows.Forms.Cursor.Current
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		
		' The combo is cleared before any lookup, so if the lookup fails the combo is left empty
		' rather than showing old entries.
		rcboSchemeType.Items.Clear()
		
		Dim strMessage As String = "Pension Scheme Types"
		
		'Take List of Pension Scheme types
		cllLUPensionSchemeTypes = New VELRERIX.clsLUPensionSchemeTypes
		
		' Loads every LUPensionSchemeType row into the collection, passing both pension flags
		' through to the lookup.
		blnOK = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUPensionSchemeType", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgFieldSelectionAll, cllLUPensionSchemeTypes, vblnMainPension, vblnAdditionalPension)
		
		If blnOK Then
			'set list of pensions funds for the employer
			cllPensionFunds = New VELRERIX.clsPensionFunds
			If gobjVELRERIX.TorteTecSelectPensionFundsForCompany(CInt(gobjGlobalData.CurrentCompany.PKCompany), cllPensionFunds) Then
				
				' Every company fund is compared with the item chosen in the fund combo, and a
				' match sets enmPensionType to that fund's selection value; with no fund chosen or
				' no match, enmPensionType keeps its default zero value.
				For	Each objPensionFund In cllPensionFunds.CollectionObj
					'get pension type from combo.
					If (vcboFundName.SelectedIndex >= 0) Then
						objDataItem = vcboFundName.Items(vcboFundName.SelectedIndex)
						If objPensionFund.PKPensionFund = objDataItem.ID Then
							enmPensionType = objPensionFund.ECONSCONSelection
						End If
					End If
				Next objPensionFund
			End If
		End If
		
		If blnOK Then
			'Main Pension 1
			
			'Changed to show all types available on DB (Not based on NiCode)
			
			Dim cboTmp As ComboBox
			
			Dim strFundLetter As String
			Dim strSchemeTypeLetter As String
			
			cboTmp = rcboSchemeType
			
			'Must have an NI Code BEFORE showing scheme types (handle default by setting combo to first in list)
			If (cboNICodeLetter.SelectedIndex = -1) Then
				cboNICodeLetter.SelectedIndex = 0
			End If
			
			' Only the first character of the NI code is used, and the Select Case below compares
			' it with case, so "c" and "C" take different paths.
			strFundLetter = LeftString((cboNICodeLetter.Text), 1)
			
			For	Each objLUPensionSchemeType In cllLUPensionSchemeTypes.CollectionObj
				' A scheme type is matched by the first letter of its description; "(None)" gives
				' "(", which is in none of the letter lists, so every branch tests for "(None)"
				' separately.
				strSchemeTypeLetter = LeftString(objLUPensionSchemeType.Description, 1)
				
				' Scheme types are added only when one of the two flags is set; with both False
				' the combo stays empty.
				If vblnMainPension Then
					Select Case strFundLetter
						Case "A", "B", "J", "M", "Z", "H" 'Order of preference
							If enmPensionType = qgPensionSelectionEnum.qgPensionSelectionNone Or objLUPensionSchemeType.Description = "(None)" Then
								'T&B, S&M or Employer None
								If InStr(1, "B|H|I", strSchemeTypeLetter) > 0 Or objLUPensionSchemeType.Description = "(None)" Then
									'I, B or (None)
									'Add to combo
									cboTmp.Items.Add(New DataItem(objLUPensionSchemeType.PKLUPensionSchemeType, objLUPensionSchemeType.Description))
								End If
							End If
						Case "C", "D", "E", "c", "L", "I", "K"
							If enmPensionType = qgPensionSelectionEnum.qgPensionSelectionCOSR Or objLUPensionSchemeType.Description = "(None)" Then
								If InStr(1, "A|H|I", strSchemeTypeLetter) > 0 Or objLUPensionSchemeType.Description = "(None)" Then
									cboTmp.Items.Add(New DataItem(objLUPensionSchemeType.PKLUPensionSchemeType, objLUPensionSchemeType.Description))
								End If
							Else
								If strFundLetter = "C" Then
									If enmPensionType = qgPensionSelectionEnum.qgPensionSelectionCOMP Then
										If InStr(1, "H|I", strSchemeTypeLetter) > 0 Or objLUPensionSchemeType.Description = "(None)" Then
											cboTmp.Items.Add(New DataItem(objLUPensionSchemeType.PKLUPensionSchemeType, objLUPensionSchemeType.Description))
										End If
									Else
										If InStr(1, "B|H|I", strSchemeTypeLetter) > 0 Or objLUPensionSchemeType.Description = "(None)" Then
											cboTmp.Items.Add(New DataItem(objLUPensionSchemeType.PKLUPensionSchemeType, objLUPensionSchemeType.Description))
										End If
									End If
								Else
									If InStr(1, "B|H|I", strSchemeTypeLetter) > 0 Or objLUPensionSchemeType.Description = "(None)" Then
										cboTmp.Items.Add(New DataItem(objLUPensionSchemeType.PKLUPensionSchemeType, objLUPensionSchemeType.Description))
									Else
										If enmPensionType = qgPensionSelectionEnum.qgPensionSelectionNone Then 
											If InStr(1, "H|I", strSchemeTypeLetter) > 0 Or objLUPensionSchemeType.Description = "(None)" Then
												cboTmp.Items.Add(New DataItem(objLUPensionSchemeType.PKLUPensionSchemeType, objLUPensionSchemeType.Description))
											End If
										End If
									End If
								End If
							End If
						' Example: NI "F" with COMP adds C, D, E, H and I; with None it adds H and
						' I; with any other selection only "(None)" is added.
						Case "F", "G", "S"
							If enmPensionType = qgPensionSelectionEnum.qgPensionSelectionCOMP Or objLUPensionSchemeType.Description = "(None)" Then
								'Death in Service
								If InStr(1, "C|D|E|H|I", strSchemeTypeLetter) > 0 Or objLUPensionSchemeType.Description = "(None)" Then
									cboTmp.Items.Add(New DataItem(objLUPensionSchemeType.PKLUPensionSchemeType, objLUPensionSchemeType.Description))
								End If
							Else
								If enmPensionType = qgPensionSelectionEnum.qgPensionSelectionNone Then 
									If InStr(1, "H|I", strSchemeTypeLetter) > 0 Or objLUPensionSchemeType.Description = "(None)" Then
										cboTmp.Items.Add(New DataItem(objLUPensionSchemeType.PKLUPensionSchemeType, objLUPensionSchemeType.Description))
									End If
								End If
							End If
						Case "X"
							'T&B (T&B,S&M), Employer None
							If InStr(1, "B|H|I", strSchemeTypeLetter) > 0 Or objLUPensionSchemeType.Description = "(None)" Then
								'I, B, N
								'Add to combo
								cboTmp.Items.Add(New DataItem(objLUPensionSchemeType.PKLUPensionSchemeType, objLUPensionSchemeType.Description))
							End If
					End Select
				Else
					'Pension Additional 2 (AAPC)
					If vblnAdditionalPension Then
						If LeftString(_cboSchemeType_0.Text, 1) = "H" Or LeftString(_cboSchemeType_0.Text, 1) = "I" Then
							If InStr(1, "H|I", strSchemeTypeLetter) > 0 Or objLUPensionSchemeType.Description = "(None)" Then
								cboTmp.Items.Add(New DataItem(objLUPensionSchemeType.PKLUPensionSchemeType, objLUPensionSchemeType.Description))
							End If
						Else
							If InStr(1, "F|G|H|I", strSchemeTypeLetter) > 0 Or objLUPensionSchemeType.Description = "(None)" Then
								cboTmp.Items.Add(New DataItem(objLUPensionSchemeType.PKLUPensionSchemeType, objLUPensionSchemeType.Description))
							End If
						End If
					End If
				End If
			Next objLUPensionSchemeType
			cboTmp = Nothing
			
		Else
			DisplayInformationMessage("Couldn't obtain a list of " & strMessage)
		End If
		
		cllLUPensionSchemeTypes = Nothing
		objLUPensionSchemeType = Nothing
		System.Windows.Forms.Cursor.Current = crsCursor
		' The Object result holds the lookup outcome: True when the scheme types were fetched,
		' even if no entry passed the filters.
		PopulatePensionSchemeType = blnOK
		Exit Function
		
ErrorTrap: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmEmployeeChanges.PopulatePensionSchemeType"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	Private Function CheckOverlappingDatesInCol(ByVal vlngLatestStartDateItem As Integer, ByVal vdtmStartDate As Date, ByVal vdtmEndDate As Date, ByVal vblnValidateMecTextBoxes As Boolean) As Boolean
		
		Dim blnOK As Boolean
		
		On Error GoTo ErrorTrap
		
		blnOK = True
		
		CheckOverlappingDatesInCol = blnOK
		Exit Function
		
ErrorTrap: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmEmployeeChanges.CheckOverlappingDatesInCol"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
		CheckOverlappingDatesInCol = False
		
	End Function
	
	
	Private Function ValidateMecDates(ByVal vdtmCurrentEndDate As Date, ByVal vdtmStartDate As Date, ByVal vdtmEndDate As Date, ByVal vobjTaxCredit As VELRERIX.clsTaxCredit, ByVal vlngCount As Integer) As Boolean
		
		On Error GoTo ErrorTrap
		
		ValidateMecDates = True
		Exit Function
		
ErrorTrap: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmEmployeeChanges.ValidateMecDates"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
		ValidateMecDates = False
		
	End Function
	
	''' <summary>
	''' Checks that a pension scheme letter is allowed for an NI code letter, returning False for
	''' any pair that fails the lists below.
	''' </summary>
	Private Function ValidateChangeNI(ByVal vstrNICodeLetter As String, ByVal vstrPensionSchemeLetter As String) As Boolean
 
        Dim blnReturn As Boolean 

        blnReturn = False

        On Error GoTo ErrorTrap 

		
		'    For 2004-2005 Tax Year there is only one possible pension scheme for each NI Codes combo
		'    NI = D,L,E,K,I , Pension = A,H,I
		'    NI = F,G,S, Pension = C,D,E,H,I
		'    NI = C,N,J,M,B,Z,H, Pension = B,H,I
		
		
		If InStr(1, "DEcLIK", vstrNICodeLetter) > 0 Then
			' InStr returns a position, and any non-zero value counts as True; for example NI "D"
			' with scheme "H" finds "H" at 3 and passes, while scheme "B" gives 0 and fails.
			If InStr(1, "A|H|I", vstrPensionSchemeLetter) Then
				blnReturn = True
			End If
			
			
		Else
			If InStr(1, "FGS", vstrNICodeLetter) > 0 Then
				If InStr(1, "C|D|E|H|I", vstrPensionSchemeLetter) Then
					blnReturn = True
				End If
				
				
			Else
				
				' "(" is included so the first letter of "(None)" passes, but only for NI letters
				' that reach this last branch.
				If InStr(1, "B|H|I|(", vstrPensionSchemeLetter) Then
					blnReturn = True
				End If
				
			End If
		End If
		
		ValidateChangeNI = blnReturn
		Exit Function
		
ErrorTrap: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmEmployeeChanges.ValidateChangeNI"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		ValidateChangeNI = False
		
	End Function
	
	Private Sub txtStartPayWM_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtStartPayWM.TextChanged
		' Any edit to the start pay marks the form as changed.
		Dirty = True
	End Sub
	Private Sub txtStartPayWM_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtStartPayWM.Enter
		 
		Call SelectText(txtStartPayWM, 4)
		
	End Sub
	Private Sub txtStartPayWM_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtStartPayWM.KeyPress
		' ValidDigit may reject a key by returning 0 or may substitute another character; a zero
		' result sets Handled so the key is dropped instead of inserting Chr(0).
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		KeyAscii = ValidDigit(KeyAscii, False, True)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub txtStartPayWM_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtStartPayWM.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		
		
		
		' When ValidateControl rejects the field by name, Cancel keeps focus in the text box.
		If Not ValidateControl("txtStartPayWM") Then
			Cancel = True
		End If
		
		eventArgs.Cancel = Cancel
	End Sub
	
	
	Private Sub cboPayFrequency_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboPayFrequency.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		
        On Error GoTo ErrorTrap

        ' The pay frequency text is upper-cased before being stored globally; this handler never
        ' cancels, so focus can always leave the combo.
        SetGlobalPayFrequency(UCase(cboPayFrequency.Text))
        ' The jump skips the error trap on success; on error Raise throws again, so the line that
        ' copies Cancel back is not reached on that path.
        GoTo EventExitSub
ErrorTrap:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.cboPayFrequency_Validate"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
EventExitSub:
        eventArgs.Cancel = Cancel
	End Sub
	
	
	
	Private Sub txtDeductionBalance_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDeductionBalance.TextChanged
		Dirty = True
		' DirtyDeduction marks a deduction-level change separately from the form-wide Dirty flag.
		DirtyDeduction = True
	End Sub
	
	Private Sub txtDeductionBalance_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDeductionBalance.Enter
		 
		Call SelectText(txtDeductionBalance, 0)
		
	End Sub
	
	Private Sub txtDeductionBalance_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDeductionBalance.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		KeyAscii = ValidDigit(KeyAscii, False, True)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
    Private Sub txtDeductionBalance_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtDeductionBalance.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        On Error GoTo ErrorTrap

        Dim dblStartingAmount As Double

        ' The balance is formatted to two decimals before it is parsed, and a blank box is read as
        ' 0 so CDbl is never given an empty string; non-numeric text makes CDbl fail and the error
        ' is raised to the caller.
        Call FormatNumber_Renamed(txtDeductionBalance, 2)
        If Len(Trim(txtDeductionBalance.Text)) > 0 Then
            dblStartingAmount = CDbl(txtDeductionBalance.Text)
        Else
            dblStartingAmount = 0
        End If

        With mcolEmployeeDeductions
            If ModificationModeDeduction = qgModificationModeEnum.qgModificationModeInsert Then
                Call FormatNumber_Renamed(txtDeductionBalance, 2)
            Else
                'Only refetch if necessary
                If mcolEmployeeDeductions.Count > 0 Then
                End If
            End If
        End With

        GoTo EventExitSub
ErrorTrap:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.txtDeductionStartingAmount_Validate"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
EventExitSub:
        ' Cancel is never set True here, so this validation never holds focus in the box.
        eventArgs.Cancel = Cancel
    End Sub

	
	''' <summary>
	''' Writes the brought-forward loan amount and loan deduction onto the rows of one stored pay
	''' whose addition/deduction matches vlngFKAdditionDeduction, then returns the result of the
	''' last update made.
	''' </summary>
	Private Function RecalculateDecDedBalance(ByVal vlngFKAdditionDeduction As Integer, ByVal vdblBFLoanAmount As Double, ByVal vdblBFLoanDeduction As Double) As Boolean
        Dim blnOK As Boolean
        Dim objPays As VELRERIX.clsPays
        Dim objPayAdditionDeductions As VELRERIX.clsPayAdditionDeductions
        Dim objPayAdditionDeduction As VELRERIX.clsPayAdditionDeduction
        Dim intCount As Integer
        Dim intCount2 As Integer

        blnOK = False

        On Error GoTo ErrorTrap

        objPays = New VELRERIX.clsPays
        'Take all Pays for an employee in reverse PayNumber order
        'Check the PayADs collection for LoaAmount
        blnOK = gobjVELRERIX.TorteTecSelectPayForEmployee(CInt(mobjEmployee.PKEmployee), objPays)


        ' Pays are walked from the last item of the collection to the first, skipping status 3.
        ' Example: item 3 has status 3 and is skipped, item 2 has no rows and is passed over, item
        ' 1 has two rows, so both are saved and the function returns.
        For intCount = objPays.Count To 1 Step -1
            'Originally commented out because PayNumbers may be deleted
            'but still remain as the highest, even though lower PayNumbers
            'appear after. The negative BFPayNumbers were impossible to handle
            'so lets just handle the highest processed pay.

            If objPays(intCount).PayStatus <> 3 Then
                objPayAdditionDeductions = New VELRERIX.clsPayAdditionDeductions

                'Take all PayADs in PayNumber and ADNumber (????) order as far as payNumber = 1
                blnOK = gobjVELRERIX.TorteTecSelectPayAdditionDeductions(CInt(objPays(intCount).PKPay), objPayAdditionDeductions)

                If blnOK Then
                    'Loan Amount
                    For intCount2 = 1 To objPayAdditionDeductions.Count
                        objPayAdditionDeduction = objPayAdditionDeductions.Item(intCount2)

                        ' Only rows with the matching addition/deduction key get the new figures,
                        ' but every row of the pay is saved below, matching or not.
                        If objPayAdditionDeduction.FKAdditionDeduction = vlngFKAdditionDeduction Then
                            'Check the PayADs collection for LoanAmount.
                            'Populate the whole PayADs collection with the first find
                            objPayAdditionDeduction.BFLoanAmount = vdblBFLoanAmount
                            objPayAdditionDeduction.BFLoanDeduction = vdblBFLoanDeduction
                        End If
                        objPayAdditionDeduction = Nothing

                        ' The update reads the row back from the collection by index, so clearing
                        ' objPayAdditionDeduction above does not stop the changed object from
                        ' being saved.
                        blnOK = gobjVELRERIX.TorteTecUpdateEntity("PayAdditionDeduction", objPayAdditionDeductions.Item(intCount2))
                    Next intCount2

                    ' Only the highest processed pay that has entries is updated.
                    If objPayAdditionDeductions.Count > 0 Then Return blnOK
                    objPayAdditionDeductions = Nothing
                End If
            End If
        Next intCount

        RecalculateDecDedBalance = blnOK
        Exit Function
ErrorTrap:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.RecalculateDecDedBalance"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        RecalculateDecDedBalance = False
    End Function
	
    Private Function SetRatePerHour() As Boolean
        Dim dblPayRate As Double
        Dim dblStandardHours As Double
        Dim intAnswer As Integer
        Dim strMessage As String

        SetRatePerHour = False

        On Error GoTo ErrorTrap

        ' A blank hours or pay rate box leaves that value at 0, which fails the test below, so
        ' nothing is asked.
        If Len(txtStandardHours.Text) > 0 Then
            dblStandardHours = CDbl(txtStandardHours.Text)
        End If
        If Len(txtPayRate.Text) > 0 Then
            dblPayRate = CDbl(txtPayRate.Text)
        End If

        If ((dblStandardHours > 0) And (dblPayRate > 0)) Then
            ' OrElse stops CDbl from reading a blank rate per hour; the prompt appears when the
            ' rate per hour is blank or differs from the pay rate itself, not from the worked-out
            ' rate.
            If Len(Trim(txtRatePerHour.Text)) = 0 OrElse dblPayRate <> CDbl(txtRatePerHour.Text) Then
                strMessage = "Do you wish to recalculate Pay rate?"

                intAnswer = MsgBox(strMessage, MsgBoxStyle.Question + MsgBoxStyle.YesNo, gobjGlobalData.CurrentVariant.ApplicationTitle)

                If intAnswer = MsgBoxResult.Yes Then
                    ' Example: pay rate 300 and 37.5 standard hours give 8, shown as "8.0000"
                    ' because the format keeps four decimals.
                    txtRatePerHour.Text = FormatString((dblPayRate / dblStandardHours), "###################0.0000")
                End If
            End If
        End If

        Exit Function
ErrorTrap:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.SetRatePerHour"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        SetRatePerHour = False
    End Function
End Class
