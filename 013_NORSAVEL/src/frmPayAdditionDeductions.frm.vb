Imports NORSAVELDAL
Imports VELRERIX
Imports NORSAVELCommonBLL
Imports NORSAVELPL

Partial Friend Class frmPayAdditionDeductions
    Inherits System.Windows.Forms.Form

    Private Function RecalcBFKITDays(ByVal vstrAbsenceType As String, ByVal vlngSelectedItem As Long, ByVal dblAverageWeeklyEarnings As Double, ByVal dblWeeklyRate As Double) As Boolean

        'Purpose : This function recalculates the brought forward SAP KIT days.
        '           The BFKITDays is Calculated within the Pay module.

        'Called By: cmdSaveAbsence_Click()
        'Calls: None

        On Error GoTo ErrLabel

        Dim lngBFKITDays As Long
        Dim lngKITDays As Long
        Dim lngCount As Long


        If vstrAbsenceType = mstr_ABSENCE_ADOPTION Then

            'The BFKITDays for the last record  in the todays pay will be updated with the
            'KITDays for todays pay
            lngBFKITDays = mcolPaySAPs(vlngSelectedItem).BFKITDays + CLng(txtThisPeriodKITDays.Text)

            lngKITDays = 0

            'Loop through  the list of todays SAPs after the selected one recalculating the BFKITDays
            For lngCount = vlngSelectedItem + 1 To mcolPaySAPs.Count
                ' Each later item's brought-forward figure is overwritten, not added to, so
                ' running this again after an edit gives the same result.
                mcolPaySAPs(lngCount).BFKITDays = lngBFKITDays
                lngBFKITDays = lngBFKITDays + mcolPaySAPs(lngCount).KITDays
            Next lngCount
        ElseIf vstrAbsenceType = mstr_ABSENCE_MATERNITY Then

            'The BFKITDays for the last record  in the todays pay will be updated with the
            'KITDays for todays pay
            lngBFKITDays = mcolPaySMPs(vlngSelectedItem).BFKITDays + CLng(txtThisPeriodKITDays.Text)

            lngKITDays = 0

            'Loop through  the list of todays SMPs after the selected one recalculating the BFKITDays
            For lngCount = vlngSelectedItem + 1 To mcolPaySMPs.Count
                mcolPaySMPs(lngCount).BFKITDays = lngBFKITDays
                lngBFKITDays = lngBFKITDays + mcolPaySMPs(lngCount).KITDays
            Next lngCount
        End If

        Exit Function

' Source is replaced only when it is the bare project name, compared without regard to case, so
' errors raised with a more specific source keep it. The error is then raised again to the caller.
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.RecalcBFKITDays"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    Private Function ReturnPreviousKITDays(ByVal vstrAbsenceType As String, ByVal vdtmSMPStartDate As Date, ByRef rintBFKITDays As Integer) As Boolean

        'Purpose : This function Returnss the the total KITDays taken in the current
        '           grant.
        'Calls: none
        Dim lcolPaySMPs As New clsPaySMPs
        Dim lcolSAPs As New clsPaySAPs
        Dim lintCount As Integer

        On Error GoTo ErrLabel

        If vstrAbsenceType = mstr_ABSENCE_ADOPTION Then
            lcolSAPs = New clsPaySAPs
            If gobjVELRERIX.TorteTecSelectPaySAPForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, lcolSAPs) Then
                ' For adoption, the figure always comes from the last SAP in the collection,
                ' whatever the start date.
                rintBFKITDays = lcolSAPs(lcolSAPs.Count).BFKITDays + lcolSAPs(lcolSAPs.Count).KITDays
            End If
        ElseIf vstrAbsenceType = mstr_ABSENCE_MATERNITY Then

            'Although the sub-category of work involves linking to the SMPs collection
            'This is deliberate, the previous KIT days calculation for  SAP and SMP work
            'takes place within the split day entitlement section

            'Get lists of SMPs
            lcolPaySMPs = New clsPaySMPs

            If gobjVELRERIX.TorteTecSelectPaySMPForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, lcolPaySMPs) Then

                'Loop through the months of SMP for the Maternity item selected
                For lintCount = lcolPaySMPs.Count To 1 Step -1
                    If lcolPaySMPs(lintCount).SMPStartDate < vdtmSMPStartDate Then
                        rintBFKITDays = lcolPaySMPs(lintCount).BFKITDays + lcolPaySMPs(lintCount).KITDays
                        Exit For
                    End If
                Next lintCount
            End If
        End If

        Exit Function


ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.ReturnPreviousKITDays"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    Private Function RecalcBFSplitDays(ByVal vlngSelectedItem As Long, ByVal dblAverageWeeklyEarnings As Double, ByVal dblWeeklyRate As Double) As Boolean
        'Purpose: This function Recalculates the Brought Forward Splt Days.
        'Called By: cmdSPLSAP_Click
        'Calls: none

        On Error GoTo ErrLabel

        Dim dblAmountOfSharedPL As Double
        Dim lngBFSplitDays As Long
        Dim lngSplitDays As Long
        Dim lngCount As Long


        'The BFSplitDays for the last record  in the todays pay will be updated with the
        'SplitDays for todays pay
        lngBFSplitDays = mcolPaySharedPLs(vlngSelectedItem).BFSplitDaysTaken + CLng(txtThisPeriodSplitDays.Text)

        lngSplitDays = 0

        'Loop through  the list of todays Shared PLs after the selected one recalculating the BFSplit Days
        For lngCount = vlngSelectedItem + 1 To mcolPaySharedPLs.Count
            mcolPaySharedPLs(lngCount).BFSplitDaysTaken = lngBFSplitDays

            ' An item is marked not due only when the running total is above 10, so exactly 10
            ' split days before it still leaves it payable. The item's own split days are added
            ' after this check, so its eligibility depends only on the days brought forward to it.
            If lngBFSplitDays > 10 Then
                mcolPaySharedPLs(lngCount).SharedPLThisPeriodAmount = 0
                mcolPaySharedPLs(lngCount).SharedPLNotDueReason = "Employee has worked more than 10 Split days."
                mcolPaySharedPLs(lngCount).SharedPLNotDue = True
            Else
                'Establish the amount to be left in Shared PL that would have been paid.
                'The amount is 90% of the average weekly earnings when that is below the weekly rate.

                If ((dblAverageWeeklyEarnings * 0.9) < dblWeeklyRate) And dblAverageWeeklyEarnings <> 0 Then
                    ' Adding 0.005 before rounding to two places pushes fractions of a penny
                    ' upward. For example, average weekly earnings of 100.003 give 90.0027, and
                    ' 90.0077 rounds to 90.01 where plain rounding would give 90.00.
                    dblAmountOfSharedPL = System.Math.Round(((dblAverageWeeklyEarnings * 0.9) + 0.005), 2)
                Else
                    dblAmountOfSharedPL = dblWeeklyRate
                End If

                'Put this amount into the SharedPLThisPeriodAmount from the Collection.

                mcolPaySharedPLs(lngCount).SharedPLThisPeriodAmount = dblAmountOfSharedPL
                mcolPaySharedPLs(lngCount).SharedPLNotDueReason = ""
                mcolPaySharedPLs(lngCount).SharedPLNotDue = False
            End If

            ' This running total feeds the next item, so items must stay in period order for each
            ' one to receive the days taken before it.
            lngBFSplitDays = lngBFSplitDays + mcolPaySharedPLs(lngCount).SplitDaysTakenThisPeriod
        Next lngCount

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.RecalcBFSplitDays"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    Private Sub cmdSaveHolidays_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        On Error GoTo ErrLabel

        Dim lbooSavedOK As Boolean
        Dim lstrMessage As String
        Dim lobjHoliday As clsPayHolidays

        'Perform validation before attemting to save
        If ValidatePayControl() Then

            lobjHoliday = mcolPayHolidays

            'Check to see if any holidays are set up.
            If mcolPayHolidays.Count = 0 Then
                ' Adding an empty item guarantees that index 1 exists before the properties below
                ' are set on it.
                mcolPayHolidays.Add("")
            End If

            'Holiday days and pay credits
            'Bank holidays are held in objHoliday so they need ot be transferedd from the text box into the object
            If Trim(txtHolidayTaken.Text) = -1 Then

                lobjHoliday(1).HolidayTaken = "0.00"

            Else

                'Throws an exception if an invalid number is passed into this field
                lobjHoliday(1).HolidayTaken = FormatString(txtHolidayTaken.Text, "0.00")
                ' The brought-forward total is increased by the days entered on every save. For
                ' example, 3.50 brought forward plus 1.50 entered gives 5.00.
                lobjHoliday(1).BFHolidayTaken = lobjHoliday(1).BFHolidayTaken + FormatString(txtHolidayTaken.Text, "0.00")
            End If

            'Throws an exception if an invalid number is passed into this field
            If Trim(txtHolPayCreditTaken.Text) = 0 Then

                lobjHoliday(1).HolidayPayCreditsTaken = "0.00"

            Else

                'Throws an exception if an invalid number is passed into this field
                lobjHoliday(1).HolidayPayCreditsTaken = FormatString(txtHolPayCreditTaken.Text, mstr_CURRENCY_FORMAT)
                ' Brought-forward pay credits are copied from the employee's stored figure rather
                ' than added to, unlike BFHolidayTaken above.
                lobjHoliday(1).BFHolidayPayCreditsTaken = gobjGlobalData.CurrentEmployee.BFHolidayCreditsTaken
            End If

            If Trim(txtHolCreditsAdjustment.Text) = 0 Then
                lobjHoliday(1).HolidayCreditsAdjustment = "0.00"
            Else
                lobjHoliday(1).HolidayCreditsAdjustment = FormatString(txtHolCreditsAdjustment.Text, mstr_CURRENCY_FORMAT)
                lobjHoliday(1).BFHolCreditsAdjustment = gobjGlobalData.CurrentEmployee.BFHolidayCreditsAdjustment
            End If

            If Trim(txtHolidayGPPer.Text) = 0 Then
                lobjHoliday(1).HolidayGPPer = "0.00"
            Else
                lobjHoliday(1).HolidayGPPer = FormatString(txtHolidayGPPer.Text, mstr_CURRENCY_FORMAT)
            End If


            If Trim(txtHolPayCreditsBalance.Text) = 0 Then
                lobjHoliday(1).BFHolidayPayCreditsAccrued = "0.00"
            Else
                lobjHoliday(1).BFHolidayPayCreditsAccrued = FormatString(txtHolPayCreditsBalance.Text, mstr_CURRENCY_FORMAT)
            End If

            'To avoid unnecessary exceptions, remove the object so its properties don't change
            'when the screen values change but they should not be saved.
            lobjHoliday = Nothing

            'Save the clsPayHoliadys object
            lbooSavedOK = SavePayHolidayAddition(gobjGlobalData.CurrentEmployee.Subcontractor)

            'Determine whether there was a problem saving the holiday details
            If lbooSavedOK = False Then

                'Notify the user
                lstrMessage = "Pay Holiday Addition could not be added."
                DisplayInformationMessage(lstrMessage)
            End If

            'Although in practice, this can happen when the form loads , put it in here as
            'a belt and braces exercise.
            'REFRESH THE PENSION SECTION. 
            RefreshPension()

            'Reset ModificationMode in readiness for the next record.

            ModificationModePay = qgModificationModeEnum.qgModificationModeUpdate


        End If

        'After save there must have been something added and therefore the screen is dirty
        'notwithstanding the fact that it may be argued that the absence element of the save
        'could have failed in some circumstances.
        Dirty = True

        Exit Sub

' Errors end here and are shown to the user rather than raised again, since this is a click
' handler.
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.cmdSaveHolidays_Click"
            End If
            DisplayErrorMessage(Err)
        End With

    End Sub

    Private Sub cmdSavePay_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSavePay.Click

        'Purpose: This Procedure saves tbe changes from the Salary tab control

        On Error GoTo ErrLabel

        Dim lbooSavedOK As Boolean
        Dim lstrMessage As String
        Dim lobjPay As clsPay
        Dim lobjHolidays As clsPayHolidays
        
        'Perform validation befor attempting to save
        If ValidatePayControl() Then
            lobjPay = Me.mObjPay

            ' Throws an exception if an invalid number is passed into this field
            If Trim(txtBasicPay.Text) = "" Then
                lobjPay.BasicPay = 0.0
            Else
                lobjPay.BasicPay = CDbl(txtBasicPay.Text)
            End If


            ' With days checked, txtSSPValue holds a day count and the amount comes from
            ' txtSSPPaid. Unchecked, txtSSPValue holds the amount itself and SSPDays is set to -1.
            If chkDays.CheckState = System.Windows.Forms.CheckState.Checked Then
                If Trim(txtSSPValue.Text) = "" Then
                    ' -1 marks no SSP days recorded, as does SSPStdDays = -1 below for blank
                    ' qualifying days.
                    lobjPay.SSPDays = -1
                    lobjPay.SSP = 0
                Else
                    ' Throws an exception if an invalid number is passed into this field
                    lobjPay.SSPDays = CLng(CDbl(txtSSPValue.Text))
                    ' Throws an exception if an invalid number is passed into this field
                    lobjPay.SSP = txtSSPPaid.Text
                End If
            Else
                lobjPay.SSPDays = -1
                If Trim(txtSSPValue.Text) = "" Then
                    lobjPay.SSP = 0
                Else
                    ' Throws an exception if an invalid number is passed into this field
                    lobjPay.SSP = FormatString(txtSSPValue.Text, mstr_CURRENCY_FORMAT)
                End If
            End If

            If Trim(txtQualifyingDays.Text) = "" Then
                lobjPay.SSPStdDays = -1
            Else
                lobjPay.SSPStdDays = CInt(txtQualifyingDays.Text)
            End If


            'The following code will increase or decrease SMP depending on
            'the arrangement stipulated in the updated contract.
            If Trim(txtSMPAmount.Text) = "" Then
                lobjPay.SMP = 0
            Else
                ' Throws an exception if an invalid number is passed into this field
                lobjPay.SMP = FormatString(txtSMPAmount.Text, mstr_CURRENCY_FORMAT)
            End If

            'The following code will increase or decrease SPP depending on
            'the arrangement stipulated in the
            If Trim(txtSPPAmount.Text) = "" Then
                lobjPay.SPP = 0
            Else
                ' Throws an exception if an invalid number is passed into this field
                lobjPay.SPP = FormatString(txtSPPAmount.Text, mstr_CURRENCY_FORMAT)
            End If

            'The following code will increase or decrease SAPO depending on
            'the arrangement stipulated in the
            If Trim(txtSAPAmount.Text) = "" Then
                lobjPay.SAP = 0
            Else
                ' Throws an exception if an invalid number is passed into this field
                lobjPay.SAP = FormatString(txtSAPAmount.Text, mstr_CURRENCY_FORMAT)
            End If

            If chkSLCalc.CheckState = System.Windows.Forms.CheckState.Checked Then
                lobjPay.CalculateStudentLoan = True
            Else
                lobjPay.CalculateStudentLoan = False
            End If

            ' Both blank and "0.00" mean no precalculated deduction. Any other zero form, such as
            ' "0", goes through FormatString.
            If Trim(txtSLPreCalculated.Text) = "" Or Trim(txtSLPreCalculated.Text) = "0.00" Then
                lobjPay.SLoanDedn = 0
            Else
                lobjPay.SLoanDedn = FormatString(txtSLPreCalculated.Text, mstr_CURRENCY_FORMAT)
            End If

            lobjPay = Nothing

            ' Holiday details are saved from this tab only when the current user is not in QPay
            ' mode.
            If gobjGlobalData.CurrentUser.QPayMode = False Then


                'Holiday days and pay credits
                lobjHolidays = mcolPayHolidays

                'Check to see if any holidays are set up.
                If mcolPayHolidays.Count = 0 Then
                    mcolPayHolidays.Add("")
                End If

                'Holiday days and pay credits
                'Bank holidays are held in objHoliday so they need ot be transferedd from the text box into the object
                If Trim(txtHolidayTaken.Text) = -1 Then

                    lobjHolidays(1).HolidayTaken = "0.00"

                Else

                    'Throws an exception if an invalid number is passed into this field
                    lobjHolidays(1).HolidayTaken = FormatString(txtHolidayTaken.Text, "0.00")
                    lobjHolidays(1).BFHolidayTaken = lobjHolidays(1).BFHolidayTaken + FormatString(txtHolidayTaken.Text, "0.00")
                End If

                'Throws an exception if an invalid number is passed into this field
                If Trim(txtHolPayCreditTaken.Text) = 0 Then
                    lobjHolidays(1).HolidayPayCreditsTaken = "0.00"
                Else

                    'Throws an exception if an invalid number is passed into this field
                    lobjHolidays(1).HolidayPayCreditsTaken = FormatString(txtHolPayCreditTaken.Text, mstr_CURRENCY_FORMAT)
                    lobjHolidays(1).BFHolidayPayCreditsTaken = gobjGlobalData.CurrentEmployee.BFHolidayCreditsTaken
                End If

                'Throws an exception if an invalid number is passed into this field
                If Trim(txtHolidayGPPer.Text) = 0 Then
                    lobjHolidays(1).HolidayGPPer = "0.00"
                Else
                    lobjHolidays(1).HolidayGPPer = FormatString(txtHolidayGPPer.Text, mstr_CURRENCY_FORMAT)
                End If


                'Throws an exception if an invalid number is passed into this field
                If Trim(txtHolCreditsAdjustment.Text) = 0 Then
                    lobjHolidays(1).HolidayCreditsAdjustment = "0.00"
                Else
                    lobjHolidays(1).HolidayCreditsAdjustment = FormatString(txtHolCreditsAdjustment.Text, mstr_CURRENCY_FORMAT)
                    lobjHolidays(1).BFHolCreditsAdjustment = gobjGlobalData.CurrentEmployee.BFHolidayCreditsAdjustment
                End If

                'Throws an exception if an invalid number is passed into this field
                If Trim(txtHolPayCreditsBalance.Text) = 0 Then
                    lobjHolidays(1).BFHolidayPayCreditsAccrued = "0.00"
                Else
                    lobjHolidays(1).BFHolidayPayCreditsAccrued = FormatString(txtHolPayCreditsBalance.Text, mstr_CURRENCY_FORMAT)
                End If

                lobjHolidays = Nothing
                'Save the clsPayHoliadys object
                lbooSavedOK = SavePayHolidayAddition(gobjGlobalData.CurrentEmployee.Subcontractor)

                'Determine whether there was a problem saving the holiday details
                If lbooSavedOK = False Then

                    'Notify the user
                    lstrMessage = "Pay Holiday Addition could not be added."
                    DisplayInformationMessage(lstrMessage)
                End If

                'Although in practice this should not be able to happen since an existing contract is required,
                'it is put here as a belt and braces exercise.
                RefreshPension()

                'Reset ModificationMode in readiness for the next record.
                ModificationModePay = qgModificationModeEnum.qgModificationModeUpdate
                DirtyPay = False

            End If
        End If

        ' This is set whether or not validation passed or the holiday save ran.
        Dirty = True

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.cmdSaveDeduction_Click"
            End If
            DisplayErrorMessage(Err)
        End With

    End Sub

    Private Sub cmdSavePension_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSavePension.Click

        On Error GoTo ErrLabel

        If PensionFormValidation() = True Then

            'Get the new pension valuve and display in currency format.
            txtPension.Text = FormatString(RecalculateTotalPension(), mstr_CURRENCY_FORMAT)

            ' The value is read back from the formatted text, so the stored deduction matches what
            ' is displayed.
            mObjPay.PensionDeductions = CDbl(txtPension.Text)

            'A change in total pension could cause changes inaddition deduction, tax code etc.
            RefreshDeductions()

            'Notify programme that an addition has taken place so that Add Addition can become disabled
            ModificationModePension = modEnums.qgModificationModeEnum.qgModificationModeUpdate

            DirtyPension = False


        End If

        Dirty = True

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.cmdSavePension_Click"
            End If
            DisplayErrorMessage(Err)
        End With

    End Sub

    Private Sub cmdSaveStudentLoan_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSaveStudentLoan.Click

        On Error GoTo ErrLabel

        Dim lobjPay As clsPay

        If ValidatePayControl Then
            lobjPay = mObjPay

            'Throws an exception if an invalid number is passed into this field
            If gobjGlobalData.CurrentEmployee.QPayMode = True Then
                If Trim(txtBasicPay.Text) = "" Then
                    lobjPay.BasicPay = 0.0
                Else
                    lobjPay.BasicPay = CDbl(txtBasicPay.Text)
                End If
            End If

            If chkSLCalc.CheckState = System.Windows.Forms.CheckState.Checked Then
                lobjPay.CalculateStudentLoan = True
            Else
                lobjPay.CalculateStudentLoan = False
            End If

            If Trim(txtSLPreCalculated.Text) = "" Or Trim(txtSLPreCalculated.Text) = "0.00" Then
                lobjPay.SLoanDedn = 0
            Else
                lobjPay.SLoanDedn = FormatString(txtSLPreCalculated.Text, mstr_CURRENCY_FORMAT)
            End If

            'Set the dirty flag to false so that a series of validation messages do not appear
            'if the user moves from tab strip to tab strip
            DirtyStudentLoan = False
            'NOTE the save has taken place indirectly by opening the PAYE object and modifying it,
            'The Save will occur indirectly in that the PAYE object will be destroyed.
            lobjPay = Nothing

            If gobjGlobalData.CurrentEmployee.QPayMode = False Then

                ' Any state other than plan 2 checked is saved as plan 1.
                If Me.optPlanType2.Checked Then
                    gobjGlobalData.CurrentEmployee.enmStudentLoanPlanType = GalneRen.Payroll.Enums.StudentLoanPlanType.PlanType2
                Else
                    gobjGlobalData.CurrentEmployee.enmStudentLoanPlanType = GalneRen.Payroll.Enums.StudentLoanPlanType.PlanType1
                End If

            End If
        End If
        Dirty = True
        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.cmdSaveStudentLoan_Click"
            End If
            DisplayErrorMessage(Err)
        End With

    End Sub

    Private Sub cmdUndoAbsence_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUndoAbsence.Click

        On Error GoTo ErrLabel

        fraASPPDetails.Visible = False

        If lvwAbsences.Items.Count > 0 Then
            'Required if the underlying data has been added to but exactly how far back the collection of items
            'is replentished is not known.
            PopulateCombos(qgCboEntityEnum.qgAbsences, cboAbsences)

            'If anything is done to the screen, it must be a modification - the case where the screen just
            'vanishes because there are no Absences to record should not be considered.
            ModificationModeAbsence = qgModificationModeEnum.qgModificationModeUpdate

            'Restore the ListView Box from a storage array. Try to show absences for the item of interest.
            PopulateAbsenceListView()
            'When  the listview is populated the most recent record is selected by default,
            'assuming there are some records there then selecting an item ensures that 
            'the correct record is populated.

            'Display the contents of the currently identified item, either the item of interest (default case) or
            'an item selected from the ListView
            PopulateCurrentAbsence()
            PopulateCurrentHoliday()

            ClearEditLineAbsence()
        Else
            'The case where an organisational feature is populated, basically it merely reloads the
            'organisational feature to the screen.

            'If this is a Subcontractor then the holidays and pay credits don't go on the screen.
            If gobjGlobalData.CurrentEmployee.Subcontractor = True Then

                ' With no absences listed, a subcontractor's holiday and pay credit fields are
                ' restored from the values held on the form, while other employees have the edit
                ' line cleared.
                Me.txtHolidayGPPer.Text = FormatString(mdblHolidayGPPer, mstr_CURRENCY_FORMAT)
                Me.txtHolCreditsAdjustment.Text = FormatString(mdblHolCreditsAdjustment, mstr_CURRENCY_FORMAT)
                Me.txtHolPayCreditTaken.Text = FormatString(mdblHolPayCreditTaken, mstr_CURRENCY_FORMAT)
                Me.txtHolPayCreditsBalance.Text = FormatString(mdblHolPayCreditsBalance, mstr_CURRENCY_FORMAT)
            Else
                ClearEditLineAbsence()
            End If

        End If
        ' The flag is cleared and Close re-enabled in both branches, so leaving the tab after an
        ' undo raises no unsaved-change prompt.
        DirtyAbsence = False
        Me.cmdClose.Enabled = True

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.cmdUndoAddition_Click"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Sub

    Private Sub cmdUndoHolidays_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        On Error GoTo ErrLabel


        Populated = True

        'Redisplay the original values
        txtBasicPay.Text = FormatString(mObjPay.BasicPay, mstr_CURRENCY_FORMAT)

        'Holiday days and pay credits are the responsibility of the PayHoliday object.
        PopulateCurrentHoliday()

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.cmdUndoPay_Click"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub
    Private Sub cmdUndoPay_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUndoPay.Click

        On Error GoTo ErrLabel

        Populated = True

        'Redisplay the original values
        txtBasicPay.Text = FormatString(mObjPay.BasicPay, mstr_CURRENCY_FORMAT)


        ' This runs before PopulateCurrentPay so the SSP field starts at 0.00 and then shows
        ' whatever the populate writes.
        txtSSPValue.Text = "0.00"
        PopulateCurrentPay()
        PopulateCurrentHoliday()

        DirtyPay = False
        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.cmdUndoPay_Click"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    Private Sub cmdUndoPension_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUndoPension.Click

        On Error GoTo ErrLabel


        'Redisplay the original values
        PopulateCurrentPension()


        DirtyPension = False
        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.cmdUndoPay_Click"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    Private Sub cmdUndoStudentLoan_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUndoStudentLoan.Click

        'Purpose:	To restore the studen loan details to their default values.
        On Error GoTo ErrLabel


        Populated = True

        'Basic pay
        txtBasicPay.Text = FormatString(mObjPay.BasicPay, mstr_CURRENCY_FORMAT)

        'Populate the pay screen including all salary values
        PopulateCurrentPay()

        DirtyStudentLoan = False
        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.cmdUndoStudentLoan_Click"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

End Class
