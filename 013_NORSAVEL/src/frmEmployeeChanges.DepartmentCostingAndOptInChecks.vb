' Builds a pension fund record from the employee-changes form and validates the department-costing
' grid and auto-enrolment dates before they are saved. PopulatePensionFundCollection copies either
' the auto-enrolment controls or one of two indexed ordinary-fund control sets into the caller's
' record, flags back-processing when the AE end date moves later or is cleared, and marks
' already-sent portal rows for resending. ValidateDepartmentCosting checks the five percentage
' rows, then calls PopulateDepartmentArray and IsDepartmentRepeated in a fixed order to reject a
' department chosen on more than one row. The two history checks load the current employee's
' auto-enrolment history and compare a form date against the last record of the relevant types.
' Each method re-raises errors, renaming a "NORSAVEL" source to its own qualified name.
#Region " Options "
Option Explicit On
#End Region

Partial Friend Class frmEmployeeChanges
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes form values into the caller's record in place, so the caller sees every change
    ''' through the ByRef argument. The return value only reports whether the pension modification
    ''' mode was insert or update. The AE branch fills the record even when the result is False, but
    ''' the ordinary-fund branch does nothing in that case.
    ''' </summary>
    Private Function PopulatePensionFundCollection(ByVal vblnMainPensionFund As Boolean, ByRef robjEmployeePensionFund As VELRERIX.clsEmployeePensionFund, ByVal vblnAEPensionFund As Boolean) As Boolean
        Dim intIndex As Integer
        Dim lngSchemeType As Long
        Dim objSchemeTypes As VELRERIX.clsLUPensionSchemeTypes
        Dim objItem As DataItem
        Dim objSchemeType As VELRERIX.clsLUPensionSchemeType

        On Error GoTo ErrorHandler

        PopulatePensionFundCollection = False

        ' Both modes pick the same control index: 0 for the main fund and 1 for the secondary
        ' fund. Any other mode leaves intIndex at 0 and the result False.
        If ModificationModePension = modEnums.qgModificationModeEnum.qgModificationModeInsert Then
            If vblnMainPensionFund Then
                intIndex = 0
                PopulatePensionFundCollection = True
            Else
                intIndex = 1
                PopulatePensionFundCollection = True
            End If
        ElseIf ModificationModePension = modEnums.qgModificationModeEnum.qgModificationModeUpdate Then
            If vblnMainPensionFund Then
                intIndex = 0
                PopulatePensionFundCollection = True
            Else
                intIndex = 1
                PopulatePensionFundCollection = True
            End If
        End If

        If vblnAEPensionFund Then
            objItem = cboAEFundName.Items(cboAEFundName.SelectedIndex)
            robjEmployeePensionFund.FKPensionFund = CLng(objItem.ID)
            robjEmployeePensionFund.EmployeeSchemeRef = txtAESchemeReference.Text

            ' Finds the scheme type by its description text. If no row matches, lngSchemeType
            ' stays 0 and 0 is stored. If the select itself fails, the record's existing scheme
            ' type is kept.
            objSchemeTypes = New VELRERIX.clsLUPensionSchemeTypes
            If modDeclarations.gobjVELRERIX.TorteTecSelectEntities("LUPensionSchemeType", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgFieldSelectionAll, objSchemeTypes, Nothing, VELRERIX.clsQTACBL.TorteTecSortOrderEnum.qgSortOrderNone) Then
                For Each objSchemeType In objSchemeTypes.CollectionObj
                    If objSchemeType.Description = "Statutory AE Pension" Then
                        lngSchemeType = objSchemeType.PKLUPensionSchemeType
                        Exit For
                    End If
                Next
                robjEmployeePensionFund.FKLUPensionSchemeType = lngSchemeType
            End If

            ' The checkbox decides which field receives the single value box. Checked stores it as
            ' EePercent and zeroes MPEE; unchecked does the reverse. An empty box stores 0, and
            ' non-numeric text makes CDbl raise into the error handler.
            If chkAEEmployeePercentage.CheckState = System.Windows.Forms.CheckState.Checked Then
                If txtAEEmployeeValue.Text = "" Then
                    robjEmployeePensionFund.EePercent = 0
                Else
                    robjEmployeePensionFund.EePercent = CDbl(txtAEEmployeeValue.Text)
                End If
                robjEmployeePensionFund.MPEE = 0
            Else
                If txtAEEmployeeValue.Text = "" Then
                    robjEmployeePensionFund.MPEE = 0
                Else
                    robjEmployeePensionFund.MPEE = CDbl(txtAEEmployeeValue.Text)
                End If
                robjEmployeePensionFund.EePercent = 0
            End If
            ' CBool of a CheckState is False only for Unchecked (0); Checked and Indeterminate
            ' both give True.
            robjEmployeePensionFund.EmployeePercentage = CBool(chkAEEmployeePercentage.CheckState)

            If chkAEEmployerPercentage.CheckState = System.Windows.Forms.CheckState.Checked Then
                If txtAEEmployerValue.Text = "" Then
                    robjEmployeePensionFund.ErPercent = 0
                Else
                    robjEmployeePensionFund.ErPercent = CDbl(txtAEEmployerValue.Text)
                End If
                robjEmployeePensionFund.MPER = 0
            Else
                If txtAEEmployerValue.Text = "" Then
                    robjEmployeePensionFund.MPER = 0
                Else
                    robjEmployeePensionFund.MPER = CDbl(txtAEEmployerValue.Text)
                End If
                robjEmployeePensionFund.ErPercent = 0
            End If
            robjEmployeePensionFund.EmployerPercentage = CBool(chkAEEmployerPercentage.CheckState)

            ' The AE fund is never the main pension, whatever vblnMainPensionFund says.
            robjEmployeePensionFund.MainPension = False
            robjEmployeePensionFund.AEPension = True

            robjEmployeePensionFund.EeAVCPercentage = CBool(chkEeAVCPercentage.CheckState)
            If chkEeAVCPercentage.CheckState = System.Windows.Forms.CheckState.Checked Then
                If txtEmployeeAVCValue.Text = "" Then
                    robjEmployeePensionFund.EEPerAVCValue = 0
                Else
                    robjEmployeePensionFund.EEPerAVCValue = CDbl(txtEmployeeAVCValue.Text)
                End If
                robjEmployeePensionFund.EmpAVCValue = 0
            Else
                If txtEmployeeAVCValue.Text = "" Then
                    robjEmployeePensionFund.EmpAVCValue = 0
                Else
                    robjEmployeePensionFund.EmpAVCValue = CDbl(txtEmployeeAVCValue.Text)
                End If
                robjEmployeePensionFund.EEPerAVCValue = 0
            End If

            robjEmployeePensionFund.DBTransitionalPeriod = CBool(chkDBTransitionalPeriod.CheckState)

            If chkSalaryExchange.CheckState = System.Windows.Forms.CheckState.Checked Then
                robjEmployeePensionFund.SalaryExchange = True
            Else
                robjEmployeePensionFund.SalaryExchange = False
            End If

            If txtNICReinvestment.Text = "" Then
                robjEmployeePensionFund.ErNICReinvestment = 0
            Else
                robjEmployeePensionFund.ErNICReinvestment = CDbl(txtNICReinvestment.Text)
            End If

            ' This must run before PensionEndDate is overwritten below, because it compares the
            ' new form date with the stored one. Back-processing is flagged when a defined end
            ' date is cleared, or when the new date is later, e.g. stored 31/03 and entered 30/04.
            If mecPensionEndDate.Text = modGeneric.DateEmpty() And Not (robjEmployeePensionFund.PensionEndDate = modGeneric.DateNotDefined()) Then
                mblnBackProcessAE = True
            ElseIf IsDate(mecPensionEndDate.Text) Then
                If modGeneric.CDate2Julian(mecPensionEndDate.Text) > modGeneric.CDate2Julian(robjEmployeePensionFund.PensionEndDate) Then
                    mblnBackProcessAE = True
                End If
            End If

            ' The empty date mask is stored as 1/1/1800 rather than left unset.
            If mecPensionEndDate.Text = "  /  /" Then
                robjEmployeePensionFund.PensionEndDate = #1/1/1800#
            Else
                robjEmployeePensionFund.PensionEndDate = CDate(mecPensionEndDate.Text)
            End If

            objItem = cboAEGroup.Items(cboAEGroup.SelectedIndex)
            robjEmployeePensionFund.FKAEGroup = CLng(objItem.ID)

            objItem = cboPaymentSource.Items(cboPaymentSource.SelectedIndex)
            robjEmployeePensionFund.FKPaymentSource = CLng(objItem.ID)

            ' Postponement state is 1 only when the combo shows the no-postponement text; any
            ' other selection or text gives 0.
            If cboPostponementDate.Text = mstr_NO_POSTPONEMENT Then
                robjEmployeePensionFund.enmPostponementState = 1
            Else
                robjEmployeePensionFund.enmPostponementState = 0
            End If

            ' Resets the uplift state only when the AE rate was edited; otherwise the stored state
            ' is kept.
            If DirtyAEPensionRate Then
                robjEmployeePensionFund.enmAERateUpliftState = 0
            End If
        Else
            If PopulatePensionFundCollection Then
                ' The combos, text boxes and checkboxes are control arrays, so intIndex selects
                ' the main (0) or secondary (1) fund's set. Each combo needs a selection, because
                ' SelectedIndex -1 would fail the Items lookup.
                objItem = cboFundName(intIndex).Items(cboFundName(intIndex).SelectedIndex)
                robjEmployeePensionFund.FKPensionFund = CLng(objItem.ID)
                robjEmployeePensionFund.EmployeeSchemeRef = txtSchemeReference(intIndex).Text

                objItem = cboSchemeType(intIndex).Items(cboSchemeType(intIndex).SelectedIndex)
                robjEmployeePensionFund.FKLUPensionSchemeType = CLng(objItem.ID)

                If chkEmployeePercentage(intIndex).CheckState = System.Windows.Forms.CheckState.Checked Then
                    If txtEmployeeValue(intIndex).Text = "" Then
                        robjEmployeePensionFund.EePercent = 0
                    Else
                        robjEmployeePensionFund.EePercent = CDbl(txtEmployeeValue(intIndex).Text)
                    End If
                    robjEmployeePensionFund.MPEE = 0
                Else
                    If txtEmployeeValue(intIndex).Text = "" Then
                        robjEmployeePensionFund.MPEE = 0
                    Else
                        robjEmployeePensionFund.MPEE = CDbl(txtEmployeeValue(intIndex).Text)
                    End If
                    robjEmployeePensionFund.EePercent = 0
                End If
                robjEmployeePensionFund.EmployeePercentage = CBool(chkEmployeePercentage(intIndex).CheckState)

                If chkEmployerPercentage(intIndex).CheckState = System.Windows.Forms.CheckState.Checked Then
                    If txtEmployerValue(intIndex).Text = "" Then
                        robjEmployeePensionFund.ErPercent = 0
                    Else
                        robjEmployeePensionFund.ErPercent = CDbl(txtEmployerValue(intIndex).Text)
                    End If
                    robjEmployeePensionFund.MPER = 0
                Else
                    If txtEmployerValue(intIndex).Text = "" Then
                        robjEmployeePensionFund.MPER = 0
                    Else
                        robjEmployeePensionFund.MPER = CDbl(txtEmployerValue(intIndex).Text)
                    End If
                    robjEmployeePensionFund.ErPercent = 0
                End If
                robjEmployeePensionFund.EmployerPercentage = CBool(chkEmployerPercentage(intIndex).CheckState)

                ' Only the main fund takes an end date, from mecOCPensionEndDate; a secondary fund
                ' keeps whatever end date the record already had.
                If vblnMainPensionFund Then
                    robjEmployeePensionFund.MainPension = True
                    If mecOCPensionEndDate.Text = "  /  /" Then
                        robjEmployeePensionFund.PensionEndDate = #1/1/1800#
                    Else
                        robjEmployeePensionFund.PensionEndDate = CDate(mecOCPensionEndDate.Text)
                    End If
                Else
                    robjEmployeePensionFund.MainPension = False
                End If
            End If
        End If

        ' Applies on every path: a row already sent to the portal becomes SendAndUpdate so the
        ' edited values are sent again.
        If robjEmployeePensionFund.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
            robjEmployeePensionFund.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
        End If

        Exit Function

' The source is renamed only when it is exactly "NORSAVEL" in any letter case, so errors that
' already carry a more specific source keep it.
ErrorHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.PopulatePensionFundCollection"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Returns False after showing the first warning it meets. Empty or non-numeric percentage text
    ''' makes CDbl or CInt raise through the handler instead of returning.
    ''' </summary>
    Private Function ValidateDepartmentCosting() As Boolean
        Dim blnRepeated As Boolean
        Dim dblTotal As Double
        Dim lngDepartments(4) As Integer
        Dim strMessage As String

        On Error GoTo ErrorHandler

        ValidateDepartmentCosting = True

        dblTotal = CDbl(txtDeptCosting1.Text) + CDbl(txtDeptCosting2.Text) + CDbl(txtDeptCosting3.Text) + CDbl(txtDeptCosting4.Text) + CDbl(txtDeptCosting5.Text)

        ' Compares totals as two-decimal strings, so 33.33 + 33.33 + 33.34 passes as 100.00
        ' despite floating-point error. A total of 0.00, meaning no costing at all, is also
        ' accepted.
        If modGeneric.FormatString(CStr(dblTotal), "0.00") = modGeneric.FormatString(CStr(100), "0.00") Or modGeneric.FormatString(CStr(dblTotal), "0.00") = modGeneric.FormatString(CStr(0), "0.00") Then
        Else
            strMessage = "Total percentage is " & CStr(dblTotal) & "%. Total for department costing must equal 100%"
            modGeneric.DisplayWarningMessage(strMessage)
            ValidateDepartmentCosting = False
            Exit Function
        End If

        ' CInt rounds, so a first-row percentage of 0.4 counts as zero and triggers this warning
        ' when a department other than index 0 is chosen.
        If CInt(txtDeptCosting1.Text) = 0 And Not (cboDepartmentCosting1.SelectedIndex = 0) Then
            strMessage = "You must enter an allocation percentage for the first departament"
            modGeneric.DisplayWarningMessage(strMessage)
            ValidateDepartmentCosting = False
            Exit Function
        End If

        ' The duplicate check runs only for a full 100% allocation.
        If modGeneric.FormatString(CStr(dblTotal), "0.00") = modGeneric.FormatString(CStr(100), "0.00") Then
            ' Slots 1 to 4 now hold the selections of rows 5, 4, 3 and 2. Unused rows get distinct
            ' sentinel values past cboDepartmentCosting5's item count.
            PopulateDepartmentArray(lngDepartments)

            If Not IsDepartmentRepeated(lngDepartments, cboDepartmentCosting1, txtDeptCosting1) Then
                ' After a row has been checked against all later rows, its slot is replaced with a
                ' new sentinel so the next row is compared only with the rows after it. Each pair
                ' is tested once. Example with 10 items and rows 1 to 3 set to departments 3, 5
                ' and 3: slots are 11, 12, 3, 5, and row 1's index 3 matches slot 3.
                lngDepartments(4) = cboDepartmentCosting5.Items.Count + 5
                If Not IsDepartmentRepeated(lngDepartments, cboDepartmentCosting2, txtDeptCosting2) Then
                    lngDepartments(3) = cboDepartmentCosting5.Items.Count + 6
                    If Not IsDepartmentRepeated(lngDepartments, cboDepartmentCosting3, txtDeptCosting3) Then
                        lngDepartments(2) = cboDepartmentCosting5.Items.Count + 7
                        If IsDepartmentRepeated(lngDepartments, cboDepartmentCosting4, txtDeptCosting4) Then
                            blnRepeated = True
                        End If
                    Else
                        blnRepeated = True
                    End If
                Else
                    blnRepeated = True
                End If
            Else
                blnRepeated = True
            End If

            ' Any nested check that found a match leads to this single message.
            If blnRepeated Then
                strMessage = "Each Department can only be entered once for Department Costing."
                modGeneric.DisplayWarningMessage(strMessage)
                ValidateDepartmentCosting = False
            End If
        End If

        Exit Function

ErrorHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.ValidateDepartmentCosting"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Returns False when the opt-in date in vstrDate is not strictly after the date of the last
    ''' opt-out (type 7) or end (type 6) record. It returns True when there is no such record or the
    ''' history cannot be loaded.
    ''' </summary>
    Private Function IsOptInBeforeLastOptOutOrEnd(ByVal vstrDate As String) As Boolean
        Dim intIndex As Integer

        ' Set before the error handler is armed, so any path that finds no conflict returns True.
        IsOptInBeforeLastOptOutOrEnd = True

        On Error GoTo ErrorHandler

        Dim objAutoEnrolHistorys As New VELRERIX.clsAutoEnrolHistorys

        If modDeclarations.gobjVELRERIX.TorteTecSelectEntityByFK("AutoEnrolHistory", "Employee", CInt(modDeclarations.gobjGlobalData.CurrentEmployee.PKEmployee), objAutoEnrolHistorys, "") Then
            ' Walks the 1-based collection from its last item backwards. Only the first type 6 or
            ' 7 record met decides the result; older ones are never checked.
            For intIndex = objAutoEnrolHistorys.Count To 1 Step -1
                If objAutoEnrolHistorys(intIndex).AutoEnrolType = 6 Then
                    ' Equal dates fail. With an opt-out on 10/05, an opt-in of 10/05 is rejected
                    ' and 11/05 passes.
                    If Not (modGeneric.CDate2Julian(objAutoEnrolHistorys(intIndex).TypeDate) < modGeneric.CDate2Julian(vstrDate)) Then
                        modGeneric.DisplayValidationMessage("Opt in date is before pension end date of " & Format(objAutoEnrolHistorys(intIndex).TypeDate, "dd/MM/yyyy"))
                        IsOptInBeforeLastOptOutOrEnd = False
                    End If
                    Exit For
                End If
                If objAutoEnrolHistorys(intIndex).AutoEnrolType = 7 Then
                    If Not (modGeneric.CDate2Julian(objAutoEnrolHistorys(intIndex).TypeDate) < modGeneric.CDate2Julian(vstrDate)) Then
                        modGeneric.DisplayValidationMessage("Opt in date is before opt out date of " & Format(objAutoEnrolHistorys(intIndex).TypeDate, "dd/MM/yyyy"))
                        IsOptInBeforeLastOptOutOrEnd = False
                    End If
                    Exit For
                End If
            Next
        End If

        Exit Function

ErrorHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.IsOptInBeforeLastOptOutOrEnd"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Same pattern as the opt-in check, but against the last enrolment-type record. vstrType is
    ''' the caption used at the start of the warning message.
    ''' </summary>
    Private Function IsDateBeforeLastEnrolment(ByVal vstrDate As String, ByVal vstrType As String) As Boolean
        Dim intIndex As Integer

        IsDateBeforeLastEnrolment = True

        On Error GoTo ErrorHandler

        Dim objAutoEnrolHistorys As New VELRERIX.clsAutoEnrolHistorys

        If modDeclarations.gobjVELRERIX.TorteTecSelectEntityByFK("AutoEnrolHistory", "Employee", CInt(modDeclarations.gobjGlobalData.CurrentEmployee.PKEmployee), objAutoEnrolHistorys, "") Then
            For intIndex = objAutoEnrolHistorys.Count To 1 Step -1
                ' And binds tighter than Or, so types 0, 1, 2 and 12 always count, while type 3
                ' counts only when the employee has QualTransferToAE set.
                If objAutoEnrolHistorys(intIndex).AutoEnrolType = 0 Or objAutoEnrolHistorys(intIndex).AutoEnrolType = 1 Or objAutoEnrolHistorys(intIndex).AutoEnrolType = 2 Or objAutoEnrolHistorys(intIndex).AutoEnrolType = 12 Or objAutoEnrolHistorys(intIndex).AutoEnrolType = 3 And modDeclarations.gobjGlobalData.CurrentEmployee.QualTransferToAE Then
                    ' The date must be strictly after the enrolment date; the same day fails.
                    If Not (modGeneric.CDate2Julian(objAutoEnrolHistorys(intIndex).TypeDate) < modGeneric.CDate2Julian(vstrDate)) Then
                        modGeneric.DisplayValidationMessage(vstrType & " is before enrolment date of " & Format(objAutoEnrolHistorys(intIndex).TypeDate, "dd/MM/yyyy"))
                        IsDateBeforeLastEnrolment = False
                    End If
                    Exit For
                End If
            Next
        End If

        Exit Function

ErrorHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.IsDateBeforeLastEnrolment"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Fills slots 1 to 4 with rows 5 down to 2; slot 0 and row 1 are not stored. Row 1 is compared
    ''' against this array in ValidateDepartmentCosting. Returns True unless a control read raises.
    ''' </summary>
    Private Function PopulateDepartmentArray(ByRef rlngDepartments() As Integer) As Boolean
        On Error GoTo ErrorHandler

        ' A row counts as unused only when both its combo is at index 0 and its percentage is 0.
        ' It then gets Items.Count plus a distinct offset (1 to 4), which cannot equal any index
        ' in that list and cannot match another unused row.
        If cboDepartmentCosting5.SelectedIndex = 0 And CInt(txtDeptCosting5.Text) = 0 Then
            rlngDepartments(1) = cboDepartmentCosting5.Items.Count + 1
        Else
            rlngDepartments(1) = cboDepartmentCosting5.SelectedIndex
        End If

        If cboDepartmentCosting4.SelectedIndex = 0 And CInt(txtDeptCosting4.Text) = 0 Then
            rlngDepartments(2) = cboDepartmentCosting5.Items.Count + 2
        Else
            rlngDepartments(2) = cboDepartmentCosting4.SelectedIndex
        End If

        If cboDepartmentCosting3.SelectedIndex = 0 And CInt(txtDeptCosting3.Text) = 0 Then
            rlngDepartments(3) = cboDepartmentCosting5.Items.Count + 3
        Else
            rlngDepartments(3) = cboDepartmentCosting3.SelectedIndex
        End If

        If cboDepartmentCosting2.SelectedIndex = 0 And CInt(txtDeptCosting2.Text) = 0 Then
            rlngDepartments(4) = cboDepartmentCosting5.Items.Count + 4
        Else
            rlngDepartments(4) = cboDepartmentCosting2.SelectedIndex
        End If

        PopulateDepartmentArray = True

        Exit Function

ErrorHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.PopulateDepartmentArray"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Reports whether the combo's selected index equals any of slots 1 to 4. The array is only
    ''' read here. Callers replace slots with sentinels between calls to decide which rows are
    ''' compared.
    ''' </summary>
    Private Function IsDepartmentRepeated(ByRef rlngDepartments() As Integer, ByVal vcboDepartmentCosting As System.Windows.Forms.ComboBox, ByVal vtxtDeptCosting As System.Windows.Forms.TextBox) As Boolean
        Dim intIndex As Integer

        On Error GoTo ErrorHandler

        IsDepartmentRepeated = False

        For intIndex = 1 To 4
            If vcboDepartmentCosting.SelectedIndex = rlngDepartments(intIndex) Then
                IsDepartmentRepeated = True
                Exit Function
            End If
        Next

        Exit Function

ErrorHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.IsDepartmentRepeated"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

End Class
