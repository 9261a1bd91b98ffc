' Closes the current employee's pay period from the main form and supplies helpers that pick pay
' records and the calculation type. CloseEmployeePayPeriod loads the employee's pays, keeps the
' latest one not marked Paid in mObjPay, and acts on the employee's last pay status. For a
' calculated pay it checks the NI rows, marks the pay closed and saves it, then updates the
' employee, attachment order and leaver records. All of this works on the shared
' gobjGlobalData.CurrentEmployee and the form fields mObjPay and mcolEmployeeAEOs. Each routine
' re-raises trapped errors with the same number.
Imports VELRERIX
Imports GalneRen.Pensions.Enums
Imports GalneRen.Pensions.EnumConversion

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Offers a pension membership download only when the employee belongs to a scheme with the
    ''' sync API enabled; that check also fills the data table the dialog setup reads.
    ''' </summary>
    Private Sub RetrieveWorkerChangesFromPensionSync()
        Dim objEmployeePensionFund As New BRASAVEL.clsEmployeePensionFund

        Dim dtEmployeeInPensionSync As New DORVAVO.Datasets.Extended.dstxEmployeeAutoEnrolmentPension.vwEmployeeAutoEnrolmentPensionByEmployeeDataTable

        If objEmployeePensionFund.IsEmployeeInPensionSyncAPIEnabledScheme(gobjGlobalData.CurrentEmployee.PKEmployee, dtEmployeeInPensionSync) Then

            Dim result As Integer = MessageBox.Show("Pension member updates have not been retrieved for over 7 days. Would you like to download updates from PensionSync now?", _
                      "Retrieve Employee Membership Updates", MessageBoxButtons.YesNo)

            If result = DialogResult.Yes Then

                Dim frmWorkerAutoEnrolment As New frmRetrievePensionSyncUpdates
                Dim beneficiaryTypeAsEnum As PensionSyncDestination
                Dim enumConversion As New clsEnumConversion

                ' Only the first row of the filled table is used; its beneficiary type text is
                ' converted into the destination enum the update dialog needs.
                enumConversion.GetPensionSyncEnumFromDestination(dtEmployeeInPensionSync.Item(0).strBeneficiaryType, beneficiaryTypeAsEnum)

                frmWorkerAutoEnrolment.PensionSyncDestination = beneficiaryTypeAsEnum
                ' ShowDialog is modal, so this routine returns only after the download dialog has
                ' closed.
                frmWorkerAutoEnrolment.ShowDialog()

            End If

        End If

    End Sub

    ''' <summary>
    ''' Returns the outcome of the last step that set blnSuccess, and False early when no NI rows
    ''' are found. Status cases other than the calculated-but-not-printed one only show a message,
    ''' or nothing, so they return the result of the initial pay lookup. Pass False for
    ''' vblnDisplayErrorMessages to suppress the information messages; the NI problem box is shown
    ''' either way.
    ''' </summary>
    Public Function CloseEmployeePayPeriod(Optional ByVal vblnDisplayErrorMessages As Boolean = True) As Boolean
        Dim lblnReturnFlag As Boolean = True

        On Error GoTo ErrHandler

        ' Puts the form in close mode and clears the calculation and load flags before any lookup,
        ' so they stay cleared even when no pay is found.
        CalculationMode = qgCalculationModeEnum.qgCalculationModeClose
        Calculated = False
        HasBeenCalculated = False
        EmployeeLoaded = False

        Dim objPays As New clsPays
        Dim blnSuccess As Boolean
        blnSuccess = gobjVELRERIX.TorteTecSelectPayForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, objPays)
        If objPays.Count > 0 And blnSuccess = True Then
            ' The pay chosen here is the one every later step updates and reads PayDate from.
            mObjPay = GetLatestPayPeriodObject(objPays)
            Select Case gobjGlobalData.CurrentEmployee.LastPayStatus
                Case modEnums.qgPayStatus.qgLastPayStatusCalculatedPaySlipNotPrinted
                    Dim icolCheckPayNIsCols As clsPayNIs = New clsPayNIs
                    Dim blnPayNIsFound As Boolean
                    ' The NI rows are read for the chosen pay; at least one must exist before the
                    ' period may close.
                    If gobjVELRERIX.TorteTecSelectPayNIsInDescOrder(mObjPay.PKPay, icolCheckPayNIsCols) Then
                        blnSuccess = True
                        If icolCheckPayNIsCols.Count > 0 Then
                            blnPayNIsFound = True
                        Else
                            blnPayNIsFound = False
                        End If
                    Else
                        blnPayNIsFound = False
                        blnSuccess = False
                    End If
                    ' A failed NI lookup shows the generic message first, then falls into the NI
                    ' problem box below as well.
                    If Not blnSuccess Then
                        blnPayNIsFound = False
                        If vblnDisplayErrorMessages Then DisplayInformationMessage("Pay period could not be closed.")
                    End If
                    If Not blnPayNIsFound Then
                        ' The four branches differ only in the contact text shown for each variant
                        ' type.
                        If gobjGlobalData.CurrentVariant.VariantType = 2 Then
                            MsgBox("There is a problem with this employees NI." & vbCrLf & " Please contact the help desk on 01632 960001.", MsgBoxStyle.OkCancel, gobjGlobalData.ApplicationTitle)
                        ElseIf gobjGlobalData.CurrentVariant.VariantType = 1 Then
                            MsgBox("There is a problem with this employees NI." & vbCrLf & " Please contact the help desk on 01632 960002.", MsgBoxStyle.OkCancel, gobjGlobalData.ApplicationTitle)
                        ElseIf gobjGlobalData.CurrentVariant.VariantType = 3 Then
                            MsgBox("There is a problem with this employees NI." & vbCrLf & " Please contact the help desk on 01632 960003.", MsgBoxStyle.OkCancel, gobjGlobalData.ApplicationTitle)
                        Else
                            MsgBox("There is a problem with this employees NI." & vbCrLf & " Please contact the help desk on 01632 960004.", MsgBoxStyle.OkCancel, gobjGlobalData.ApplicationTitle)
                        End If
                        CloseEmployeePayPeriod = False
                        Exit Function
                    End If
                    ' The status is only set in memory here; it reaches the store through the Pay
                    ' update below.
                    mObjPay.PayStatus = modEnums.qgPayStatus.qgPayStatusClosed
                    'generate bacs reference if employee is paid by bacs
                    If gobjGlobalData.CurrentCompany.RTIEnabled And gobjGlobalData.CurrentCompany.BACSTELIP Then

                        Dim aPayMethod As New clsLUPaymentMethods
                        SelectLUPaymentMethodRecords(aPayMethod)
                        Dim aPayMethodID As Integer
                        IdentifyLUPaymentMethodRecord("BACS", aPayMethod, aPayMethodID)
                        If gobjGlobalData.CurrentEmployee.FKLUPaymentMethod = aPayMethodID Then
                            mObjPay.BACSReference = RTIRandomString()

                        Else
                            mObjPay.BACSReference = ""
                        End If

                    End If
                    ' Every employee-side change below depends on this save succeeding.
                    blnSuccess = gobjVELRERIX.TorteTecUpdateEntity("Pay", mObjPay)

                    If blnSuccess Then


                        gobjGlobalData.CurrentEmployee.LastPayStatus = modEnums.qgPayStatus.qgLastPayStatusPayClosed
                        ' Dates are compared as Julian numbers. For example, an opt-in later than
                        ' the opt-out on an active auto-enrolment pension gets the fixed literal
                        ' date written over the opt-out.
                        If CDate2Julian(gobjGlobalData.CurrentEmployee.OptInEnrolment) > CDate2Julian(gobjGlobalData.CurrentEmployee.JobholderOptOut) Then
                            If gobjGlobalData.CurrentEmployee.ActiveAEPension Then
                                gobjGlobalData.CurrentEmployee.JobholderOptOut = #1/1/1800#
                            End If
                        End If
                        ' The reverse case: an opt-in earlier than the opt-out on an inactive
                        ' pension gets the fixed literal date written over the opt-in.
                        If CDate2Julian(gobjGlobalData.CurrentEmployee.OptInEnrolment) < CDate2Julian(gobjGlobalData.CurrentEmployee.JobholderOptOut) Then
                            If gobjGlobalData.CurrentEmployee.ActiveAEPension = False Then
                                gobjGlobalData.CurrentEmployee.OptInEnrolment = #1/1/1800#

                            End If
                        End If
                        Dim objEmployeePensionFunds As New clsEmployeePensionFunds
                        Dim objEmployeePensionFund As clsEmployeePensionFund
                        Dim vdteTerminationDate As Date
                        If gobjVELRERIX.TorteTecSelectEntityByFK("EmployeePensionFund", "Employee", gobjGlobalData.CurrentEmployee.PKEmployee, objEmployeePensionFunds) Then
                            ' Only the first auto-enrolment fund is examined, because of the Exit
                            ' For. Its end date is overwritten and saved when the opt-in is later
                            ' and the pension is active.
                            For Each objEmployeePensionFund In objEmployeePensionFunds.CollectionObj
                                If objEmployeePensionFund.AEPension = True Then
                                    vdteTerminationDate = objEmployeePensionFund.PensionEndDate
                                    If CDate2Julian(gobjGlobalData.CurrentEmployee.OptInEnrolment) > CDate2Julian(vdteTerminationDate) Then
                                        If gobjGlobalData.CurrentEmployee.ActiveAEPension Then
                                            objEmployeePensionFund.PensionEndDate = #1/1/1800#
                                            blnSuccess = gobjVELRERIX.TorteTecUpdateEntity("EmployeePensionFund", objEmployeePensionFund)
                                        End If
                                    End If
                                    Exit For
                                End If
                            Next
                        End If
                        ' This compares the opt-in date with the end date taken from the fund loop
                        ' above.
                        If CDate2Julian(gobjGlobalData.CurrentEmployee.OptInEnrolment) < CDate2Julian(vdteTerminationDate) Then
                            If gobjGlobalData.CurrentEmployee.ActiveAEPension = False Then
                                gobjGlobalData.CurrentEmployee.OptInEnrolment = #1/1/1800#
                            End If
                        End If

                        ' Clearing FPSSubmitted marks the closed period as not yet submitted.
                        gobjGlobalData.CurrentEmployee.FPSSubmitted = False

                        ' A row already sent to the portal is flagged SendAndUpdate, so the
                        ' changed employee is sent again.
                        If gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                            gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate

                        End If

                        If gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee) Then
                            blnSuccess = True
                        Else
                            blnSuccess = False
                        End If

                    End If

                    If blnSuccess = True Then
                        ' The tree view and the follow-up updates below run only if this reload
                        ' succeeds.
                        blnSuccess = UpdateEmployeeObject(lblnReturnFlag, False)

                        If blnSuccess Then
                            ' During bulk processing the tree view is not refreshed.
                            If gobjGlobalData.BulkProcess = False Then PopulateTreeView(gobjGlobalData.CurrentCompany.CompanyName)
                            mcolEmployeeAEOs = New clsEmployeeAEOs

                            If gobjVELRERIX.TorteTecSelectEntityByFK("EmployeeAEO", "Employee", gobjGlobalData.CurrentEmployee.PKEmployee, mcolEmployeeAEOs) Then
                                Dim objEmployeeAEO As clsEmployeeAEO
                                Dim objEmployeeAEO1 As clsEmployeeAEO
                                Dim dblCFDeficitAmount As Double
                                Dim colPayAEOs As clsPayAEOs


                                ' Each attachment order is checked against its latest pay entry.
                                For Each objEmployeeAEO In mcolEmployeeAEOs.CollectionObj
                                    objEmployeeAEO1 = objEmployeeAEO
                                    dblCFDeficitAmount = 0.0
                                    colPayAEOs = New clsPayAEOs
                                    If gobjVELRERIX.TorteTecSelectEntityByFK("PayAEO", "EmployeeAEO", objEmployeeAEO.PKEmployeeAEO, colPayAEOs) AndAlso colPayAEOs.Count > 0 Then
                                        ' Item(Count) is the last entry in the collection, so its
                                        ' carried-forward deficit decides whether the loan is
                                        ' settled.
                                        dblCFDeficitAmount = colPayAEOs.Item(colPayAEOs.Count).CFDeficitAmount
                                    End If

                                    ' A loan counts as finished when no balance is brought
                                    ' forward, a loan exists, payments are still open, no deficit
                                    ' is carried forward and the pay date has reached the order's
                                    ' start date.
                                    If objEmployeeAEO1.BFLoanAmount = 0 And _
                                       objEmployeeAEO1.LoanAmount > 0 And _
                                       objEmployeeAEO1.PaymentsFinished = False And _
                                       dblCFDeficitAmount = 0 Then
                                        If mObjPay.PayDate >= objEmployeeAEO1.RBStartDate Then
                                            objEmployeeAEO1.PaymentsFinished = True
                                            blnSuccess = gobjVELRERIX.TorteTecUpdateEntity("EmployeeAEO", objEmployeeAEO)
                                        End If
                                    End If

                                    objEmployeeAEO1 = Nothing
                                    ' Runs for every order, whether or not the loan branch
                                    ' applied.
                                    CheckAEOFinishDate(objEmployeeAEO, mObjPay.PayDate)
                                Next
                            End If

                            With gobjGlobalData.CurrentEmployee

                                .HolDaysChanged = False
                                .HolCreditsChanged = False

                                ' The carried-forward holiday credits become next period's
                                ' brought-forward values.
                                .BFHolidayCreditsTaken = .CFHolidayCreditsTaken
                                .BFHolidayCreditsAdjustment = .CFHolidayCreditsAdjustment
                            End With

                            If gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                                gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate

                            End If
                            ' This second employee save writes the holiday and order-related
                            ' state.
                            blnSuccess = gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)
                        End If

                        objPays = New clsPays
                        If gobjVELRERIX.TorteTecSelectPayForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, objPays) Then

                            ' Scans the pays from the newest down and stops at the first whose
                            ' status is not 4.
                            For intcounternew As Integer = objPays.Count To 1 Step -1
                                If objPays.Item(intcounternew).PayStatus <> 4 Then
                                    Dim objPayFrequencys As New clsLUPayFrequencys


                                    If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", objPays.Item(intcounternew).FKLUPayFrequency, objPayFrequencys) Then


                                        Dim pdtePayStartDate As Date
                                        Dim vdtePayStartDate As Date
                                        ' RetrieveLeaveStartDate fills pdtePayStartDate from the
                                        ' pay's week/month number and frequency.
                                        Call RetrieveLeaveStartDate(pdtePayStartDate, objPays.Item(intcounternew).PayWM, objPayFrequencys.Item(1).PayFrequency, Date.FromOADate(CDate2Julian(vdtePayStartDate)))
                                        ' A leave date on or before that start date moves an
                                        ' employee in "Due to Leave" status to the "Left" lookup
                                        ' ID.
                                        If gobjGlobalData.CurrentEmployee.LeaveDate <= pdtePayStartDate Then
                                            Dim objPayrollStatus As New clsLUPayrollStatuss
                                            If gobjVELRERIX.TorteTecSelectEntity("LUPayrollStatus", gobjGlobalData.CurrentEmployee.FKLUPayrollStatus, objPayrollStatus) Then
                                                If objPayrollStatus.Item(1).PayrollStatus = "Due to Leave" Then
                                                    SelectLUPayrollStatusRecords(objPayrollStatus)
                                                    Dim apayrollstatusid As Integer
                                                    IdentifyLUPayrollStatusRecord("Left", objPayrollStatus, apayrollstatusid)
                                                    gobjGlobalData.CurrentEmployee.FKLUPayrollStatus = apayrollstatusid
                                                    If gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                                                        gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate

                                                    End If
                                                    ' The result of this save is not assigned to
                                                    ' blnSuccess, so it does not change the function's
                                                    ' return value.
                                                    gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)
                                                End If
                                            End If
                                        End If

                                    End If
                                    Exit For
                                End If

                            Next

                        End If

                    End If

                Case modEnums.qgPayStatus.qgLastPayStatusPayClosed
                    If vblnDisplayErrorMessages Then DisplayInformationMessage("Employee pay record has already been closed for this pay period.")
                ' Printed or not-updated payslip statuses take no action here.
                Case modEnums.qgPayStatus.qgLastPayStatusCalculatedPaySlipPrinted, _
                     modEnums.qgPayStatus.qgLastPayStatusPaySlipNotUpdated

                Case modEnums.qgPayStatus.qgLastPayStatusCalculationNotSaved,
                    modEnums.qgPayStatus.qgLastPayStatusNotCalculated
                    If vblnDisplayErrorMessages Then DisplayInformationMessage("Employee requires re-calculation before closing.")

                Case modEnums.qgPayStatus.qgLastPayStatusPaid, _
                     modEnums.qgPayStatus.qgLastPayStatusSmallEmp
                    If vblnDisplayErrorMessages Then DisplayInformationMessage("The pay period can not be closed because the employee has not been paid" & vbCrLf & vbCrLf & " Please use the Open and Pay facility.")

            End Select

        End If
        objPays = Nothing
        Return blnSuccess

' Errors are re-raised with the same number. Only a source of "NORSAVEL", in any case, is renamed
' to this routine.
ErrHandler:
        Dim objErr As ErrObject

        objErr = Err

        If UCase(objErr.Source) = "NORSAVEL" Then objErr.Source = "frmMain.CloseEmployeePayPeriod"
        objErr.Raise(Err.Number, objErr.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Walks from the last item back and returns the first pay whose status is not Paid. For
    ''' example, with items 1–3 where item 3 is Paid and item 2 is Closed, item 2 is returned. When
    ''' all pays are Paid, or the collection is empty, the loop never exits early and the result is
    ''' Nothing.
    ''' </summary>
    Public Function GetLatestPayPeriodObject(ByVal vcolPays As clsPays) As clsPay
        ' In this module, the column Pay Status is used to determine how many pay records can be shown for the employee.

        Dim i As Integer
        Dim blnSuccess As Boolean

        On Error GoTo Err_Catch

        blnSuccess = True
        For i = vcolPays.Count To 1 Step -1
            If vcolPays.Item(i).PayStatus <> modEnums.qgPayStatus.qgPayStatusPaid Then
                blnSuccess = False
                Exit For
            End If
        Next

        If blnSuccess = True Then
            GetLatestPayPeriodObject = Nothing
        Else
            ' The new clsPay is replaced at once by the collection item.
            GetLatestPayPeriodObject = New clsPay
            GetLatestPayPeriodObject = vcolPays.Item(i)
        End If

        Exit Function

Err_Catch:
        Dim objErr As ErrObject

        objErr = Err

        If UCase(objErr.Source) = "NORSAVEL" Then objErr.Source = "frmMain.GetLatestPayPeriodObject"
        objErr.Raise(Err.Number, objErr.Source, Err.Description)

    End Function

    ''' <summary>
    ''' In bulk processing, including bureau bulk with the system date, and in QPayMode, the
    ''' employee's stored calculation type is used. Otherwise the ID of the item selected in the MDI
    ''' calculation combo is used.
    ''' </summary>
    Public Function ReturnCalculationType() As Integer

        On Error GoTo ErrHandler

        Dim lobjDataItem As DataItem
        Dim vintDefaultCalcType As Integer
        If gobjGlobalData.BureauBulkPay = True And gobjGlobalData.BulkProcess = True And gobjGlobalData.CurrentConfiguration.UseSystemDate = True Then
            vintDefaultCalcType = gobjGlobalData.CurrentEmployee.CalculationType
        Else

            If gobjGlobalData.BulkProcess = True Then
                vintDefaultCalcType = gobjGlobalData.CurrentEmployee.CalculationType
            Else
                If gobjGlobalData.CurrentEmployee.QPayMode = False Then
                    lobjDataItem = frmMDI.cboCalcType.Items(frmMDI.cboCalcType.SelectedIndex)
                    vintDefaultCalcType = lobjDataItem.ID
                Else
                    vintDefaultCalcType = gobjGlobalData.CurrentEmployee.CalculationType
                End If
            End If
        End If
        ' Both -1 and 0 map to 0, and 1, 2 and 3 pass through unchanged. Any other value leaves
        ' the return at the Integer default of 0.
        Select Case vintDefaultCalcType
            Case -1, 0
                ReturnCalculationType = 0
            Case 1
                ReturnCalculationType = 1
            Case 3
                ReturnCalculationType = 3
            Case 2
                ReturnCalculationType = 2

        End Select

        Exit Function

ErrHandler:
        Dim objErr As ErrObject

        objErr = Err

        If UCase(objErr.Source) = "NORSAVEL" Then objErr.Source = "frmMain.ReturnCalculationType"

        objErr.Raise(Err.Number, objErr.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Counts pays not marked Paid from the end and stops on the second one. For example, with
    ''' items 1–4 where items 4 and 2 are not Paid and item 3 is Paid, item 2 is returned.
    ''' </summary>
    Public Function GetPenultimatePayPeriodObject(ByVal vcolPays As clsPays) As clsPay

        On Error GoTo ErrHandler

        Dim i As Integer
        Dim Count As Integer

        Count = 0
        For i = vcolPays.Count To 1 Step -1
            If vcolPays.Item(i).PayStatus <> modEnums.qgPayStatus.qgPayStatusPaid Then
                Count = Count + 1
                If Count = 2 Then Exit For
            End If
        Next
        GetPenultimatePayPeriodObject = New clsPay
        ' With fewer than two non-Paid pays, the loop runs out and leaves i at 0, so item 1 is
        ' returned instead.
        If i = 0 Then i = 1
        GetPenultimatePayPeriodObject = vcolPays.Item(i)


        Exit Function

ErrHandler:
        Dim objErr As ErrObject

        objErr = Err

        If UCase(objErr.Source) = "NORSAVEL" Then objErr.Source = "frmMain.GetPenultimatePayPeriodObject"
        objErr.Raise(Err.Number, objErr.Source, Err.Description)

    End Function

End Class
