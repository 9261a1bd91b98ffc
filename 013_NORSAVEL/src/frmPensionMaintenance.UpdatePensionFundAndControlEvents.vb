' Saves the company's pension fund edits and, when the default AE box is newly ticked on a fund
' that is not yet the default AE pension, migrates every employee pension on that scheme to an
' Auto Enrolment pension before saving the fund record. The migration path flows from
' UpdatePensionFund through SetAEGroupForAETransition and SetPaymentSourceForAETransition, which
' swap foreign keys on each employee fund before it is written back. The checkbox and text box
' handlers set the form-wide Dirty flag, which FormClosing reads to decide whether to ask before
' discarding changes and unlocking the company. Key and validation handlers restrict the
' percentage and SCON fields to digits and cap the percentages at 100.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmPensionMaintenance
	Inherits System.Windows.Forms.Form
	
	
	''' <summary>
	''' Returns True only when the fund record saves and no migration delete or update failed.
	''' Control runs: load the company's funds, load the selected fund by the reference box Tag,
	''' optionally run the AE migration, then copy the controls into a new fund object, validate it
	''' and update it. The ticked default AE box is left in its ticked state for the save unless the
	''' user cancels or the scheme is found in use as an additional fund; in both of those cases it
	''' is unchecked first.
	''' </summary>
	Private Function UpdatePensionFund(ByVal vlngPKCompany As Integer) As Boolean
		
		Dim lblnWarningCaseAE As Boolean = False
		Dim lblnMigrationFailed As Boolean
		
		Dim lblnRemoved As Boolean
		Dim lblnOK As Boolean
		Dim lblnUpdatePensionFund As Boolean
		Dim lblnValid As Boolean
		
		Dim lintCount As Integer
		Dim lintNextControlIndex As Integer
		Dim lintTabIndex As Integer
		Dim lobjControl As System.Windows.Forms.Control
		Dim lobjControlSelectedRow As System.Windows.Forms.Control
		Dim lobjEmployeepensionFunds As VELRERIX.clsEmployeePensionFund
		Dim lobjEmployeePensionFundOther As VELRERIX.clsEmployeePensionFund
		Dim lcolOrginalAEEmployeePensionFunds As VELRERIX.clsEmployeePensionFunds
		Dim lcolAllPensionFunds As VELRERIX.clsEmployeePensionFunds
		Dim lclsEmployee As VELRERIX.clsEmployees
		Dim lcolLUPensionSchemeTypes As VELRERIX.clsLUPensionSchemeTypes
		Dim lobjLUPensionSchemeType As VELRERIX.clsLUPensionSchemeType
		Dim lcolPayPensionFunds As VELRERIX.clsPayPensionFunds
		Dim lobjPayPensionFunds As VELRERIX.clsPayPensionFund
		Dim lcolPays As VELRERIX.clsPays
		Dim lobjPay As VELRERIX.clsPay
		Dim lclsPensionFunds As VELRERIX.clsPensionFunds
		Dim lclsSelectedPensionFunds As VELRERIX.clsPensionFunds
		Dim lclsPensionFund As VELRERIX.clsPensionFund
		Dim lobjErr As VELRERIX.clsTALMEVIKErrors
		Dim sngMPEE As Double
		Dim sngEePercent As Double
		Dim vlngFKLUPensionSchemeType As Long
		
		On Error GoTo LocalErr
		
		lclsPensionFunds = New VELRERIX.clsPensionFunds
		
		' The loaded collection is used only for its Count, which decides whether there is
		' anything to update.
		If gobjVELRERIX.TorteTecSelectEntity("PensionFundsForCompany", vlngPKCompany, lclsPensionFunds) Then
			
			' The result is reassigned at many later steps, and the PensionFund save at the end
			' sets the final value unless a migration step failed.
			UpdatePensionFund = True
			
			lintCount = lclsPensionFunds.Count
			'UPGRADE_WARNING: Couldn't resolve default property of object lclsPensionFunds.Count. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			If lintCount = 0 Then
				
				DisplayInformationMessage("There are no Pension funds for the current Company.")
				
				UpdatePensionFund = False
			Else
				'UE EDGE CASE -UE UNABLE TO AMEND - PEN SCH REF AFTER AE SELECTION
				
				lclsSelectedPensionFunds = New VELRERIX.clsPensionFunds
				' The Tag of the scheme reference box is used as the key, so
				' lclsSelectedPensionFunds(1) is that fund record for the rest of the method.
				If gobjVELRERIX.TorteTecSelectEntity("PensionFund", txtPensionSchemeReference.Tag, lclsSelectedPensionFunds) Then
					
					' A Duty Start at or before the default column value blocks a first AE
					' selection and returns False before any employee data is touched. In VB, And
					' evaluates every operand, so lclsSelectedPensionFunds(1) is read even when
					' the date test already fails.
					If gobjGlobalData.CurrentCompany.DutyStart() <= GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE And chkDefaultAEScheme.CheckState = System.Windows.Forms.CheckState.Checked And lclsSelectedPensionFunds(1).DefaultAEPension = False Then
						'This is when the Duty Start was "not defined"
						
						'[DutyStart NON Existent Or EQ "No Definition" -> THEN NO Pension Pot !!!!!]
						
						
						DisplayValidationMessage("You must enter a Duty Start Date before transitioning to an AE Scheme.")
						
						UpdatePensionFund = False
						Exit Function
						
					ElseIf chkDefaultAEScheme.CheckState = System.Windows.Forms.CheckState.Checked And lclsSelectedPensionFunds(1).DefaultAEPension = False Then 'STEP 1: select this pensions as default AE PENS
						
						'STEP 1: Change NON AE Pension -> into AE Pension
						If MsgBox("You have indicated that " & lclsSelectedPensionFunds(1).PensionFundName & " is now an Auto Enrolment scheme. " & vbNewLine & vbNewLine & "All employee pensions belonging to this scheme will now be migrated to Auto Enrolment schemes in the employee's record." & vbNewLine & vbNewLine & "Please note this an irreversible process." & vbNewLine & vbNewLine & "You will be prompted to take a backup.", MsgBoxStyle.OkCancel, "AE Scheme") = MsgBoxResult.Ok Then
							'MIXED EDGE CASE
							'STEP 2: OPTIONAL Start AE $ set to default TAKE A BACKUP
							If Not gobjVELRERIX.TorteTecRollbackTransaction() Then
								
								UpdatePensionFund = False
							End If
							
							' A failed rollback only sets the result to False and does not stop
							' the process. The backup form opens before the migration transaction
							' is begun below.
							OpenBackupAndRestoreForm()
							'STEP 2: OPTIONAL ENd TAKE A BACKUP
							
							'STEP 3: Schemes now transitioned
							'SCENARIO : Suppose EE has one NON AE or normal pension 'Lloyds' employee + one AE' SKandia Pension
							'STEP 3a: Repeat process for that AE NON AE EE's + remove AE Pension for that EE exists.
							If gobjGlobalData.CurrentCompany.DutyStart = #1/1/1800# Then
								
								' This is only a warning. Execution continues into the migration
								' with the company's current Duty Start.
								DisplayWarningMessage("You must set a duty start date for this company.")
								
							End If
							
							'Start Transaction
							'UPGRADE_WARNING: Couldn't resolve default property of object UpdatePensionFund. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
							UpdatePensionFund = gobjVELRERIX.TorteTecBeginTransaction()
							
							'IDENTIFY ALL EE WITH AE PENSION SELECTED: THIS contains more than 1 EePensFund
							lcolOrginalAEEmployeePensionFunds = New VELRERIX.clsEmployeePensionFunds
							' Collects every employee pension fund row that points at the selected
							' scheme, whether main, additional or already AE.
							If gobjVELRERIX.TorteTecSelectEntityByFK("EmployeePensionFund", "PensionFund", lclsSelectedPensionFunds(1).PKPensionFund, lcolOrginalAEEmployeePensionFunds, "") Then 'ONE OF many
								
								lcolLUPensionSchemeTypes = New VELRERIX.clsLUPensionSchemeTypes
								' Finds the key of the lookup row whose Description is exactly
								' "Statutory AE Pension". If no row matches or the lookup fails,
								' vlngFKLUPensionSchemeType stays 0 and 0 is written to each
								' migrated fund.
								If gobjVELRERIX.TorteTecSelectEntities("LUPensionSchemeType", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.TorteTecAllFields, lcolLUPensionSchemeTypes, Nothing, 0) Then
									For	Each lobjLUPensionSchemeType In lcolLUPensionSchemeTypes.CollectionObj
										If lobjLUPensionSchemeType.Description = "Statutory AE Pension" Then
											'AE pension ID
											vlngFKLUPensionSchemeType = lobjLUPensionSchemeType.PKLUPensionSchemeType
											
											Exit For
										End If
									Next lobjLUPensionSchemeType
								End If
								
								'update status once found 1 NOT Main
								For	Each lobjEmployeepensionFunds In lcolOrginalAEEmployeePensionFunds.CollectionObj
									' One fund on this scheme that is neither main nor AE cancels
									' the whole migration. The box is unchecked, so the fund save
									' below uses the unchecked state, and lblnUpdatePensionFund
									' skips the migration loop. The transaction begun above is
									' neither committed nor rolled back in this method.
									If lobjEmployeepensionFunds.MainPension = False And lobjEmployeepensionFunds.AEPension = False Then
										
										chkDefaultAEScheme.CheckState = System.Windows.Forms.CheckState.Unchecked
										
										DisplayWarningMessage("The selected pension is being used as an Additional Pension Fund." & vbCrLf & "Additional Pension Funds cannot be transitioned to AE." & vbCrLf & "This process has been cancelled.")
										
										lblnUpdatePensionFund = True
										
										Exit For
									End If
								Next lobjEmployeepensionFunds
								
								' Only when the scheme's ECONSCONSelection is 2 is the user asked.
								' Otherwise lblnRemoved stays False and every migrated main fund
								' gets DBTransitionalPeriod = False.
								If lclsSelectedPensionFunds(1).ECONSCONSelection = 2 Then
									If MsgBox("Do you want to use the DB Transitional Period?", MsgBoxStyle.YesNo, "DB Transitional Period") = MsgBoxResult.Yes Then
										
										lblnRemoved = True
									Else
										
										lblnRemoved = False
										
									End If
								End If
								
								
								If lblnUpdatePensionFund = False Then
									
									' The per-fund amounts are reset each pass, so an employee
									' with no matching additional fund gets 0 in both AVC fields.
									For	Each lobjEmployeepensionFunds In lcolOrginalAEEmployeePensionFunds.CollectionObj
										'set default variables for employee record
										lblnOK = False
										sngMPEE = 0
										sngEePercent = 0
										
										' Only main pensions are migrated. AE rows already on the
										' scheme are left as they are.
										If lobjEmployeepensionFunds.MainPension = True Then
											
											lblnWarningCaseAE = False
											
											lobjEmployeepensionFunds.DBTransitionalPeriod = lblnRemoved
											
											lcolAllPensionFunds = New VELRERIX.clsEmployeePensionFunds
											
											' Scans all of this employee's funds across every
											' scheme to find an existing AE pension or an
											' additional fund on the same scheme.
											If gobjVELRERIX.TorteTecSelectEntityByFK("EmployeePensionFund", "Employee", lobjEmployeepensionFunds.FKEmployee, lcolAllPensionFunds, "") Then
												
												For	Each lobjEmployeePensionFundOther In lcolAllPensionFunds.CollectionObj
													'CHECK IF ANOTHER EE PENSION FUND_ID
													
													If lobjEmployeePensionFundOther.AEPension = True Then
														
														' The employee already has an AE pension. The main
														' fund being migrated is deleted instead of
														' converted, and lblnWarningCaseAE stops the
														' conversion below. If several AE rows exist, the
														' warning and the delete attempt repeat once for
														' each of them.
														lclsEmployee = New VELRERIX.clsEmployees
														
														gobjVELRERIX.TorteTecSelectEntity("Employee", lobjEmployeePensionFundOther.FKEmployee, lclsEmployee)
														'UPGRADE_WARNING: Couldn't resolve default property of object lclsEmployee.Surname. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
														'UPGRADE_WARNING: Couldn't resolve default property of object lclsEmployee.StaffNo. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
														'UPGRADE_WARNING: Couldn't resolve default property of object lclsEmployee.Forenames. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
														DisplayWarningMessage(lclsEmployee(1).Surname & " , " & lclsEmployee(1).Forenames & " " & lclsEmployee(1).StaffNo & " already has a AE Pension set up. You will need to manually fix these employees.")
														
														lblnWarningCaseAE = True
														
														'ALSO DELETE OTHER NOT AE PENSION FOR THIS EMPLOYEE
														
														If Not gobjVELRERIX.TorteTecDeleteEntity("EmployeePensionFund", lobjEmployeepensionFunds) Then lblnMigrationFailed = True
														
													Else
														' The amounts of an additional fund on the same
														' scheme are carried onto the main fund as AVC
														' values, and that fund is deleted. If several
														' match, the last one's amounts win.
														If lobjEmployeePensionFundOther.MainPension = False And lobjEmployeePensionFundOther.FKPensionFund = lclsSelectedPensionFunds(1).PKPensionFund Then
															sngMPEE = lobjEmployeePensionFundOther.MPEE
															sngEePercent = lobjEmployeePensionFundOther.EePercent
															If Not gobjVELRERIX.TorteTecDeleteEntity("EmployeePensionFund", lobjEmployeePensionFundOther) Then lblnMigrationFailed = True
														End If
													End If
													
												Next lobjEmployeePensionFundOther
												
											End If
											
											If lblnWarningCaseAE = False Then
												
												'ELSE AE ALLOW CHANGE THIS PENSION_ID                                    '### AE WARNING CASE (1 of 3) HANDLED HERE
												lobjEmployeepensionFunds.AEPension = True
												lobjEmployeepensionFunds.MainPension = False
												lobjEmployeepensionFunds.EmpAVCValue = sngMPEE
												lobjEmployeepensionFunds.EEPerAVCValue = sngEePercent
												
												' For example, EePercent 2.5 sets EeAVCPercentage
												' True, while 0 leaves the flag at whatever value it
												' already held.
												If lobjEmployeepensionFunds.EEPerAVCValue > 0 Then
													
													lobjEmployeepensionFunds.EeAVCPercentage = True
												End If
												
												
												lobjEmployeepensionFunds.FKLUPensionSchemeType = vlngFKLUPensionSchemeType
												
												lclsEmployee = New VELRERIX.clsEmployees
												
												gobjVELRERIX.TorteTecSelectEntity("Employee", lobjEmployeepensionFunds.FKEmployee, lclsEmployee)
												
												' Both helpers replace the fund's key with the
												' selected scheme's value only when the record found
												' for the current key belongs to a different
												' company. Otherwise the key is kept.
												SetAEGroupForAETransition(lobjEmployeepensionFunds, gobjGlobalData.CurrentCompany.PKCompany, lclsSelectedPensionFunds.Item(1).FKAEGroup)
												
												SetPaymentSourceForAETransition(lobjEmployeepensionFunds, gobjGlobalData.CurrentCompany.PKCompany, lclsSelectedPensionFunds.Item(1).FKPaymentSource)
												
												' Each employee update overwrites the return value,
												' and any failure is also latched in
												' lblnMigrationFailed so that a later success cannot
												' hide it.
												UpdatePensionFund = gobjVELRERIX.TorteTecUpdateEntity("EmployeePensionFund", lobjEmployeepensionFunds)
												If Not UpdatePensionFund Then lblnMigrationFailed = True
												
												lcolPays = New VELRERIX.clsPays
												
												' lblnOK becomes True if any of the employee's pays
												' has a pay pension row on the same pension fund.
												' Employees without such a pay keep their employee
												' record untouched.
												If gobjVELRERIX.TorteTecSelectPayForEmployee(lobjEmployeepensionFunds.FKEmployee, lcolPays) Then
													For	Each lobjPay In lcolPays.CollectionObj
														
														lcolPayPensionFunds = New VELRERIX.clsPayPensionFunds
														If gobjVELRERIX.TorteTecSelectPayPensionFunds(lobjPay.PKPay, lcolPayPensionFunds) Then
															For	Each lobjPayPensionFunds In lcolPayPensionFunds.CollectionObj
																If lobjPayPensionFunds.FKPensionFund = lobjEmployeepensionFunds.FKPensionFund Then
																	lblnOK = True
																End If
															Next lobjPayPensionFunds
														End If
														
													Next lobjPay
												End If
												
												
												' Reads lclsEmployee(1) only when the Count test
												' passes. VB's And still evaluates lblnOK, which is
												' harmless here.
												If lclsEmployee.Count > 0 And lblnOK Then
													
													'UE Edge Case added to position
													
													lclsEmployee(1).QualTransferToAE = True
													lclsEmployee(1).EmpInQualifyingSchemePriorToStaging = True
													
													' The worker postpone date is set to the company
													' Duty Start, not to the current date.
													lclsEmployee(1).WorkerPostponeDate = gobjGlobalData.CurrentCompany.DutyStart
													lclsEmployee(1).ActiveAEPension = True
													
													UpdatePensionFund = gobjVELRERIX.TorteTecUpdateEntity("Employee", lclsEmployee(1))
													
													
													'CONSTRAINT : 1 HIST PERIOD FOR DUTY START PER EMPLOYEE
													Dim objAEHist As VELRERIX.clsAutoEnrolHistory
													
													' The history row is built on every pass but
													' inserted only when
													' LatestAutoEnrolHistoryTypeExistForEmployee reports
													' no type 3 entry for this employee. FKpay = -1
													' links it to no pay.
													objAEHist = New VELRERIX.clsAutoEnrolHistory
													
													With objAEHist
														
														.AutoEnrolType = 3
														.FKEmployee = lclsEmployee(1).PKEmployee
														.Created = Now
														.Modified = Now
														.TypeDate = Now
														.PertinentDate = Now
														.enmLetterStatus = 0
														.SixteenthBDayLetters = False
														.FKpay = -1
														
													End With
													
													' The insert result overwrites the return value from
													' the employee update above.
													If Not (LatestAutoEnrolHistoryTypeExistForEmployee(lclsEmployee(1).PKEmployee, 3)) Then
														
														UpdatePensionFund = gobjVELRERIX.TorteTecInsertEntity("AutoEnrolHistory", objAEHist, -1)
													End If
													
												End If
												
											End If
											
										End If
									Next lobjEmployeepensionFunds
									
								End If
								
							End If
							
						Else ' NO DO NOT allow as default AE Pension
							
							' The lookup's success flag is ignored. Only the Count of the
							' collection decides whether the warning is shown.
							lcolOrginalAEEmployeePensionFunds = New VELRERIX.clsEmployeePensionFunds
							If gobjVELRERIX.TorteTecSelectEntityByFK("EmployeePensionFund", "PensionFund", lclsSelectedPensionFunds(1).PKPensionFund, lcolOrginalAEEmployeePensionFunds, "") Then
								
							End If
							
							
							'IF REMOVE default setting from AE  - WARNING 
							
							If lcolOrginalAEEmployeePensionFunds.Count > 0 Then
								DisplayWarningMessage("There are exisiting employees with this pension." & vbCrLf & "You must migrate these pensions to the AE scheme if you want this pension to be an AE pension.")
							End If
							
							' Unchecking happens before CopyControlsToPensionFundObject, so the
							' record saved below is built from the unchecked box.
							chkDefaultAEScheme.Checked = False
							
						End If
						
					End If 'END OF AE CHECK N AE NON AE
				End If 'END SELECT ITEM
				
				lclsPensionFund = New VELRERIX.clsPensionFund
				
				' The save uses a fresh object filled from the form controls, not
				' lclsSelectedPensionFunds. Any change the user made on screen therefore goes to
				' the database.
				If CopyControlsToPensionFundObject(lclsPensionFund) Then
					
					lobjErr = New VELRERIX.clsTALMEVIKErrors
					
					If gobjVELRERIX.TorteTecValidatePensionFund(lclsPensionFund, lobjErr) Then
						
						lblnValid = True
					Else
						
						Call DisplayTorteTec2ValidationErrors(lobjErr, "Update existing", lblnValid, False, False)
						
						'## validation error
						If lobjErr.Item(1).ErrorImportance = VELRERIX.clsTALMEVIKError.qgErrorImportanceEnum.TorteTecErrorImportanceError Then
							' Only the first error is inspected. If its importance is Error, focus
							' moves to the control whose Tag matches the error's property name.
							If GetControlFromTagProperty(lobjErr.Item(1).ErrorPropertyName, Me, lobjControl, lintTabIndex) Then
								
								SetFocusByTagDetails(lobjControl, lintTabIndex)
							End If
						End If
					End If
				Else
					
					lblnValid = False
				End If
				
				If lblnValid Then
					
					lclsPensionFund.ModificationDate = Now
					
					' A row already marked Sent is changed to SendAndUpdate, so the change is
					' flagged for sending again. Any other status is saved as it is.
					If lclsPensionFund.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
						
						lclsPensionFund.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
						
					End If
					
					If gobjVELRERIX.TorteTecUpdateEntity("PensionFund", lclsPensionFund) Then
						
						UpdatePensionFund = True
					Else
						
						DisplayInformationMessage("Problem updating pension record.")
						
						UpdatePensionFund = False
					End If
				Else
					
					UpdatePensionFund = False
				End If
				
				'UPGRADE_NOTE: Object lclsPensionFund may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
				lclsPensionFund = Nothing
				If lblnMigrationFailed Then UpdatePensionFund = False
				'UPGRADE_NOTE: Object lobjErr may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
				lobjErr = Nothing
				
				'UPGRADE_NOTE: Object lcolOrginalAEEmployeePensionFunds may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
				lcolOrginalAEEmployeePensionFunds = Nothing
				'UPGRADE_NOTE: Object lobjEmployeepensionFunds may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
				lobjEmployeepensionFunds = Nothing
				
				'UPGRADE_NOTE: Object lcolLUPensionSchemeTypes may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
				lcolLUPensionSchemeTypes = Nothing
				'UPGRADE_NOTE: Object lobjLUPensionSchemeType may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
				lobjLUPensionSchemeType = Nothing
				'UPGRADE_NOTE: Object lclsEmployee may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
				lclsEmployee = Nothing
			End If
		Else
			
			' The return value was never assigned on this path, so it stays at its default False.
			DisplayInformationMessage("Problem reading data.")
		End If
		
ExitProc: 
		'UPGRADE_NOTE: Object lclsPensionFunds may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		lclsPensionFunds = Nothing
        Exit Function
		
' Err.Raise inside the handler passes the error on to the caller, renamed to this method when it
' came from NORSAVEL.
LocalErr: 
		'Error handling
		With Err
			
			If UCase(.Source) = "NORSAVEL" Then
				
				.Source = "frmPensionMaintenance.UpdatePensionFund"
			End If
			
			.Raise(.Number, .Source, .Description)
		End With
        Resume ExitProc
		
	End Function
	
	
	
	''' <summary>
	''' Reads the AEGroup record for the fund's current AEGroup key. When that group belongs to
	''' another company, the key is replaced with the selected scheme's group. Returns True whenever
	''' no error is raised, even when the lookup fails and nothing changes.
	''' </summary>
	Private Function SetAEGroupForAETransition(ByRef robjEmployeePensionFund As VELRERIX.clsEmployeePensionFund, ByVal vlngPKCompany As Long, ByVal vlngFKPensionFundAEGroup As Long) As Boolean
		
		Dim lobjAEGroups As VELRERIX.clsAEGroups
		
		On Error GoTo LocalErr
		
		
		If gobjVELRERIX.TorteTecSelectEntity("AEGroup", robjEmployeePensionFund.FKAEGroup, lobjAEGroups) Then
			
			If lobjAEGroups(1).FKCompany <> vlngPKCompany Then
				
				robjEmployeePensionFund.FKAEGroup = vlngFKPensionFundAEGroup
				
			End If
		End If
		
		SetAEGroupForAETransition = True
		
		
ExitProc: 
        Exit Function
		
' Like the other helpers, it renames a NORSAVEL error source to this method and raises the error
' again to the caller. Resume ExitProc after Raise is therefore not reached.
LocalErr: 
		'Error handling
		With Err
			
			If UCase(.Source) = "NORSAVEL" Then
				
				.Source = "frmPensionMaintenance.SetAEGroupForAETransition"
			End If
			
			.Raise(.Number, .Source, .Description)
		End With
        Resume ExitProc
		
	End Function
	
	''' <summary>
	''' Works like SetAEGroupForAETransition, but the looked-up key and the one it may replace is
	''' FKPaymentSource. The lookup is made against the AEGroup entity keyed by the current payment
	''' source value.
	''' </summary>
	Private Function SetPaymentSourceForAETransition(ByRef robjEmployeePensionFund As VELRERIX.clsEmployeePensionFund, ByVal vlngPKCompany As Long, ByVal vlngFKPensionFundPaymentSource As Long) As Boolean
		
		Dim lobjAEGroups As VELRERIX.clsAEGroups
		
		On Error GoTo LocalErr
		
		
		If gobjVELRERIX.TorteTecSelectEntity("AEGroup", robjEmployeePensionFund.FKPaymentSource, lobjAEGroups) Then
			
			If lobjAEGroups(1).FKCompany <> vlngPKCompany Then
				
				robjEmployeePensionFund.FKPaymentSource = vlngFKPensionFundPaymentSource
				
			End If
		End If
		
		SetPaymentSourceForAETransition = True
		
		
ExitProc: 
        Exit Function
		
LocalErr: 
		'Error handling
		With Err
			
			If UCase(.Source) = "NORSAVEL" Then
				
				.Source = "frmPensionMaintenance.SetPaymentSourceForAETransition"
			End If
			
			.Raise(.Number, .Source, .Description)
		End With
        Resume ExitProc
		
	End Function
	
	''' <summary>
	''' Focuses the control given. The tab index argument is not used in the body.
	''' </summary>
	Private Function SetFocusByTagDetails(ByRef rctlCurrent As System.Windows.Forms.Control, ByVal vlngtab As Integer) As Boolean
		
		On Error GoTo LocalErr
		
		'Set the focus on this control.
		rctlCurrent.Focus()
		
		SetFocusByTagDetails = True
		
ExitProc: 
		Exit Function
		
LocalErr: 
		'Error handling
		With Err
			
			If UCase(.Source) = "NORSAVEL" Then
				
				.Source = "frmPensionMaintenance.SetFocusByTagDetails"
			End If
			
			.Raise(.Number, .Source, .Description)
		End With
		Resume ExitProc
		
	End Function
	
	''' <summary>
	''' Each change handler below only sets Dirty, which FormClosing checks before the form may
	''' close without a prompt.
	''' </summary>
	Private Sub chkEeBetweenLELandUAP_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkEeBetweenLELandUAP.CheckStateChanged
		
		Dirty = True
		
	End Sub
	
	Private Sub chkEeBetweenLELandUEL_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkEeBetweenLELandUEL.CheckStateChanged
		
		Dirty = True
		
	End Sub
	
	Private Sub chkEeGrossLessBasicRateTax_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkEeGrossLessBasicRateTax.CheckStateChanged
		
		Dirty = True
		
	End Sub
	
	Private Sub chkErBetweenLELandUAP_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkErBetweenLELandUAP.CheckStateChanged
		
		Dirty = True
		
	End Sub
	
	Private Sub chkErBetweenLELandUEL_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkErBetweenLELandUEL.CheckStateChanged
		
		Dirty = True
		
	End Sub
	
	Private Sub chkErGrossLessBasicRateTax_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkErGrossLessBasicRateTax.CheckStateChanged
		
		Dirty = True
		
	End Sub
	
	Private Sub chkErPaysEesNIRebate_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkErPaysEesNIRebate.CheckStateChanged
		
		Dirty = True
		
	End Sub
	
	Private Sub chkGrossLessBasicRateTax_Click()
		
		Dirty = True
		
	End Sub
	
	Private Sub chkIRAPP_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkIRAPP.CheckStateChanged
		
		Dirty = True
		
	End Sub
	
	''' <summary>
	''' With unsaved changes, the user must confirm before the form closes. A Yes unlocks the
	''' company in update mode, resets the list display and tidies the form, while a No cancels the
	''' close. A clean form is tidied and closes without a prompt.
	''' </summary>
	Private Sub frmPensionMaintenance_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		
		Dim datDateLocked As Date
		
		Dim lintCount As Integer
		Dim lintAnswer As Integer
		Dim lintControlArrayIndex As Integer
		
		Dim lstrConfirmMsg As String
		
		Dim lstrLockedBy As String
		Dim lintRecordID As Integer
		
		Dim lblnOK As Boolean
		
		On Error GoTo LocalErr
		
		'## if dirty then ...
		If Dirty Then
			
			' The prompt names the company currently selected in lstCompany, trimmed.
			lstrConfirmMsg = "Are you sure you want to lose changes you have made to company: "
			
			'Get the current company name from the list box on the company form
			'UPGRADE_WARNING: Lower bound of collection frmCompany.lstCompany has changed from 1 to 0. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0F1C9BE1-AAFE-4955-A8D2-FB18680C6041"'
			lstrConfirmMsg = lstrConfirmMsg & Trim(GetItemStringNET(lstCompany, lstCompany.SelectedIndex))
			
			' The count is taken before any reset, and it later decides between repopulating the
			' current company and clearing every control.
			lintCount = mcolPensionFunds.Count()
			
			'DO WE NEED TO CONFIRM?
			lstrConfirmMsg = lstrConfirmMsg & " Pension funds ?"
			
			lintAnswer = MsgBox(lstrConfirmMsg, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, gobjGlobalData.CurrentVariant.ApplicationTitle)
			
			If lintAnswer = MsgBoxResult.Yes Then
				
				'Unlock the company record if the company record is locked.
				If ModificationMode = qgModificationModeEnum.qgModificationModeUpdate Then
					
					lstrLockedBy = gobjGlobalData.CurrentUser.UserName()
					lintRecordID = mobjCompany.PKCompany 'company record to be locked
					
					' The second argument 1 selects the unlock case here, as the comment above
					' states. On success, the in-memory company is cleared of its lock fields. On
					' failure, the lock owner and time returned through the ByRef arguments are
					' shown.
					If LockUnlockCompany(lintRecordID, 1, lstrLockedBy, datDateLocked) Then
						
						'Locked - Successful
						With mobjCompany
							
							.Locked = False
							.LockedBy = ""
							.LockedDate = DateNotDefined()
							
						End With 'mobjCompany
					Else
						
						DisplayWarningMessage("Company record was locked by " & lstrLockedBy & " at " & datDateLocked & ".")
						
					End If
					
				End If
				
				If lintCount > 0 Then
					
					PopulateCurrentCompany(lstCompany.SelectedIndex)
				Else
					
					ClearControls(Me)
				End If
				
				'Call TidyForm (this is done in FormClosing)
				
				TidyForm()
				
				' Setting Cancel False lets the close go ahead, while True at the No branch keeps
				' the form open with its edits.
				e.Cancel = False
			Else
				
				e.Cancel = True
			End If
		Else
			
			
			'Call TidyForm (this is done in FormClosing)
			
			TidyForm()
		End If
		
		
		
ExitProc: 
		Exit Sub
		
' Unlike the helper methods, this handler shows the error instead of raising it again, so a
' failure during closing does not propagate out of the event.
LocalErr: 
		'Error handling
		With Err
			
			If UCase(.Source) = "NORSAVEL" Then
				
				.Source = "frmPensionMaintenance.Form_Unload"
			End If
			
			DisplayErrorMessage(Err)
		End With
		Resume ExitProc
	End Sub
	
	''' <summary>
	''' Any error from Initialise is shown to the user and the form still loads.
	''' </summary>
	Private Sub frmPensionMaintenance_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		
		On Error GoTo LocalErr
		
		Initialise()
		
ExitProc: 
		Exit Sub
		
LocalErr: 
		'Error handling
		With Err
			
			If UCase(.Source) = "NORSAVEL" Then
				
				.Source = "frmPensionMaintenance.Form_Load"
			End If
			
			DisplayErrorMessage(Err)
		End With
		Resume ExitProc
	End Sub
	
	Private Sub optECONSCONSelection_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optECONSCONSelection.CheckedChanged
        ' CheckedChanged fires for the option being cleared as well as for the one being set.
        ' Acting only on the checked sender means each switch is handled once.
        If eventSender.Checked Then

            ' The control array index of the sender decides which selection
            ' EnableECONSCONSelection applies.
            Dim Index As Short = optECONSCONSelection.GetIndex(eventSender)
            EnableECONSCONSelection(Index)
            Dirty = True

        End If
	End Sub
	
	Private Sub txtEePercentage_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		
		Dirty = True
		
	End Sub
	
	Private Sub txtEePercentage_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEePercentage.Enter

		SelectText(txtEePercentage, 0)
		
	End Sub
	
	Private Sub txtEePercentage_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)
		
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Dim lstrMessage As String
		
		'## Validate key
		KeyAscii = ValidDigit(KeyAscii, False, True)
		
		eventArgs.KeyChar = Chr(KeyAscii)
		
		If KeyAscii = 0 Then
			
			eventArgs.Handled = True
			
		End If
		
		If (txtEePercentage.Text.IndexOf(".") >= 0) And eventArgs.KeyChar = "." Then
			
			lstrMessage = "Only one decimal place may be entered."
			
			DisplayValidationMessage(lstrMessage)
			
			eventArgs.Handled = True
		End If
		
	End Sub
	
	Private Sub txtEePercentage_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtEePercentage.Validating
		
		Dim Cancel As Boolean = eventArgs.Cancel
		
		' The text is formatted to two decimals before the range check. The comparison with 100
		' relies on late-bound conversion under Option Strict Off: "100.50" is rejected and
		' "100.00" is accepted.
		FormatNumber_Renamed(txtEePercentage, 2)
		
		If txtEePercentage.Text > 100 Then
			
			DisplayValidationMessage("percentage can not be greater than 100%")
			
			' Cancelling Validating keeps focus in the box until the value is within range.
			Cancel = True
			
		End If
		
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub txtErPercentage_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		
		Dirty = True
		
	End Sub
	
	Private Sub txtErPercentage_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtErPercentage.Enter

		SelectText(txtErPercentage, 0)
		
	End Sub
	
	Private Sub txtErPercentage_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)
		
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Dim lstrMessage As String
		
		'## Validate key
		KeyAscii = ValidDigit(KeyAscii, False, True)
		
		eventArgs.KeyChar = Chr(KeyAscii)
		
		If KeyAscii = 0 Then
			
			eventArgs.Handled = True
			
		End If
		
		If (txtErPercentage.Text.IndexOf(".") >= 0) And eventArgs.KeyChar = "." Then
			
			lstrMessage = "Only one decimal place may be entered."
			
			DisplayValidationMessage(lstrMessage)
			
			eventArgs.Handled = True
		End If
		
	End Sub
	
	Private Sub txtErPercentage_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtErPercentage.Validating
		
		Dim Cancel As Boolean = eventArgs.Cancel
		
		FormatNumber_Renamed(txtErPercentage, 2)
		
		' Same rule as the employee percentage: formatted to two places, then rejected above 100.
		If txtErPercentage.Text > 100 Then
			
			DisplayValidationMessage("percentage can not be greater than 100%")
			
			Cancel = True
			
		End If
		
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub txtSCONCOMPNumber_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSCONCOMPNumber.TextChanged
		
		Dirty = True
		
	End Sub
	
	Private Sub txtSCONCOMPNumber_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSCONCOMPNumber.Enter

		SelectText(txtSCONCOMPNumber, 0)
		
	End Sub
	
	Private Sub txtSCONCOMPNumber_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSCONCOMPNumber.KeyPress
		
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		'## Validate key
		KeyAscii = ValidDigit(KeyAscii, False, False)
		
		' ValidDigit returns 0 for a rejected key. That key is swallowed through Handled, while
		' accepted keys pass through unchanged. The last flag is False here, unlike the calls for
		' the percentage boxes.
		eventArgs.KeyChar = Chr(KeyAscii)
		
		If KeyAscii = 0 Then
			
			eventArgs.Handled = True
		End If
		
	End Sub
	
	Private Sub txtSCONCOMPNumber_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSCONCOMPNumber.Validating
		
		Dim Cancel As Boolean = eventArgs.Cancel
		
		' Validation is delegated to ValidateControl by control name. A False result keeps focus
		' in the box.
		If Not ValidateControl("txtSCONCOMPNumber") Then
			
			Cancel = True
		End If
		
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub txtSCONCOMPSuffix_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSCONCOMPSuffix.TextChanged
		
		Dirty = True
		
	End Sub
	
	Private Sub txtSCONCOMPSuffix_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSCONCOMPSuffix.Enter

		SelectText(txtSCONCOMPSuffix, 0)
		
	End Sub
End Class
