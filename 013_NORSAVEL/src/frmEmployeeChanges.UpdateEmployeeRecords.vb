Option Strict Off
Option Explicit On

Imports BRASAVEL.clsEmployeeCoreSuper
Imports VELRERIX
Imports TelreNia1718
Imports BRASAVEL
Imports System.Math
Imports System.Diagnostics.Debug
Imports System.Windows.Forms.Form
Imports NORSAVEL.modGeneric
Imports NORSAVEL.modDeclarations
Imports NORSAVEL.clsWizards
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports NORSAVEL.modMain
Imports NORSAVEL.frmAutoEnrolment
Imports VELRERIX.TALMEVIKEnumerations
Imports NorteTor

Partial Friend Class frmEmployeeChanges
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the stored employee, copies the screen onto it, validates, audits and saves it.
    ''' Returns False when the record is missing or duplicated, when the user backs out, or when
    ''' validation fails. Errors are re-raised to the caller.
    ''' </summary>
    Private Function UpdateEmployee(ByVal vlngPKEmployee As Integer) As Boolean

        Dim objEmployees As clsEmployees
        Dim mobjEmployee As VELRERIX.clsEmployee
        Dim dtmAssessAfterOptIn As Date
        Dim blnOK As Boolean
        Dim objPay As New VELRERIX.clsPays
        Dim lngAns As Integer
        Dim strMessage As String
        Dim PeriodType As Integer
        Dim lngDummy As MsgBoxResult
        Dim lngColumn As Integer
        Dim objFoundControl As Control = Nothing
        Dim itmCurrent As DataItem
        Dim intPostCodeType As Integer
        Dim clsTALMEVIKErrors As clsTALMEVIKErrors

        On Error GoTo UpdateEmployee_Error

        objEmployees = New clsEmployees
        ' A True result only means the read worked. The record count is checked separately,
        ' because zero or several matches are also failures.
        UpdateEmployee = gobjVELRERIX.TorteTecSelectEntity("Employee", vlngPKEmployee, objEmployees)

        If UpdateEmployee Then

            Select Case objEmployees.Count

                Case 0
                    DisplayInformationMessage("There is no Employee with this ID.")
                    UpdateEmployee = False

                Case 1
                    mobjEmployee = objEmployees.Item(1)

                    ' The WNU prompt is only offered when the company is not RTI enabled.
                    ' OldStaffNo is taken from the stored record here, before
                    ' CopyControlsToEmployeeObject overwrites StaffNo with the screen value, so
                    ' this step must stay ahead of the copy.
                    If (mobjEmployee.StaffNo <> Me.txtStaffNumber.Text) And (gobjGlobalData.CurrentCompany.RTIEnabled = False) Then
                        strMessage = "Do you want to efile a WNU form?"
                        lngAns = MsgBox(strMessage, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, gobjGlobalData.CurrentVariant.ApplicationTitle)

                        If lngAns = MsgBoxResult.Yes Then
                            mobjEmployee.WNUDue = True
                            mobjEmployee.OldStaffNo = mobjEmployee.StaffNo
                        End If
                    End If
                    'If the name has changed then diplay an information message as its the responsbility of
                    'the user to inform HMRC
                    If (mobjEmployee.Surname <> Me.txtSurname.Text) Or (mobjEmployee.Forenames <> Me.txtForenames.Text) Then
                        DisplayInformationMessage("Ensure the employee has informed HMRC of any change of name." & vbNewLine & _
                        "If they have not then leave the names as they were.")
                    End If
                    ' An exact text match on the combo. Any other status leaves the P45(1) fields
                    ' as stored.
                    If cboPayrollStatus.Text = "Active" Then
                        mobjEmployee.P451Error = ""
                        mobjEmployee.P451Status = ""
                        mobjEmployee.P451CorrelationID = ""
                    End If

                    'Populate the controls to the object
                    If CopyControlsToEmployeeObject(mobjEmployee) Then
                        'If the opt-in Date has been set (from PPD) then calculate the AssesAfterOptIn Date as this
                        'field is used in later processing. If the date is not set then initialise it
                        If (mobjEmployee.OptInEnrolment <> #1/1/1800#) Then
                            PopulateAssessAfterOptIn(mobjEmployee.OptInEnrolment, dtmAssessAfterOptIn)
                            mobjEmployee.AssessAfterOptIn = dtmAssessAfterOptIn
                        Else
                            mobjEmployee.AssessAfterOptIn = #1/1/1800#
                        End If

                        'Check if the pay frequency has been changed and the payroll status is payvaried.
                        'In such a case the employee will go back to the initial stage
                        If ((mobjEmployee.LastPayStatus = 2) Or mblnPayFrequencyChanged) And (mobjEmployee.LastTaxWM <> 0) Then
                            If DirtyStaticData Then

                            End If
                            If DirtyPayRelatedData Then
                                ' Status 5 is only set when a pay record can be read for this
                                ' employee. If the read fails, the status is left as it was.
                                If gobjVELRERIX.TorteTecSelectPayForEmployee(mobjEmployee.PKEmployee, objPay) Then
                                    mobjEmployee.LastPayStatus = 5
                                End If
                            End If
                            Me.EmployeeChangedandSaved = True
                        Else
                            'nothing has to be done
                        End If
                        'If payroll status is payroll validated then



                        If ((mobjEmployee.LastPayStatus = 2) Or (mobjEmployee.LastPayStatus = 1)) Then
                            ' This runs before the check below, so a status of 1 that becomes 7
                            ' here can still drop to 5 there when pay-related data is also dirty.
                            ' Swapping the two blocks would change the final status.
                            If (DirtyPayParam) Then
                                mobjEmployee.LastPayStatus = 7
                            End If
                        End If
                        If ((mobjEmployee.LastPayStatus = 2) Or (mobjEmployee.LastPayStatus = 7)) Then
                            If (DirtyPayRelatedData) Then
                                mobjEmployee.LastPayStatus = 5

                            End If
                        End If

                        'Test if the same staff number exists within this company
                        If DoesStaffNumberExist((mobjEmployee.StaffNo), (mobjEmployee.FKCompany)) Then
                            strMessage = "Staff number already exists. Accept?"
                            If MsgBox(strMessage, (MsgBoxStyle.Information Or MsgBoxStyle.YesNo), Nothing) = MsgBoxResult.No Then
                                Me.tabEmployee.SelectedIndex = 0
                                Me.txtStaffNumber.Focus()
                                Return False
                            End If
                        End If

                        If (ValidateControl("mecDateLeft") = False) Then
                            Me.mecDateLeft.Focus()
                            Return False
                        End If

                        clsTALMEVIKErrors = New clsTALMEVIKErrors
                        Dim lngSchemeType As Integer
                        ' A scheme type must be selected. A SelectedIndex of -1 throws here, and
                        ' the error goes to the handler and is re-raised.
                        itmCurrent = Me._cboSchemeType_0.Items(Me._cboSchemeType_0.SelectedIndex)
                        lngSchemeType = CInt(itmCurrent.ID)

                        If gobjVELRERIX.TorteTecValidateEmployee(mobjEmployee, clsTALMEVIKErrors, lngSchemeType) Then
                            blnOK = True
                        Else
                            DisplayTorteTec2ValidationErrors(clsTALMEVIKErrors, "Update existing", blnOK, False, gobjGlobalData.SuppressEmployeeErrorMessages)
                            ' Only the first error is used to move focus, and only when it is an
                            ' error rather than a lower importance. Lower-importance results leave
                            ' focus where it is.
                            If clsTALMEVIKErrors.Item(1).ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgEIError Then
                                If GetControlFromTagProperty(clsTALMEVIKErrors.Item(1).ErrorPropertyName, Me, objFoundControl, lngColumn) = True Then
                                    SetFocusByTagDetails(objFoundControl, lngColumn)
                                End If
                            End If
                        End If
                    Else
                        blnOK = False
                    End If

                    If blnOK Then
                        ' The audit row is written before the update, so it is written even if
                        ' TorteTecUpdateEntity then fails.
                        WriteAuditEmployee(gobjGlobalData.CurrentCompany, mobjEmployee, "UPDATE", mlngOldLUBankPK)
                        ' Only a row with no portal action pending is flagged as an update. A
                        ' status that is already pending is kept.
                        If mobjEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                            mobjEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                        End If

                        UpdateEmployee = gobjVELRERIX.TorteTecUpdateEntity("Employee", mobjEmployee)
                        ' Me. is needed because the local of the same name hides the field. The
                        ' field keeps the saved record for the dependent saves, and the local is
                        ' cleared just after.
                        Me.mobjEmployee = mobjEmployee
                        'The Employee dependent entities will be updated in ClsWizards
                    Else
                        UpdateEmployee = False
                    End If
                    mobjEmployee = Nothing
                    clsTALMEVIKErrors = Nothing

                Case Else
                    DisplayInformationMessage("There is more than one Employee with this ID.")
                    UpdateEmployee = False

            End Select

        Else
            DisplayInformationMessage("Problem reading data.")
        End If
        objEmployees = Nothing
        Exit Function

UpdateEmployee_Error:
        ' A source of just the project name is replaced with this method's name, so the re-raised
        ' error shows where it came from. Any other source is passed on unchanged.
        If UCase$(Err.Source) = "NORSAVEL" Then Err.Source = "frmEmployeeChanges.UpdateEmployee"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Sets rdtmAssessAfterOptIn to the end of the first pay reference period, in collection order,
    ''' that ends after the opt-in date. If no period qualifies, the output keeps whatever value the
    ''' caller passed in. The employee and company are read from gobjGlobalData, not from a
    ''' parameter, so the employee being saved must be the current one.
    ''' </summary>
    Private Function PopulateAssessAfterOptIn(ByVal vdtmOptInEnrolment As Date, ByRef rdtmAssessAfterOptIn As Date) As Boolean
        'Work out what the employer pay frequency is so we can detrmine this employee's assess from date
        'We cannot assume they are paying the employee in the same way as set up in their core data.
        Dim objPay As New VELRERIX.clsPays
        Dim colCompTwo As clsCompanyTwoWeeks
        Dim colCompFour As clsCompanyFourWeeks
        Dim colCompMonths As clsCompanyMonths
        Dim colCompWeeks As clsCompanyWeeks
        Dim objLUPayFrequency As New clsLUPayFrequencys
        Dim lngPayFrequencyFK As Long
        Dim strPayFrequency As String = ""
        Dim varGetPayATE As Object
        Dim objPayHistory As New clsPayHistorys
        Dim dtmPayDateStart As Date
        Dim dtmPayDateEnd As Date
        Dim enmPRPDefinition As Integer
        Dim lngNumPays As Integer
        Dim objCompany As New BRASAVEL.clsCompany
        Dim objCompTwoWeek As VELRERIX.clsCompanyTwoWeek
        Dim objCompFourWeek As VELRERIX.clsCompanyFourWeek
        Dim objCompMonth As VELRERIX.clsCompanyMonth
        Dim objCompWeek As VELRERIX.clsCompanyWeek
        Dim objPayEntity As New BRASAVEL.clsPay
        Dim blnOK As Boolean

        On Error GoTo PopulateAssessAfterOptIn_Error

        ' figure out what the employer pay freq is
        If gobjVELRERIX.TorteTecSelectPayForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, objPay) Then
            ' Occupancy entity could be one of many, because the action in UpdateOccupancy may have created a subsequent
            ' Occupancy, if we have an End Date
            ' Take the pay frequency for the latest occupancy

            ' We need to find the PayFrequency type. ie Weekly, 4 weekly or what ever.
            ' This has come from the LUPayFrequency table (lookup table)
            If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", objPay(objPay.Count).FKLUPayFrequency, objLUPayFrequency) Then
                ' The last pay record in the collection is used, and its frequency is looked up.
                ' Only the first lookup row is read.
                lngPayFrequencyFK = objLUPayFrequency(1).PKLUPayFrequency
                ' Get the Pay frequency Text value.
                strPayFrequency = objLUPayFrequency(1).PayFrequency
            End If

        End If
        ' if cant get em from pay, we'll have to do it the old way
        If strPayFrequency = "" Then
            ' This is the fallback when no pay record yields a frequency: the last pay history row
            ' supplies it instead.
            If gobjVELRERIX.TorteTecSelectEntityByFK("PayHistory", _
                  "Employee", gobjGlobalData.CurrentEmployee.PKEmployee, objPayHistory, "") Then

                If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", _
                objPayHistory(objPayHistory.Count).FKPayFrequency, objLUPayFrequency) Then

                    lngPayFrequencyFK = objLUPayFrequency(1).PKLUPayFrequency
                    'Get the Pay frequency Text value.
                    strPayFrequency = objLUPayFrequency(1).PayFrequency
                    lngNumPays = 1
                End If
            End If
        End If

        Select Case strPayFrequency
            Case "Weekly"
                'get all the pay reference periods (PRPs) for the company
                colCompWeeks = New clsCompanyWeeks
                If gobjVELRERIX.TorteTecSelectCompanyWeeksForCompany((gobjGlobalData.CurrentCompany.PKCompany), colCompWeeks) Then
                    For Each objCompWeek In colCompWeeks.CollectionObj
                        ' Get the way Pay Reference Periods are calculated (Prp)
                        objCompany.GetenmPRPDefinitionFromPRPalignedToTaxperiod(enmPRPDefinition, gobjGlobalData.CurrentCompany.PRPalignedToTaxperiod)
                        'find out the start and end dates of the Pay Reference Period we are working with
                        objPayEntity.GetPayReferencePeriod(objCompWeek.PayDate, _
                        dtmPayDateEnd, dtmPayDateStart, gobjGlobalData.CurrentEmployee.FKLUPayFrequency, _
                        objCompWeek.WeekNumber, gobjGlobalData.CurrentEmployee.PKEmployee, _
                         enmPRPDefinition, gobjGlobalData.CurrentCompany.PKCompany)

                        ' The comparison is strict. For example, with weekly periods ending 7 Jan,
                        ' 14 Jan and 21 Jan, an opt-in on 10 Jan gives 14 Jan, but an opt-in on 14
                        ' Jan gives 21 Jan.
                        If CDate2Julian(vdtmOptInEnrolment) < CDate2Julian(dtmPayDateEnd) Then
                            rdtmAssessAfterOptIn = dtmPayDateEnd
                            Exit For
                        End If
                    Next
                End If
            Case "2-weekly"
                'get all the pay reference periods (PRPs) for the company
                colCompTwo = New clsCompanyTwoWeeks
                If gobjVELRERIX.TorteTecSelectCompanyTwoWeeksForCompany((gobjGlobalData.CurrentCompany.PKCompany), colCompTwo) Then
                    For Each objCompTwoWeek In colCompTwo.CollectionObj
                        ' Get the way Pay Reference Periods are calculated (Prp)
                        objCompany.GetenmPRPDefinitionFromPRPalignedToTaxperiod(enmPRPDefinition, gobjGlobalData.CurrentCompany.PRPalignedToTaxperiod)
                        'find out the start and end dates of the Pay Reference Period we are working with
                        objPayEntity.GetPayReferencePeriod(objCompTwoWeek.PayDate, _
                        dtmPayDateEnd, dtmPayDateStart, gobjGlobalData.CurrentEmployee.FKLUPayFrequency, _
                        objCompTwoWeek.WeekNumber, gobjGlobalData.CurrentEmployee.PKEmployee, _
                         enmPRPDefinition, gobjGlobalData.CurrentCompany.PKCompany)
                        If CDate2Julian(vdtmOptInEnrolment) < CDate2Julian(dtmPayDateEnd) Then
                            rdtmAssessAfterOptIn = dtmPayDateEnd
                            Exit For
                        End If
                    Next
                End If
            Case "4-weekly"
                'get all the pay reference periods (PRPs) for the company
                colCompFour = New clsCompanyFourWeeks
                If gobjVELRERIX.TorteTecSelectCompanyFourWeeksForCompany((gobjGlobalData.CurrentCompany.PKCompany), colCompFour) Then
                    For Each objCompFourWeek In colCompFour.CollectionObj
                        ' Get the way Pay Reference Periods are calculated (Prp)
                        objCompany.GetenmPRPDefinitionFromPRPalignedToTaxperiod(enmPRPDefinition, gobjGlobalData.CurrentCompany.PRPalignedToTaxperiod)
                        'find out the start and end dates of the Pay Reference Period we are working with
                        objPayEntity.GetPayReferencePeriod(objCompFourWeek.PayDate, _
                        dtmPayDateEnd, dtmPayDateStart, gobjGlobalData.CurrentEmployee.FKLUPayFrequency, _
                        objCompFourWeek.WeekNumber, gobjGlobalData.CurrentEmployee.PKEmployee, _
                         enmPRPDefinition, gobjGlobalData.CurrentCompany.PKCompany)
                        If CDate2Julian(vdtmOptInEnrolment) < CDate2Julian(dtmPayDateEnd) Then
                            rdtmAssessAfterOptIn = dtmPayDateEnd
                            Exit For
                        End If
                    Next
                End If
            ' Any frequency not matched above, including one that could not be found, is worked
            ' out from the company's month periods.
            Case Else
                'get all the pay reference periods (PRPs) for the company
                colCompMonths = New clsCompanyMonths
                If gobjVELRERIX.TorteTecSelectCompanyMonthsForCompany((gobjGlobalData.CurrentCompany.PKCompany), colCompMonths) Then
                    For Each objCompMonth In colCompMonths.CollectionObj
                        ' Get the way Pay Reference Periods are calculated (Prp)
                        objCompany.GetenmPRPDefinitionFromPRPalignedToTaxperiod(enmPRPDefinition, gobjGlobalData.CurrentCompany.PRPalignedToTaxperiod)
                        'find out the start and end dates of the Pay Reference Period we are working with
                        objPayEntity.GetPayReferencePeriod(objCompMonth.PayDate, _
                        dtmPayDateEnd, dtmPayDateStart, gobjGlobalData.CurrentEmployee.FKLUPayFrequency, _
                        objCompMonth.MonthNumber, gobjGlobalData.CurrentEmployee.PKEmployee, _
                         enmPRPDefinition, gobjGlobalData.CurrentCompany.PKCompany)
                        If CDate2Julian(vdtmOptInEnrolment) < CDate2Julian(dtmPayDateEnd) Then
                            rdtmAssessAfterOptIn = dtmPayDateEnd
                            Exit For
                        End If
                    Next
                End If
        End Select


        ' This only warns. The computed date is still returned when it falls before the
        ' postponement date, unless the employee already has an active AE pension.
        If (CDate2Julian(rdtmAssessAfterOptIn) < CDate2Julian(gobjGlobalData.CurrentEmployee.WorkerPostponeDate)) And _
        (gobjGlobalData.CurrentEmployee.ActiveAEPension = False) Then
            DisplayValidationMessage(("An Opt In Notice has been received for this employee. " + "This employee will start to be assessed before the end of their postponement period."))
        End If

        Exit Function

PopulateAssessAfterOptIn_Error:
        If UCase$(Err.Source) = "NORSAVEL" Then Err.Source = "frmEmployeeChanges.PopulateAssessAfterOptIn"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    Private Function UpdatePayTaxWM(ByRef robjEmployee As VELRERIX.clsEmployee) As Boolean

        On Error GoTo UpdatePayTaxWM_Error

        'Check to see if employee has to aet re-validated
        robjEmployee.LastPayStatus = 3
        ' The status is set without any test and the form is flagged as changed, so the caller
        ' knows a re-validation is needed.
        Me.EmployeeChangedandSaved = True
        Exit Function

UpdatePayTaxWM_Error:
        If UCase$(Err.Source) = "NORSAVEL" Then Err.Source = "frmEmployeeChanges.UpdatePayTaxWM"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Inserts new AEOs and updates existing ones for this employee. Only inserts are audited here.
    ''' With an empty collection the loop never runs and the function returns False.
    ''' </summary>
    Private Function UpdateEmployeeAEOs(ByVal vlngFKEmployee As Integer) As Boolean

        Dim objTALMEVIKErrors As clsTALMEVIKErrors
        Dim objEmployeeAEO As VELRERIX.clsEmployeeAEO

        On Error GoTo UpdateEmployeeAEOs_Error

        For Each objEmployeeAEO In mcolEmployeeAEOs.CollectionObj()

            With objEmployeeAEO

                If True Then
                    'If it has been added then insert it else update it
                    If .PKEmployeeAEO = -1 Then
                        .FKEmployee = vlngFKEmployee
                        UpdateEmployeeAEOs = gobjVELRERIX.TorteTecInsertEntity("EmployeeAEO", objEmployeeAEO, -1)
                        WriteAuditAEO(gobjGlobalData.CurrentCompany, mobjEmployee, objEmployeeAEO, "INSERT")
                    Else
                        UpdateEmployeeAEOs = gobjVELRERIX.TorteTecUpdateEntity("EmployeeAEO", objEmployeeAEO)
                    End If
                Else
                    UpdateEmployeeAEOs = False
                End If
            End With
            ' The first failed write stops the loop. Rows already written in earlier passes stay
            ' written.
            If UpdateEmployeeAEOs = False Then Exit For
        Next

        objEmployeeAEO = Nothing
        objTALMEVIKErrors = Nothing
        Exit Function

UpdateEmployeeAEOs_Error:
        If UCase$(Err.Source) = "NORSAVEL" Then Err.Source = "frmEmployeeChanges.UpdateEmployeeAEOs"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Same pattern as UpdateEmployeeAEOs: inserts are audited, updates are not, the first failure
    ''' stops the loop, and an empty collection returns False.
    ''' </summary>
    Private Function UpdateEmployeeAdditions(ByVal vlngFKEmployee As Integer) As Boolean

        Dim objTALMEVIKErrors As clsTALMEVIKErrors
        Dim objEmployeeAdditions As VELRERIX.clsEmployeeAdditionDeduction

        On Error GoTo UpdateEmployeeAdditions_Error

        For Each objEmployeeAdditions In mcolEmployeeAdditions.CollectionObj()

            With objEmployeeAdditions

                If True Then
                    'If it has been added then insert it else update it
                    If .PKEmployeeAdditionDeduction = -1 Then
                        .FKEmployee = vlngFKEmployee
                        ' Additions and deductions are stored under the same entity name. Only the
                        ' in-memory collections keep them apart.
                        UpdateEmployeeAdditions = gobjVELRERIX.TorteTecInsertEntity("EmployeeAdditiondeduction", objEmployeeAdditions, -1)
                        WriteAuditAddition(gobjGlobalData.CurrentCompany, mobjEmployee, objEmployeeAdditions, "INSERT")
                    Else
                        UpdateEmployeeAdditions = gobjVELRERIX.TorteTecUpdateEntity("EmployeeAdditiondeduction", objEmployeeAdditions)
                    End If
                Else
                    UpdateEmployeeAdditions = False
                End If
            End With
            If UpdateEmployeeAdditions = False Then Exit For
        Next

        objEmployeeAdditions = Nothing
        objTALMEVIKErrors = Nothing
        Exit Function

UpdateEmployeeAdditions_Error:
        If UCase$(Err.Source) = "NORSAVEL" Then Err.Source = "frmEmployeeChanges.UpdateEmployeeAdditions"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' This mirrors UpdateEmployeeAdditions for the deductions collection and writes to the same
    ''' entity.
    ''' </summary>
    Private Function UpdateEmployeeDeductions(ByVal vlngFKEmployee As Integer) As Boolean

        Dim objTALMEVIKErrors As clsTALMEVIKErrors
        Dim objEmployeeDeductions As VELRERIX.clsEmployeeAdditionDeduction

        On Error GoTo UpdateEmployeeDeductions_Error

        For Each objEmployeeDeductions In mcolEmployeeDeductions.CollectionObj()

            With objEmployeeDeductions

                If True Then
                    'If it has been added then insert it else update it
                    If .PKEmployeeAdditionDeduction = -1 Then
                        .FKEmployee = vlngFKEmployee
                        UpdateEmployeeDeductions = gobjVELRERIX.TorteTecInsertEntity("EmployeeAdditiondeduction", objEmployeeDeductions, -1)
                        WriteAuditDeduction(gobjGlobalData.CurrentCompany, mobjEmployee, objEmployeeDeductions, "INSERT")
                    Else
                        UpdateEmployeeDeductions = gobjVELRERIX.TorteTecUpdateEntity("EmployeeAdditiondeduction", objEmployeeDeductions)
                    End If
                Else
                    UpdateEmployeeDeductions = False
                End If
            End With
            If UpdateEmployeeDeductions = False Then Exit For
        Next

        objEmployeeDeductions = Nothing
        objTALMEVIKErrors = Nothing
        Exit Function

UpdateEmployeeDeductions_Error:
        If UCase$(Err.Source) = "NORSAVEL" Then Err.Source = "frmEmployeeChanges.UpdateEmployeeDeductions"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Saves only the non-AE pension funds. AE funds are left to UpdateAEEmployeePensionFunds. A
    ''' failed write does not stop the loop, and the result is that of the last fund written, or
    ''' True when none is written.
    ''' </summary>
    Private Function UpdateEmployeePensionFunds(ByVal vlngFKEmployee As Integer) As Boolean

        Dim lngCount As Integer
        Dim blnOK As Boolean
        Dim objEmployeePensionFund As VELRERIX.clsEmployeePensionFund
        Dim objTALMEVIKErrors As clsTALMEVIKErrors

        On Error GoTo UpdateEmployeePensionFunds_Error

        lngCount = 1
        UpdateEmployeePensionFunds = True
        For Each objEmployeePensionFund In mcolEmployeePensionFunds.CollectionObj()

            With objEmployeePensionFund
                blnOK = True
                'If it is not the only one then it is fine to insert it so
                'there is no need to test it
                If blnOK And Not objEmployeePensionFund.AEPension Then
                    'If it has been added then insert it else update it
                    If .PKEmployeePensionFund > 0 Then
                        ' For existing funds the audit is written before the update. For new funds
                        ' it is written after the insert.
                        WriteAuditPension(gobjGlobalData.CurrentCompany, mobjEmployee, objEmployeePensionFund, "UPDATE")

                        If objEmployeePensionFund.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                            objEmployeePensionFund.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                        End If

                        UpdateEmployeePensionFunds = gobjVELRERIX.TorteTecUpdateEntity("EmployeePensionFund", objEmployeePensionFund)
                    Else
                        .FKEmployee = vlngFKEmployee

                        ' New funds get the same portal update flag as existing ones, but only
                        ' when no portal action is already pending.
                        If objEmployeePensionFund.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                            objEmployeePensionFund.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                        End If

                        UpdateEmployeePensionFunds = gobjVELRERIX.TorteTecInsertEntity("EmployeePensionFund", objEmployeePensionFund, -1)
                        WriteAuditPension(gobjGlobalData.CurrentCompany, mobjEmployee, objEmployeePensionFund, "INSERT")
                    End If
                End If

            End With
            lngCount += 1

        Next

        objEmployeePensionFund = Nothing
        objTALMEVIKErrors = Nothing
        Exit Function

UpdateEmployeePensionFunds_Error:
        If UCase$(Err.Source) = "NORSAVEL" Then Err.Source = "frmEmployeeChanges.UpdateEmployeePensionFunds"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Saves only the funds flagged AEPension. Each non-AE fund sets the result to False without
    ''' stopping the loop, so the result depends on the last fund in the collection.
    ''' </summary>
    Private Function UpdateAEEmployeePensionFunds(ByVal vlngFKEmployee As Integer) As Boolean

        Dim lngCount As Integer
        Dim blnOK As Boolean
        Dim objEmployeePensionFund As VELRERIX.clsEmployeePensionFund
        Dim objTALMEVIKErrors As clsTALMEVIKErrors

        On Error GoTo UpdateAEEmployeePensionFunds_Error

        lngCount = 1
        UpdateAEEmployeePensionFunds = True
        For Each objEmployeePensionFund In mcolEmployeePensionFunds.CollectionObj()

            With objEmployeePensionFund
                blnOK = True
                'If it is not the only one then it is fine to insert it so
                'there is no need to test it
                If blnOK And objEmployeePensionFund.AEPension Then
                    'If it has been added then insert it else update it
                    If .PKEmployeePensionFund > 0 Then
                        WriteAuditPension(gobjGlobalData.CurrentCompany, mobjEmployee, objEmployeePensionFund, "UPDATE")

                        If objEmployeePensionFund.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                            objEmployeePensionFund.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                        End If

                        UpdateAEEmployeePensionFunds = gobjVELRERIX.TorteTecUpdateEntity("EmployeePensionFund", objEmployeePensionFund)
                    Else
                        .FKEmployee = vlngFKEmployee

                        If objEmployeePensionFund.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                            objEmployeePensionFund.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                        End If

                        UpdateAEEmployeePensionFunds = gobjVELRERIX.TorteTecInsertEntity("EmployeePensionFund", objEmployeePensionFund, -1)
                        WriteAuditPension(gobjGlobalData.CurrentCompany, mobjEmployee, objEmployeePensionFund, "INSERT")
                    End If
                Else
                    UpdateAEEmployeePensionFunds = False
                End If

            End With
            lngCount += 1

        Next

        objEmployeePensionFund = Nothing
        objTALMEVIKErrors = Nothing
        Exit Function

UpdateAEEmployeePensionFunds_Error:
        If UCase$(Err.Source) = "NORSAVEL" Then Err.Source = "frmEmployeeChanges.UpdateAEEmployeePensionFunds"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

End Class
