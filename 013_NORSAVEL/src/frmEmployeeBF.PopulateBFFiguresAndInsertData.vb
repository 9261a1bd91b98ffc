' Shows an employee's BF figures and up to three NI rows in the form's controls, and writes edited
' values back through gobjVELRERIX. PopulateBFFigures reads mobjEmployeeBF and mcolEmployeeBFNIs
' into the controls. InsertData opens one transaction and calls InsertEmployeeBF,
' InsertPayandPayNIDetails, UpdateHolCreditsDetails and InsertEmployeeBFNIs in that order while
' each succeeds, then commits or rolls back. UpdateEmployeeBF instead rewrites one existing record
' and replaces mobjEmployeeBF with it. Each function raises runtime errors again to its caller,
' first putting its own name on those whose source is NORSAVEL.
Option Strict Off
Option Explicit On

Imports VELRERIX

Partial Friend Class frmEmployeeBF
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Returns True once every value is shown; a failure is raised, not returned as False.
    ''' mobjEmployeeBF and mcolEmployeeBFNIs are read directly, so they must be loaded, and
    ''' cboTaxPeriod and the NI code combos filled, before this is called.
    ''' </summary>
    Private Function PopulateBFFigures() As Boolean
        Dim lngFieldCounter As Integer
        Dim objBFNI_Renamed As clsEmployeeBFNI
        Dim objBFNIWork As clsEmployeeBFNI

        On Error GoTo ErrLabel

        With mobjEmployeeBF

            ' Selects each tax period in turn until its text equals TaxWM. If none matches, the
            ' last item stays selected, and an empty list leaves the selection untouched. An item
            ' whose text is not numeric makes CInt raise, which goes to ErrLabel.
            For lngFieldCounter = 0 To cboTaxPeriod.Items.Count - 1
                cboTaxPeriod.SelectedIndex = lngFieldCounter

                If CInt(cboTaxPeriod.Text) = .TaxWM Then
                    Exit For
                End If

            Next lngFieldCounter

            ' Each figure below follows one pattern. Zero is written as the literal "0.00". Any
            ' other value is written with CStr and then passed to FormatNumber_Renamed with 2, so
            ' a zero value never goes through FormatNumber_Renamed.
            If .GP = 0 Then
                txtGrossPay.Text = "0.00"
            Else
                txtGrossPay.Text = CStr(.GP)
                FormatNumber_Renamed(txtGrossPay, 2)
            End If

            If .TaxGrs = 0 Then
                txtTaxGrs.Text = "0.00"
            Else
                txtTaxGrs.Text = CStr(.TaxGrs)
                FormatNumber_Renamed(txtTaxGrs, 2)
            End If

            If .TaxableBenefit = 0 Then
                txtTaxableBenefits.Text = "0.00"
            Else
                txtTaxableBenefits.Text = CStr(.TaxableBenefit)
                FormatNumber_Renamed(txtTaxableBenefits, 2)
            End If

            If .Tax = 0 Then
                txtTaxPaid.Text = "0.00"
            Else
                txtTaxPaid.Text = CStr(.Tax)
                FormatNumber_Renamed(txtTaxPaid, 2)
            End If

            If .NetPay = 0 Then
                txtNetPay.Text = "0.00"
            Else
                txtNetPay.Text = CStr(.NetPay)
                FormatNumber_Renamed(txtNetPay, 2)
            End If

            If .FreePay = 0 Then
                txtFreePay.Text = "0.00"
            Else
                txtFreePay.Text = CStr(.FreePay)
                FormatNumber_Renamed(txtFreePay, 2)
            End If

            If .SMP = 0 Then
                txtSMPPaid.Text = "0.00"
            Else
                txtSMPPaid.Text = CStr(.SMP)
                FormatNumber_Renamed(txtSMPPaid, 2)
            End If

            If .SAP = 0 Then
                txtSAPPaid.Text = "0.00"
            Else
                txtSAPPaid.Text = CStr(.SAP)
                FormatNumber_Renamed(txtSAPPaid, 2)
            End If

            If .OSPP = 0 Then
                txtOSPP.Text = "0.00"
            Else
                txtOSPP.Text = CStr(.OSPP)
                FormatNumber_Renamed(txtOSPP, 2)
            End If

            If .ShPP = 0 Then
                txtShPP.Text = "0.00"
            Else
                txtShPP.Text = CStr(.ShPP)
                FormatNumber_Renamed(txtShPP, 2)
            End If

            If .SLoan = 0 Then
                txtStudentLoan.Text = "0.00"
            Else
                txtStudentLoan.Text = CStr(.SLoan)
                FormatNumber_Renamed(txtStudentLoan, 2)
            End If

            If .Round = 0 Then
                txtRounding.Text = "0.00"
            Else
                txtRounding.Text = CStr(.Round)
                FormatNumber_Renamed(txtRounding, 2)
            End If

            If .HolidayCredits = 0 Then
                txtHolCreditsTaken.Text = "0.00"
            Else
                txtHolCreditsTaken.Text = CStr(.HolidayCredits)
                FormatNumber_Renamed(txtHolCreditsTaken, 2)
            End If

            If .HolidayAccrued = 0 Then
                txtHolCreditsAccrued.Text = "0.00"
            Else
                txtHolCreditsAccrued.Text = CStr(.HolidayAccrued)
                FormatNumber_Renamed(txtHolCreditsAccrued, 2)
            End If

        End With

        ' Clears all NI rows first, so rows with no matching item in mcolEmployeeBFNIs keep their
        ' cleared values rather than any earlier contents.
        ClearBFNI(qgBFNIColumn.qgBFNIColumnAll, False)

        If mcolEmployeeBFNIs.Count > 0 Then

            ' mcolEmployeeBFNIs is indexed from 1, while txtPKEmployeeBFNI and the row suffixes 0
            ' to 2 start at 0, hence the minus one. txtPKEmployeeBFNI is set for every item, but
            ' only the first three items reach a Case below.
            For lngFieldCounter = 1 To mcolEmployeeBFNIs.Count

                objBFNI_Renamed = mcolEmployeeBFNIs.Item(lngFieldCounter)
                ' Both variables refer to the same object; the work reference is released at the
                ' end of each pass.
                objBFNIWork = objBFNI_Renamed

                txtPKEmployeeBFNI(lngFieldCounter - 1).Text = CStr(objBFNIWork.PKEmployeeBFNI)

                Select Case lngFieldCounter - 1
                    Case 0
                        ' The stored NI code is mapped to a list position through the combo's item
                        ' data; it is not used as an index directly.
                        cboNICode0.SelectedIndex = GetListIndexFromItemDataCbo(cboNICode0, CInt(objBFNIWork.FKLUNICode))

                        If objBFNIWork.UpToLELEarnings = 0 Then
                            txtUptoLEL0.Text = "0.00"
                        Else
                            txtUptoLEL0.Text = CStr(objBFNIWork.UpToLELEarnings)
                            FormatNumber_Renamed(txtUptoLEL0, 2)
                        End If

                        If objBFNIWork.LELToPriTEarnings = 0 Then
                            txtLELtoPT0.Text = "0.00"
                        Else
                            txtLELtoPT0.Text = CStr(objBFNIWork.LELToPriTEarnings)
                            FormatNumber_Renamed(txtLELtoPT0, 2)
                        End If

                        If objBFNIWork.PriTToSecTEarnings = 0 Then
                            txtPTtoST0.Text = "0.00"
                        Else
                            txtPTtoST0.Text = CStr(objBFNIWork.PriTToSecTEarnings)
                            FormatNumber_Renamed(txtPTtoST0, 2)
                        End If

                        If objBFNIWork.SecTToUELEarnings = 0 Then
                            txtSTtoUEL0.Text = "0.00"
                        Else
                            txtSTtoUEL0.Text = CStr(objBFNIWork.SecTToUELEarnings)
                            FormatNumber_Renamed(txtSTtoUEL0, 2)
                        End If

                        If objBFNIWork.AboveUEL = 0 Then
                            txtAboveUEL0.Text = "0.00"
                        Else
                            txtAboveUEL0.Text = CStr(objBFNIWork.AboveUEL)
                            FormatNumber_Renamed(txtAboveUEL0, 2)
                        End If

                        ' The zero test is made on NITotal before rebates, so a zero NITotal shows
                        ' 0.00 whatever the rebates are. Otherwise both rebates are taken off:
                        ' NITotal 500.00 with NIEeRebate 30.00 and NIErRebate 20.00 shows 450.00.
                        If objBFNIWork.NITotal = 0 Then
                            txtTotalNI0.Text = "0.00"
                        Else
                            txtTotalNI0.Text = CStr(objBFNIWork.NITotal - objBFNIWork.NIEeRebate - objBFNIWork.NIErRebate)
                            FormatNumber_Renamed(txtTotalNI0, 2)
                        End If

                        If objBFNIWork.NIEe = 0 Then
                            txtEeNI0.Text = "0.00"
                        Else
                            ' Subtracts NIEeRebate from NIEe. For example NIEe 200.00 and
                            ' NIEeRebate 30.00 show as 170.00.
                            txtEeNI0.Text = CStr(objBFNIWork.NIEe - objBFNIWork.NIEeRebate)
                            FormatNumber_Renamed(txtEeNI0, 2)
                        End If

                        If objBFNIWork.NIEr = 0 Then
                            txtErNI0.Text = "0.00"
                        Else
                            ' Works as the employee figure does, on the employer side: NIEr 300.00
                            ' less NIErRebate 20.00 shows 280.00.
                            txtErNI0.Text = CStr(objBFNIWork.NIEr - objBFNIWork.NIErRebate)
                            FormatNumber_Renamed(txtErNI0, 2)
                        End If

                    ' Rows 1 and 2 repeat row 0's mapping against their own numbered controls.
                    Case 1
                        cboNICode1.SelectedIndex = GetListIndexFromItemDataCbo(cboNICode1, CInt(objBFNIWork.FKLUNICode))

                        If objBFNIWork.UpToLELEarnings = 0 Then
                            txtUptoLEL1.Text = "0.00"
                        Else
                            txtUptoLEL1.Text = CStr(objBFNIWork.UpToLELEarnings)
                            FormatNumber_Renamed(txtUptoLEL1, 2)
                        End If

                        If objBFNIWork.LELToPriTEarnings = 0 Then
                            txtLELtoPT1.Text = "0.00"
                        Else
                            txtLELtoPT1.Text = CStr(objBFNIWork.LELToPriTEarnings)
                            FormatNumber_Renamed(txtLELtoPT1, 2)
                        End If

                        If objBFNIWork.PriTToSecTEarnings = 0 Then
                            txtPTtoST1.Text = "0.00"
                        Else
                            txtPTtoST1.Text = CStr(objBFNIWork.PriTToSecTEarnings)
                            FormatNumber_Renamed(txtPTtoST1, 2)
                        End If

                        If objBFNIWork.SecTToUELEarnings = 0 Then
                            txtSTtoUEL1.Text = "0.00"
                        Else
                            txtSTtoUEL1.Text = CStr(objBFNIWork.SecTToUELEarnings)
                            FormatNumber_Renamed(txtSTtoUEL1, 2)
                        End If

                        If objBFNIWork.AboveUEL = 0 Then
                            txtAboveUEL1.Text = "0.00"
                        Else
                            txtAboveUEL1.Text = CStr(objBFNIWork.AboveUEL)
                            FormatNumber_Renamed(txtAboveUEL1, 2)
                        End If

                        If objBFNIWork.NITotal = 0 Then
                            txtTotalNI1.Text = "0.00"
                        Else
                            txtTotalNI1.Text = CStr(objBFNIWork.NITotal - objBFNIWork.NIEeRebate - objBFNIWork.NIErRebate)
                            FormatNumber_Renamed(txtTotalNI1, 2)
                        End If

                        If objBFNIWork.NIEe = 0 Then
                            txtEeNI1.Text = "0.00"
                        Else
                            txtEeNI1.Text = CStr(objBFNIWork.NIEe - objBFNIWork.NIEeRebate)
                            FormatNumber_Renamed(txtEeNI1, 2)
                        End If

                        If objBFNIWork.NIEr = 0 Then
                            txtErNI1.Text = "0.00"
                        Else
                            txtErNI1.Text = CStr(objBFNIWork.NIEr - objBFNIWork.NIErRebate)
                            FormatNumber_Renamed(txtErNI1, 2)
                        End If

                    Case 2
                        cboNICode2.SelectedIndex = GetListIndexFromItemDataCbo(cboNICode2, CInt(objBFNIWork.FKLUNICode))

                        If objBFNIWork.UpToLELEarnings = 0 Then
                            txtUptoLEL2.Text = "0.00"
                        Else
                            txtUptoLEL2.Text = CStr(objBFNIWork.UpToLELEarnings)
                            FormatNumber_Renamed(txtUptoLEL2, 2)
                        End If

                        If objBFNIWork.LELToPriTEarnings = 0 Then
                            txtLELtoPT2.Text = "0.00"
                        Else
                            txtLELtoPT2.Text = CStr(objBFNIWork.LELToPriTEarnings)
                            FormatNumber_Renamed(txtLELtoPT2, 2)
                        End If

                        If objBFNIWork.PriTToSecTEarnings = 0 Then
                            txtPTtoST2.Text = "0.00"
                        Else
                            txtPTtoST2.Text = CStr(objBFNIWork.PriTToSecTEarnings)
                            FormatNumber_Renamed(txtPTtoST2, 2)
                        End If

                        If objBFNIWork.SecTToUELEarnings = 0 Then
                            txtSTtoUEL2.Text = "0.00"
                        Else
                            txtSTtoUEL2.Text = CStr(objBFNIWork.SecTToUELEarnings)
                            FormatNumber_Renamed(txtSTtoUEL2, 2)
                        End If

                        If objBFNIWork.AboveUEL = 0 Then
                            txtAboveUEL2.Text = "0.00"
                        Else
                            txtAboveUEL2.Text = CStr(objBFNIWork.AboveUEL)
                            FormatNumber_Renamed(txtAboveUEL2, 2)
                        End If

                        If objBFNIWork.NITotal = 0 Then
                            txtTotalNI2.Text = "0.00"
                        Else
                            txtTotalNI2.Text = CStr(objBFNIWork.NITotal - objBFNIWork.NIEeRebate - objBFNIWork.NIErRebate)
                            FormatNumber_Renamed(txtTotalNI2, 2)
                        End If

                        If objBFNIWork.NIEe = 0 Then
                            txtEeNI2.Text = "0.00"
                        Else
                            txtEeNI2.Text = CStr(objBFNIWork.NIEe - objBFNIWork.NIEeRebate)
                            FormatNumber_Renamed(txtEeNI2, 2)
                        End If

                        If objBFNIWork.NIEr = 0 Then
                            txtErNI2.Text = "0.00"
                        Else
                            txtErNI2.Text = CStr(objBFNIWork.NIEr - objBFNIWork.NIErRebate)
                            FormatNumber_Renamed(txtErNI2, 2)
                        End If
                End Select

                objBFNIWork = Nothing

            Next lngFieldCounter

        End If

        objBFNI_Renamed = Nothing

        PopulateBFFigures = True

        Exit Function

ErrLabel:
        With Err
            ' Only a source of "NORSAVEL", in any case, is replaced by this method's name. A
            ' source set deeper down is kept, and the error is always raised again to the caller.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeBF.PopulateBFFigures"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Saves the form inside one transaction. Returns True only if every step that ran succeeded
    ''' and the commit worked. Steps run only for data flagged dirty; with neither flag set, the
    ''' transaction is opened and committed with nothing written.
    ''' </summary>
    Private Function InsertData() As Boolean
        Dim lngPKSelectedEmployee As Integer
        Dim objSelectedEmployee As DataItem
        Dim strErrorMessage As String = ""
        Dim lblnInTransaction As Boolean
        Dim lintErrNumber As Integer
        Dim lstrErrSource As String
        Dim lstrErrDescription As String

        On Error GoTo ErrLabel

        InsertData = True

        ' The initial True is overwritten by the result of opening the transaction.
        ' lblnInTransaction records whether ErrLabel has to roll back.
        InsertData = gobjVELRERIX.TorteTecBeginTransaction
        lblnInTransaction = InsertData

        If InsertData = True Then

            ' The primary key comes from the employee combo's selected item. With no selection the
            ' index is -1 and the item lookup raises, which ErrLabel handles by rolling back.
            objSelectedEmployee = cboEmployee.Items(cboEmployee.SelectedIndex)
            lngPKSelectedEmployee = CInt(objSelectedEmployee.ID)

            If DirtyEmpBF Then
                ' Each later call is guarded by InsertData, so the first step to return False
                ' skips every step after it. The BF row uses the combo's key, while the pay
                ' details use mobjEmployee.PKEmployee and the tax period parsed from cboTaxPeriod.
                InsertData = InsertEmployeeBF(lngPKSelectedEmployee)

                If InsertData = True Then InsertData = InsertPayandPayNIDetails(CInt(mobjEmployee.PKEmployee), mobjEmployee, CInt(cboTaxPeriod.Text))

                ' Holiday credits are updated only when the global data marks Bureau or
                ' Specialist, and only if the earlier steps succeeded.
                If (gobjGlobalData.Bureau Or gobjGlobalData.Specialist) And InsertData = True Then
                    InsertData = UpdateHolCreditsDetails(mobjEmployee)
                End If

            End If

            If DirtyEmpBFNI And InsertData = True Then
                InsertData = InsertEmployeeBFNIs(lngPKSelectedEmployee)
            End If

            ' After a successful rollback InsertData is False but strErrorMessage is still empty,
            ' so no message is shown here. Messages from this method cover only a failed begin,
            ' commit or rollback.
            If InsertData = True Then
                If gobjVELRERIX.TorteTecCommitTransaction = False Then
                    strErrorMessage = "Failed to commit transaction"
                    InsertData = False
                End If
            Else
                If gobjVELRERIX.TorteTecRollbackTransaction = False Then
                    strErrorMessage = "Failed to rollback the transaction"
                    InsertData = False
                End If
            End If
            ' Cleared once commit or rollback has been attempted, so an error raised after this
            ' point does not trigger a second rollback.
            lblnInTransaction = False

        Else
            strErrorMessage = "Failed to open transaction"
        End If


        If InsertData = False Then
            If strErrorMessage <> "" Then
                DisplayInformationMessage(strErrorMessage)
            End If
        End If

        Exit Function

ErrLabel:
        ' Rolling back can change the Err object, so its number, source and description are saved
        ' first and put back afterwards. The caller then sees the original error rather than
        ' anything from the rollback.
        If lblnInTransaction = True Then
            lintErrNumber = Err.Number
            lstrErrSource = Err.Source
            lstrErrDescription = Err.Description
            gobjVELRERIX.TorteTecRollbackTransaction()
            Err.Number = lintErrNumber
            Err.Source = lstrErrSource
            Err.Description = lstrErrDescription
        End If
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeBF.InsertData"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Builds a new BF object from the controls, links it to vlngFKEmployee and inserts it as an
    ''' EmployeeBF entity. Returns False without inserting when CopyControlsToEmployeeBFObject
    ''' reports failure.
    ''' </summary>
    Private Function InsertEmployeeBF(ByVal vlngFKEmployee As Integer) As Boolean

        Dim objWork As clsEmployeeBF
        Dim objErrors As clsTALMEVIKErrors
        Dim blnOK As Boolean

        On Error GoTo ErrLabel

        objWork = New clsEmployeeBF

        If CopyControlsToEmployeeBFObject(objWork) Then

            objWork.FKEmployee = vlngFKEmployee

            blnOK = gobjVELRERIX.TorteTecInsertEntity("EmployeeBF", objWork, -1)

        Else
            blnOK = False
        End If

        objWork = Nothing

        objErrors = Nothing

        InsertEmployeeBF = blnOK

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeBF.InsertEmployeeBF"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Copies the NI controls into mcolEmployeeBFNIs, then validates and inserts the items one by
    ''' one, stopping at the first failure. With an empty collection the loop never runs and blnOK
    ''' keeps its default of False.
    ''' </summary>
    Private Function InsertEmployeeBFNIs(ByVal vlngFKEmployee As Integer) As Boolean
        Dim objBFNI_Renamed As clsEmployeeBFNI
        Dim objBFNIWork_Renamed As clsEmployeeBFNI
        Dim objErrors As clsTALMEVIKErrors
        Dim blnOK As Boolean
        Dim lngCountBFNIs As Integer
        Dim blnSaveOK As Boolean
        Dim lngTab As Integer
        Dim objControl As System.Windows.Forms.Control = Nothing

        On Error GoTo ErrLabel

        ' Runs before the loop so the items hold the values now on screen, not the ones
        ' PopulateBFFigures loaded.
        CopyControlsToEmployeeBFNICollection()

        For Each objBFNI_Renamed In mcolEmployeeBFNIs.CollectionObj
            objBFNIWork_Renamed = objBFNI_Renamed
            objBFNIWork_Renamed.FKEmployee = vlngFKEmployee
            ' Counts from 1 and is used as the suffix when finding the control for a validation
            ' error.
            lngCountBFNIs = lngCountBFNIs + 1
            blnSaveOK = False
            objErrors = New clsTALMEVIKErrors
            ' A fresh error collection for each item keeps one item's errors apart from the next
            ' item's.
            If gobjVELRERIX.TorteTecValidateEmployeeBFNI(objBFNI_Renamed, objErrors) = True Then
                blnSaveOK = True
            Else
                ' blnSaveOK is handed to DisplayTorteTec2ValidationErrors and read again below, so
                ' the value it holds after that call decides whether an item with validation
                ' errors is still saved.
                DisplayTorteTec2ValidationErrors(objErrors, "Insert new", blnSaveOK, False, False)
                ' Focus moves only when the first error is severe. Its property name joined to the
                ' count gives the tag that is looked for: property UpToLELEarnings on the second
                ' item gives UpToLELEarnings2. The tag lookup also returns a tab value.
                If objErrors.Item(1).ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgImportanceSevere Then
                    If GetControlFromTagProperty(objErrors.Item(1).ErrorPropertyName & CStr(lngCountBFNIs), Me, objControl, lngTab) Then
                        SetFocusByTagDetails(objControl, lngTab)
                    End If
                End If
            End If

            If blnSaveOK = True Then

                ' An item with FKLUNICode -1 is skipped but counts as a success, so the loop
                ' carries on to the next item.
                If objBFNIWork_Renamed.FKLUNICode <> -1 Then
                    ' The item itself is inserted as an EmployeeBFNI entity, carrying the
                    ' FKEmployee set from vlngFKEmployee above.
                    blnOK = gobjVELRERIX.TorteTecInsertEntity("EmployeeBFNI", objBFNI_Renamed, -1)
                Else
                    blnOK = True
                End If

            Else
                blnOK = False
            End If

            objBFNIWork_Renamed = Nothing

            If blnOK = False Then
                Exit For
            End If

        Next objBFNI_Renamed

        objBFNI_Renamed = Nothing

        objErrors = Nothing

        InsertEmployeeBFNIs = blnOK

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeBF.InsertEmployeeBFNIs"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


    ''' <summary>
    ''' Only calls Focus on the given control; returns True unless that call raises.
    ''' </summary>
    Private Function SetFocusByTagDetails(ByRef rctlCurrent As System.Windows.Forms.Control, ByVal vlngtab As Integer) As Boolean

        On Error GoTo ErrLabel

        rctlCurrent.Focus()

        SetFocusByTagDetails = True

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeBF.SetFocusByTagDetails"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Handles the whole txtUptoLEL control array; GetIndex tells which box raised the event.
    ''' </summary>
    Private Sub txtUptoLEL_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtUptoLEL.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim Index As Short = txtUptoLEL.GetIndex(eventSender)

        ' A blank or whitespace-only entry becomes "0.00", and anything else is passed to
        ' FormatNumber_Renamed with 2. Cancel is read and written back unchanged, so this handler
        ' never stops focus from leaving the box.
        If Trim(txtUptoLEL(Index).Text) <> "" Then
            FormatNumber_Renamed(txtUptoLEL(Index), 2)
        Else
            txtUptoLEL(Index).Text = "0.00"
        End If

        eventArgs.Cancel = Cancel
    End Sub
    ''' <summary>
    ''' Reads the EmployeeBF record with key vlngPKEmployeeBF, overwrites it from the controls and
    ''' writes it back. Returns False, with a message, when the read fails or finds no record or
    ''' more than one.
    ''' </summary>
    Private Function UpdateEmployeeBF(ByVal vlngPKEmployeeBF As Integer) As Boolean
        Dim objErrors As clsTALMEVIKErrors
        Dim objEmployeeBFs As clsEmployeeBFs
        Dim objEmployeeBF As clsEmployeeBF
        Dim blnOK As Boolean
        Dim blnAnyProblem As Boolean

        On Error GoTo ErrLabel

        objEmployeeBFs = New clsEmployeeBFs

        blnOK = gobjVELRERIX.TorteTecSelectEntity("EmployeeBF", vlngPKEmployeeBF, objEmployeeBFs)

        If blnOK = True Then

            Select Case objEmployeeBFs.Count

                Case 0
                    DisplayInformationMessage("There is no Employee BF figures with this ID.")
                    blnOK = False

                Case 1

                    objEmployeeBF = objEmployeeBFs.Item(1)

                    ' blnAnyProblem is True when the copy succeeded, and only then is the update
                    ' attempted.
                    If CopyControlsToEmployeeBFObject(objEmployeeBF) Then
                        objEmployeeBF.FKEmployee = mobjEmployee.PKEmployee
                        blnAnyProblem = True
                    Else
                        blnAnyProblem = False
                    End If

                    If blnAnyProblem Then
                        blnOK = gobjVELRERIX.TorteTecUpdateEntity("EmployeeBF", objEmployeeBF)
                    Else
                        blnOK = False
                    End If
                    ' mobjEmployeeBF is replaced by the edited object even when the copy or the
                    ' update failed, so later reads see the values copied from the screen.
                    mobjEmployeeBF = objEmployeeBF

                    objEmployeeBF = Nothing
                    objErrors = Nothing
                Case Else
                    DisplayInformationMessage("There is more than one Employee BF Figure with this ID.")
                    blnOK = False
            End Select

        Else
            ' blnOK is already False from the failed select, so the caller also sees the failure.
            DisplayInformationMessage("Problem reading data.")
        End If

        objEmployeeBFs = Nothing

        UpdateEmployeeBF = blnOK

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeBF.UpdateEmployeeBF"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

End Class
